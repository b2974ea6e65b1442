<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 页标签控件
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdClose = New System.Windows.Forms.PictureBox()
        Me.标签文字 = New System.Windows.Forms.Panel()
        Me.ContextMenu标签 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.关闭CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.添加到日程ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关闭所有页面ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu标签.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Transparent
        Me.cmdClose.BackgroundImage = My.Resources.Resources.CloseButton
        Me.cmdClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdClose.ErrorImage = My.Resources.Resources.CloseButton
        Me.cmdClose.InitialImage = My.Resources.Resources.CloseButton
        Me.cmdClose.Location = New System.Drawing.Point(134, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(16, 16)
        Me.cmdClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.cmdClose.TabIndex = 2
        Me.cmdClose.TabStop = False
        Me.cmdClose.Visible = False
        '
        '标签文字
        '
        Me.标签文字.ContextMenuStrip = Me.ContextMenu标签
        Me.标签文字.Dock = System.Windows.Forms.DockStyle.Fill
        Me.标签文字.Location = New System.Drawing.Point(0, 0)
        Me.标签文字.Name = "标签文字"
        Me.标签文字.Size = New System.Drawing.Size(153, 23)
        Me.标签文字.TabIndex = 3
        '
        'ContextMenu标签
        '
        Me.ContextMenu标签.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.关闭CToolStripMenuItem, Me.添加到日程ToolStripMenuItem, Me.关闭所有页面ToolStripMenuItem})
        Me.ContextMenu标签.Name = "ContextMenu标签"
        Me.ContextMenu标签.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ContextMenu标签.Size = New System.Drawing.Size(165, 70)
        '
        '关闭CToolStripMenuItem
        '
        Me.关闭CToolStripMenuItem.Name = "关闭CToolStripMenuItem"
        Me.关闭CToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.关闭CToolStripMenuItem.Text = "关闭(&C)"
        '
        '添加到日程ToolStripMenuItem
        '
        Me.添加到日程ToolStripMenuItem.Name = "添加到日程ToolStripMenuItem"
        Me.添加到日程ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.添加到日程ToolStripMenuItem.Text = "添加到日程(&A)"
        '
        '关闭所有页面ToolStripMenuItem
        '
        Me.关闭所有页面ToolStripMenuItem.Name = "关闭所有页面ToolStripMenuItem"
        Me.关闭所有页面ToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.关闭所有页面ToolStripMenuItem.Text = "关闭所有页面(&A)"
        '
        '页标签控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.标签文字)
        Me.DoubleBuffered = True
        Me.Name = "页标签控件"
        Me.Size = New System.Drawing.Size(153, 23)
        CType(Me.cmdClose, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu标签.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.PictureBox
    Friend WithEvents 标签文字 As System.Windows.Forms.Panel
    Friend WithEvents ContextMenu标签 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 添加到日程ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关闭CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关闭所有页面ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
