' Shows or hides the previous and next chapter navigation labels according to the form's current
' Book and Chapter_Number strings, which must already be set before Update_Prev_Next is called. A
' label is hidden by setting its text to an empty string and shown by giving it its caption again.
' The previous label depends only on whether the chapter is "1". The next label depends on whether
' the book and chapter pair is the last chapter of its book, according to a fixed table written as
' one condition.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both labels are recalculated on every call, so calling it again after changing Book or
    ''' Chapter_Number always leaves them consistent. In the long condition, VB's And binds tighter
    ''' than Or, so each line acts as its own (Book = x And Chapter_Number = y) test. Books listed
    ''' without a chapter, such as Obadiah, Jude or Enos, match on the book name alone, so any
    ''' chapter of them hides the next label. Every comparison is an exact string match, so "01"
    ''' would not count as "1" and "050" would not count as "50".
    ''' </summary>
    Private Sub Update_Prev_Next()
        'Updates Label_PreviousChapter and Label_NextChapter for a given Book/Chapter
        If Chapter_Number = "1" Then
            ' Only the chapter is checked here, so chapter "1" of any book hides the previous
            ' label, not just the first book. For example, Exodus chapter "1" leaves the label
            ' empty.
            Label_PreviousChapter.Text = ""
        Else
            ' Any other chapter string, including an empty one, restores the caption. This
            ' reverses a blank left by an earlier call on chapter "1".
            Label_PreviousChapter.Text = "Previous Chapter"
        End If
        'Check if current book/chapter is the last one before a book change
        If Book = "Genesis" And Chapter_Number = "50" Or
            Book = "Exodus" And Chapter_Number = "40" Or
            Book = "Leviticus" And Chapter_Number = "27" Or
            Book = "Numbers" And Chapter_Number = "36" Or
            Book = "Deuteronomy" And Chapter_Number = "34" Or
            Book = "Joshua" And Chapter_Number = "24" Or
            Book = "Judges" And Chapter_Number = "21" Or
            Book = "Ruth" And Chapter_Number = "4" Or
            Book = "1 Samuel" And Chapter_Number = "31" Or
            Book = "2 Samuel" And Chapter_Number = "24" Or
            Book = "1 Kings" And Chapter_Number = "22" Or
            Book = "2 Kings" And Chapter_Number = "25" Or
            Book = "1 Chronicles" And Chapter_Number = "29" Or
            Book = "2 Chronicles" And Chapter_Number = "36" Or
            Book = "Ezra" And Chapter_Number = "10" Or
            Book = "Nehemiah" And Chapter_Number = "13" Or
            Book = "Esther" And Chapter_Number = "10" Or
            Book = "Job" And Chapter_Number = "42" Or
            Book = "Psalms" And Chapter_Number = "150" Or
            Book = "Proverbs" And Chapter_Number = "31" Or
            Book = "Ecclesiastes" And Chapter_Number = "12" Or
            Book = "Song of Solomon" And Chapter_Number = "8" Or
            Book = "Isaiah" And Chapter_Number = "66" Or
            Book = "Jeremiah" And Chapter_Number = "52" Or
            Book = "Lamentations" And Chapter_Number = "5" Or
            Book = "Ezekiel" And Chapter_Number = "48" Or
            Book = "Daniel" And Chapter_Number = "12" Or
            Book = "Hosea" And Chapter_Number = "14" Or
            Book = "Joel" And Chapter_Number = "3" Or
            Book = "Amos" And Chapter_Number = "9" Or
            Book = "Obadiah" Or
            Book = "Jonah" And Chapter_Number = "4" Or
            Book = "Micah" And Chapter_Number = "7" Or
            Book = "Nahum" And Chapter_Number = "3" Or
            Book = "Habakkuk" And Chapter_Number = "3" Or
            Book = "Zephaniah" And Chapter_Number = "3" Or
            Book = "Haggai" And Chapter_Number = "2" Or
            Book = "Zechariah" And Chapter_Number = "14" Or
            Book = "Malachi" And Chapter_Number = "4" Or
            Book = "Matthew" And Chapter_Number = "28" Or
            Book = "Mark" And Chapter_Number = "16" Or
            Book = "Luke" And Chapter_Number = "24" Or
            Book = "John" And Chapter_Number = "21" Or
            Book = "Acts" And Chapter_Number = "28" Or
            Book = "Romans" And Chapter_Number = "16" Or
            Book = "1 Corinthians" And Chapter_Number = "16" Or
            Book = "2 Corinthians" And Chapter_Number = "13" Or
            Book = "Galatians" And Chapter_Number = "6" Or
            Book = "Ephesians" And Chapter_Number = "6" Or
            Book = "Philippians" And Chapter_Number = "4" Or
            Book = "Colossians" And Chapter_Number = "4" Or
            Book = "1 Thessalonians" And Chapter_Number = "5" Or
            Book = "2 Thessalonians" And Chapter_Number = "3" Or
            Book = "1 Timothy" And Chapter_Number = "6" Or
            Book = "2 Timothy" And Chapter_Number = "4" Or
            Book = "Titus" And Chapter_Number = "3" Or
            Book = "Philemon" Or
            Book = "Hebrews" And Chapter_Number = "13" Or
            Book = "James" And Chapter_Number = "5" Or
            Book = "1 Peter" And Chapter_Number = "5" Or
            Book = "2 Peter" And Chapter_Number = "3" Or
            Book = "1 John" And Chapter_Number = "5" Or
            Book = "2 John" Or
            Book = "3 John" Or
            Book = "Jude" Or
            Book = "Revelation" And Chapter_Number = "22" Or
            Book = "1 Nephi" And Chapter_Number = "7" Or
            Book = "2 Nephi" And Chapter_Number = "15" Or
            Book = "Jacob" And Chapter_Number = "5" Or
            Book = "Enos" Or
            Book = "Jarom" Or
            Book = "Omni" Or
            Book = "Words of Mormon" Or
            Book = "Mosiah" And Chapter_Number = "13" Or
            Book = "Alma" And Chapter_Number = "30" Or
            Book = "Helaman" And Chapter_Number = "5" Or
            Book = "3 Nephi" And Chapter_Number = "14" Or
            Book = "4 Nephi" Or
            Book = "Mormon" And Chapter_Number = "4" Or
            Book = "Ether" And Chapter_Number = "6" Or
            Book = "Moroni" And Chapter_Number = "10" Then
            'If Current Book/Chapter is the last Book/Chapter, disable Label_NextChapter
            Label_NextChapter.Text = ""
        Else
            ' Reached when no pair in the table matches. For example, Genesis with "49" fails the
            ' Genesis line because it needs "50", and no other line names Genesis, so the label
            ' shows "Next Chapter". Genesis with "50" instead matches and blanks the label above.
            ' A book name that is not in the table always ends up here.
            Label_NextChapter.Text = "Next Chapter"

        End If
    End Sub


End Class
