Namespace Base.Inventory
    Public Class InventoryInfo
        ''' <summary>
        ''' PM holds one caption per property; the two free-item captions equal the fixed names
        ''' DefineId gives Free01 and Free02, so these columns line up with them.
        ''' </summary>
        Public Shared ReadOnly PM As New InventoryInfo With {.A01_cInvCode = "存货编码", .A02_cInvName = "存货名称", .A03_cFree1 = "自由项1", .A04_cFree2 = "自由项2"}
        Public Property A01_cInvCode As String
        Public Property A02_cInvName As String
        Public Property A03_cFree1 As String
        Public Property A04_cFree2 As String
    End Class

    Public Class BalanceInfo
        ''' <summary>
        ''' The balance quantity is kept as text, like every property in these models.
        ''' </summary>
        Public Shared ReadOnly PM As New BalanceInfo With {.A01_cInvCode = "存货编码", .A02_cQuantity = "结存数量", .A03_cFree1 = "自由项1", .A04_cFree2 = "自由项2"}
        Public Property A01_cInvCode As String
        Public Property A02_cQuantity As String
        Public Property A03_cFree1 As String
        Public Property A04_cFree2 As String
    End Class
End Namespace
