<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 标签栏控件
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip新增页面按钮 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        '标签栏控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Name = "标签栏控件"
        Me.Size = New System.Drawing.Size(609, 24)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip新增页面按钮 As System.Windows.Forms.ToolTip
    Friend WithEvents 标签集合 As 标签栏控件.标签数组
    Friend WithEvents PanelLine As New System.Windows.Forms.Panel
    Friend cmd新增页面 As New Panel
    Friend WithEvents 标签栏菜单 As New System.Windows.Forms.Panel
    Friend WithEvents PanelBody As New System.Windows.Forms.Panel

End Class
