Namespace Constant
    ''' <summary>
    ''' The fixed list of custom fields.
    ''' </summary>
    Public Class DefineId
        Public Const Free01 As String = "Free01"
        Public Const Free02 As String = "Free02"
        Public Const Define01 As String = "Define01"
        Public Const Define02 As String = "Define02"
        Public Const Define03 As String = "Define03"
        Public Const Define04 As String = "Define04"
        ''' <summary>
        ''' Every lookup below uses an id's index here as the row index in Infos, so both lists must
        ''' keep the same length and order.
        ''' </summary>
        Public Shared ReadOnly DefineIds As String() = {Free01, Free02, Define01, Define02, Define03, Define04}
        ' 分类, 项目, 类型, 长度 of each id, in the order of DefineIds.
        Private Shared ReadOnly Infos As String(,) = {
            {"存货", "自由项1", "字符", "20"},
            {"存货", "自由项2", "字符", "20"},
            {"单据", "自定义项1", "字符", "50"},
            {"单据", "自定义项2", "字符", "50"},
            {"单据", "自定义项3", "数值", "18"},
            {"单据", "自定义项4", "日期", "10"}}

        ''' <summary>
        ''' i picks the column, 0 to 3. Define03 has index 4, so Info(Define03, 2) is 数值; an id not
        ''' in DefineIds gives index -1 and the array access throws IndexOutOfRangeException.
        ''' </summary>
        Private Shared Function Info(ByVal id As String, ByVal i As Integer) As String
            Return Infos(Array.IndexOf(DefineIds, id), i)
        End Function
        Public Shared Function ClassName(ByVal id As String) As String
            Return Info(id, 0)
        End Function
        Public Shared Function DefineName(ByVal id As String) As String
            Return Info(id, 1)
        End Function
        Public Shared Function DataType(ByVal id As String) As String
            Return Info(id, 2)
        End Function
        Public Shared Function DataLength(ByVal id As String) As Integer
            ' Parses the stored text, so Define04 gives 10.
            Return CInt(Info(id, 3))
        End Function
        ''' <summary>
        ''' Only text fields may have a value list.
        ''' </summary>
        Public Shared Function CanSetContent(ByVal id As String) As Boolean
            ' Free01, Free02, Define01 and Define02 are 字符 and qualify; Define03 and Define04 do
            ' not.
            Return DataType(id) = "字符"
        End Function
        Public Shared Function DefineNames() As String()
            ' Rebuilt on each call, in DefineIds order.
            Return Array.ConvertAll(DefineIds, AddressOf DefineName)
        End Function
        Public Shared Function DefineId(ByVal name As String) As String
            ' Reverse lookup by fixed name, not by alias: 自定义项2 sits at index 3 and gives
            ' Define02, and an unknown name gives -1 and throws.
            Return DefineIds(Array.IndexOf(DefineNames(), name))
        End Function
    End Class
End Namespace
