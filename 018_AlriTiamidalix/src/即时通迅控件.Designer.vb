<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 即时通迅控件
    Inherits System.Windows.Forms.UserControl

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
        Me.Label状态 = New System.Windows.Forms.Label
        Me.ListBox在线用户 = New System.Windows.Forms.ListBox
        Me.TextBox消息 = New System.Windows.Forms.TextBox
        Me.TextBox输入 = New System.Windows.Forms.TextBox
        Me.Button发送 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label状态
        '
        Me.Label状态.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label状态.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label状态.Location = New System.Drawing.Point(0, 0)
        Me.Label状态.Name = "Label状态"
        Me.Label状态.Size = New System.Drawing.Size(358, 20)
        Me.Label状态.TabIndex = 0
        Me.Label状态.Text = "未登录"
        '
        'ListBox在线用户
        '
        Me.ListBox在线用户.Dock = System.Windows.Forms.DockStyle.Top
        Me.ListBox在线用户.FormattingEnabled = True
        Me.ListBox在线用户.ItemHeight = 12
        Me.ListBox在线用户.Location = New System.Drawing.Point(0, 20)
        Me.ListBox在线用户.Name = "ListBox在线用户"
        Me.ListBox在线用户.Size = New System.Drawing.Size(358, 112)
        Me.ListBox在线用户.TabIndex = 1
        '
        'TextBox消息
        '
        Me.TextBox消息.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox消息.Multiline = True
        Me.TextBox消息.ReadOnly = True
        Me.TextBox消息.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox消息.Location = New System.Drawing.Point(0, 133)
        Me.TextBox消息.Name = "TextBox消息"
        Me.TextBox消息.Size = New System.Drawing.Size(358, 376)
        Me.TextBox消息.TabIndex = 2
        '
        'TextBox输入
        '
        Me.TextBox输入.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox输入.Location = New System.Drawing.Point(0, 511)
        Me.TextBox输入.Name = "TextBox输入"
        Me.TextBox输入.Size = New System.Drawing.Size(298, 21)
        Me.TextBox输入.TabIndex = 3
        '
        'Button发送
        '
        Me.Button发送.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button发送.Location = New System.Drawing.Point(298, 510)
        Me.Button发送.Name = "Button发送"
        Me.Button发送.Size = New System.Drawing.Size(60, 23)
        Me.Button发送.TabIndex = 4
        Me.Button发送.Text = "发送"
        '
        '即时通迅控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 532)
        Me.Controls.Add(Me.Button发送)
        Me.Controls.Add(Me.TextBox输入)
        Me.Controls.Add(Me.TextBox消息)
        Me.Controls.Add(Me.ListBox在线用户)
        Me.Controls.Add(Me.Label状态)
        Me.Name = "即时通迅控件"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label状态 As System.Windows.Forms.Label
    Friend WithEvents ListBox在线用户 As System.Windows.Forms.ListBox
    Friend WithEvents TextBox消息 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox输入 As System.Windows.Forms.TextBox
    Friend WithEvents Button发送 As System.Windows.Forms.Button
End Class
