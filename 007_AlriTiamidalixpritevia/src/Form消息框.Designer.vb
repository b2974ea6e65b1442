<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form消息框
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PanelRight = New System.Windows.Forms.Panel()
        Me.网络消息页面 = New AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面控件()
        Me.即时通迅面板 = New AlriTia.midalix.浏览器.扩展部件.即时通讯扩展.即时通迅控件()
        Me.PicSizeRight = New System.Windows.Forms.PictureBox()
        Me.PanelRight.SuspendLayout()
        CType(Me.PicSizeRight, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelRight
        '
        Me.PanelRight.Controls.Add(Me.网络消息页面)
        Me.PanelRight.Controls.Add(Me.即时通迅面板)
        Me.PanelRight.Controls.Add(Me.PicSizeRight)
        Me.PanelRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelRight.Location = New System.Drawing.Point(0, 0)
        Me.PanelRight.Name = "PanelRight"
        Me.PanelRight.Size = New System.Drawing.Size(363, 532)
        Me.PanelRight.TabIndex = 17
        '
        '网络消息页面
        '
        Me.网络消息页面.BackColor = System.Drawing.Color.White
        Me.网络消息页面.Dock = System.Windows.Forms.DockStyle.Fill
        Me.网络消息页面.Location = New System.Drawing.Point(5, 0)
        Me.网络消息页面.Name = "网络消息页面"
        Me.网络消息页面.Size = New System.Drawing.Size(358, 532)
        Me.网络消息页面.TabIndex = 7
        Me.网络消息页面.Url = ""
        Me.网络消息页面.右键菜单有效 = False
        '
        '即时通迅面板
        '
        Me.即时通迅面板.BackColor = System.Drawing.Color.White
        Me.即时通迅面板.Dock = System.Windows.Forms.DockStyle.Fill
        Me.即时通迅面板.Location = New System.Drawing.Point(5, 0)
        Me.即时通迅面板.Name = "即时通迅面板"
        Me.即时通迅面板.Size = New System.Drawing.Size(358, 532)
        Me.即时通迅面板.TabIndex = 5
        Me.即时通迅面板.服务器IP = "127.0.0.1"
        Me.即时通迅面板.服务器端口 = 20090
        '
        'PicSizeRight
        '
        Me.PicSizeRight.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.PicSizeRight.Dock = System.Windows.Forms.DockStyle.Left
        Me.PicSizeRight.Location = New System.Drawing.Point(0, 0)
        Me.PicSizeRight.Name = "PicSizeRight"
        Me.PicSizeRight.Size = New System.Drawing.Size(5, 532)
        Me.PicSizeRight.TabIndex = 1
        Me.PicSizeRight.TabStop = False
        '
        'Form消息框
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(363, 532)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelRight)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form消息框"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.PanelRight.ResumeLayout(False)
        CType(Me.PicSizeRight, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelRight As System.Windows.Forms.Panel
    Friend WithEvents PicSizeRight As System.Windows.Forms.PictureBox
    Friend WithEvents 即时通迅面板 As AlriTia.midalix.浏览器.扩展部件.即时通讯扩展.即时通迅控件
    Friend WithEvents 网络消息页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面控件

End Class
