''' <summary>
''' Calls each public job of Define: setting, content ID, edit ID, grid, table.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        ' args(0) picks the job; content and edit also read args(1), an id such as Free01.
        Select Case args(0)
            Case "setting"
                Define.Define.SettingDefine()
            Case "content"
                Define.Define.EditDefineContent(args(1))
            Case "edit"
                ' The returned form becomes the main window and runs until it closes.
                Application.Run(Define.Define.CreateEditForm(args(1)))
            Case "grid"
                Dim frm As New Form
                Dim dg As New DataGridView With {.Dock = DockStyle.Fill}
                For Each name As String In Columns()
                    dg.Columns.Add(name, name)
                Next
                ' Columns are named and headed with the fixed field names, so the call can drop
                ' unused fields and show aliases; the resulting headers are printed before the
                ' form opens.
                Define.Define.ChangeDataGridViewColumnByDefine(dg)
                For Each col As DataGridViewColumn In dg.Columns
                    Console.WriteLine(col.HeaderText)
                Next
                frm.Controls.Add(dg)
                Application.Run(frm)
            Case "table"
                Dim dt As New DataTable
                For Each name As String In Columns()
                    dt.Columns.Add(name)
                Next
                dt.Rows.Add(dt.NewRow)
                ' Works on column names rather than headers; the resulting names are printed.
                Define.Define.ChangeDataColumnByDefine(dt)
                For Each col As DataColumn In dt.Columns
                    Console.WriteLine(col.ColumnName)
                Next
        End Select
    End Sub
    Private Function Columns() As List(Of String)
        ' The item code column plus one column per fixed field name, in DefineIds order.
        Dim names As New List(Of String) From {"存货编码"}
        names.AddRange(Model.Constant.DefineId.DefineNames())
        Return names
    End Function
End Module
