<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form下载升级包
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
        Me.Label状态 = New System.Windows.Forms.Label
        Me.ProgressBar进度 = New System.Windows.Forms.ProgressBar
        Me.Button关闭 = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label状态
        '
        Me.Label状态.Location = New System.Drawing.Point(12, 12)
        Me.Label状态.Name = "Label状态"
        Me.Label状态.Size = New System.Drawing.Size(360, 36)
        Me.Label状态.TabIndex = 0
        Me.Label状态.Text = "正在下载升级包……"
        '
        'ProgressBar进度
        '
        Me.ProgressBar进度.Location = New System.Drawing.Point(12, 55)
        Me.ProgressBar进度.Name = "ProgressBar进度"
        Me.ProgressBar进度.Size = New System.Drawing.Size(360, 20)
        Me.ProgressBar进度.TabIndex = 1
        '
        'Button关闭
        '
        Me.Button关闭.Location = New System.Drawing.Point(297, 87)
        Me.Button关闭.Name = "Button关闭"
        Me.Button关闭.Size = New System.Drawing.Size(75, 23)
        Me.Button关闭.TabIndex = 2
        Me.Button关闭.Text = "关闭"
        '
        'Form下载升级包
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 122)
        Me.Controls.Add(Me.Button关闭)
        Me.Controls.Add(Me.ProgressBar进度)
        Me.Controls.Add(Me.Label状态)
        Me.Name = "Form下载升级包"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "下载升级包"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label状态 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar进度 As System.Windows.Forms.ProgressBar
    Friend WithEvents Button关闭 As System.Windows.Forms.Button
End Class
