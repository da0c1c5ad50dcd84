' Edits the code and value entries stored under one define id, in a grid bound to a
' ContentInfoCollection. On load the toolbar is set up, the two columns are bound by property
' name, and the entries are loaded. Toolbar buttons add or insert rows in the bound list, or
' delete a row from storage and then reload. Each finished cell edit is saved at once by deleting
' the stored entry with that value and inserting the row again, so the value acts as the entry's
' key. CellBeginEdit blocks changes to values that are already stored.
Imports Model.Other.Define
Imports BLL.Other
Imports Model.Constant
Friend Class frmDefineContent
    ''' <summary>
    ''' Set once in the constructor; stamped onto every new row and passed to every BLL call.
    ''' </summary>
    Dim DefineId As String
    Public Sub New(ByVal DefineId As String)
        InitializeComponent()
        Me.DefineId = DefineId
    End Sub
    Private Sub IniToolStrip()
        With TS
            .TDefine1.Visible = True
            .TDefine1.Text = "增行"
            .TDefine2.Visible = True
            .TDefine2.Text = "插行"
            .TDefine3.Visible = True
            .TDefine3.Text = "删行"
            .T20_Refresh.Visible = True
            .T21_Exit.Visible = True
        End With
    End Sub
    Private Sub IniDataGridViewColumn()
        ' Turning off auto-generation keeps only the designer columns, bound through the property
        ' names in ContentInfo.PN.
        dg1.AutoGenerateColumns = False
        With ContentInfo.PN
            colCode.DataPropertyName = .A03_cCode
            colValue.DataPropertyName = .A04_cValue
        End With
    End Sub
    Private Sub RefreshData()
        Try
            Dim defineBll As New BLL.Other.Define
            Dim dls As ContentInfoCollection
            dls = defineBll.getContentInfoCollection(DefineId)
            ' An empty list gets one blank row carrying the define id, so the grid always offers a
            ' row to type into.
            If dls.Count = 0 Then
                Dim dl As New ContentInfo
                dl.A02_cDefineId = DefineId
                dls.Add(dl)
            End If
            dg1.DataSource = dls
        Catch ex As Exception
            Common.Debug.myMsg(ex.Message, "提示")
        End Try
    End Sub
    Private Function RemoveEmptyRow(ByVal mdls As ContentInfoCollection) As ContentInfoCollection
        Dim mdlsresult As New ContentInfoCollection
        For Each mdl As ContentInfo In mdls
            ' Entries with a blank, whitespace-only or Nothing value are dropped, since Trim turns
            ' Nothing into an empty string; for example, values " " and "A" leave only "A".
            If Trim(mdl.A04_cValue).ToLower <> "" Then
                mdlsresult.Add(mdl)
            End If
        Next
        Return mdlsresult
    End Function
    Private Sub frmDefineContent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        IniToolStrip()
        IniDataGridViewColumn()
        RefreshData()
    End Sub

    Private Sub TS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        ' Commits any cell still being edited first, so its CellEndEdit save runs before the list
        ' is changed or reloaded.
        dg1.EndEdit()
        Select Case e.ClickedItem.Name
            Case TS.TDefine1.Name
                Dim dls As ContentInfoCollection
                dls = dg1.DataSource
                Dim mdl As New ContentInfo
                mdl.A02_cDefineId = DefineId
                dls.Add(mdl)
                dg1.RebindDataSource()
            Case TS.TDefine2.Name
                If dg1.CurrentRow IsNot Nothing Then
                    Dim dls As ContentInfoCollection
                    dls = dg1.DataSource
                    Dim mdl As New ContentInfo
                    mdl.A02_cDefineId = DefineId
                    ' The new row goes in at the current row's index, so it appears above that
                    ' row.
                    dls.Insert(dg1.CurrentRow.Index, mdl)
                    dg1.RebindDataSource()
                End If
            Case TS.TDefine3.Name
                If dg1.CurrentRow IsNot Nothing Then
                    Dim result As MsgBoxResult = Common.Functions.Confirm("确认要删除该行", "提示")
                    If result = MsgBoxResult.Yes Then
                        Dim defineBll As New BLL.Other.Define
                        Dim mdl As ContentInfo = dg1.CurrentRow.DataBoundItem
                        ' The entry is deleted from storage by define id and value. Only on
                        ' success is it taken out of the bound list and the grid reloaded.
                        If defineBll.DeleteContentInfo(DefineId, mdl.A04_cValue) = Common.ExecResult.成功 Then
                            Dim dls As ContentInfoCollection
                            dls = dg1.DataSource
                            dls.Remove(mdl)
                            Me.RefreshData()
                        End If
                    End If
                End If
            Case TS.T20_Refresh.Name
                Me.RefreshData()
            Case TS.T21_Exit.Name
                Me.Close()
        End Select
    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        MyBase.OnClosed(e)
        dg1.EndEdit()
    End Sub
    Private Sub dg1_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dg1.CellBeginEdit
        Dim dgc As DataGridViewColumn
        dgc = dg1.Columns(e.ColumnIndex)
        If dgc Is colValue Then
            Dim mdl As ContentInfo = dg1.CurrentRow.DataBoundItem
            Dim defineBll As New BLL.Other.Define
            ' A value that is already stored cannot be edited, only its code can. Changing it
            ' would break the delete-then-insert save, which finds the stored entry by value.
            If defineBll.getContentInfoCollection(DefineId).byValue(mdl.A04_cValue) IsNot Nothing Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dg1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg1.CellEndEdit
        Dim mdl As ContentInfo = dg1.CurrentRow.DataBoundItem
        Dim defineBll As New BLL.Other.Define
        ' Rows with a blank value are not saved. A new row whose code is typed first is saved only
        ' once a value is entered.
        If Trim(mdl.A04_cValue) = "" Then
            Return
        End If
        ' Looked up before the delete below, so the stored entry can be inserted again if the new
        ' insert fails.
        Dim stored As ContentInfo = defineBll.getContentInfoCollection(DefineId).byValue(mdl.A04_cValue)
        ' A value typed into a new row that a stored row already has is refused and cleared.
        If stored IsNot Nothing AndAlso dg1.Columns(e.ColumnIndex) Is colValue Then
            Common.Debug.myMsg("值[" & mdl.A04_cValue & "]重复", "提示")
            dg1(e.ColumnIndex, e.RowIndex).Value = ""
            Return
        End If
        ' Saving deletes the row with the same value and then inserts it again, so a changed code
        ' replaces the stored row. If the insert fails, the stored row is put back.
        defineBll.DeleteContentInfo(DefineId, mdl.A04_cValue)
        If defineBll.InsertContentInfo(mdl) <> Common.ExecResult.成功 AndAlso stored IsNot Nothing Then defineBll.InsertContentInfo(stored)
    End Sub
End Class
