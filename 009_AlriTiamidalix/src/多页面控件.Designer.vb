<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 多页面控件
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.标签栏 = New 标签栏控件()
        Me.SuspendLayout()
        '
        '标签栏
        '
        Me.标签栏.BackColor = System.Drawing.Color.White
        Me.标签栏.Dock = System.Windows.Forms.DockStyle.Top
        Me.标签栏.Location = New System.Drawing.Point(0, 0)
        Me.标签栏.Name = "标签栏"
        Me.标签栏.Size = New System.Drawing.Size(718, 22)
        Me.标签栏.TabIndex = 0
        '
        '多页面控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.标签栏)
        Me.Name = "多页面控件"
        Me.Size = New System.Drawing.Size(718, 479)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents 标签栏 As 标签栏控件

End Class
