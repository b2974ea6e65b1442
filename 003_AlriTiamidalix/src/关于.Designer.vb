<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 关于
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
        Me.Label版本 = New System.Windows.Forms.Label
        Me.Button确定 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label版本
        '
        Me.Label版本.Location = New System.Drawing.Point(12, 12)
        Me.Label版本.Name = "Label版本"
        Me.Label版本.Size = New System.Drawing.Size(276, 48)
        Me.Label版本.TabIndex = 0
        Me.Label版本.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button确定
        '
        Me.Button确定.Location = New System.Drawing.Point(112, 72)
        Me.Button确定.Name = "Button确定"
        Me.Button确定.Size = New System.Drawing.Size(75, 23)
        Me.Button确定.TabIndex = 1
        Me.Button确定.Text = "确定"
        '
        '关于
        '
        Me.AcceptButton = Me.Button确定
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button确定
        Me.ClientSize = New System.Drawing.Size(300, 107)
        Me.Controls.Add(Me.Button确定)
        Me.Controls.Add(Me.Label版本)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "关于"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "关于 pritevia"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label版本 As System.Windows.Forms.Label
    Friend WithEvents Button确定 As System.Windows.Forms.Button
End Class
