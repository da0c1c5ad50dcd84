Namespace Base.ProductStructure
    Public Class PSInfo
        ''' <summary>
        ''' Caption holder for a parent item code and its version.
        ''' </summary>
        Public Shared ReadOnly PM As New PSInfo With {.A01_cParentCode = "母件编码", .A02_cVersion = "版本号"}
        Public Property A01_cParentCode As String
        Public Property A02_cVersion As String
    End Class

    Public Class PSsInfo
        ''' <summary>
        ''' Caption holder for a child row; the quantity is text, like every other property here.
        ''' </summary>
        Public Shared ReadOnly PM As New PSsInfo With {.A01_cChildCode = "子件编码", .A02_cQuantity = "用量"}
        Public Property A01_cChildCode As String
        Public Property A02_cQuantity As String
    End Class
End Namespace
