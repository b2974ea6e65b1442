<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 已完成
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
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label安装路径 = New System.Windows.Forms.Label()
        Me.Button完成 = New System.Windows.Forms.Button()
        Me.PictureBoxLine = New System.Windows.Forms.PictureBox()
        Me.PanelTop.SuspendLayout()
        CType(Me.PictureBoxLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.BackColor = System.Drawing.Color.White
        Me.PanelTop.Controls.Add(Me.Label1)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(491, 75)
        Me.PanelTop.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "pritevia 安装完成"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "pritevia 已安装到："
        '
        'Label安装路径
        '
        Me.Label安装路径.AutoSize = True
        Me.Label安装路径.Location = New System.Drawing.Point(32, 134)
        Me.Label安装路径.Name = "Label安装路径"
        Me.Label安装路径.Size = New System.Drawing.Size(0, 12)
        Me.Label安装路径.TabIndex = 4
        '
        'Button完成
        '
        Me.Button完成.Location = New System.Drawing.Point(353, 343)
        Me.Button完成.Name = "Button完成"
        Me.Button完成.Size = New System.Drawing.Size(75, 23)
        Me.Button完成.TabIndex = 12
        Me.Button完成.Text = "完成"
        Me.Button完成.UseVisualStyleBackColor = True
        '
        'PictureBoxLine
        '
        Me.PictureBoxLine.BackColor = System.Drawing.Color.Black
        Me.PictureBoxLine.Location = New System.Drawing.Point(11, 335)
        Me.PictureBoxLine.Name = "PictureBoxLine"
        Me.PictureBoxLine.Size = New System.Drawing.Size(457, 1)
        Me.PictureBoxLine.TabIndex = 11
        Me.PictureBoxLine.TabStop = False
        '
        '已完成
        '
        Me.AcceptButton = Me.Button完成
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 378)
        Me.Controls.Add(Me.Button完成)
        Me.Controls.Add(Me.PictureBoxLine)
        Me.Controls.Add(Me.Label安装路径)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "已完成"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "已完成"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        CType(Me.PictureBoxLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label安装路径 As System.Windows.Forms.Label
    Friend WithEvents Button完成 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxLine As System.Windows.Forms.PictureBox
End Class
