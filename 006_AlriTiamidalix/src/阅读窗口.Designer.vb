<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 阅读窗口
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
        Me.阅读控件 = New AlriTia.midalix.浏览器.应用程序.图书馆控件库.阅读控件
        Me.SuspendLayout()
        '
        '阅读控件
        '
        Me.阅读控件.BackColor = System.Drawing.Color.White
        Me.阅读控件.Dock = System.Windows.Forms.DockStyle.Fill
        Me.阅读控件.Location = New System.Drawing.Point(0, 0)
        Me.阅读控件.Name = "阅读控件"
        Me.阅读控件.Size = New System.Drawing.Size(687, 482)
        Me.阅读控件.TabIndex = 0
        '
        '阅读窗口
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(687, 482)
        Me.Controls.Add(Me.阅读控件)
        Me.Name = "阅读窗口"
        Me.Text = "图书阅读"
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents 阅读控件 As AlriTia.midalix.浏览器.应用程序.图书馆控件库.阅读控件
End Class
