Namespace Base.CustomerVendor
    Public Class Info
        ''' <summary>
        ''' PM is a shared instance whose properties hold the display caption of each column, not
        ''' data; PM.A01_cCode is the caption for A01_cCode.
        ''' </summary>
        Public Shared ReadOnly PM As New Info With {.A01_cCode = "客商编码", .A02_cName = "客商名称", .A03_cType = "客商类型"}
        Public Property A01_cCode As String
        Public Property A02_cName As String
        Public Property A03_cType As String
    End Class

    Public Class PriceInfo
        ''' <summary>
        ''' Same caption pattern as Info; the price is kept as text.
        ''' </summary>
        Public Shared ReadOnly PM As New PriceInfo With {.A01_cCode = "客商编码", .A02_cInvCode = "存货编码", .A03_cPrice = "单价"}
        Public Property A01_cCode As String
        Public Property A02_cInvCode As String
        Public Property A03_cPrice As String
    End Class
End Namespace
