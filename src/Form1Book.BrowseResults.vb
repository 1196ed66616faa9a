' Runs a scripture browser pane in which two DataTables of verse rows, Table_BofM and Table_Bible,
' feed the chapter trees, a word search and a chapter view, and all output goes into
' RichTextBoxEx_BrowseResults. A search appends each matching verse as a bold link. A link click
' parses book, chapter and verse back out of the link text, and a tree selection reads them from
' the node. Either way the result lands in the shared fields Tree, Table, Book, Chapter_Number and
' Verse_Number, which Update_Browse_Results and Update_Prev_Next then read, so those fields must
' be set before either runs. The Previous and Next labels step Chapter_Number and are blanked when
' no step is allowed.
Partial Public Class Form1Book
    Inherits System.Windows.Forms.Form

    Private Table_Bible As New DataTable
    Private Table_BofM As New DataTable
    Private Tree As TreeView
    ''' <summary>
    ''' The table every later lookup reads; it is set to one of the two tables by a search, a link
    ''' click or a tree click.
    ''' </summary>
    Private Table As DataTable
    Private Book As String
    ''' <summary>
    ''' Held without leading zeros, for example "3" and not "003", because Update_Browse_Results and
    ''' Update_Prev_Next compare it as a string.
    ''' </summary>
    Private Chapter_Number As String
    Private Verse_Number As String
    ''' <summary>
    ''' Counts displayed search rows and is never reset here, so repeated searches keep adding to
    ''' it.
    ''' </summary>
    Private Number_Search_Finds As Integer
    ''' <summary>
    ''' Stays True after a verse lookup unless at least one row matched Verse_Number.
    ''' </summary>
    Private Verse_Not_Valid As Boolean
    Private Search_Results_Displayed As Boolean
    Private Saved_Search_Text As String
    Private Scroll_Position As Integer
    ''' <summary>
    ''' The words each row must contain to be listed by Search_and_Append.
    ''' </summary>
    Private Text_Words As String()

    ''' <summary>
    ''' Scans the table picked by strName and appends every row that contains all of Text_Words. If
    ''' strName is neither known name, Table keeps its earlier value. The box is hidden while rows
    ''' are appended and shown again at the end.
    ''' </summary>
    Private Sub Search_and_Append(ByVal strName As String)

        RichTextBoxEx_BrowseResults.Visible = False
        Dim Chapter As String
        Dim Verse As String
        Dim Display As Boolean
        ' One bold font serves every link of this search.
        Dim Link_Font As New Font(RichTextBoxEx_BrowseResults.Font, FontStyle.Bold)

        Search_Results_Displayed = True
        Saved_Search_Text = TextBox_Search.Text

        If strName = "Search_BofM" Then
            Table = Table_BofM
        ElseIf strName = "Search_Bible" Then
            Table = Table_Bible
        End If

        For Each Row As DataRow In Table.Rows
            Display = True
            For Each Word In Text_Words
                ' A word counts as found if it follows a space in any case, or if it appears
                ' anywhere with its first letter upper-cased and the rest as typed. With the words
                ' "love" and "god", a row needs both to pass; one miss sets Display to False.
                If InStr(CStr(Row("TextData")), " " & Word, CompareMethod.Text) = 0 And InStr(CStr(Row("TextData")), Char.ToUpper(Word(0)) & Word.Substring(1)) = 0 Then Display = False
            Next
            If Display Then
                ' Strips leading zeros by turning zeros into spaces, trimming the left side, then
                ' turning the spaces back into zeros. "010" becomes " 1 ", then "1 ", then "10".
                ' An all-zero value becomes "", and such rows are skipped below.
                Chapter = Replace(LTrim(Replace(Row("Chapter"), "0", " ")), " ", "0")
                Verse = Replace(LTrim(Replace(Row("Verse"), "0", " ")), " ", "0")
                If Not Chapter = "" Then
                    RichTextBoxEx_BrowseResults.SelectionFont = Link_Font
                    ' The link text has the form "Title Chapter:Verse", which
                    ' RichTextBoxEx_LinkClicked parses back apart.
                    RichTextBoxEx_BrowseResults.InsertLink(Row("BookTitle") & " " & Chapter & ":" & Verse)
                    RichTextBoxEx_BrowseResults.AppendText(" - " & Row("TextData") & Environment.NewLine & Environment.NewLine)
                    Number_Search_Finds = Number_Search_Finds + 1
                End If
            End If
        Next
        RichTextBoxEx_BrowseResults.Visible = True
    End Sub
    ''' <summary>
    ''' Shades every occurrence of strWord in light gray. Matching ignores case because
    ''' RichTextBoxFinds.MatchCase is not set. Each Find selects its match, so the bold test skips
    ''' link text written with Link_Font. Starting the next search at index + 1 also finds
    ''' overlapping matches, and the loop ends when Find returns -1.
    ''' </summary>
    Public Sub Highlight_Words(ByVal strWord As String)

        Dim Start As Integer
        Start = 0

        Dim index As Integer = -1

        While (InlineAssignHelper(index, RichTextBoxEx_BrowseResults.Find(strWord, Start, RichTextBoxFinds.None)) > -1)
            If RichTextBoxEx_BrowseResults.SelectionFont.Bold <> True Then
                RichTextBoxEx_BrowseResults.SelectionBackColor = Color.LightGray
            End If
            Start = index + 1
        End While
    End Sub
#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Stores value in target and returns it, which lets the While condition in Highlight_Words
    ''' both save the Find result and test it.
    ''' </summary>
    Private Shared Function InlineAssignHelper(Of T)(ByRef target As T, ByVal value As T) As T
#Enable Warning IDE1006 ' Naming Styles
        target = value
        Return value
    End Function
    ''' <summary>
    ''' Turns a clicked link such as "Alma 5:12" back into Book, Chapter_Number and Verse_Number,
    ''' shows that chapter and then selects the verse.
    ''' </summary>
    Private Sub RichTextBoxEx_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles RichTextBoxEx_BrowseResults.LinkClicked

        ' Store vertical scroll position before highlight (moves text to center of screen)
        Scroll_Position = RichTextBoxEx_BrowseResults.GetCharIndexFromPosition(New Drawing.Point(0, 0))
        Dim Colon_Position As Integer
        ' Colon_Position holds the zero-based index of the colon, since InStr counts from 1. For
        ' "John 3:16" it is 6.
        Colon_Position = InStr(1, e.LinkText, ":", CompareMethod.Text) - 1
        Dim End_BookTitle As Integer
        ' Looks back for the space before a chapter of one to three digits. For "John 3:16" index
        ' 4 is a space, so Book is "John", the chapter is "3" and the verse is "16". A chapter of
        ' four or more digits leaves End_BookTitle at 0, so Book comes out empty.
        If e.LinkText.Substring(Colon_Position - 2, 1) = " " Then
            End_BookTitle = Colon_Position - 2
        ElseIf e.LinkText.Substring(Colon_Position - 3, 1) = " " Then
            End_BookTitle = Colon_Position - 3
        ElseIf e.LinkText.Substring(Colon_Position - 4, 1) = " " Then
            End_BookTitle = Colon_Position - 4
        End If
        Book = e.LinkText.Substring(0, End_BookTitle)
        Chapter_Number = e.LinkText.Substring(End_BookTitle + 1, Colon_Position - End_BookTitle - 1)
        Verse_Number = e.LinkText.Substring(Colon_Position + 1)

        ' Titles in this list select the BofM tree and table, and every other title selects the
        ' Bible ones. Because the test is a case-sensitive string equality, the title must match
        ' exactly.
        If Book = "1 Nephi" Or
            Book = "2 Nephi" Or
            Book = "Jacob" Or
            Book = "Enos" Or
            Book = "Jarom" Or
            Book = "Omni" Or
            Book = "Words of Mormon" Or
            Book = "Mosiah" Or
            Book = "Alma" Or
            Book = "Helaman" Or
            Book = "3 Nephi" Or
            Book = "4 Nephi" Or
            Book = "Mormon" Or
            Book = "Ether" Or
            Book = "Moroni" Then

            Tree = Tree_BofM
            Table = Table_BofM
        Else

            Tree = Tree_Bible
            Table = Table_Bible
        End If

        ' Update the text in the Browse Results
        Update_Browse_Results(False)

        ' Update Chapter label, Prev Chapter label, Next Chapter label.
        Label_Chapter.Text = "Chapter " & Chapter_Number
        ' Update_Prev_Next reads Book and Chapter_Number, so it must follow the parsing above.
        Update_Prev_Next()
        Update_Book_Label()

        ' Each rendered verse starts with its number followed by a space, so this selects the
        ' first text of the form "16 " in the chapter just drawn.
        RichTextBoxEx_BrowseResults.Find(Verse_Number & " ")

    End Sub
    Private Sub Tree_BofM_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tree_BofM.AfterSelect
        Tree_Click("Tree_BofM")
    End Sub
    Private Sub Tree_Bible_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Tree_Bible.AfterSelect
        Tree_Click("Tree_Bible")
    End Sub

    ''' <summary>
    ''' Handles a selection in either tree. Only nodes tagged by Fill_Tree as a chapter, a last
    ''' chapter or an only chapter change the view. A multi-chapter book node has no tag, so
    ''' selecting it does nothing.
    ''' </summary>
    Private Sub Tree_Click(ByVal strName As String)
        ' Update Book/Chapter labels, Prev Chapter label, Next Chapter label.

        If strName = "Tree_BofM" Then
            Tree = Tree_BofM
            Table = Table_BofM
        ElseIf strName = "Tree_Bible" Then
            Tree = Tree_Bible
            Table = Table_Bible
        End If
        If (Tree.SelectedNode.Tag = "chapter") Or (Tree.SelectedNode.Tag = "last_chapter") Or (Tree.SelectedNode.Tag = "only_chapter") Then

            If Tree.SelectedNode.Tag = "only_chapter" Then
                ' An only-chapter book node keeps the title as its Text and has Name "1", so the
                ' book comes from Text and the chapter from Name.
                Book = Tree.SelectedNode.Text
            Else
                ' Chapter nodes sit under a book node whose key, set in Fill_Tree, is the book
                ' title.
                Book = Tree.SelectedNode.Parent.Name
            End If
            Chapter_Number = Tree.SelectedNode.Name
            ' Update the text in the Browse Results
            Update_Browse_Results(False)

            Label_Chapter.Text = "Chapter " & Tree.SelectedNode.Name
            Update_Prev_Next()
            If Tree.SelectedNode.Tag = "only_chapter" Then
                Label_Book.Text = Tree.SelectedNode.Text
            Else
                Label_Book.Text = Tree.SelectedNode.Parent.Name
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds a node for each book of Book_Table, named by its BookTitle, holding a node for each of
    ''' its chapters in row order, named by the chapter without leading zeros. A book of one chapter
    ''' is a single node named "1".
    ''' </summary>
    Private Sub Fill_Tree(ByVal Book_Tree As TreeView, ByVal Book_Table As DataTable)
        ' Each verse row is visited, but the ContainsKey checks keep one node per book and one per
        ' chapter. Chapters are listed in the order they first appear.
        For Each Row As DataRow In Book_Table.Rows
            Dim Title As String = Row("BookTitle")
            Dim Chapter As String = Replace(LTrim(Replace(Row("Chapter"), "0", " ")), " ", "0")
            If Not Book_Tree.Nodes.ContainsKey(Title) Then Book_Tree.Nodes.Add(Title, Title)
            If Not Book_Tree.Nodes(Title).Nodes.ContainsKey(Chapter) Then Book_Tree.Nodes(Title).Nodes.Add(Chapter, "Chapter " & Chapter).Tag = "chapter"
        Next
        For Each Book_Node As TreeNode In Book_Tree.Nodes
            ' The last child of each book overwrites its "chapter" tag with "last_chapter".
            Book_Node.LastNode.Tag = "last_chapter"
            ' A book whose only chapter is "1" is collapsed into a single node, which Tree_Click
            ' handles by its "only_chapter" tag.
            If Book_Node.Nodes.Count = 1 And Book_Node.LastNode.Name = "1" Then
                Book_Node.Name = "1"
                Book_Node.Tag = "only_chapter"
                Book_Node.Nodes.Clear()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Has two modes. With Search_Verse False, it clears the box and writes the whole chapter of
    ''' Book and Chapter_Number in verse order. With Search_Verse True, it replaces the text only if
    ''' a row has verse Verse_Number, and otherwise keeps the old text and shows a message.
    ''' </summary>
    Private Sub Update_Browse_Results(ByVal Search_Verse As Boolean)
        Search_Results_Displayed = False
        If Not Search_Verse Then
            RichTextBoxEx_BrowseResults.Clear()
        End If
        Verse_Not_Valid = True
        Dim intVerseNumber As Integer
        intVerseNumber = 1
        Dim bolContinue As Boolean = True
        Dim Chapter, Verse As String
        ' Each pass appends the row whose verse equals intVerseNumber and then advances it. With
        ' rows sorted 1, 2, 3, the first pass appends all three and leaves the counter at 4, and a
        ' second pass finds nothing and ends the loop. Rows out of order take more passes, and a
        ' gap in verse numbers ends the output at the gap.
        While bolContinue
            bolContinue = False
            For Each RowChapter As DataRow In Table.Rows


                ' Book titles are compared ignoring case, while chapters are compared as strings
                ' after their leading zeros are removed.
                If String.Compare(RowChapter("BookTitle"), Book, True) = 0 Then
                    Chapter = Replace(LTrim(Replace(RowChapter("Chapter"), "0", " ")), " ", "0")
                    If Chapter = Chapter_Number Then
                        Verse = Replace(LTrim(Replace(RowChapter("Verse"), "0", " ")), " ", "0")
                        If (Not Search_Verse And CDbl(Verse) = intVerseNumber) Or (Search_Verse And Verse = Verse_Number) Then
                            If Not Search_Verse And CDbl(Verse) = intVerseNumber Then
                                intVerseNumber += 1
                                bolContinue = True
                            End If
                            If Search_Verse And Verse = Verse_Number Then
                                RichTextBoxEx_BrowseResults.Clear()   ' Reset the RichTextBox only if search matches at least one verse number.
                                Verse_Not_Valid = False
                            End If
                            With RichTextBoxEx_BrowseResults
                                ' The verse number gets a light gray background, and the reset
                                ' below gives the verse text that follows a white background.
                                .SelectionBackColor = Color.LightGray
                            End With
                            RichTextBoxEx_BrowseResults.AppendText(Verse)
                            With RichTextBoxEx_BrowseResults
                                .SelectionColor = Control.DefaultForeColor
                                .SelectionBackColor = Color.White
                            End With
                            RichTextBoxEx_BrowseResults.AppendText(" " & RowChapter("TextData") & Environment.NewLine & Environment.NewLine)
                        End If
                    End If

                End If
            Next
        End While

        ' Moves the caret back to the top of the box.
        RichTextBoxEx_BrowseResults.SelectionStart = 0
        If Search_Verse And Verse_Not_Valid Then MsgBox("Verse number not valid.") 'Display verse number not valid on click arrows.
    End Sub
    Private Sub Label_PreviousChapter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_PreviousChapter.Click
        If Label_PreviousChapter.Text <> "" Then
            ' The string is converted to a number, decremented and stored back, so "10" becomes
            ' "9". An empty label marks that Update_Prev_Next found no previous chapter.
            Chapter_Number = Chapter_Number - 1
            Label_Chapter.Text = "Chapter " & Chapter_Number
            Update_Prev_Next()
            ' Update the text in the Browse Results
            Update_Browse_Results(False)
        End If
    End Sub
    Private Sub Label_NextChapter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_NextChapter.Click
        If Label_NextChapter.Text <> "" Then
            ' The same conversion as in the previous-chapter handler. It runs only when
            ' Update_Prev_Next left the Next label non-empty.
            Chapter_Number = Chapter_Number + 1
            Label_Chapter.Text = "Chapter " & Chapter_Number
            Update_Prev_Next()
            ' Update the text in the Browse Results
            Update_Browse_Results(False)
        End If
    End Sub
    ''' <summary>
    ''' Blanks Previous at chapter "1" and blanks Next at the final chapter this list gives for the
    ''' book.
    ''' </summary>
    Private Sub Update_Prev_Next()
        'Update Prev Chapter Label
        If Chapter_Number = "1" Then
            Label_PreviousChapter.Text = ""
        Else
            Label_PreviousChapter.Text = "Previous Chapter"
        End If
        'Update Next Chapter Label
        If String.Compare(Book, "Genesis", True) = 0 And Chapter_Number = "50" _
            Or String.Compare(Book, "Exodus", True) = 0 And Chapter_Number = "40" _
            Or String.Compare(Book, "Leviticus", True) = 0 And Chapter_Number = "27" _
            Or String.Compare(Book, "Numbers", True) = 0 And Chapter_Number = "36" _
            Or String.Compare(Book, "Deuteronomy", True) = 0 And Chapter_Number = "34" _
            Or String.Compare(Book, "Joshua", True) = 0 And Chapter_Number = "24" _
            Or String.Compare(Book, "Judges", True) = 0 And Chapter_Number = "21" _
            Or String.Compare(Book, "Ruth", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "1 Samuel", True) = 0 And Chapter_Number = "31" _
            Or String.Compare(Book, "2 Samuel", True) = 0 And Chapter_Number = "24" _
            Or String.Compare(Book, "1 Kings", True) = 0 And Chapter_Number = "22" _
            Or String.Compare(Book, "2 Kings", True) = 0 And Chapter_Number = "25" _
            Or String.Compare(Book, "1 Chronicles", True) = 0 And Chapter_Number = "29" _
            Or String.Compare(Book, "2 Chronicles", True) = 0 And Chapter_Number = "36" _
            Or String.Compare(Book, "Ezra", True) = 0 And Chapter_Number = "10" _
            Or String.Compare(Book, "Nehemiah", True) = 0 And Chapter_Number = "13" _
            Or String.Compare(Book, "Esther", True) = 0 And Chapter_Number = "10" _
            Or String.Compare(Book, "Job", True) = 0 And Chapter_Number = "42" _
            Or String.Compare(Book, "Psalms", True) = 0 And Chapter_Number = "150" _
            Or String.Compare(Book, "Proverbs", True) = 0 And Chapter_Number = "31" _
            Or String.Compare(Book, "Ecclesiastes", True) = 0 And Chapter_Number = "12" _
            Or String.Compare(Book, "Song of Solomon", True) = 0 And Chapter_Number = "8" _
            Or String.Compare(Book, "Isaiah", True) = 0 And Chapter_Number = "66" _
            Or String.Compare(Book, "Jeremiah", True) = 0 And Chapter_Number = "52" _
            Or String.Compare(Book, "Lamentations", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "Ezekiel", True) = 0 And Chapter_Number = "48" _
            Or String.Compare(Book, "Daniel", True) = 0 And Chapter_Number = "12" _
            Or String.Compare(Book, "Hosea", True) = 0 And Chapter_Number = "14" _
            Or String.Compare(Book, "Joel", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "Amos", True) = 0 And Chapter_Number = "9" _
            Or String.Compare(Book, "Obadiah", True) = 0 Or
            String.Compare(Book, "Jonah", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "Micah", True) = 0 And Chapter_Number = "7" _
            Or String.Compare(Book, "Nahum", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "Habakkuk", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "Zephaniah", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "Haggai", True) = 0 And Chapter_Number = "2" _
            Or String.Compare(Book, "Zechariah", True) = 0 And Chapter_Number = "14" _
            Or String.Compare(Book, "Malachi", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "Matthew", True) = 0 And Chapter_Number = "28" _
            Or String.Compare(Book, "Mark", True) = 0 And Chapter_Number = "16" _
            Or String.Compare(Book, "Luke", True) = 0 And Chapter_Number = "24" _
            Or String.Compare(Book, "John", True) = 0 And Chapter_Number = "21" _
            Or String.Compare(Book, "Acts", True) = 0 And Chapter_Number = "28" _
            Or String.Compare(Book, "Romans", True) = 0 And Chapter_Number = "16" _
            Or String.Compare(Book, "1 Corinthians", True) = 0 And Chapter_Number = "16" _
            Or String.Compare(Book, "2 Corinthians", True) = 0 And Chapter_Number = "13" _
            Or String.Compare(Book, "Galatians", True) = 0 And Chapter_Number = "6" _
            Or String.Compare(Book, "Ephesians", True) = 0 And Chapter_Number = "6" _
            Or String.Compare(Book, "Philippians", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "Colossians", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "1 Thessalonians", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "2 Thessalonians", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "1 Timothy", True) = 0 And Chapter_Number = "6" _
            Or String.Compare(Book, "2 Timothy", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "Titus", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "Philemon", True) = 0 Or
            String.Compare(Book, "Hebrews", True) = 0 And Chapter_Number = "13" _
            Or String.Compare(Book, "James", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "1 Peter", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "2 Peter", True) = 0 And Chapter_Number = "3" _
            Or String.Compare(Book, "1 John", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "2 John", True) = 0 Or
            String.Compare(Book, "3 John", True) = 0 Or
            String.Compare(Book, "Jude", True) = 0 Or
            String.Compare(Book, "Revelation", True) = 0 And Chapter_Number = "22" _
            Or String.Compare(Book, "1 Nephi", True) = 0 And Chapter_Number = "7" _
            Or String.Compare(Book, "2 Nephi", True) = 0 And Chapter_Number = "15" _
            Or String.Compare(Book, "Jacob", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "Enos", True) = 0 _
            Or String.Compare(Book, "Jarom", True) = 0 _
            Or String.Compare(Book, "Omni", True) = 0 _
            Or String.Compare(Book, "Words of Mormon", True) = 0 _
            Or String.Compare(Book, "Mosiah", True) = 0 And Chapter_Number = "13" _
            Or String.Compare(Book, "Alma", True) = 0 And Chapter_Number = "30" _
            Or String.Compare(Book, "Helaman", True) = 0 And Chapter_Number = "5" _
            Or String.Compare(Book, "3 Nephi", True) = 0 And Chapter_Number = "14" _
            Or String.Compare(Book, "4 Nephi", True) = 0 _
            Or String.Compare(Book, "Mormon", True) = 0 And Chapter_Number = "4" _
            Or String.Compare(Book, "Ether", True) = 0 And Chapter_Number = "6" _
            Or String.Compare(Book, "Moroni", True) = 0 And Chapter_Number = "10" Then
            Label_NextChapter.Text = ""
        Else
            Label_NextChapter.Text = "Next Chapter"
        End If
    End Sub

    Private Sub Label_PreviousChapter_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles Label_PreviousChapter.MouseHover
        ' The Cursor set here is the form's own cursor, and the matching MouseLeave handler
        ' restores it.
        Cursor = Cursors.Hand
    End Sub
    Private Sub Label_PreviousChapter_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Label_PreviousChapter.MouseLeave
        Cursor = Cursors.Default
    End Sub
    Private Sub Label_NextChapter_Hover(ByVal sender As Object, ByVal e As EventArgs) Handles Label_NextChapter.MouseHover
        Cursor = Cursors.Hand
    End Sub
    Private Sub Label_NextChapter_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Label_NextChapter.MouseLeave
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' This handler serves both the menu's Opening event and the Copy item's click, so the current
    ''' selection is copied in either case.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.Opening, CopyToolStripMenuItem.Click
        RichTextBoxEx_BrowseResults.Copy()
    End Sub
    ''' <summary>
    ''' Calls the numbered Book_Search functions from 17 down to 5, skipping 16, and returns True as
    ''' soon as one returns True. It returns False if none does.
    ''' </summary>
    Private Function Book_Search() As Boolean
        If Book_Search_17() Then Return True
        If Book_Search_15() Then Return True
        If Book_Search_14() Then Return True
        If Book_Search_13() Then Return True
        If Book_Search_12() Then Return True
        If Book_Search_11() Then Return True
        If Book_Search_10() Then Return True
        If Book_Search_9() Then Return True
        If Book_Search_8() Then Return True
        If Book_Search_7() Then Return True
        If Book_Search_6() Then Return True
        If Book_Search_5() Then Return True
        Return False
    End Function

End Class
