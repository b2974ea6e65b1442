<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form延迟日程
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
        Me.Radio结束日程 = New System.Windows.Forms.RadioButton()
        Me.Radio延迟日程 = New System.Windows.Forms.RadioButton()
        Me.Text延迟天数 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Text延迟小时 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Text延迟分钟 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Radio结束日程
        '
        Me.Radio结束日程.AutoSize = True
        Me.Radio结束日程.Location = New System.Drawing.Point(12, 42)
        Me.Radio结束日程.Name = "Radio结束日程"
        Me.Radio结束日程.Size = New System.Drawing.Size(71, 16)
        Me.Radio结束日程.TabIndex = 0
        Me.Radio结束日程.Text = "结束日程"
        Me.Radio结束日程.UseVisualStyleBackColor = True
        '
        'Radio延迟日程
        '
        Me.Radio延迟日程.AutoSize = True
        Me.Radio延迟日程.Checked = True
        Me.Radio延迟日程.Location = New System.Drawing.Point(12, 12)
        Me.Radio延迟日程.Name = "Radio延迟日程"
        Me.Radio延迟日程.Size = New System.Drawing.Size(14, 13)
        Me.Radio延迟日程.TabIndex = 1
        Me.Radio延迟日程.TabStop = True
        Me.Radio延迟日程.UseVisualStyleBackColor = True
        '
        'Text延迟天数
        '
        Me.Text延迟天数.Location = New System.Drawing.Point(32, 9)
        Me.Text延迟天数.Margin = New System.Windows.Forms.Padding(0)
        Me.Text延迟天数.Name = "Text延迟天数"
        Me.Text延迟天数.Size = New System.Drawing.Size(18, 21)
        Me.Text延迟天数.TabIndex = 2
        Me.Text延迟天数.Text = "0"
        Me.Text延迟天数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(50, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "天"
        '
        'Text延迟小时
        '
        Me.Text延迟小时.Location = New System.Drawing.Point(67, 9)
        Me.Text延迟小时.Margin = New System.Windows.Forms.Padding(0)
        Me.Text延迟小时.Name = "Text延迟小时"
        Me.Text延迟小时.Size = New System.Drawing.Size(18, 21)
        Me.Text延迟小时.TabIndex = 4
        Me.Text延迟小时.Text = "1"
        Me.Text延迟小时.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(85, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "小时"
        '
        'Text延迟分钟
        '
        Me.Text延迟分钟.Location = New System.Drawing.Point(114, 9)
        Me.Text延迟分钟.Margin = New System.Windows.Forms.Padding(0)
        Me.Text延迟分钟.Name = "Text延迟分钟"
        Me.Text延迟分钟.Size = New System.Drawing.Size(18, 21)
        Me.Text延迟分钟.TabIndex = 6
        Me.Text延迟分钟.Text = "0"
        Me.Text延迟分钟.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(132, 14)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "分钟后再次提醒"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(76, 64)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 21)
        Me.cmdOK.TabIndex = 8
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'Form延迟日程
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(228, 96)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text延迟分钟)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Text延迟小时)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Text延迟天数)
        Me.Controls.Add(Me.Radio延迟日程)
        Me.Controls.Add(Me.Radio结束日程)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form延迟日程"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "midalix - 日程"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Radio结束日程 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio延迟日程 As System.Windows.Forms.RadioButton
    Friend WithEvents Text延迟天数 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Text延迟小时 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Text延迟分钟 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button
End Class
