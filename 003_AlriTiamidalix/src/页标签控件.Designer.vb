<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 页标签控件
    Inherits System.Windows.Forms.UserControl

    'UserControl 重写 Dispose，以清理组件列表。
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
        Me.标签文字 = New Global.System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        '标签文字
        '
        Me.标签文字.Dock = Global.System.Windows.Forms.DockStyle.Fill
        Me.标签文字.Location = New Global.System.Drawing.Point(0, 0)
        Me.标签文字.Name = "标签文字"
        Me.标签文字.Size = New Global.System.Drawing.Size(153, 23)
        Me.标签文字.TabIndex = 3
        '
        '页标签控件
        '
        Me.AutoScaleDimensions = New Global.System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = Global.System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = Global.System.Drawing.Color.Transparent
        Me.Controls.Add(Me.标签文字)
        Me.DoubleBuffered = True
        Me.Name = "页标签控件"
        Me.Size = New Global.System.Drawing.Size(153, 23)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents 标签文字 As System.Windows.Forms.Panel
End Class
