<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form显示词意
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
        Me.cmdShowAll = New System.Windows.Forms.PictureBox()
        Me.单词 = New System.Windows.Forms.Label()
        Me.音标 = New System.Windows.Forms.Label()
        Me.词意 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.PictureBox()
        CType(Me.cmdShowAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdShowAll
        '
        Me.cmdShowAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdShowAll.Image = Global.AlriTia.midalix.浏览器.扩展部件.词典扩展.My.Resources.Resources.search_16
        Me.cmdShowAll.Location = New System.Drawing.Point(142, 12)
        Me.cmdShowAll.Name = "cmdShowAll"
        Me.cmdShowAll.Size = New System.Drawing.Size(16, 16)
        Me.cmdShowAll.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.cmdShowAll.TabIndex = 0
        Me.cmdShowAll.TabStop = False
        '
        '单词
        '
        Me.单词.AutoSize = True
        Me.单词.Font = New System.Drawing.Font("SimHei", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.单词.ForeColor = System.Drawing.Color.Blue
        Me.单词.Location = New System.Drawing.Point(64, 83)
        Me.单词.Name = "单词"
        Me.单词.Size = New System.Drawing.Size(0, 21)
        Me.单词.TabIndex = 1
        '
        '音标
        '
        Me.音标.AutoSize = True
        Me.音标.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.音标.Location = New System.Drawing.Point(51, 83)
        Me.音标.Name = "音标"
        Me.音标.Size = New System.Drawing.Size(107, 12)
        Me.音标.TabIndex = 2
        Me.音标.Text = "发音：正在查询..."
        '
        '词意
        '
        Me.词意.AutoSize = True
        Me.词意.Location = New System.Drawing.Point(12, 104)
        Me.词意.Name = "词意"
        Me.词意.Size = New System.Drawing.Size(107, 12)
        Me.词意.TabIndex = 3
        Me.词意.Text = "词意：正在查询..."
        '
        'cmdClose
        '
        Me.cmdClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdClose.Image = Global.AlriTia.midalix.浏览器.扩展部件.词典扩展.My.Resources.Resources._Exit
        Me.cmdClose.Location = New System.Drawing.Point(46, 22)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(16, 16)
        Me.cmdClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.cmdClose.TabIndex = 4
        Me.cmdClose.TabStop = False
        '
        'Form显示词意
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(183, 150)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.词意)
        Me.Controls.Add(Me.音标)
        Me.Controls.Add(Me.单词)
        Me.Controls.Add(Me.cmdShowAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "Form显示词意"
        Me.ShowInTaskbar = False
        Me.TopMost = True
        CType(Me.cmdShowAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdShowAll As System.Windows.Forms.PictureBox
    Friend WithEvents cmdClose As System.Windows.Forms.PictureBox
    Public WithEvents 单词 As System.Windows.Forms.Label
    Public WithEvents 音标 As System.Windows.Forms.Label
    Public WithEvents 词意 As System.Windows.Forms.Label
End Class
