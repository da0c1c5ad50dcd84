''' <summary>
''' A tool strip whose buttons exist as soon as it is built. VB runs the field initializers after
''' MyBase.New, so Items already exists when each NewButton call adds a hidden, named button in
''' declaration order. The three TDefine buttons start without text; the refresh and exit buttons
''' carry fixed captions.
''' </summary>
Public Class MyToolStrip
    Inherits ToolStrip
    Public ReadOnly TDefine1 As ToolStripButton = NewButton("TDefine1", "")
    Public ReadOnly TDefine2 As ToolStripButton = NewButton("TDefine2", "")
    Public ReadOnly TDefine3 As ToolStripButton = NewButton("TDefine3", "")
    Public ReadOnly T20_Refresh As ToolStripButton = NewButton("T20_Refresh", "刷新")
    Public ReadOnly T21_Exit As ToolStripButton = NewButton("T21_Exit", "退出")
    Public Property Checked As Boolean
    Public Property Closed As Boolean
    Public Property State As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Each button starts hidden; the form shows the ones it uses.
    ''' </summary>
    Private Function NewButton(ByVal name As String, ByVal text As String) As ToolStripButton
        Dim btn As New ToolStripButton(text)
        btn.Name = name
        btn.Visible = False
        Items.Add(btn)
        Return btn
    End Function
End Class
