<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 评论板群控件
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel评论板群 = New System.Windows.Forms.Panel
        Me.示忙框 = New 示忙框
        Me.SuspendLayout()
        '
        'Panel评论板群
        '
        Me.Panel评论板群.AutoScroll = True
        Me.Panel评论板群.BackColor = System.Drawing.Color.White
        Me.Panel评论板群.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel评论板群.Location = New System.Drawing.Point(0, 0)
        Me.Panel评论板群.Name = "Panel评论板群"
        Me.Panel评论板群.Size = New System.Drawing.Size(827, 569)
        Me.Panel评论板群.TabIndex = 0
        '
        '示忙框
        '
        Me.示忙框.BackColor = System.Drawing.Color.Transparent
        Me.示忙框.Location = New System.Drawing.Point(354, 251)
        Me.示忙框.Name = "示忙框"
        Me.示忙框.Size = New System.Drawing.Size(120, 67)
        Me.示忙框.TabIndex = 1
        Me.示忙框.Visible = False
        '
        '评论板群控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.示忙框)
        Me.Controls.Add(Me.Panel评论板群)
        Me.Name = "评论板群控件"
        Me.Size = New System.Drawing.Size(827, 569)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel评论板群 As System.Windows.Forms.Panel
    Friend WithEvents 示忙框 As AlriTia.midalix.浏览器.应用程序.网页评论控件库.示忙框

End Class
