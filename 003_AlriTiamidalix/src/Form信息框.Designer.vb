<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form信息框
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
        Me.Label信息 = New System.Windows.Forms.Label
        Me.Button是 = New System.Windows.Forms.Button
        Me.Button否 = New System.Windows.Forms.Button
        Me.Button确定 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label信息
        '
        Me.Label信息.Location = New System.Drawing.Point(12, 12)
        Me.Label信息.Name = "Label信息"
        Me.Label信息.Size = New System.Drawing.Size(316, 72)
        Me.Label信息.TabIndex = 0
        Me.Label信息.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button是
        '
        Me.Button是.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Button是.Location = New System.Drawing.Point(92, 96)
        Me.Button是.Name = "Button是"
        Me.Button是.Size = New System.Drawing.Size(75, 23)
        Me.Button是.TabIndex = 1
        Me.Button是.Text = "是"
        '
        'Button否
        '
        Me.Button否.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Button否.Location = New System.Drawing.Point(173, 96)
        Me.Button否.Name = "Button否"
        Me.Button否.Size = New System.Drawing.Size(75, 23)
        Me.Button否.TabIndex = 2
        Me.Button否.Text = "否"
        '
        'Button确定
        '
        Me.Button确定.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button确定.Location = New System.Drawing.Point(132, 96)
        Me.Button确定.Name = "Button确定"
        Me.Button确定.Size = New System.Drawing.Size(75, 23)
        Me.Button确定.TabIndex = 3
        Me.Button确定.Text = "确定"
        '
        'Form信息框
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(340, 131)
        Me.Controls.Add(Me.Button确定)
        Me.Controls.Add(Me.Button否)
        Me.Controls.Add(Me.Button是)
        Me.Controls.Add(Me.Label信息)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form信息框"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "pritevia"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label信息 As System.Windows.Forms.Label
    Friend WithEvents Button是 As System.Windows.Forms.Button
    Friend WithEvents Button否 As System.Windows.Forms.Button
    Friend WithEvents Button确定 As System.Windows.Forms.Button
End Class
