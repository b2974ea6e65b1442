<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form提醒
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
        Me.Check不再提醒该内容 = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Label()
        Me.lbl内容 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Check不再提醒该内容
        '
        Me.Check不再提醒该内容.AutoSize = True
        Me.Check不再提醒该内容.BackColor = System.Drawing.Color.Transparent
        Me.Check不再提醒该内容.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Check不再提醒该内容.Location = New System.Drawing.Point(400, 295)
        Me.Check不再提醒该内容.Name = "Check不再提醒该内容"
        Me.Check不再提醒该内容.Size = New System.Drawing.Size(12, 11)
        Me.Check不再提醒该内容.TabIndex = 0
        Me.Check不再提醒该内容.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdClose.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.PaleGreen
        Me.cmdClose.Image = Global.AlriTia.midalix.浏览器.扩展部件.日程扩展.My.Resources.Resources.OK
        Me.cmdClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdClose.Location = New System.Drawing.Point(463, 4)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(62, 30)
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.Text = "关闭"
        Me.cmdClose.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl内容
        '
        Me.lbl内容.BackColor = System.Drawing.Color.Transparent
        Me.lbl内容.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lbl内容.ForeColor = System.Drawing.Color.White
        Me.lbl内容.Location = New System.Drawing.Point(281, 96)
        Me.lbl内容.Name = "lbl内容"
        Me.lbl内容.Size = New System.Drawing.Size(237, 184)
        Me.lbl内容.TabIndex = 3
        '
        'Form提醒
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.AlriTia.midalix.浏览器.扩展部件.日程扩展.My.Resources.Resources.日程提醒界面
        Me.ClientSize = New System.Drawing.Size(530, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl内容)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Check不再提醒该内容)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form提醒"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Check不再提醒该内容 As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Label
    Friend WithEvents lbl内容 As System.Windows.Forms.Label
End Class
