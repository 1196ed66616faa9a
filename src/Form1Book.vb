' Drives a scripture reader form: loading fills Table_Bible and Table_BofM from two database files
' and builds one tree per table, and the search box or button then runs Search. Search first
' offers the text to Book_Search, and on success to Chapter_Search and then Chapter_Verse_Search,
' updating the chapter, navigation and book labels. When Book_Search fails, the text is split into
' words that are searched in the collections picked in ListBox_Search, appended to the results box
' and highlighted. The flags Chapter_Not_Valid and Verse_Not_Valid, plus Book, Chapter_Number,
' Text_Words and Number_Search_Finds, are state shared with the other helpers Search calls.
Imports System.Data.OleDb

Partial Public Class Form1Book
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Search As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage_Browse As System.Windows.Forms.TabPage
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Tree_BofM As System.Windows.Forms.TreeView
    Friend WithEvents Tree_Bible As System.Windows.Forms.TreeView
    Friend WithEvents Label_PreviousChapter As System.Windows.Forms.Label
    Friend WithEvents Label_NextChapter As System.Windows.Forms.Label
    Friend WithEvents Label_Chapter As System.Windows.Forms.Label
    Friend WithEvents Label_Book As System.Windows.Forms.Label
    Friend WithEvents Panel_BrowseResults As System.Windows.Forms.Panel
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Search As System.Windows.Forms.ListBox
    Friend WithEvents TextBox_Search As System.Windows.Forms.TextBox
    Friend WithEvents Button_Search As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents RichTextBoxEx_BrowseResults As RichTextBoxLinks.RichTextBoxEx
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button_Back_Search As System.Windows.Forms.Button
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton18 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Blanking the navigation labels keeps them empty until a first search fills them;
        ' selecting index 0 gives ListBox_Search a SelectedItem, which Search reads with ToString.
        RadioButton14.Checked = True
        Label_PreviousChapter.Text = ""
        Label_NextChapter.Text = ""
        Label_Book.Text = ""
        Label_Chapter.Text = ""
        ListBox_Search.SelectedIndex = 0

        Dim dp1 As OleDbDataAdapter
        Dim dp2 As OleDbDataAdapter
        Dim cmd1 As OleDbCommand
        Dim cn1 As OleDbConnection
        Dim sqlString1 As String
        ' Both queries pull the same four columns in the same order, so Fill_Tree receives tables
        ' with matching column lists.
        sqlString1 = "SELECT BookTitle, Chapter, Verse, TextData FROM BibleTable"
        cn1 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\KJV.mdb")
        cmd1 = New OleDbCommand(sqlString1, cn1)
        dp1 = New OleDbDataAdapter(cmd1)
        ' The connection is open only around Fill and is closed before cn1 is reassigned to the
        ' second database file.
        cn1.Open()
        dp1.Fill(Table_Bible)
        cn1.Close()
        sqlString1 = "SELECT BookTitle, Chapter, Verse, TextData FROM 1990_Book_of_Mormon"
        cn1 = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\BofM_1990.mdb")
        cmd1 = New OleDbCommand(sqlString1, cn1)
        dp2 = New OleDbDataAdapter(cmd1)
        cn1.Open()
        dp2.Fill(Table_BofM)
        cn1.Close()
        ' The trees are built only after both tables have been filled.
        Fill_Tree(Tree_Bible, Table_Bible)
        Fill_Tree(Tree_BofM, Table_BofM)
        ' Focus goes to the search box so the user can type at once.
        TextBox_Search.Select()
    End Sub

    Private Sub TextBox_Search_KeyDown(ByVal sender As Object, _
                                       ByVal e As KeyEventArgs) _
                                       Handles TextBox_Search.KeyDown

        ' Enter runs the same Search as the button, and SuppressKeyPress stops the key from
        ' reaching the text box itself.
        If e.KeyCode = Keys.Enter Then
            Search()
            e.SuppressKeyPress = True
        End If

    End Sub

    Private Sub Search() Handles Button_Search.Click
        ' Clearing both tree selections leaves neither tree showing a stale node once new results
        ' replace the display.
        Tree_BofM.SelectedNode = Nothing
        Tree_Bible.SelectedNode = Nothing

        If TextBox_Search.Text = "" Then
            MsgBox("The search box is empty.")
        ElseIf Book_Search() Then
            If Chapter_Search(Chapter_Verse_Text) Then
                Update_Browse_Results(False)
                Label_Chapter.Text = "Chapter " & Chapter_Number
                Update_Prev_Next()
                Update_Book_Label()
            ElseIf Not Chapter_Not_Valid And _
                   Chapter_Verse_Search(Chapter_Verse_Text) Then
                Update_Browse_Results(True)
                ' With Verse_Not_Valid set, the results are still updated but the chapter,
                ' navigation and book labels keep their previous text.
                If Not Verse_Not_Valid Then
                    Label_Chapter.Text = "Chapter " & Chapter_Number
                    Update_Prev_Next()
                    Update_Book_Label()
                End If
            ElseIf Chapter_Not_Valid Then
                ' Clearing the flag here lets the next search start without the earlier failure.
                Chapter_Not_Valid = False
            End If
        ElseIf Not Chapter_Not_Valid Then

            Dim i As Object

            ' This must run first because it fills Text_Words, which the highlighting loop below
            ' reads.
            Multiple_Word_Search()

            Cursor = Cursors.WaitCursor
            RichTextBoxEx_BrowseResults.Clear()
            Label_PreviousChapter.Text = ""
            Label_NextChapter.Text = ""
            Label_Book.Text = ""
            Label_Chapter.Text = ""
            ' The count is zeroed before either search runs and read after both to build the match
            ' label.
            Number_Search_Finds = 0

            ' For "Bible and Book of Mormon" both tests pass, and the order of the two blocks puts
            ' Book of Mormon results ahead of Bible results.
            If ListBox_Search.SelectedItem.ToString() = "Bible and Book of Mormon" Or _
                ListBox_Search.SelectedItem.ToString() = "Book of Mormon" Then
                Search_and_Append("Search_BofM")
            End If

            If ListBox_Search.SelectedItem.ToString() = "Bible and Book of Mormon" Or _
                ListBox_Search.SelectedItem.ToString() = "Bible" Then
                Search_and_Append("Search_Bible")
            End If

            ' Highlighting runs once per search word, after all results are in the box.
            For Each i In Text_Words
                Highlight_Words(i)
            Next

            ' A count of 1 gives "1 scripture match"; 0 or 2 give "0 scripture matches" or "2
            ' scripture matches".
            If Number_Search_Finds = 1 Then
                Label_Chapter.Text = Number_Search_Finds & " scripture match"
            Else
                Label_Chapter.Text = Number_Search_Finds & " scripture matches"
            End If

            Cursor = Cursors.Default
        Else
            Chapter_Not_Valid = False
        End If

    End Sub

    ''' <summary>
    ''' Title-cases Book for Label_Book. The two names whose "of" stays lowercase are matched
    ''' case-insensitively and also overwrite Book, while the other branches change only the label.
    ''' When the second character is a space, as in "1 JOHN", the third character is uppercased and
    ''' the rest lowercased, giving "1 John". Otherwise the first character is uppercased and the
    ''' rest lowercased, so "GENESIS" becomes "Genesis".
    ''' </summary>
    Private Sub Update_Book_Label()

        Dim Book_Char = Book.ToCharArray

        If String.Compare(Book, "song of solomon", True) = 0 Then
            Book = "Song of Solomon"
            Label_Book.Text = Book
        ElseIf String.Compare(Book, "words of mormon", True) = 0 Then
            Book = "Words of Mormon"
            Label_Book.Text = Book
        Else
            If Book_Char(1) = " " Then
                Book_Char(2) = Char.ToUpper(Book_Char(2))
                For i = 3 To Book_Char.Length - 1
                    Book_Char(i) = Char.ToLower(Book_Char(i))
                Next
                Label_Book.Text = New String(Book_Char)
            Else
                Book_Char(0) = Char.ToUpper(Book_Char(0))
                For i = 1 To Book_Char.Length - 1
                    Book_Char(i) = Char.ToLower(Book_Char(i))
                Next
                Label_Book.Text = New String(Book_Char)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the words of TextBox_Search in Text_Words. Only space, comma, period and semicolon
    ''' separate words, so other punctuation such as "?" stays inside a word.
    ''' </summary>
    Private Sub Multiple_Word_Search()
        Dim book_text As String
        ' Empty entries are dropped, so "faith, hope" splits into "faith" and "hope".
        Dim book_text_split As Char() = New Char() {" "c, ","c, "."c, ";"c}
        book_text = TextBox_Search.Text
        Text_Words = book_text.Split(book_text_split, StringSplitOptions.RemoveEmptyEntries)
    End Sub
End Class
