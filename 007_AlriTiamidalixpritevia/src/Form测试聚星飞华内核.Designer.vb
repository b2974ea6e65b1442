<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form测试聚星飞华内核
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
        浏览器1 = New Global.AlriTia.midalix.浏览器.内核.浏览器控件库.浏览器
        SuspendLayout()
        ' 
        ' 浏览器1
        ' 
        浏览器1.Dock = System.Windows.Forms.DockStyle.Fill
        浏览器1.Location = New System.Drawing.Point(0, 0)
        浏览器1.Name = "浏览器1"
        浏览器1.Size = New System.Drawing.Size(451, 281)
        浏览器1.TabIndex = 0
        浏览器1.Text = "浏览器1"
        ' 
        ' Form测试聚星飞华内核
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 12F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        BackColor = System.Drawing.Color.White
        ClientSize = New System.Drawing.Size(451, 281)
        Controls.Add(浏览器1)
        Name = "Form测试聚星飞华内核"
        StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Text = "测试聚星飞华内核"
        TopMost = True
        ResumeLayout(False)
    End Sub
    Friend WithEvents 浏览器1 As Global.AlriTia.midalix.浏览器.内核.浏览器控件库.浏览器
End Class
