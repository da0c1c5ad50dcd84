' Opens the define setting and define content dialogs, and adapts a grid or data table to the
' define configuration. For each name from DefineNames that matches an existing column, the column
' is dropped when isUse reports its define id unused; otherwise its header or column name becomes
' the text DefineByName returns. Removal runs before renaming for each name, so a dropped column
' fails the Contains check and is never renamed. Every lookup goes through one shared BLL
' instance.
Imports Model.Other.Define
Imports Model.Constant
Imports BLL.Other

Public Class Define
    Private Shared defineBll As New BLL.Other.Define
    Public Shared Sub SettingDefine()
        Dim frm As New frmDefineSetting
        frm.ShowDialog()
    End Sub
    ''' <summary>
    ''' Returns the edit form without showing it, so the caller chooses how to display it;
    ''' EditDefineContent builds the same form and shows it modally.
    ''' </summary>
    Public Shared Function CreateEditForm(ByVal DefineId As String) As Form
        Dim frm As New frmDefineContent(DefineId)
        Return frm
    End Function
    Public Shared Sub EditDefineContent(ByVal DefineId As String)
        Dim frm As New frmDefineContent(DefineId)
        frm.ShowDialog()
    End Sub
    Public Shared Sub ChangeDataGridViewColumnByDefine(ByVal dg As DataGridView)
        ' Names that are not columns of the grid are skipped by the Contains checks in both
        ' helpers, so the list may name more columns than any one grid has.
        For Each str As String In Model.Constant.DefineId.DefineNames()
            RemoveColumn(dg, str)
            ChangeHeader(dg, str)
        Next
    End Sub
    Public Shared Sub ChangeDataColumnByDefine(ByVal dt As DataTable)
        For Each str As String In Model.Constant.DefineId.DefineNames()
            RemoveDataColumn(dt, str)
            ChangeDataColumnName(dt, str)
        Next
    End Sub
    Private Shared Sub ChangeHeader(ByVal dg As DataGridView, ByVal ColumnName As String)
        If dg.Columns.Contains(ColumnName) Then
            Dim DefineId As String = Model.Constant.DefineId.DefineId(ColumnName)
            dg.Columns(ColumnName).HeaderText = defineBll.DefineByName(DefineId, Nothing)
        End If
    End Sub
    Private Shared Sub ChangeDataColumnName(ByVal dt As DataTable, ByVal ColumnName As String)
        If dt.Columns.Contains(ColumnName) Then
            Dim DefineId As String = Model.Constant.DefineId.DefineId(ColumnName)
            Dim NewColumnName As String = defineBll.DefineByName(DefineId, Nothing)
            ' Once renamed, the column is no longer found under its old name, so the caption is
            ' set through the new name.
            dt.Columns(ColumnName).ColumnName = NewColumnName
            dt.Columns(NewColumnName).Caption = NewColumnName
        End If
    End Sub
    Private Shared Sub RemoveColumn(ByVal dg As DataGridView, ByVal ColumnName As String)
        If dg.Columns.Contains(ColumnName) Then
            Dim DefineId As String = Model.Constant.DefineId.DefineId(ColumnName)
            If Not defineBll.isUse(DefineId) Then
                dg.Columns.Remove(ColumnName)
            End If
        End If
    End Sub
    Private Shared Sub RemoveDataColumn(ByVal dt As DataTable, ByVal ColumnName As String)
        If dt.Columns.Contains(ColumnName) Then
            Dim DefineId As String = Model.Constant.DefineId.DefineId(ColumnName)
            If Not defineBll.isUse(DefineId) Then
                dt.Columns.Remove(ColumnName)
            End If
        End If
    End Sub
End Class
