''' <summary>
''' Converts objects for display: toTable_byModel reflects over a model's public properties to build
''' a one-row DataTable, and tostr turns Nothing or DBNull into an empty string, trimming other
''' values on request.
''' </summary>
Public Class ConvertData
    ''' <summary>
    ''' One column per public property of the model, and one row holding its values.
    ''' </summary>
    Public Shared Function toTable_byModel(ByVal model As Object) As DataTable
        Dim dt As New DataTable
        Dim props As Reflection.PropertyInfo() = model.GetType.GetProperties
        For Each p As Reflection.PropertyInfo In props
            dt.Columns.Add(p.Name, p.PropertyType)
        Next
        Dim dr As DataRow = dt.NewRow
        For Each p As Reflection.PropertyInfo In props
            ' A DataRow takes DBNull rather than Nothing for a missing value.
            dr(p.Name) = If(p.GetValue(model, Nothing), DBNull.Value)
        Next
        dt.Rows.Add(dr)
        Return dt
    End Function
    Public Shared Function tostr(ByVal value As Object, ByVal isTrim As Boolean) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return If(isTrim, Trim(value.ToString), value.ToString)
    End Function
End Class
