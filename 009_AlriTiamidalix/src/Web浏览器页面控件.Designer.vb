<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Web浏览器页面控件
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
        Me.Web浏览器 = New System.Windows.Forms.WebBrowser
        Me.SuspendLayout()
        '
        'Web浏览器
        '
        Me.Web浏览器.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web浏览器.Location = New System.Drawing.Point(0, 0)
        Me.Web浏览器.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web浏览器.Name = "Web浏览器"
        Me.Web浏览器.Size = New System.Drawing.Size(358, 532)
        Me.Web浏览器.TabIndex = 0
        '
        'Web浏览器页面控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Web浏览器)
        Me.Name = "Web浏览器页面控件"
        Me.Size = New System.Drawing.Size(358, 532)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Web浏览器 As System.Windows.Forms.WebBrowser

End Class
