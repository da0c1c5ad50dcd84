Namespace Base.InventoryFree
    Public Class Info
        ''' <summary>
        ''' Captions for the free-item pair of an item code; they equal the fixed names of Free01
        ''' and Free02.
        ''' </summary>
        Public Shared ReadOnly PM As New Info With {.A01_cInvCode = "存货编码", .A02_cFree1 = "自由项1", .A03_cFree2 = "自由项2"}
        Public Property A01_cInvCode As String
        Public Property A02_cFree1 As String
        Public Property A03_cFree2 As String
    End Class
End Namespace
