<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 示忙框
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
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.Label内容 = New System.Windows.Forms.Label
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pic
        '
        Me.Pic.Image = My.Resources.Resources.Loading
        Me.Pic.Location = New System.Drawing.Point(40, 3)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(32, 32)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pic.TabIndex = 3
        Me.Pic.TabStop = False
        '
        'Label内容
        '
        Me.Label内容.AutoSize = True
        Me.Label内容.Location = New System.Drawing.Point(4, 47)
        Me.Label内容.Name = "Label内容"
        Me.Label内容.Size = New System.Drawing.Size(119, 12)
        Me.Label内容.TabIndex = 4
        Me.Label内容.Text = "正在进行网络通信..."
        '
        '示忙框
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.Label内容)
        Me.Controls.Add(Me.Pic)
        Me.Name = "示忙框"
        Me.Size = New System.Drawing.Size(120, 67)
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Private WithEvents Label内容 As System.Windows.Forms.Label

End Class
