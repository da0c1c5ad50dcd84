Public Class Functions
    ''' <summary>
    ''' Asks a Yes/No question and returns the answer.
    ''' </summary>
    Public Shared Function Confirm(ByVal prompt As String, ByVal title As String) As MsgBoxResult
        Return MsgBox(prompt, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, title)
    End Function
End Class
