Imports System.Data.OleDb

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Search As System.Windows.Forms.TabPage
    Friend WithEvents ListBox_Search1 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox_Search1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Search1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage_SearchResults As System.Windows.Forms.TabPage
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Search2 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox_Search2 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Search2 As System.Windows.Forms.Button
    Friend WithEvents TabPage_Browse As System.Windows.Forms.TabPage
    Friend WithEvents TabPage_BrowseResults As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Tree_BofM As System.Windows.Forms.TreeView
    Friend WithEvents Tree_NewTestament As System.Windows.Forms.TreeView
    Friend WithEvents Tree_OldTestament As System.Windows.Forms.TreeView
    Friend WithEvents TabPage_About As System.Windows.Forms.TabPage
    Friend WithEvents RichTextBox_BrowseResults As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel_SearchResults As System.Windows.Forms.Panel
    Friend WithEvents RichTextBox_SearchResults As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel_BrowseResults As System.Windows.Forms.Panel
    Friend WithEvents Label_Chapter As System.Windows.Forms.Label
    Friend WithEvents Label_Book As System.Windows.Forms.Label
    Friend WithEvents Label_PreviousChapter As System.Windows.Forms.Label
    Friend WithEvents Label_NextChapter As System.Windows.Forms.Label

#Region "Globals"

    ''' <summary>
    ''' Tree and Table hold whichever tree was last used, so the previous and next chapter handlers
    ''' browse the same source. Chapter_Number holds the chapter as text without leading zeros.
    ''' </summary>
    Dim Table_Bible As DataTable
    Dim Table_BofM As DataTable
    Dim Tree As TreeView
    Dim Table As DataTable
    Dim Book As String
    Dim Chapter_Number As String

#End Region

    ''' <summary>
    ''' Both scripture databases are read into memory once here. All browsing afterwards filters
    ''' these tables and does not query again. The Jet 4.0 provider runs only in a 32-bit process.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim da, da2 As OleDbDataAdapter
        Dim cmd As OleDbCommand
        Dim con As OleDbConnection
        Dim strSQL As String

        'select the first entry in the listboxes
        ListBox_Search1.SelectedIndex = 0
        ' SelectedIndex = 0 throws if a listbox has no items.
        ListBox_Search2.SelectedIndex = 0

#Region "Bible table"
        'SQL string
        strSQL = "SELECT BookTitle, Chapter, Verse, TextData FROM BibleTable"

        'open a connection to a database
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\KJV.mdb")

        'create a SQL command object based on our connection
        cmd = New OleDbCommand(strSQL, con)

        'open a dataAdapater to access the database
        da = New OleDbDataAdapter(cmd)

        'open the database connection
        con.Open()

        'fill the table (datatable) from the database
        da.Fill(Table_Bible)

        'close the connection to the database
        con.Close()
#End Region

#Region "BofM table"

        'SQL string
        strSQL = "SELECT BookTitle, Chapter, Verse, TextData FROM 1990_Book_of_Mormon"

        'open a connection to a database
        con = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=|DataDirectory|\BofM_1990.mdb")

        'create a SQL command object based on our connection
        cmd = New OleDbCommand(strSQL, con)

        'open a dataAdapater to access the database
        da2 = New OleDbDataAdapter(cmd)

        'open the database connection
        con.Open()

        'fill the table (datatable) from the database
        da2.Fill(Table_BofM)

        'close the connection to the database
        con.Close()

#End Region

    End Sub

#Region "Search"

    '-----------------------------------------------------------------------------------------------
    'Button was clicked
    '-----------------------------------------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Search1.Click

        Dim strSearch As String = TextBox_Search1.Text

        'validate input
        If strSearch = "" Then
            ' Only an empty box is rejected. Text made only of spaces passes.
            MsgBox("The search box is empty!")
            Exit Sub
        End If

        'clear the search box
        TextBox_Search1.Clear()

        'switch to results
        TabControl1.SelectedTab = TabPage_SearchResults

    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Search2.Click

        Dim strSearch As String = TextBox_Search2.Text

        'validate input
        If strSearch = "" Then
            MsgBox("The search box is empty!")
            Exit Sub
        End If

        'clear the search box
        TextBox_Search2.Clear()

    End Sub
    '-----------------------------------------------------------------------------------------------
    'Listbox was clicked
    '-----------------------------------------------------------------------------------------------
    Private Sub ListBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Search1.Click
        ' Keeps the two search listboxes on the same entry, so both must hold the same number of
        ' items.
        ListBox_Search2.SelectedIndex = ListBox_Search1.SelectedIndex
    End Sub
    Private Sub ListBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_Search2.Click
        ListBox_Search1.SelectedIndex = ListBox_Search2.SelectedIndex
    End Sub

#End Region

#Region "Browse"

    '-----------------------------------------------------------------------------------------------
    'A tree was clicked
    '-----------------------------------------------------------------------------------------------
    Private Sub Tree_BofM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_BofM.AfterSelect
        Tree_Click("Tree_BofM")
    End Sub
    Private Sub Tree_OldTestament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_OldTestament.AfterSelect
        Tree_Click("Tree_OldTestament")
    End Sub
    Private Sub Tree_NewTestament_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree_NewTestament.AfterSelect
        Tree_Click("Tree_NewTestament")
    End Sub

    '-----------------------------------------------------------------------------------------------
    'generalized sub that handles clicking all the trees
    '-----------------------------------------------------------------------------------------------
    Private Sub Tree_Click(ByVal strName As String)

        ' Old and New Testament share Table_Bible. Any name not matched here falls through to the
        ' New Testament tree.
        If strName = "Tree_BofM" Then
            Tree = Tree_BofM
            Table = Table_BofM
        ElseIf strName = "Tree_OldTestament" Then
            Tree = Tree_OldTestament
            Table = Table_Bible
        Else
            Tree = Tree_NewTestament
            Table = Table_Bible
        End If

        'check if a chapter was selected
        If Tree.SelectedNode.Tag = "chapter" Or _
           Tree.SelectedNode.Tag = "last_chapter" Or _
           Tree.SelectedNode.Tag = "only_chapter" Then
            If Tree.SelectedNode.Tag = "only_chapter" Then
                Label_Book.Text = Tree.SelectedNode.Text
                Book = Tree.SelectedNode.Text
            Else
                Label_Book.Text = Tree.SelectedNode.Parent.Name
                Book = Tree.SelectedNode.Parent.Name
            End If

            Label_Chapter.Text = "Chapter " & Tree.SelectedNode.Name
            ' Book, Chapter_Number, Tree and Table are all set before the two updates below, which
            ' read them.
            Chapter_Number = Tree.SelectedNode.Name

            'find the prev and next of the selected chapter
            Update_Prev_Next()
            'write the scripture in the selected chapter
            Update_Browse_Results()

            'switch to results
            TabControl1.SelectedTab = TabPage_BrowseResults
        End If

    End Sub
    ''' <summary>
    ''' Scans every row of the current Table and keeps those whose BookTitle and stripped Chapter
    ''' match. Verses appear in the order the rows were loaded, and the queries have no ORDER BY.
    ''' </summary>
    Private Sub Update_Browse_Results()

        Dim strChapter, strVerse As String

        'clear the textboxes
        RichTextBox_BrowseResults.Clear()

        'loop thru all records 
        For Each row As DataRow In Table.Rows

            'want this book
            If row("BookTitle") = Book Then
                'write selected chapter to richtextbox
                strChapter = Replace(LTrim(Replace(row("Chapter"), "0", " ")), " ", "0")
                ' Chapter is compared as text, so leading zeros are stripped first: zeros become
                ' spaces, the left is trimmed, and spaces go back to zeros. "010" becomes " 1 ",
                ' then "1 ", then "10". An all-zero value becomes "".
                If strChapter = Chapter_Number Then

                    'foreground color is white background is gray
                    With RichTextBox_BrowseResults
                        ' The colors must be set before appending, so only the verse number is
                        ' drawn white on gray.
                        .SelectionColor = Color.White
                        .SelectionBackColor = Color.Gray
                    End With
                    'remove leading zeros
                    strVerse = Replace(LTrim(Replace(row("Verse"), "0", " ")), " ", "0")
                    RichTextBox_BrowseResults.AppendText(strVerse)
                    'foreground and background colors back to the defaults
                    With RichTextBox_BrowseResults
                        ' Reset before the verse text is appended, or the text would take the
                        ' highlight colors too.
                        .SelectionColor = Control.DefaultForeColor
                        .SelectionBackColor = Control.DefaultBackColor
                    End With
                    ' Each verse ends with a newline, so every verse sits on its own line.
                    RichTextBox_BrowseResults.AppendText(" " & row("TextData") & System.Environment.NewLine)

                End If
            End If
        Next

        'scroll to the top
        RichTextBox_BrowseResults.SelectionStart = 0

    End Sub
    Private Sub Label_PreviousChapter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_PreviousChapter.Click
        'there is a previous chapter
        If Not Label_PreviousChapter.Text = "" Then

            ' Chapter_Number is a String, so the subtraction converts it to a number and the
            ' result is stored back as text without leading zeros. "10" - 1 gives "9", which
            ' matches the stripped Chapter values.
            Chapter_Number = Chapter_Number - 1

            Label_Chapter.Text = "Chapter " & Chapter_Number

            'find the prev and next of current chapter
            Update_Prev_Next()

            'get new results
            Update_Browse_Results()

        End If
    End Sub
    Private Sub Label_NextChapter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label_NextChapter.Click
        'there is a next chapter
        If Not Label_NextChapter.Text = "" Then

            ' The addition is numeric because one side is a number, so "9" + 1 gives "10", not
            ' "91".
            Chapter_Number = Chapter_Number + 1


            Label_Chapter.Text = "Chapter " & Chapter_Number

            'find the prev and next of current chapter
            Update_Prev_Next()

            'get new results
            Update_Browse_Results()

        End If
    End Sub

#End Region

End Class
