<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form注册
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
        Me.txt用户名 = New System.Windows.Forms.TextBox
        Me.Label密码 = New System.Windows.Forms.Label
        Me.txt密码 = New System.Windows.Forms.TextBox
        Me.Label昵称 = New System.Windows.Forms.Label
        Me.txt昵称 = New System.Windows.Forms.TextBox
        Me.LabelEmail = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label提示 = New System.Windows.Forms.Label
        Me.Button注册 = New System.Windows.Forms.Button
        Me.Button取消 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label用户名
        '
        Me.Label用户名.AutoSize = True
        Me.Label用户名.Location = New System.Drawing.Point(20, 23)
        Me.Label用户名.Name = "Label用户名"
        Me.Label用户名.Size = New System.Drawing.Size(60, 12)
        Me.Label用户名.TabIndex = 0
        Me.Label用户名.Text = "用户名："
        '
        'txt用户名
        '
        Me.txt用户名.Location = New System.Drawing.Point(89, 20)
        Me.txt用户名.Name = "txt用户名"
        Me.txt用户名.Size = New System.Drawing.Size(200, 21)
        Me.txt用户名.TabIndex = 1
        '
        'Label密码
        '
        Me.Label密码.AutoSize = True
        Me.Label密码.Location = New System.Drawing.Point(20, 53)
        Me.Label密码.Name = "Label密码"
        Me.Label密码.Size = New System.Drawing.Size(60, 12)
        Me.Label密码.TabIndex = 2
        Me.Label密码.Text = "密码："
        '
        'txt密码
        '
        Me.txt密码.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt密码.Location = New System.Drawing.Point(89, 50)
        Me.txt密码.Name = "txt密码"
        Me.txt密码.Size = New System.Drawing.Size(200, 21)
        Me.txt密码.TabIndex = 3
        '
        'Label昵称
        '
        Me.Label昵称.AutoSize = True
        Me.Label昵称.Location = New System.Drawing.Point(20, 83)
        Me.Label昵称.Name = "Label昵称"
        Me.Label昵称.Size = New System.Drawing.Size(60, 12)
        Me.Label昵称.TabIndex = 4
        Me.Label昵称.Text = "昵称："
        '
        'txt昵称
        '
        Me.txt昵称.Location = New System.Drawing.Point(89, 80)
        Me.txt昵称.Name = "txt昵称"
        Me.txt昵称.Size = New System.Drawing.Size(200, 21)
        Me.txt昵称.TabIndex = 5
        '
        'LabelEmail
        '
        Me.LabelEmail.AutoSize = True
        Me.LabelEmail.Location = New System.Drawing.Point(20, 113)
        Me.LabelEmail.Name = "LabelEmail"
        Me.LabelEmail.Size = New System.Drawing.Size(60, 12)
        Me.LabelEmail.TabIndex = 6
        Me.LabelEmail.Text = "Email："
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(89, 110)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(200, 21)
        Me.txtEmail.TabIndex = 7
        '
        'Label提示
        '
        Me.Label提示.ForeColor = System.Drawing.Color.Red
        Me.Label提示.Location = New System.Drawing.Point(20, 140)
        Me.Label提示.Name = "Label提示"
        Me.Label提示.Size = New System.Drawing.Size(269, 30)
        Me.Label提示.TabIndex = 8
        '
        'Button注册
        '
        Me.Button注册.Location = New System.Drawing.Point(133, 175)
        Me.Button注册.Name = "Button注册"
        Me.Button注册.Size = New System.Drawing.Size(75, 23)
        Me.Button注册.TabIndex = 9
        Me.Button注册.Text = "注册"
        '
        'Button取消
        '
        Me.Button取消.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button取消.Location = New System.Drawing.Point(214, 175)
        Me.Button取消.Name = "Button取消"
        Me.Button取消.Size = New System.Drawing.Size(75, 23)
        Me.Button取消.TabIndex = 10
        Me.Button取消.Text = "取消"
        '
        'Form注册
        '
        Me.AcceptButton = Me.Button注册
        Me.CancelButton = Me.Button取消
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 212)
        Me.Controls.Add(Me.Button取消)
        Me.Controls.Add(Me.Button注册)
        Me.Controls.Add(Me.Label提示)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.LabelEmail)
        Me.Controls.Add(Me.txt昵称)
        Me.Controls.Add(Me.Label昵称)
        Me.Controls.Add(Me.txt密码)
        Me.Controls.Add(Me.Label密码)
        Me.Controls.Add(Me.txt用户名)
        Me.Controls.Add(Me.Label用户名)
        Me.Name = "Form注册"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "注册新用户"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label用户名 As System.Windows.Forms.Label
    Friend WithEvents txt用户名 As System.Windows.Forms.TextBox
    Friend WithEvents Label密码 As System.Windows.Forms.Label
    Friend WithEvents txt密码 As System.Windows.Forms.TextBox
    Friend WithEvents Label昵称 As System.Windows.Forms.Label
    Friend WithEvents txt昵称 As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label提示 As System.Windows.Forms.Label
    Friend WithEvents Button注册 As System.Windows.Forms.Button
    Friend WithEvents Button取消 As System.Windows.Forms.Button
End Class
