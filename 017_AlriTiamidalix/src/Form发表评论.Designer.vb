<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form发表评论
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
        Me.Label用户名 = New System.Windows.Forms.Label
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.LabelUrl = New System.Windows.Forms.Label
        Me.txtUrl = New System.Windows.Forms.TextBox
        Me.Label标题 = New System.Windows.Forms.Label
        Me.txt标题 = New System.Windows.Forms.TextBox
        Me.Label分类 = New System.Windows.Forms.Label
        Me.ComboBox分类 = New System.Windows.Forms.ComboBox
        Me.Label内容 = New System.Windows.Forms.Label
        Me.txt内容 = New System.Windows.Forms.TextBox
        Me.Label提示 = New System.Windows.Forms.Label
        Me.Button发表 = New System.Windows.Forms.Button
        Me.Button关闭 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label用户名
        '
        Me.Label用户名.AutoSize = True
        Me.Label用户名.Location = New System.Drawing.Point(12, 15)
        Me.Label用户名.Name = "Label用户名"
        Me.Label用户名.Size = New System.Drawing.Size(60, 12)
        Me.Label用户名.TabIndex = 0
        Me.Label用户名.Text = "评论人："
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(77, 12)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(275, 21)
        Me.txtUserName.TabIndex = 1
        '
        'LabelUrl
        '
        Me.LabelUrl.AutoSize = True
        Me.LabelUrl.Location = New System.Drawing.Point(12, 42)
        Me.LabelUrl.Name = "LabelUrl"
        Me.LabelUrl.Size = New System.Drawing.Size(60, 12)
        Me.LabelUrl.TabIndex = 2
        Me.LabelUrl.Text = "网址："
        '
        'txtUrl
        '
        Me.txtUrl.Location = New System.Drawing.Point(77, 39)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(275, 21)
        Me.txtUrl.TabIndex = 3
        '
        'Label标题
        '
        Me.Label标题.AutoSize = True
        Me.Label标题.Location = New System.Drawing.Point(12, 69)
        Me.Label标题.Name = "Label标题"
        Me.Label标题.Size = New System.Drawing.Size(60, 12)
        Me.Label标题.TabIndex = 4
        Me.Label标题.Text = "标题："
        '
        'txt标题
        '
        Me.txt标题.Location = New System.Drawing.Point(77, 66)
        Me.txt标题.Name = "txt标题"
        Me.txt标题.Size = New System.Drawing.Size(275, 21)
        Me.txt标题.TabIndex = 5
        '
        'Label分类
        '
        Me.Label分类.AutoSize = True
        Me.Label分类.Location = New System.Drawing.Point(12, 96)
        Me.Label分类.Name = "Label分类"
        Me.Label分类.Size = New System.Drawing.Size(60, 12)
        Me.Label分类.TabIndex = 6
        Me.Label分类.Text = "分类："
        '
        'ComboBox分类
        '
        Me.ComboBox分类.FormattingEnabled = True
        Me.ComboBox分类.Location = New System.Drawing.Point(77, 93)
        Me.ComboBox分类.Name = "ComboBox分类"
        Me.ComboBox分类.Size = New System.Drawing.Size(275, 20)
        Me.ComboBox分类.TabIndex = 7
        '
        'Label内容
        '
        Me.Label内容.AutoSize = True
        Me.Label内容.Location = New System.Drawing.Point(12, 123)
        Me.Label内容.Name = "Label内容"
        Me.Label内容.Size = New System.Drawing.Size(60, 12)
        Me.Label内容.TabIndex = 8
        Me.Label内容.Text = "内容："
        '
        'txt内容
        '
        Me.txt内容.Multiline = True
        Me.txt内容.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt内容.Location = New System.Drawing.Point(77, 120)
        Me.txt内容.Name = "txt内容"
        Me.txt内容.Size = New System.Drawing.Size(275, 150)
        Me.txt内容.TabIndex = 9
        '
        'Label提示
        '
        Me.Label提示.ForeColor = System.Drawing.Color.Red
        Me.Label提示.Location = New System.Drawing.Point(12, 275)
        Me.Label提示.Name = "Label提示"
        Me.Label提示.Size = New System.Drawing.Size(340, 20)
        Me.Label提示.TabIndex = 10
        '
        'Button发表
        '
        Me.Button发表.Location = New System.Drawing.Point(196, 299)
        Me.Button发表.Name = "Button发表"
        Me.Button发表.Size = New System.Drawing.Size(75, 23)
        Me.Button发表.TabIndex = 11
        Me.Button发表.Text = "发表"
        '
        'Button关闭
        '
        Me.Button关闭.Location = New System.Drawing.Point(277, 299)
        Me.Button关闭.Name = "Button关闭"
        Me.Button关闭.Size = New System.Drawing.Size(75, 23)
        Me.Button关闭.TabIndex = 12
        Me.Button关闭.Text = "关闭"
        '
        'Form发表评论
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.ShowInTaskbar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 332)
        Me.Controls.Add(Me.Button关闭)
        Me.Controls.Add(Me.Button发表)
        Me.Controls.Add(Me.Label提示)
        Me.Controls.Add(Me.txt内容)
        Me.Controls.Add(Me.Label内容)
        Me.Controls.Add(Me.ComboBox分类)
        Me.Controls.Add(Me.Label分类)
        Me.Controls.Add(Me.txt标题)
        Me.Controls.Add(Me.Label标题)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.LabelUrl)
        Me.Controls.Add(Me.txtUserName)
        Me.Controls.Add(Me.Label用户名)
        Me.Name = "Form发表评论"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "发表评论"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label用户名 As System.Windows.Forms.Label
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents LabelUrl As System.Windows.Forms.Label
    Friend WithEvents txtUrl As System.Windows.Forms.TextBox
    Friend WithEvents Label标题 As System.Windows.Forms.Label
    Friend WithEvents txt标题 As System.Windows.Forms.TextBox
    Friend WithEvents Label分类 As System.Windows.Forms.Label
    Friend WithEvents ComboBox分类 As System.Windows.Forms.ComboBox
    Friend WithEvents Label内容 As System.Windows.Forms.Label
    Friend WithEvents txt内容 As System.Windows.Forms.TextBox
    Friend WithEvents Label提示 As System.Windows.Forms.Label
    Friend WithEvents Button发表 As System.Windows.Forms.Button
    Friend WithEvents Button关闭 As System.Windows.Forms.Button
End Class
