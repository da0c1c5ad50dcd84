Namespace ST
    Public Class CurrentStockInfo
        ''' <summary>
        ''' Captions for on-hand stock per warehouse and item; the free-item captions equal the
        ''' fixed names of Free01 and Free02.
        ''' </summary>
        Public Shared ReadOnly PM As New CurrentStockInfo With {.A01_cWhCode = "仓库编码", .A02_cInvCode = "存货编码", .A03_cQuantity = "现存量", .A04_cFree1 = "自由项1", .A05_cFree2 = "自由项2"}
        Public Property A01_cWhCode As String
        Public Property A02_cInvCode As String
        Public Property A03_cQuantity As String
        Public Property A04_cFree1 As String
        Public Property A05_cFree2 As String
    End Class
End Namespace
