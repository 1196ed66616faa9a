Partial Public Class Form1Book
    Inherits System.Windows.Forms.Form

#Region " VARIABLES "

    'Variables for transfer between book and search form
    Dim Chapter_Verse_Text As String
    ''' <summary>
    ''' Chapter_Search sets this to True for a numeric chapter outside the book's limit.
    ''' </summary>
    Dim Chapter_Not_Valid As Boolean

    'Variable to indicate a search results have been previously displayed so that we can display the results again after changing fonts

    'Variable to save the search text for repetitive searches

    'Variable to save the scroll position

#End Region

#Region " PROCEDURES "

#Region " OTHER TABS "

    ''' <summary>
    ''' Searches for books with more than 16 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_17() As Boolean

        ' The length test requires at least one character after the 16-character prefix, the name
        ' plus a space, so Substring(0, 16) cannot run past the end. "2 Thessalonians 3", at 17
        ' characters, is the shortest input that can match.
        If Me.TextBox_Search.Text.Length >= 17 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 16), "Song of Solomon ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 16), "1 Thessalonians ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 16), "2 Thessalonians ", True) = 0 Then
                ' Book keeps the first 15 characters, the name without its space and in the user's
                ' casing. "words of mormon 1" gives Book "words of mormon". Chapter_Search
                ' compares ignoring case, so the casing does not matter there.
                Me.Book = Me.TextBox_Search.Text.Substring(0, 15)
                Me.Table = Me.Table_Bible
                ' Everything after the prefix becomes the chapter and verse text. In "1
                ' Thessalonians  5:3" that is " 5:3", and the Trim below reduces it to "5:3". If
                ' only spaces follow the name, the result is empty.
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(16, Me.TextBox_Search.Text.Length - 16)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            ElseIf String.Compare(Me.TextBox_Search.Text.Substring(0, 16), "Words of Mormon ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 15)
                ' Words of Mormon is the only name in this length group that takes Table_BofM.
                Me.Table = Me.Table_BofM
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(16, Me.TextBox_Search.Text.Length - 16)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 14 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_15() As Boolean

        ' The prefix is 14 characters, so at least 15 are required before Substring(0, 14) is
        ' taken.
        If Me.TextBox_Search.Text.Length >= 15 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 14), "1 Corinthians ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 14), "2 Corinthians ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 13)
                Me.Table = Me.Table_Bible
                ' For "1 Corinthians 13", the length is 16, so this is Substring(14, 2) = "13".
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(14, Me.TextBox_Search.Text.Length - 14)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 13 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_14() As Boolean

        ' The prefix is 13 characters, for example "Ecclesiastes ", so at least 14 are required.
        If Me.TextBox_Search.Text.Length >= 14 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 13), "1 Chronicles ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 13), "2 Chronicles ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 13), "Ecclesiastes ", True) = 0 Or _
            String.Compare(Me.TextBox_Search.Text.Substring(0, 13), "Lamentations ", True) = 0 Then
                ' Book is the 12 characters before the space, for example "Lamentations".
                Me.Book = Me.TextBox_Search.Text.Substring(0, 12)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(13, Me.TextBox_Search.Text.Length - 13)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 12 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_13() As Boolean

        ' The prefix is 12 characters, for example "Deuteronomy ", so at least 13 are required.
        If Me.TextBox_Search.Text.Length >= 13 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 12), "Deuteronomy ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 12), "Philippians ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 11)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(12, Me.TextBox_Search.Text.Length - 12)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 11 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_12() As Boolean

        ' The prefix is 11 characters, for example "Revelation ", so at least 12 are required.
        If Me.TextBox_Search.Text.Length >= 12 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 11), "Colossians ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 11), "Revelation ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 10)
                Me.Table = Me.Table_Bible
                ' "Revelation 22" gives Substring(11, 2) = "22".
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(11, Me.TextBox_Search.Text.Length - 11)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 10 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_11() As Boolean

        ' The prefix is 10 characters, for example "Leviticus ", so at least 11 are required.
        If Me.TextBox_Search.Text.Length >= 11 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "Leviticus ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "Zephaniah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "Zechariah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "Galatians ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "Ephesians ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "1 Timothy ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 10), "2 Timothy ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 9)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(10, Me.TextBox_Search.Text.Length - 10)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 9 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_10() As Boolean

        ' The prefix is 9 characters, for example "1 Samuel ", so at least 10 are required.
        If Me.TextBox_Search.Text.Length >= 10 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "1 Samuel ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "2 Samuel ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "Nehemiah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "Proverbs ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "Jeremiah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "Habakkuk ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 9), "Philemon ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 8)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(9, Me.TextBox_Search.Text.Length - 9)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 8 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_9() As Boolean

        ' The prefix is 8 characters, so at least 9 are required. "Genesis 1:3" has 11 and
        ' matches.
        If Me.TextBox_Search.Text.Length >= 9 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Genesis ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Numbers ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "1 Kings ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "2 Kings ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Ezekiel ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Obadiah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Malachi ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Matthew ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Hebrews ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "1 Peter ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "2 Peter ", True) = 0 Then
                ' "Genesis 1:3" gives Book "Genesis" and, from the line below, Chapter_Verse_Text
                ' "1:3".
                Me.Book = Me.TextBox_Search.Text.Substring(0, 7)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(8, Me.TextBox_Search.Text.Length - 8)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            ElseIf String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "1 Nephi ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "2 Nephi ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "Helaman ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "3 Nephi ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 8), "4 Nephi ", True) = 0 Then
                ' Nephi and Helaman names share the same 8-character prefix length but take
                ' Table_BofM.
                Me.Book = Me.TextBox_Search.Text.Substring(0, 7)
                Me.Table = Me.Table_BofM
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(8, Me.TextBox_Search.Text.Length - 8)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 7 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_8() As Boolean

        ' The prefix is 7 characters, for example "Exodus ", so at least 8 are required.
        If Me.TextBox_Search.Text.Length >= 8 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Exodus ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Joshua ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Judges ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Esther ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Isaiah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Daniel ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Psalms ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Haggai ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Romans ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "1 John ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "2 John ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "3 John ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 6)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(7, Me.TextBox_Search.Text.Length - 7)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            ElseIf String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Mosiah ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Mormon ", True) = 0 Or _
                    String.Compare(Me.TextBox_Search.Text.Substring(0, 7), "Moroni ", True) = 0 Then
                ' Mosiah, Mormon and Moroni share this length and take Table_BofM. "Words of
                ' Mormon" does not start with "Mormon ", so it never matches here.
                Me.Book = Me.TextBox_Search.Text.Substring(0, 6)
                Me.Table = Me.Table_BofM
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(7, Me.TextBox_Search.Text.Length - 7)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 6 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_7() As Boolean

        ' The prefix is 6 characters, for example "Hosea ", so at least 7 are required.
        If Me.TextBox_Search.Text.Length >= 7 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Hosea ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Jonah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Micah ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Nahum ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Titus ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "James ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 5)
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(6, Me.TextBox_Search.Text.Length - 6)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            ElseIf String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Jacob ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Jarom ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 6), "Ether ", True) = 0 Then
                ' Jacob, Jarom and Ether share this length and take Table_BofM.
                Me.Book = Me.TextBox_Search.Text.Substring(0, 5)
                Me.Table = Me.Table_BofM
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(6, Me.TextBox_Search.Text.Length - 6)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 5 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_6() As Boolean

        ' The prefix is 5 characters, for example "Jude ", so at least 6 are required.
        If Me.TextBox_Search.Text.Length >= 6 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Jude ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Enos ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Omni ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Alma ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Ruth ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Ezra ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Joel ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Amos ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Mark ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Luke ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "John ", True) = 0 Or _
             String.Compare(Me.TextBox_Search.Text.Substring(0, 5), "Acts ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 4)
                ' Enos, Omni and Alma match in this group and are given Table_Bible here.
                ' Chapter_Search later reassigns Table_BofM for them, so Table is only right for
                ' these books after Chapter_Search succeeds.
                Me.Table = Me.Table_Bible
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(5, Me.TextBox_Search.Text.Length - 5)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for books with more than 4 characters (to avoid searching for shorter books when a longer name is entered).
    ''' </summary>
    ''' <returns>Returns a Boolean value which indicates success.</returns>
    Private Function Book_Search_5() As Boolean

        ' The prefix is "Job ", 4 characters, so at least 5 are required.
        If Me.TextBox_Search.Text.Length >= 5 Then

            If String.Compare(Me.TextBox_Search.Text.Substring(0, 4), "Job ", True) = 0 Then
                Me.Book = Me.TextBox_Search.Text.Substring(0, 3)
                Me.Table = Me.Table_Bible
                ' "Job 38" gives Book "Job" and Substring(4, 2) = "38".
                Me.Chapter_Verse_Text = Me.TextBox_Search.Text.Substring(4, Me.TextBox_Search.Text.Length - 4)
                Me.Chapter_Verse_Text = Me.Chapter_Verse_Text.Trim
                Return True
            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Convert the string into an integer to see if it is a number and therefore a chapter number
    ''' </summary>
    ''' <param name="Text"></param>
    ''' <returns>Return False if exit the procedure after entering an invalid chapter number.</returns>
    ''' <remarks></remarks>
    Private Function Chapter_Search(ByVal Text As String) As Boolean
        ' Number is only the TryParse target. The tests below call Convert.ToInt32 on the same
        ' string again, which cannot throw once TryParse has accepted it. And binds tighter than
        ' Or, so each line is one book's test. It passes when the name matches ignoring case, the
        ' number is not zero and the number is at most the book's limit. For example, Psalms
        ' accepts 150 and rejects 151.
        Dim Number As Int32

        'Convert the string into an integer to see if it is a number and therefore a chapter number
        If Int32.TryParse(Text, Number) Then
            ' A negative chapter is checked as 0, which every book rejects.
            If Number < 0 Then Text = "0"

            'Check the book versus chapter number to see the chapter number exists
            If String.Compare(Me.Book, "Genesis", True) = 0 And Convert.ToInt32(Text) <= 50 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Exodus", True) = 0 And Convert.ToInt32(Text) <= 40 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Leviticus", True) = 0 And Convert.ToInt32(Text) <= 27 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Numbers", True) = 0 And Convert.ToInt32(Text) <= 36 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Deuteronomy", True) = 0 And Convert.ToInt32(Text) <= 34 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Joshua", True) = 0 And Convert.ToInt32(Text) <= 24 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Judges", True) = 0 And Convert.ToInt32(Text) <= 21 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ruth", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Samuel", True) = 0 And Convert.ToInt32(Text) <= 31 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Samuel", True) = 0 And Convert.ToInt32(Text) <= 24 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Kings", True) = 0 And Convert.ToInt32(Text) <= 22 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Kings", True) = 0 And Convert.ToInt32(Text) <= 25 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Chronicles", True) = 0 And Convert.ToInt32(Text) <= 29 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Chronicles", True) = 0 And Convert.ToInt32(Text) <= 36 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ezra", True) = 0 And Convert.ToInt32(Text) <= 10 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Nehemiah", True) = 0 And Convert.ToInt32(Text) <= 13 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Esther", True) = 0 And Convert.ToInt32(Text) <= 10 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Job", True) = 0 And Convert.ToInt32(Text) <= 42 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Psalms", True) = 0 And Convert.ToInt32(Text) <= 150 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Proverbs", True) = 0 And Convert.ToInt32(Text) <= 31 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ecclesiastes", True) = 0 And Convert.ToInt32(Text) <= 12 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Song of Solomon", True) = 0 And Convert.ToInt32(Text) <= 8 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Isaiah", True) = 0 And Convert.ToInt32(Text) <= 66 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Jeremiah", True) = 0 And Convert.ToInt32(Text) <= 52 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Lamentations", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ezekiel", True) = 0 And Convert.ToInt32(Text) <= 48 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Daniel", True) = 0 And Convert.ToInt32(Text) <= 12 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Hosea", True) = 0 And Convert.ToInt32(Text) <= 14 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Joel", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Amos", True) = 0 And Convert.ToInt32(Text) <= 9 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Obadiah", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Jonah", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Micah", True) = 0 And Convert.ToInt32(Text) <= 7 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Nahum", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Habakkuk", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Zephaniah", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Haggai", True) = 0 And Convert.ToInt32(Text) <= 2 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Zechariah", True) = 0 And Convert.ToInt32(Text) <= 14 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Malachi", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Matthew", True) = 0 And Convert.ToInt32(Text) <= 28 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Mark", True) = 0 And Convert.ToInt32(Text) <= 16 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Luke", True) = 0 And Convert.ToInt32(Text) <= 24 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "John", True) = 0 And Convert.ToInt32(Text) <= 21 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Acts", True) = 0 And Convert.ToInt32(Text) <= 28 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Romans", True) = 0 And Convert.ToInt32(Text) <= 16 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Corinthians", True) = 0 And Convert.ToInt32(Text) <= 16 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Corinthians", True) = 0 And Convert.ToInt32(Text) <= 13 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Galatians", True) = 0 And Convert.ToInt32(Text) <= 6 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ephesians", True) = 0 And Convert.ToInt32(Text) <= 6 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Philippians", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Colossians", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Thessalonians", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Thessalonians", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Timothy", True) = 0 And Convert.ToInt32(Text) <= 6 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Timothy", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Titus", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Philemon", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Hebrews", True) = 0 And Convert.ToInt32(Text) <= 13 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "James", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 Peter", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Peter", True) = 0 And Convert.ToInt32(Text) <= 3 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "1 John", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 John", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "3 John", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Jude", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Revelation", True) = 0 And Convert.ToInt32(Text) <= 22 And Convert.ToInt32(Text) <> 0 Then
                ' Table is assigned again here, so after a successful check it always matches the
                ' list the book was found in, whatever Book_Search_* chose. Chapter_Number keeps
                ' the text as given, so "03" stays "03".
                Me.Table = Table_Bible
                Me.Chapter_Number = Text
                Return True

            ElseIf String.Compare(Me.Book, "1 Nephi", True) = 0 And Convert.ToInt32(Text) <= 7 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "2 Nephi", True) = 0 And Convert.ToInt32(Text) <= 15 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Jacob", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Enos", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Jarom", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Omni", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Words of Mormon", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Mosiah", True) = 0 And Convert.ToInt32(Text) <= 13 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Alma", True) = 0 And Convert.ToInt32(Text) <= 30 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Helaman", True) = 0 And Convert.ToInt32(Text) <= 5 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "3 Nephi", True) = 0 And Convert.ToInt32(Text) <= 14 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "4 Nephi", True) = 0 And Convert.ToInt32(Text) <= 1 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Mormon", True) = 0 And Convert.ToInt32(Text) <= 4 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Ether", True) = 0 And Convert.ToInt32(Text) <= 6 And Convert.ToInt32(Text) <> 0 Or _
            String.Compare(Me.Book, "Moroni", True) = 0 And Convert.ToInt32(Text) <= 10 And Convert.ToInt32(Text) <> 0 Then
                Me.Table = Table_BofM
                Me.Chapter_Number = Text
                Return True

            Else
                ' A Book that matches neither list also lands here. In that case the message shows
                ' even though the chapter itself was never the problem.
                MsgBox("Chapter number not valid.")
                ' This is the only assignment of Chapter_Not_Valid in this function, and it is
                ' never set back to False here. The flag lets a caller tell an out-of-range
                ' chapter from text that is not a number.
                Chapter_Not_Valid = True
                Return False
            End If

        Else
            ' Non-numeric text, including the empty string left when only spaces followed the book
            ' name, returns False. It shows no message and leaves Chapter_Not_Valid untouched.
            Return False
        End If

    End Function

    ''' <summary>
    ''' Searches for chapters and verses.
    ''' </summary>
    ''' <param name="Text"></param>
    ''' <returns>Returns False if exit the procedure after entering an invalid chapter number.</returns>
    ''' <remarks></remarks>
    Private Function Chapter_Verse_Search(ByVal Text As String) As Boolean
        ' Text must be the same string as Chapter_Verse_Text. The colon test and the verse length
        ' read the field, while the split reads the parameter.
        Dim Number As Int32, Position As Int32

        'If the text has a colon in it, it should be a chapter and verse
        If Chapter_Verse_Text.Contains(":") Then

            'Find the position of the colon
            Position = InStr(1, Text, ":", CompareMethod.Text)
            ' InStr is 1-based, so subtracting 1 gives the zero-based index of the first colon.
            ' For "3:16", InStr returns 2 and Position becomes 1. The Contains test above means
            ' InStr never returns 0 here.
            Position -= 1

            'Split the text up into two pieces - before and after the colon position 
            Chapter_Number = Text.Substring(0, Position)
            ' For "3:16" this is Substring(2, 4 - 1 - 1) = "16". A leading colon leaves
            ' Chapter_Number empty and a trailing colon leaves Verse_Number empty, so TryParse
            ' rejects both. A second colon stays in the verse text and fails the same way.
            Verse_Number = Text.Substring((Position + 1), Chapter_Verse_Text.Length - Position - 1)

            'Convert the strings into integers to see if they are numbers and therefore a chapter and verse
            If Int32.TryParse(Chapter_Number, Number) And Int32.TryParse(Verse_Number, Number) Then

                'Execute the chapter search. If the chapter is not valid (ie. 99), then exit the procedure
                If Chapter_Search(Chapter_Number) = True Then
                    ' Only the chapter is checked against the book. The verse only has to parse as
                    ' an integer, and both TryParse calls share Number, whose value is discarded.
                    ' Chapter_Number and Verse_Number stay assigned even when False is returned.
                    Return True
                Else
                    Return False
                End If

            Else
                Return False
            End If

        Else
            Return False
        End If

    End Function

#End Region

#Region " OPTIONS "

    ''' <summary>
    ''' Sets the font size.
    ''' </summary>
    Private Sub RadioButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton12.Click
        'Set the font size
        Me.RichTextBoxEx_BrowseResults.Font = New System.Drawing.Font("Trebuchet MS", 12.0!)

        'Display show search results if data has been previously displayed so that we can display the results again after changing fonts
        If Me.Search_Results_Displayed = True Then
            ' The Book_Search_* functions read the query from TextBox_Search, so the saved query
            ' is written back before Search runs. Any text typed into the box since then is
            ' replaced.
            Me.TextBox_Search.Text = Me.Saved_Search_Text
            Search()
        End If
    End Sub

    ''' <summary>
    ''' Sets the font size.
    ''' </summary>
    Private Sub RadioButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton14.Click
        'Set the font size
        Me.RichTextBoxEx_BrowseResults.Font = New System.Drawing.Font("Trebuchet MS", 14.0!)

        'Display show search results if data has been previously displayed so that we can display the results again after changing fonts
        If Me.Search_Results_Displayed = True Then
            ' This re-runs the search as the 12-point handler does, so the results are rebuilt at
            ' 14 points.
            Me.TextBox_Search.Text = Me.Saved_Search_Text
            Search()
        End If
    End Sub

    ''' <summary>
    ''' Sets the font size.
    ''' </summary>
    Private Sub RadioButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton16.Click
        'Set the font size
        Me.RichTextBoxEx_BrowseResults.Font = New System.Drawing.Font("Trebuchet MS", 16.0!)

        'Display show search results if data has been previously displayed so that we can display the results again after changing fonts
        If Me.Search_Results_Displayed = True Then
            ' This re-runs the search as the 12-point handler does, so the results are rebuilt at
            ' 16 points.
            Me.TextBox_Search.Text = Me.Saved_Search_Text
            Search()
        End If
    End Sub

    ''' <summary>
    ''' Sets the font size.
    ''' </summary>
    Private Sub RadioButton18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton18.Click
        'Set the font size
        Me.RichTextBoxEx_BrowseResults.Font = New System.Drawing.Font("Trebuchet MS", 18.0!)

        'Display show search results if data has been previously displayed so that we can display the results again after changing fonts
        If Me.Search_Results_Displayed = True Then
            ' This re-runs the search as the 12-point handler does, so the results are rebuilt at
            ' 18 points.
            Me.TextBox_Search.Text = Me.Saved_Search_Text
            Search()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Goes back to the search results of the last search.
    ''' </summary>
    Private Sub Back_to_Search() Handles Button_Back_Search.Click

        'Make the RichTextBoxEx_BrowseResults disappear as soon as we do an escape, so that we do not see it going back to the search
        Me.RichTextBoxEx_BrowseResults.Visible = False

        'Assign the the last search string back into the Textbox_Search
        Me.TextBox_Search.Text = Me.Saved_Search_Text

        'Allow the search to continue using the search button mechanism
        Search()

        'Scroll the richtextbox to the position it was in before escaping
        Me.RichTextBoxEx_BrowseResults.Select(Me.Scroll_Position, 0)
        ' Select with length 0 only moves the caret to character index Scroll_Position, and
        ' ScrollToCaret then brings that caret into view. Scroll_Position is therefore a character
        ' offset, not a pixel offset. Both calls must come after Search has rebuilt the text they
        ' index into.
        Me.RichTextBoxEx_BrowseResults.ScrollToCaret()

        'Make the RichTextBoxEx_BrowseResults visible after searching is complete
        Me.RichTextBoxEx_BrowseResults.Visible = True

    End Sub

    Private Sub TabPage_Browse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage_Browse.Click

    End Sub

    Private Sub TextBox_Search_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Search.TextChanged

    End Sub

    Private Sub Label_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub

#End Region

End Class
