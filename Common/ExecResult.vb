''' <summary>
''' Outcome of a save: the first member on success, the second on any failure.
''' </summary>
Public Enum ExecResult
    成功
    失败
End Enum
