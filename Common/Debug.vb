''' <summary>
''' Shows a message with only an OK button under the given title.
''' </summary>
Public Class Debug
    Public Shared Sub myMsg(ByVal msg As String, ByVal title As String)
        MsgBox(msg, MsgBoxStyle.OkOnly, title)
    End Sub
End Class
