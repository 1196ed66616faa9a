Imports System.Reflection

''' <summary>
''' Form1, the earlier main window, has no designer code and nothing opens it: the test gives it the
''' two labels and the book and chapter that browsing sets, and updates the labels as browsing does.
''' </summary>
Public Class Form1Tests

    Private Shared Function Next_Label(ByVal Book As String, ByVal Chapter_Number As String) As String
        Using Form As New ElsaBex.Form1 With {.Label_PreviousChapter = New Label, .Label_NextChapter = New Label}
            Dim Flags = BindingFlags.NonPublic Or BindingFlags.Instance
            GetType(ElsaBex.Form1).GetField("Book", Flags).SetValue(Form, Book)
            GetType(ElsaBex.Form1).GetField("Chapter_Number", Flags).SetValue(Form, Chapter_Number)
            GetType(ElsaBex.Form1).GetMethod("Update_Prev_Next", Flags).Invoke(Form, Nothing)
            Return Form.Label_NextChapter.Text
        End Using
    End Function

    <Fact>
    Public Sub Next_Hides_On_A_Books_Last_Chapter_Alone()
        Assert.Equal({"Next Chapter", "", "Next Chapter", "", ""},
                     {Next_Label("1 Timothy", "5"), Next_Label("1 Timothy", "6"), Next_Label("2 Timothy", "3"), Next_Label("2 Timothy", "4"), Next_Label("Obadiah", "1")})
    End Sub
End Class
