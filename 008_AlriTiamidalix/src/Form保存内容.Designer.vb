<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form保存内容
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
        Me.LabelLeft = New System.Windows.Forms.Label()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.Label名称 = New System.Windows.Forms.Label()
        Me.txt名称 = New System.Windows.Forms.TextBox()
        Me.Button保存 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelLeft
        '
        Me.LabelLeft.AutoSize = True
        Me.LabelLeft.ForeColor = System.Drawing.Color.Blue
        Me.LabelLeft.Location = New System.Drawing.Point(12, 9)
        Me.LabelLeft.Name = "LabelLeft"
        Me.LabelLeft.Size = New System.Drawing.Size(65, 12)
        Me.LabelLeft.TabIndex = 0
        Me.LabelLeft.Text = "选择分类："
        '
        'Tree
        '
        Me.Tree.HideSelection = False
        Me.Tree.Location = New System.Drawing.Point(12, 27)
        Me.Tree.Name = "Tree"
        Me.Tree.Size = New System.Drawing.Size(276, 200)
        Me.Tree.TabIndex = 1
        '
        'Label名称
        '
        Me.Label名称.AutoSize = True
        Me.Label名称.Location = New System.Drawing.Point(12, 239)
        Me.Label名称.Name = "Label名称"
        Me.Label名称.Size = New System.Drawing.Size(41, 12)
        Me.Label名称.TabIndex = 2
        Me.Label名称.Text = "名称："
        '
        'txt名称
        '
        Me.txt名称.Location = New System.Drawing.Point(59, 235)
        Me.txt名称.Name = "txt名称"
        Me.txt名称.Size = New System.Drawing.Size(229, 21)
        Me.txt名称.TabIndex = 3
        '
        'Button保存
        '
        Me.Button保存.Location = New System.Drawing.Point(112, 266)
        Me.Button保存.Name = "Button保存"
        Me.Button保存.Size = New System.Drawing.Size(75, 23)
        Me.Button保存.TabIndex = 4
        Me.Button保存.Text = "保存"
        Me.Button保存.UseVisualStyleBackColor = True
        '
        'Form保存内容
        '
        Me.AcceptButton = Me.Button保存
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(300, 300)
        Me.Controls.Add(Me.Button保存)
        Me.Controls.Add(Me.txt名称)
        Me.Controls.Add(Me.Label名称)
        Me.Controls.Add(Me.Tree)
        Me.Controls.Add(Me.LabelLeft)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form保存内容"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "保存内容"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelLeft As System.Windows.Forms.Label
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents Label名称 As System.Windows.Forms.Label
    Friend WithEvents txt名称 As System.Windows.Forms.TextBox
    Friend WithEvents Button保存 As System.Windows.Forms.Button
End Class
