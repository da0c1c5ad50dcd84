<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefineSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefineSetting))
        Me.TS = New System.Windows.Forms.ToolStrip
        Me.TbtnSave = New System.Windows.Forms.ToolStripButton
        Me.TbtnContent = New System.Windows.Forms.ToolStripButton
        Me.TbtnRefresh = New System.Windows.Forms.ToolStripButton
        Me.TbtnExit = New System.Windows.Forms.ToolStripButton
        Me.dg = New System.Windows.Forms.DataGridView
        Me.colClassName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colByName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colType = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colLength = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.colShow = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.colCheckValue = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.TS.SuspendLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TS
        '
        Me.TS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbtnSave, Me.TbtnContent, Me.TbtnRefresh, Me.TbtnExit})
        Me.TS.Location = New System.Drawing.Point(0, 0)
        Me.TS.Name = "TS"
        Me.TS.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TS.Size = New System.Drawing.Size(605, 25)
        Me.TS.TabIndex = 8
        Me.TS.Text = "ToolStrip1"
        '
        'TbtnSave
        '
        Me.TbtnSave.Image = CType(resources.GetObject("TbtnSave.Image"), System.Drawing.Image)
        Me.TbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnSave.Name = "TbtnSave"
        Me.TbtnSave.Size = New System.Drawing.Size(49, 22)
        Me.TbtnSave.Text = "保存"
        '
        'TbtnContent
        '
        Me.TbtnContent.Image = CType(resources.GetObject("TbtnContent.Image"), System.Drawing.Image)
        Me.TbtnContent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnContent.Name = "TbtnContent"
        Me.TbtnContent.Size = New System.Drawing.Size(49, 22)
        Me.TbtnContent.Text = "档案"
        '
        'TbtnRefresh
        '
        Me.TbtnRefresh.Image = CType(resources.GetObject("TbtnRefresh.Image"), System.Drawing.Image)
        Me.TbtnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnRefresh.Name = "TbtnRefresh"
        Me.TbtnRefresh.Size = New System.Drawing.Size(49, 22)
        Me.TbtnRefresh.Text = "刷新"
        '
        'TbtnExit
        '
        Me.TbtnExit.Image = CType(resources.GetObject("TbtnExit.Image"), System.Drawing.Image)
        Me.TbtnExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbtnExit.Name = "TbtnExit"
        Me.TbtnExit.Size = New System.Drawing.Size(49, 22)
        Me.TbtnExit.Text = "退出"
        '
        'dg
        '
        Me.dg.BackgroundColor = System.Drawing.Color.White
        Me.dg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.dg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colClassName, Me.colName, Me.colByName, Me.colType, Me.colLength, Me.colShow, Me.colCheckValue})
        Me.dg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg.Location = New System.Drawing.Point(0, 25)
        Me.dg.Name = "dg"
        Me.dg.RowHeadersVisible = False
        Me.dg.RowTemplate.Height = 20
        Me.dg.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg.Size = New System.Drawing.Size(605, 388)
        Me.dg.TabIndex = 10
        '
        'colClassName
        '
        Me.colClassName.HeaderText = "分类"
        Me.colClassName.Name = "colClassName"
        Me.colClassName.Width = 80
        '
        'colName
        '
        Me.colName.HeaderText = "项目"
        Me.colName.Name = "colName"
        '
        'colByName
        '
        Me.colByName.HeaderText = "别名"
        Me.colByName.Name = "colByName"
        '
        'colType
        '
        Me.colType.HeaderText = "类型"
        Me.colType.Name = "colType"
        Me.colType.Width = 80
        '
        'colLength
        '
        Me.colLength.HeaderText = "长度"
        Me.colLength.Name = "colLength"
        Me.colLength.Width = 80
        '
        'colShow
        '
        Me.colShow.HeaderText = "启用"
        Me.colShow.Name = "colShow"
        Me.colShow.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colShow.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colShow.Width = 55
        '
        'colCheckValue
        '
        Me.colCheckValue.HeaderText = "检查合法性"
        Me.colCheckValue.Name = "colCheckValue"
        Me.colCheckValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.colCheckValue.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.colCheckValue.Width = 80
        '
        'frmDefineSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 413)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.TS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefineSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自定义项设置"
        Me.TS.ResumeLayout(False)
        Me.TS.PerformLayout()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TS As System.Windows.Forms.ToolStrip
    Friend WithEvents TbtnContent As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TbtnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents dg As System.Windows.Forms.DataGridView
    Friend WithEvents colClassName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colByName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colLength As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colShow As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colCheckValue As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
