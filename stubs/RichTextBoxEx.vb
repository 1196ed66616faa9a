' Stand-in for the RichTextBoxLinks.RichTextBoxEx control: a RichTextBox whose InsertLink appends
' text shown as a link, and which raises LinkClicked with that text when the link is clicked.
Namespace Global.RichTextBoxLinks

    Public Class RichTextBoxEx
        Inherits System.Windows.Forms.RichTextBox

        ' Start and length of each link in the text.
        Private ReadOnly Links As New List(Of KeyValuePair(Of Integer, Integer))

        ''' <summary>
        ''' Appends Text at the end as a bold, underlined, blue link; text appended after it is plain.
        ''' </summary>
        Public Sub InsertLink(ByVal Text As String)
            Dim Start = TextLength
            AppendText(Text)
            [Select](Start, Text.Length)
            SelectionFont = New Font(Font, FontStyle.Bold Or FontStyle.Underline)
            SelectionColor = Color.Blue
            [Select](TextLength, 0)
            SelectionFont = Font
            SelectionColor = ForeColor
            Links.Add(New KeyValuePair(Of Integer, Integer)(Start, Text.Length))
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim Index = GetCharIndexFromPosition(e.Location)
            For Each Link In Links
                If Index >= Link.Key And Index < Link.Key + Link.Value Then
                    OnLinkClicked(New LinkClickedEventArgs(Text.Substring(Link.Key, Link.Value)))
                    Exit For
                End If
            Next
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If TextLength = 0 Then Links.Clear()
            MyBase.OnTextChanged(e)
        End Sub
    End Class

End Namespace
