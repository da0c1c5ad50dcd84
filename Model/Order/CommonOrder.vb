Namespace Order.CommonOrder
    Public Class OrderInfo
        ''' <summary>
        ''' Header captions; A02_cCustomer shares the caption of the customer-vendor code, and the
        ''' define captions equal the fixed names of Define01 to Define04.
        ''' </summary>
        Public Shared ReadOnly PM As New OrderInfo With {.A01_cCode = "单据号", .A02_cCustomer = "客商编码", .A03_cDefine1 = "自定义项1", .A04_cDefine2 = "自定义项2", .A05_cDefine3 = "自定义项3", .A06_cDefine4 = "自定义项4"}
        Public Property A01_cCode As String
        Public Property A02_cCustomer As String
        Public Property A03_cDefine1 As String
        Public Property A04_cDefine2 As String
        Public Property A05_cDefine3 As String
        Public Property A06_cDefine4 As String
    End Class

    Public Class OrdersInfo
        ''' <summary>
        ''' Line captions; the define columns carry the same captions as the header, so header and
        ''' line columns line up with the same four custom fields.
        ''' </summary>
        Public Shared ReadOnly PM As New OrdersInfo With {.A01_cInvCode = "存货编码", .A02_cQuantity = "数量", .A03_cDefine1 = "自定义项1", .A04_cDefine2 = "自定义项2", .A05_cDefine3 = "自定义项3", .A06_cDefine4 = "自定义项4"}
        Public Property A01_cInvCode As String
        Public Property A02_cQuantity As String
        Public Property A03_cDefine1 As String
        Public Property A04_cDefine2 As String
        Public Property A05_cDefine3 As String
        Public Property A06_cDefine4 As String
    End Class
End Namespace
