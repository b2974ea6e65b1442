<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 提示信息页面窗体
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label提示 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label提示
        '
        Me.Label提示.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label提示.Name = "Label提示"
        Me.Label提示.Text = "此页面暂时没有响应，请稍候……"
        Me.Label提示.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        '提示信息页面窗体
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(613, 435)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label提示)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "提示信息页面窗体"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label提示 As System.Windows.Forms.Label

End Class
