Imports System.Reflection

''' <summary>
''' Drives Form1Book as the program opens it, on the sample databases: text typed and Enter, button
''' clicks, tree node selection and clicks on the labels and links.
''' </summary>
Public Class Form1BookTests
    Implements IDisposable

    ''' <summary>
    ''' A new form is built for each test instance, shown in the constructor and closed in Dispose,
    ''' so no selection, search text, chosen work or font size carries over from one fact to the
    ''' next.
    ''' </summary>
    Private ReadOnly Form As New ElsaBex.Form1Book

    Public Sub New()
        Form.Show()
        ' Lets the window messages queued by Show be handled before a fact starts reading the
        ' trees and labels.
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
    End Sub

    ' Raises a control's event as the user's input does, through its protected On... method.
    Private Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal e As EventArgs)
        ' GetMethod with NonPublic and Instance also finds protected On... methods declared on
        ' base classes, so both RichTextBoxEx's own OnMouseClick override and a plain control's
        ' inherited OnClick or OnKeyDown are found; invoking one runs the handlers the form
        ' attached, with no window message sent.
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {e})
    End Sub

    Private Sub Search_By_Enter(ByVal Text As String)
        Form.TextBox_Search.Text = Text
        ' The KeyEventArgs carries only Enter, so the form sees the same key a user pressing Enter
        ' in the box would send.
        Raise(Form.TextBox_Search, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ' Runs Action and returns the text of the message box that it shows, which is closed; Nothing
    ' where none shows.
    Private Shared Function Message_Of(ByVal Action As Action) As String
        Dim Message As String = Nothing
        ' A Windows Forms timer ticks through the message loop, which a modal message box keeps
        ' running, so the tick can reach the box while Action is still blocked inside it; every 50
        ' ms it checks again until one is open.
        Dim Closer As New Timer With {.Interval = 50}
        AddHandler Closer.Tick,
            Sub()
                For Each Open_Form As Form In Application.OpenForms
                    ' The message box's form class and its private text field are found by name
                    ' through reflection; only the first such form is read and closed.
                    If Open_Form.GetType().Name = "MessageBoxForm" Then
                        Message = Open_Form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Open_Form)
                        Open_Form.Close()
                        Exit For
                    End If
                Next
            End Sub
        Closer.Start()
        ' Action runs on this thread and returns only once any box it shows has been closed by a
        ' tick; where it shows none, Message keeps Nothing, which is what Assert.Null relies on.
        Action()
        ' Disposed straight after, so no later tick closes a box raised by a following step of the
        ' test.
        Closer.Dispose()
        Return Message
    End Function

    Private Function Shown_Lines() As String()
        ' Empty entries are dropped, so an empty results box gives an empty array, as the
        ' zero-match check expects.
        Return Form.RichTextBoxEx_BrowseResults.Text.Split(New Char() {ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ' The references of the listed results, each line being "Book C:V - verse".
    Private Function Result_Links() As String()
        ' Every shown line must hold " - ", so call this only after a word search; a chapter's
        ' verse lines have none.
        Return Shown_Lines().Select(Function(Line) Line.Substring(0, Line.IndexOf(" - "))).ToArray()
    End Function

    Private Shared Function Book_Node(ByVal Tree As TreeView, ByVal Title As String) As TreeNode
        ' A book of one chapter is itself the chapter node and is named by its chapter number, as
        ' the Enos check shows, so it is found by its shown text; First throws when no top node
        ' has that text.
        Return Tree.Nodes.Cast(Of TreeNode)().First(Function(Node) Node.Text = Title)
    End Function

    ' Shows the Browse tab, as the trees stand there, and selects Node.
    Private Sub Pick(ByVal Node As TreeNode)
        Form.TabControl1.SelectedTab = Form.TabPage_Browse
        ' Setting SelectedNode makes the tree raise its selection events, so the form reacts as it
        ' would to the user's own choice.
        Node.TreeView.SelectedNode = Node
    End Sub

    Private Sub Click_Link(ByVal Link As String)
        Dim Box = Form.RichTextBoxEx_BrowseResults
        ' Aims at the link's second character, nudged 2 pixels right and 4 down into the glyph, so
        ' that GetCharIndexFromPosition in OnMouseClick lands inside the stored link range;
        ' IndexOf takes the first place the reference appears in the text.
        Dim Place = Box.GetPositionFromCharIndex(Box.Text.IndexOf(Link) + 1)
        Raise(Box, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, Place.X + 2, Place.Y + 4, 0))
    End Sub

    Private Sub Assert_Labels(ByVal Book As String, ByVal Chapter As String, ByVal Previous As String, ByVal [Next] As String)
        ' An empty string stands for a hidden Previous or Next label, since the form clears their
        ' text rather than hiding them.
        Assert.Equal({Book, Chapter, Previous, [Next]}, {Form.Label_Book.Text, Form.Label_Chapter.Text, Form.Label_PreviousChapter.Text, Form.Label_NextChapter.Text})
    End Sub

    <Fact>
    Public Sub Opens_With_Both_Works_Loaded_And_Both_Trees_Filled()
        ' The sample databases hold just these books, and the trees list them in this order.
        Assert.Equal({"Genesis", "Malachi", "John", "Jude"}, Form.Tree_Bible.Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text))
        Assert.Equal({"1 Nephi", "Enos", "Ether", "Moroni"}, Form.Tree_BofM.Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text))
        Dim Genesis = Form.Tree_Bible.Nodes("Genesis")
        ' Chapter nodes are keyed by chapter number and tagged, with the last one marked
        ' "last_chapter".
        Assert.Equal({"1", "2"}, Genesis.Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Name))
        Assert.Equal({"chapter", "last_chapter"}, Genesis.Nodes.Cast(Of TreeNode)().Select(Function(Node) CStr(Node.Tag)))
        Dim Enos = Book_Node(Form.Tree_BofM, "Enos")
        ' A single-chapter book has no child nodes and carries the "only_chapter" tag itself.
        Assert.Equal({"1", "only_chapter", "0"}, {Enos.Name, Enos.Tag, Enos.Nodes.Count.ToString()})
    End Sub

    <Fact>
    Public Sub A_Chapter_Picked_From_Either_Tree_Shows_Its_Verses_In_Order()
        Pick(Form.Tree_Bible.Nodes("Genesis").Nodes("1"))
        Dim Verses = Shown_Lines()
        Assert.Equal(5, Verses.Length)
        Assert.Equal("1 In the beginning God created the heaven and the earth.", Verses(0))
        Assert.Equal("5 And God called the light Day, and the darkness he called Night. And the evening and the morning were the first day.", Verses(4))
        ' On a book's first chapter, Previous is blank while Next shows.
        Assert_Labels("Genesis", "Chapter 1", "", "Next Chapter")

        Pick(Form.Tree_BofM.Nodes("1 Nephi").Nodes("2"))
        ' The first two characters of each line are the verse number and its space, so this checks
        ' that verses 1 to 4 appear in order.
        Assert.Equal({"1 ", "2 ", "3 ", "4 "}, Shown_Lines().Select(Function(Line) Line.Substring(0, 2)))
        Assert.StartsWith("1 For behold, it came to pass that the Lord spake unto my father", Shown_Lines()(0))
        Assert_Labels("1 Nephi", "Chapter 2", "Previous Chapter", "Next Chapter")
    End Sub

    <Fact>
    Public Sub A_Book_Of_One_Chapter_Shows_Its_Text_Without_Previous_Or_Next()
        Pick(Book_Node(Form.Tree_Bible, "Jude"))
        Assert.Equal(3, Shown_Lines().Length)
        Assert.Equal("2 Mercy unto you, and peace, and love, be multiplied.", Shown_Lines()(1))
        Assert_Labels("Jude", "Chapter 1", "", "")

        Pick(Book_Node(Form.Tree_BofM, "Enos"))
        Assert.Equal("2 And I will tell you of the wrestle which I had before God, before I received a remission of my sins.", Shown_Lines()(1))
        Assert_Labels("Enos", "Chapter 1", "", "")
    End Sub

    <Fact>
    Public Sub Previous_And_Next_Step_Through_A_Book_And_Next_Hides_On_Its_Last_Chapter()
        Pick(Form.Tree_Bible.Nodes("Malachi").Nodes("3"))
        Assert_Labels("Malachi", "Chapter 3", "Previous Chapter", "Next Chapter")

        ' Clicking the label raises OnClick, just as the mouse would.
        Raise(Form.Label_NextChapter, "OnClick", EventArgs.Empty)
        ' Chapter 4 is Malachi's last chapter here, so Next goes blank while Previous stays.
        Assert_Labels("Malachi", "Chapter 4", "Previous Chapter", "")
        Assert.Equal(6, Shown_Lines().Length)
        Assert.StartsWith("1 For, behold, the day cometh", Shown_Lines()(0))

        Raise(Form.Label_PreviousChapter, "OnClick", EventArgs.Empty)
        Assert_Labels("Malachi", "Chapter 3", "Previous Chapter", "Next Chapter")
        Assert.StartsWith("1 Behold, I will send my messenger", Shown_Lines()(0))
    End Sub

    <Fact>
    Public Sub A_Reference_Shows_Its_Chapter_Or_Verse_By_Enter_And_By_The_Search_Button()
        Search_By_Enter("genesis 2")
        Assert_Labels("Genesis", "Chapter 2", "Previous Chapter", "Next Chapter")
        Assert.Equal(3, Shown_Lines().Length)
        Assert.Equal("1 Thus the heavens and the earth were finished, and all the host of them.", Shown_Lines()(0))

        ' The book name is matched in any case, and a Chapter:Verse reference shows only that one
        ' verse, while the labels name its chapter.
        Form.TextBox_Search.Text = "1 NEPHI 1:2"
        Form.Button_Search.PerformClick()
        Assert.Equal({"2 Yea, I make a record in the language of my father, which consists of the learning of the Jews and the language of the Egyptians."}, Shown_Lines())
        Assert_Labels("1 Nephi", "Chapter 1", "", "Next Chapter")
    End Sub

    <Fact>
    Public Sub Mistakes_Are_Told_And_The_Next_Search_Still_Works()
        Form.TextBox_Search.Text = ""
        Assert.Equal("The search box is empty.", Message_Of(Sub() Form.Button_Search.PerformClick()))

        ' Genesis has only two chapters in the sample data, so 51 is rejected.
        Assert.Equal("Chapter number not valid.", Message_Of(Sub() Search_By_Enter("Genesis 51")))
        Assert.Null(Message_Of(Sub() Search_By_Enter("John 1:3")))
        Assert.Equal({"3 All things were made by him; and without him was not any thing made that was made."}, Shown_Lines())
        Assert_Labels("John", "Chapter 1", "", "Next Chapter")

        Assert.Equal("Verse number not valid.", Message_Of(Sub() Search_By_Enter("John 1:99")))
        ' A rejected reference leaves the verse shown before it in place.
        Assert.Equal({"3 All things were made by him; and without him was not any thing made that was made."}, Shown_Lines())
    End Sub

    <Fact>
    Public Sub Words_Are_Searched_In_The_Chosen_Works_With_Each_Result_A_Link()
        Search_By_Enter("light")
        ' Results from both works come in one list, each line starting with its reference.
        Assert.Equal({"Ether 3:4", "Genesis 1:3", "Genesis 1:4", "Genesis 1:5", "John 1:4", "John 1:5"}, Result_Links())
        Assert.Equal("Genesis 1:3 - And God said, Let there be light: and there was light.", Shown_Lines()(1))
        ' For a word search the book label is blank and the chapter label carries the match count.
        Assert_Labels("", "6 scripture matches", "", "")
        Dim Box = Form.RichTextBoxEx_BrowseResults
        ' The reference is bold as a link but the verse text after it is not, which shows that
        ' InsertLink resets the formatting.
        Box.Select(Box.Text.IndexOf("Genesis 1:3"), 11)
        Assert.True(Box.SelectionFont.Bold)
        Box.Select(Box.Text.IndexOf("And God said"), 12)
        Assert.False(Box.SelectionFont.Bold)

        Form.ListBox_Search.SelectedItem = "Bible"
        Search_By_Enter("light")
        Assert.Equal({"Genesis 1:3", "Genesis 1:4", "Genesis 1:5", "John 1:4", "John 1:5"}, Result_Links())
        Assert.Equal("5 scripture matches", Form.Label_Chapter.Text)

        Form.ListBox_Search.SelectedItem = "Book of Mormon"
        Search_By_Enter("light")
        Assert.Equal({"Ether 3:4"}, Result_Links())
        ' One result takes the singular "match".
        Assert.Equal("1 scripture match", Form.Label_Chapter.Text)
    End Sub

    <Fact>
    Public Sub A_Word_Counts_After_A_Space_In_Any_Case_Or_Capitalised_And_Every_Word_Must_Stand()
        Search_By_Enter("zedekiah")
        Assert.Equal({"1 Nephi 1:4"}, Result_Links())
        ' A fragment from inside a word matches nothing, and the count still reads 0.
        Search_By_Enter("ight")
        Assert.Empty(Shown_Lines())
        Assert.Equal("0 scripture matches", Form.Label_Chapter.Text)
        ' Every word must appear in a verse, so only the verses holding both are listed.
        Search_By_Enter("light darkness")
        Assert.Equal({"Ether 3:4", "Genesis 1:4", "Genesis 1:5", "John 1:5"}, Result_Links())
    End Sub

    <Fact>
    Public Sub Words_Written_With_A_Comma_Or_A_Trailing_Space_Are_Searched()
        ' The comma is taken as a separator, not as part of a word.
        Search_By_Enter("earth, heaven")
        Assert.Equal({"Genesis 1:1", "Genesis 2:1"}, Result_Links())
        Assert.Equal("2 scripture matches", Form.Label_Chapter.Text)
        ' The trailing space is dropped, which gives the same six matches as "light".
        Search_By_Enter("light ")
        Assert.Equal("6 scripture matches", Form.Label_Chapter.Text)
    End Sub

    <Fact>
    Public Sub A_Result_Link_Opens_Its_Chapter_And_Back_Lists_The_Results_Again()
        Search_By_Enter("light")
        Dim Results = Form.RichTextBoxEx_BrowseResults.Text
        Click_Link("John 1:4")
        Assert_Labels("John", "Chapter 1", "", "Next Chapter")
        Assert.Equal(5, Shown_Lines().Length)
        Assert.Equal("4 In him was life; and the life was the light of men.", Shown_Lines()(3))

        ' Back works with an empty search box and shows the same results text that was saved
        ' earlier.
        Form.TextBox_Search.Text = ""
        Form.Button_Back_Search.PerformClick()
        Assert.Equal(Results, Form.RichTextBoxEx_BrowseResults.Text)
        Assert.Equal("6 scripture matches", Form.Label_Chapter.Text)
    End Sub

    <Fact>
    Public Sub A_Link_To_A_Two_Digit_Chapter_Of_The_Book_Of_Mormon_Opens_It()
        ' Moroni 10 has a two-digit chapter number, and clicking its link still opens the right
        ' chapter.
        Search_By_Enter("eternal father")
        Assert.Equal({"Enos 1:3", "Moroni 10:4"}, Result_Links())
        Click_Link("Moroni 10:4")
        Assert_Labels("Moroni", "Chapter 10", "Previous Chapter", "")
        Assert.Equal(5, Shown_Lines().Length)
        Assert.StartsWith("4 And when ye shall receive these things", Shown_Lines()(3))
    End Sub

    <Fact>
    Public Sub A_Font_Size_Sets_The_Text_Size_And_Lists_Shown_Results_Again()
        Search_By_Enter("light")
        Dim Results = Form.RichTextBoxEx_BrowseResults.Text
        ' The box is cleared first, so getting the text back proves the font change lists the
        ' results again and does not just keep the old text.
        Form.RichTextBoxEx_BrowseResults.Clear()
        Form.RadioButton16.PerformClick()
        Assert.Equal(16.0F, Form.RichTextBoxEx_BrowseResults.Font.Size)
        Assert.Equal(Results, Form.RichTextBoxEx_BrowseResults.Text)

        Pick(Form.Tree_Bible.Nodes("Genesis").Nodes("2"))
        ' After a chapter is picked, a font change shows that chapter again, not the earlier
        ' search.
        Form.RadioButton12.PerformClick()
        Assert.Equal(12.0F, Form.RichTextBoxEx_BrowseResults.Font.Size)
        Assert_Labels("Genesis", "Chapter 2", "Previous Chapter", "Next Chapter")
        Assert.Equal(3, Shown_Lines().Length)
    End Sub

    <Fact>
    Public Sub Copy_Puts_The_Selected_Text_On_The_Clipboard()
        Pick(Form.Tree_Bible.Nodes("Genesis").Nodes("1"))
        ' The clipboard is given other text first, so leftover contents cannot pass for the copy.
        Clipboard.SetText("nothing yet")
        ' Starting at 2 skips the verse number "1 ", and 16 characters cover "In the beginning".
        Form.RichTextBoxEx_BrowseResults.Select(2, 16)
        Form.CopyToolStripMenuItem.PerformClick()
        Assert.Equal("In the beginning", Clipboard.GetText())
    End Sub
End Class
