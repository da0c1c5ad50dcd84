Public Class MyDataGridView
    Inherits DataGridView
    ''' <summary>
    ''' Binds the current DataSource again, so rows added to a plain list show.
    ''' </summary>
    Public Sub RebindDataSource()
        Dim ds As Object = DataSource
        DataSource = Nothing
        DataSource = ds
    End Sub
End Class
