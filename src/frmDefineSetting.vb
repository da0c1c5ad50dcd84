''' <summary>
''' Lets the user review and rename the program's custom define items in a grid, then save them. On
''' load the grid columns are bound to SettingInfo properties and filled with one SettingInfo per id
''' in DefineIds, built from constants. Saved settings are then laid over them for alias, show and
''' check-value. Saving first validates every alias and, on success, writes the whole bound
''' collection and reloads it. The content button opens frmDefineContent only for ids that allow
''' content.
''' </summary>
Friend Class frmDefineSetting
    Private Bll As New BLL.Other.Define
#Region "基本设置"
    Private Sub IniDataGridView()
        dg.AutoGenerateColumns = False
        With Model.Other.Define.SettingInfo.PN
            colClassName.DataPropertyName = .A02_cClass
            colName.DataPropertyName = .A03_cDefineName
            colByName.DataPropertyName = .A04_cDefineByName
            colType.DataPropertyName = .A05_cDataType
            colLength.DataPropertyName = .A06_iMaxLength
            colShow.DataPropertyName = .A07_bShow
            colCheckValue.DataPropertyName = .A08_bCheckValue
        End With

        ' Class, name, type and length come from constants and are rebuilt on every load, so only
        ' alias, show and check-value are left editable.
        colClassName.ReadOnly = True
        colName.ReadOnly = True
        colType.ReadOnly = True
        colLength.ReadOnly = True

    End Sub
    Private Sub ShowData()
        dg.DataSource = getSettings()
    End Sub
    Private Function getSettings() As Model.Other.Define.SettingInfoCollection
        Dim mdls As New Model.Other.Define.SettingInfoCollection
        For Each DefineId As String In Model.Constant.DefineId.DefineIds
            AddSetting(mdls, DefineId)
        Next

        ' Saved records override only the alias and the two flags. Ids with no saved record keep
        ' the defaults set in AddSetting, and saved records whose id is not in DefineIds never
        ' reach the grid.
        Dim mdlSs As Model.Other.Define.SettingInfoCollection = Bll.getSettingInfoCollection
        For Each mdl As Model.Other.Define.SettingInfo In mdls
            Dim mdl1 As Model.Other.Define.SettingInfo = mdlSs.byDefineId(mdl.A01_cDefineId)
            If Not mdl1 Is Nothing Then
                mdl.A04_cDefineByName = mdl1.A04_cDefineByName
                mdl.A07_bShow = mdl1.A07_bShow
                mdl.A08_bCheckValue = mdl1.A08_bCheckValue
            End If
        Next

        Return mdls
    End Function
    Private Sub AddSetting(ByVal mdls As Model.Other.Define.SettingInfoCollection, ByVal DefineId As String)
        Dim mdl As New Model.Other.Define.SettingInfo
        mdl.A01_cDefineId = DefineId
        mdl.A02_cClass = Model.Constant.DefineId.ClassName(mdl.A01_cDefineId)
        mdl.A03_cDefineName = Model.Constant.DefineId.DefineName(mdl.A01_cDefineId)
        ' The alias starts equal to the define name. CheckData skips the reserved-value check
        ' while the two are still equal.
        mdl.A04_cDefineByName = mdl.A03_cDefineName
        mdl.A05_cDataType = Model.Constant.DefineId.DataType(mdl.A01_cDefineId)
        mdl.A06_iMaxLength = Model.Constant.DefineId.DataLength(mdl.A01_cDefineId)

        ' Free01 and Free02 start with check-value switched on; every other id keeps the
        ' property's default.
        Select Case DefineId
            Case Model.Constant.DefineId.Free01, Model.Constant.DefineId.Free02
                mdl.A08_bCheckValue = True
        End Select

        mdls.Add(mdl)
    End Sub
#End Region

    Private Sub frmDefineSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IniDataGridView()
        ShowData()
    End Sub

    Private Sub TS_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles TS.ItemClicked
        ' Commits a cell still being edited, so the bound collection holds the typed value before
        ' it is validated or saved.
        dg.EndEdit()
        Select Case e.ClickedItem.Name
            Case TbtnSave.Name
                If Not CheckData() Then Exit Sub
                ' DataSource is the collection returned by getSettings, so grid edits are already
                ' in it and it is passed to SaveSetting as is.
                Dim mdls As Model.Other.Define.SettingInfoCollection = dg.DataSource
                If Bll.SaveSetting(mdls) = Common.ExecResult.成功 Then ShowData()
            Case TbtnContent.Name
                Dim mdl As Model.Other.Define.SettingInfo = dg.CurrentRow.DataBoundItem
                ' Ids that cannot have content leave the Select without opening a dialog.
                If Not Model.Constant.DefineId.CanSetContent(mdl.A01_cDefineId) Then Exit Select
                Dim f As New frmDefineContent(mdl.A01_cDefineId)
                f.ShowDialog()
                f.Dispose()
            Case TbtnRefresh.Name
                ShowData()
            Case TbtnExit.Name
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Returns False as soon as any one of these PM objects contains a matching value.
    ''' </summary>
    Private Function CheckByName(ByVal DefineByName As String) As Boolean
        Dim result As Boolean = True

        Dim pms As New ArrayList
        pms.Add(Model.Base.CustomerVendor.Info.PM)
        pms.Add(Model.Base.CustomerVendor.PriceInfo.PM)
        pms.Add(Model.Base.Inventory.InventoryInfo.PM)
        pms.Add(Model.Base.Inventory.BalanceInfo.PM)
        pms.Add(Model.Base.InventoryFree.Info.PM)
        pms.Add(Model.Base.ProductStructure.PSInfo.PM)
        pms.Add(Model.Base.ProductStructure.PSsInfo.PM)
        pms.Add(Model.Order.CaiWuOrder.OrderInfo.PM)
        pms.Add(Model.Order.CommonOrder.OrderInfo.PM)
        pms.Add(Model.Order.CommonOrder.OrdersInfo.PM)
        pms.Add(Model.ST.CurrentStockInfo.PM)

        For Each PM As Object In pms
            If Not CheckByName(DefineByName, PM) Then
                result = False
                Exit For
            End If
        Next

        Return result
    End Function
    Private Function CheckByName(ByVal DefineByName As String, ByVal PM As Object) As Boolean
        Dim result As Boolean = True
        Dim dt As DataTable = Common.ConvertData.toTable_byModel(PM)
        ' Reads only the first row of the table converted from the model, so that table must have
        ' at least one row.
        Dim dr As DataRow = dt.Rows(0)
        For Each c As DataColumn In dt.Columns
            ' The alias is trimmed and both sides are lowercased, so an alias of " Price " matches
            ' a value of "price".
            If Trim(DefineByName).ToLower = Common.ConvertData.tostr(dr(c.ColumnName), True).ToLower Then
                result = False
                Exit For
            End If
        Next
        Return result
    End Function
    Private Function CheckData() As Boolean
        Dim result As Boolean = True
        Dim mdls As Model.Other.Define.SettingInfoCollection = dg.DataSource

        For Each mdl As Model.Other.Define.SettingInfo In mdls
            ' A count above one means another row uses the same alias. The message names it, and
            ' checking stops at the first bad row.
            If mdls.byDefineByName(mdl.A04_cDefineByName).Count > 1 Then
                Common.Debug.myMsg("自定义项别名[" & mdl.A04_cDefineByName & "]重复", "提示")
                result = False
                Exit For
            End If
            If Not mdl.A03_cDefineName = mdl.A04_cDefineByName Then
                If Not CheckByName(mdl.A04_cDefineByName) Then
                    Common.Debug.myMsg("自定义项别名[" & mdl.A04_cDefineByName & "]非法", "提示")
                    result = False
                    Exit For
                End If
            End If
            ' Runs after the duplicate and reserved-value checks. So two blank aliases are
            ' reported as a duplicate, not as empty.
            If Trim(mdl.A04_cDefineByName) = "" Then
                Common.Debug.myMsg("自定义项别名不能为空", "提示")
                result = False
                Exit For
            End If
        Next

        Return result
    End Function

End Class
