<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form测试水晶界面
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
        界面页控件1 = New Global.AlriTia.midalix.水晶界面类库.界面页控件
        SuspendLayout()
        ' 
        ' 界面页控件1
        ' 
        界面页控件1.BackColor = System.Drawing.Color.White
        界面页控件1.Dock = System.Windows.Forms.DockStyle.Fill
        界面页控件1.Location = New System.Drawing.Point(0, 0)
        界面页控件1.Name = "界面页控件1"
        界面页控件1.Size = New System.Drawing.Size(549, 340)
        界面页控件1.TabIndex = 0
        界面页控件1.Text = "界面页控件1"
        界面页控件1.Visible = False
        ' 
        ' Form测试水晶界面
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 12F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(549, 340)
        Controls.Add(界面页控件1)
        Name = "Form测试水晶界面"
        Text = "Form测试水晶界面"
        ResumeLayout(False)
    End Sub
    Friend WithEvents 界面页控件1 As Global.AlriTia.midalix.水晶界面类库.界面页控件
End Class
