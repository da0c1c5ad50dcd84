Imports Xunit
Imports Model.Constant
Imports Model.Other.Define

''' <summary>
''' The jobs of Define through its real forms and XML files. One class, so the tests run one at a time.
''' </summary>
Public Class DefineTests
    Implements IDisposable
    ''' <summary>
    ''' Reads the same XML files the forms write, so assertions see what the forms saved.
    ''' </summary>
    Private ReadOnly Bll As New BLL.Other.Define
    Private ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' A modal dialog or message box blocks the test thread but keeps pumping messages, so this
    ''' timer's ticks are how a test answers it.
    ''' </summary>
    Private WithEvents Answerer As New Timer With {.Interval = 100}
    Private Reply As DialogResult
    Private Answered As Form

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test starts with no saved settings or
    ''' values; File.Delete does nothing for a missing file.
    ''' </summary>
    Public Sub New()
        For Each file As String In {"DefineSetting.xml", "DefineContent.xml"}
            IO.File.Delete(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, file))
        Next
    End Sub

    ''' <summary>
    ''' Until the test ends, closes each modal form or message box with result, keeping its message (or title).
    ''' </summary>
    Private Sub Answer(ByVal result As DialogResult)
        Reply = result
        Answerer.Start()
    End Sub
    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        ' The most recently opened form is taken as the dialog; the non-modal form under test is
        ' left alone.
        Dim f As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        If Not f.Modal Then Return
        Answered = f
        ' A form with a private msgbox_text field gives its message; any other dialog records its
        ' title.
        Dim text As Reflection.FieldInfo = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Messages.Add(If(text Is Nothing, f.Text, text.GetValue(f)))
        ' Setting DialogResult on a modal form closes it and makes its ShowDialog call return that
        ' value.
        f.DialogResult = Reply
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Frees the timer so it cannot answer dialogs after the test ends.
        Answerer.Dispose()
    End Sub
    ''' <summary>
    ''' Under Mono PerformClick does not raise ItemClicked, so the strip's own OnItemClicked is called.
    ''' </summary>
    Private Shared Sub Click(ByVal ts As ToolStrip, ByVal item As ToolStripItem)
        ' Calling the base method runs the ItemClicked handlers at once, before the next
        ' assertion.
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ts, {New ToolStripItemClickedEventArgs(item)})
    End Sub
    ''' <summary>
    ''' Types as a user would: False when the cell refuses editing, as a read-only cell does, or
    ''' when EndEdit cannot commit the value.
    ''' </summary>
    Private Shared Function Type(ByVal dg As DataGridView, ByVal col As DataGridViewColumn, ByVal row As Integer, ByVal text As String) As Boolean
        dg.CurrentCell = dg(col.Index, row)
        If Not dg.BeginEdit(True) Then Return False
        dg.EditingControl.Text = text
        Return dg.EndEdit()
    End Function
    ''' <summary>
    ''' Free01 gets alias 颜色 and is shown; Free02 gets 尺码 but A07_bShow stays False, so it counts as
    ''' unused.
    ''' </summary>
    Private Sub SaveFree01InUseAndFree02Not()
        Bll.SaveSetting(New SettingInfoCollection From {
            New SettingInfo With {.A01_cDefineId = DefineId.Free01, .A04_cDefineByName = "颜色", .A07_bShow = True},
            New SettingInfo With {.A01_cDefineId = DefineId.Free02, .A04_cDefineByName = "尺码"}})
    End Sub

    <Fact>
    Public Sub SettingDefine_SavesAliasAndOpensValueList()
        Dim frm As New Define.frmDefineSetting
        frm.Show()
        Assert.Equal(DefineId.DefineIds.Length, frm.dg.Rows.Count)
        frm.dg(frm.colByName.Index, 0).Value = "颜色"
        frm.dg(frm.colShow.Index, 0).Value = True
        Click(frm.TS, frm.TbtnSave)
        ' A fresh read, passing Nothing, sees the alias, so saving wrote through to the file.
        Assert.Equal("颜色", Bll.DefineByName(DefineId.Free01, Nothing))
        Assert.True(Bll.isUse(DefineId.Free01))

        ' Refresh discards this unsaved edit and reloads the saved alias.
        frm.dg(frm.colByName.Index, 0).Value = "尺码"
        Click(frm.TS, frm.TbtnRefresh)
        Assert.Equal("颜色", frm.dg(frm.colByName.Index, 0).Value)
        Answer(DialogResult.Cancel)
        ' The last row is Define04, a date field, and the first is Free01, a text field; the
        ' single recorded message, 档案, shows that only the Free01 click opened a dialog.
        frm.dg.CurrentCell = frm.dg(0, DefineId.DefineIds.Length - 1)
        Click(frm.TS, frm.TbtnContent)
        frm.dg.CurrentCell = frm.dg(0, 0)
        Click(frm.TS, frm.TbtnContent)
        Assert.Equal({"档案"}, Messages)
        Assert.True(Answered.IsDisposed)
        Click(frm.TS, frm.TbtnExit)
        Assert.True(frm.IsDisposed)
    End Sub

    ''' <summary>
    ''' Row 1 is Free02, so 自由项1 clashes with Free01's unchanged name; 存货编码 is refused, and so is a
    ''' blank alias. Each case shows exactly one message and writes no settings file.
    ''' </summary>
    <Theory>
    <InlineData(1, "自由项1", "自定义项别名[自由项1]重复")>
    <InlineData(0, "存货编码", "自定义项别名[存货编码]非法")>
    <InlineData(0, " ", "自定义项别名不能为空")>
    Public Sub SettingDefine_RefusesBadAliasWithOneMessage(ByVal row As Integer, ByVal byName As String, ByVal message As String)
        Dim frm As New Define.frmDefineSetting
        frm.Show()
        frm.dg(frm.colByName.Index, row).Value = byName
        Answer(DialogResult.OK)
        Click(frm.TS, frm.TbtnSave)
        Assert.Equal({message}, Messages)
        Assert.Empty(Bll.getSettingInfoCollection)
        frm.Close()
    End Sub

    <Fact>
    Public Sub UnsavedField_KeepsItsNameIsNotInUseAndFreeItemsAreChecked()
        ' With no settings file, the fixed name comes back and the field is not in use.
        Assert.Equal("自由项1", Bll.DefineByName(DefineId.Free01, Nothing))
        Assert.False(Bll.isUse(DefineId.Free01))
        Dim frm As New Define.frmDefineSetting
        frm.Show()
        ' Row 1, Free02, starts with value checking on, while row 2, Define01, starts with it off.
        Assert.Equal(True, frm.dg(frm.colCheckValue.Index, 1).Value)
        Assert.Equal(False, frm.dg(frm.colCheckValue.Index, 2).Value)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EditDefineContent_AddsInsertsAndDeletesValues()
        ' A Free02 value is stored first, so the Free01 grid must open without it.
        Bll.InsertContentInfo(New ContentInfo With {.A02_cDefineId = DefineId.Free02, .A04_cValue = "大"})
        Dim frm As Define.frmDefineContent = Define.Define.CreateEditForm(DefineId.Free01)
        frm.Show()
        ' The grid opens with only its empty new-row line.
        Assert.Null(frm.dg1(frm.colValue.Index, 0).Value)
        Assert.True(Type(frm.dg1, frm.colValue, 0, "红色"))
        ' TDefine1 adds a row after 红色; TDefine2 then inserts an empty row at row 1, pushing 蓝色
        ' down to make three rows.
        Click(frm.TS, frm.TS.TDefine1)
        Assert.True(Type(frm.dg1, frm.colValue, 1, "蓝色"))
        Click(frm.TS, frm.TS.TDefine2)
        Assert.Equal(3, frm.dg1.Rows.Count)
        Assert.Null(frm.dg1(frm.colValue.Index, 1).Value)

        ' With 红色 current, TDefine3 asks for confirmation, answered Yes, and deletes it; only 蓝色
        ' stays saved, and the grid keeps one row.
        frm.dg1.CurrentCell = frm.dg1(0, 0)
        Answer(DialogResult.Yes)
        Click(frm.TS, frm.TS.TDefine3)
        Assert.Equal({"蓝色"}, Bll.getContentInfoCollection(DefineId.Free01).ConvertAll(Function(mdl) mdl.A04_cValue))
        Assert.Equal(1, frm.dg1.Rows.Count)
        Click(frm.TS, frm.TS.T21_Exit)
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub EditDefineContent_LocksSavedValueButNotItsCode()
        Dim frm As Define.frmDefineContent = Define.Define.CreateEditForm(DefineId.Free01)
        frm.Show()
        ' Once 红色 is saved, its value cell no longer edits, but its code cell does, and the code
        ' is saved at once.
        Type(frm.dg1, frm.colValue, 0, "红色")
        Assert.False(Type(frm.dg1, frm.colValue, 0, "绿色"))
        Assert.True(Type(frm.dg1, frm.colCode, 0, "R"))
        Assert.Equal("R", Bll.getContentInfoCollection(DefineId.Free01).byValue("红色").A03_cCode)
        Click(frm.TS, frm.TS.TDefine1)
        ' A duplicate value in a new row raises one message, clears the cell and leaves the file
        ' with the single 红色 entry.
        Answer(DialogResult.OK)
        Type(frm.dg1, frm.colValue, 1, "红色")
        Assert.Equal({"值[红色]重复"}, Messages)
        Assert.Equal("", frm.dg1(frm.colValue.Index, 1).Value)
        Assert.Equal("R", Bll.getContentInfoCollection(DefineId.Free01).Single.A03_cCode)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ChangeDataGridViewColumnByDefine_DropsUnusedAndShowsAlias()
        ' Free02 is unused and Define01 to Define04 have no setting, so only the item column and
        ' Free01 remain, headed with its alias.
        SaveFree01InUseAndFree02Not()
        Dim dg As New DataGridView
        dg.Columns.Add("存货编码", "存货编码")
        For Each name As String In DefineId.DefineNames()
            dg.Columns.Add(name, name)
        Next
        Define.Define.ChangeDataGridViewColumnByDefine(dg)
        Assert.Equal({"存货编码", "颜色"}, dg.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText))
    End Sub

    <Fact>
    Public Sub ChangeDataColumnByDefine_DropsUnusedAndRenamesUsed()
        ' Here the column names themselves are renamed, not only headers.
        SaveFree01InUseAndFree02Not()
        Dim dt As New DataTable
        dt.Columns.Add("存货编码")
        For Each name As String In DefineId.DefineNames()
            dt.Columns.Add(name)
        Next
        Define.Define.ChangeDataColumnByDefine(dt)
        Assert.Equal({"存货编码", "颜色"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
    End Sub
End Class
