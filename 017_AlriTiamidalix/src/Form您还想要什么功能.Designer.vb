<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form您还想要什么功能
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
        Me.Label说明 = New System.Windows.Forms.Label
        Me.txtContent = New System.Windows.Forms.TextBox
        Me.LabelEmail = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label提示 = New System.Windows.Forms.Label
        Me.Button发送 = New System.Windows.Forms.Button
        Me.Button取消 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label说明
        '
        Me.Label说明.AutoSize = True
        Me.Label说明.Location = New System.Drawing.Point(12, 12)
        Me.Label说明.Name = "Label说明"
        Me.Label说明.Size = New System.Drawing.Size(60, 12)
        Me.Label说明.TabIndex = 0
        Me.Label说明.Text = "请写下您的建议："
        '
        'txtContent
        '
        Me.txtContent.Multiline = True
        Me.txtContent.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtContent.Location = New System.Drawing.Point(12, 30)
        Me.txtContent.Name = "txtContent"
        Me.txtContent.Size = New System.Drawing.Size(400, 180)
        Me.txtContent.TabIndex = 1
        '
        'LabelEmail
        '
        Me.LabelEmail.AutoSize = True
        Me.LabelEmail.Location = New System.Drawing.Point(12, 223)
        Me.LabelEmail.Name = "LabelEmail"
        Me.LabelEmail.Size = New System.Drawing.Size(60, 12)
        Me.LabelEmail.TabIndex = 2
        Me.LabelEmail.Text = "Email："
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(65, 220)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(347, 21)
        Me.txtEmail.TabIndex = 3
        '
        'Label提示
        '
        Me.Label提示.ForeColor = System.Drawing.Color.Red
        Me.Label提示.Location = New System.Drawing.Point(12, 245)
        Me.Label提示.Name = "Label提示"
        Me.Label提示.Size = New System.Drawing.Size(400, 20)
        Me.Label提示.TabIndex = 4
        '
        'Button发送
        '
        Me.Button发送.Location = New System.Drawing.Point(256, 269)
        Me.Button发送.Name = "Button发送"
        Me.Button发送.Size = New System.Drawing.Size(75, 23)
        Me.Button发送.TabIndex = 5
        Me.Button发送.Text = "发送"
        '
        'Button取消
        '
        Me.Button取消.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button取消.Location = New System.Drawing.Point(337, 269)
        Me.Button取消.Name = "Button取消"
        Me.Button取消.Size = New System.Drawing.Size(75, 23)
        Me.Button取消.TabIndex = 6
        Me.Button取消.Text = "取消"
        '
        'Form您还想要什么功能
        '
        Me.CancelButton = Me.Button取消
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 302)
        Me.Controls.Add(Me.Button取消)
        Me.Controls.Add(Me.Button发送)
        Me.Controls.Add(Me.Label提示)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.LabelEmail)
        Me.Controls.Add(Me.txtContent)
        Me.Controls.Add(Me.Label说明)
        Me.Name = "Form您还想要什么功能"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "您还想要什么功能"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label说明 As System.Windows.Forms.Label
    Friend WithEvents txtContent As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmail As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label提示 As System.Windows.Forms.Label
    Friend WithEvents Button发送 As System.Windows.Forms.Button
    Friend WithEvents Button取消 As System.Windows.Forms.Button
End Class
