<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 进度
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(进度))
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button下一步 = New System.Windows.Forms.Button()
        Me.Button上一步 = New System.Windows.Forms.Button()
        Me.Button取消 = New System.Windows.Forms.Button()
        Me.PictureBoxLine = New System.Windows.Forms.PictureBox()
        Me.Progress = New System.Windows.Forms.ProgressBar()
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
        Me.Label1.Text = "正在安装 pritevia"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(155, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "正在安装 pritevia。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(32, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "请稍候..."
        '
        'Button下一步
        '
        Me.Button下一步.Enabled = False
        Me.Button下一步.Location = New System.Drawing.Point(353, 343)
        Me.Button下一步.Name = "Button下一步"
        Me.Button下一步.Size = New System.Drawing.Size(75, 23)
        Me.Button下一步.TabIndex = 14
        Me.Button下一步.Text = "下一步"
        Me.Button下一步.UseVisualStyleBackColor = True
        '
        'Button上一步
        '
        Me.Button上一步.Enabled = False
        Me.Button上一步.Location = New System.Drawing.Point(272, 343)
        Me.Button上一步.Name = "Button上一步"
        Me.Button上一步.Size = New System.Drawing.Size(75, 23)
        Me.Button上一步.TabIndex = 13
        Me.Button上一步.Text = "上一步"
        Me.Button上一步.UseVisualStyleBackColor = True
        '
        'Button取消
        '
        Me.Button取消.Location = New System.Drawing.Point(132, 343)
        Me.Button取消.Name = "Button取消"
        Me.Button取消.Size = New System.Drawing.Size(75, 23)
        Me.Button取消.TabIndex = 12
        Me.Button取消.Text = "取消"
        Me.Button取消.UseVisualStyleBackColor = True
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
        'Progress
        '
        Me.Progress.Location = New System.Drawing.Point(34, 150)
        Me.Progress.Name = "Progress"
        Me.Progress.Size = New System.Drawing.Size(434, 23)
        Me.Progress.TabIndex = 15
        '
        '进度
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 378)
        Me.Controls.Add(Me.Progress)
        Me.Controls.Add(Me.Button下一步)
        Me.Controls.Add(Me.Button上一步)
        Me.Controls.Add(Me.Button取消)
        Me.Controls.Add(Me.PictureBoxLine)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "进度"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "进度"
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        CType(Me.PictureBoxLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button下一步 As System.Windows.Forms.Button
    Friend WithEvents Button上一步 As System.Windows.Forms.Button
    Friend WithEvents Button取消 As System.Windows.Forms.Button
    Friend WithEvents PictureBoxLine As System.Windows.Forms.PictureBox
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
End Class
