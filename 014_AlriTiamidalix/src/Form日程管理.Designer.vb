<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form日程管理
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.工具栏 = New System.Windows.Forms.ToolStrip()
        Me.添加日程ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.查看所有日程ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.日历 = New System.Windows.Forms.MonthCalendar()
        Me.列表框 = New AlriTia.midalix.浏览器.扩展部件.公共扩展.列表框()
        Me.快捷菜单 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看日程VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.结束日程CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除日程DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.重新启用ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.工具栏.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        Me.快捷菜单.SuspendLayout()
        Me.SuspendLayout()
        '
        '工具栏
        '
        Me.工具栏.BackColor = System.Drawing.SystemColors.Control
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加日程ToolStripButton, Me.查看所有日程ToolStripButton})
        Me.工具栏.Location = New System.Drawing.Point(0, 0)
        Me.工具栏.Name = "工具栏"
        Me.工具栏.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.工具栏.Size = New System.Drawing.Size(567, 51)
        Me.工具栏.TabIndex = 0
        Me.工具栏.Text = "工具栏"
        '
        '添加日程ToolStripButton
        '
        Me.添加日程ToolStripButton.Image = My.Resources.Resources.消息
        Me.添加日程ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.添加日程ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.添加日程ToolStripButton.Name = "添加日程ToolStripButton"
        Me.添加日程ToolStripButton.Size = New System.Drawing.Size(57, 48)
        Me.添加日程ToolStripButton.Text = "添加日程"
        Me.添加日程ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '查看所有日程ToolStripButton
        '
        Me.查看所有日程ToolStripButton.Image = My.Resources.Resources.calendar_32
        Me.查看所有日程ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.查看所有日程ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.查看所有日程ToolStripButton.Name = "查看所有日程ToolStripButton"
        Me.查看所有日程ToolStripButton.Size = New System.Drawing.Size(81, 48)
        Me.查看所有日程ToolStripButton.Text = "查看所有日程"
        Me.查看所有日程ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Controls.Add(Me.日历, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.列表框, 1, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 51)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 146.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(567, 147)
        Me.TableLayoutPanel.TabIndex = 1
        '
        '日历
        '
        Me.日历.Location = New System.Drawing.Point(0, 0)
        Me.日历.Margin = New System.Windows.Forms.Padding(0)
        Me.日历.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.日历.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.日历.Name = "日历"
        Me.日历.TabIndex = 0
        '
        '列表框
        '
        Me.列表框.BackColor = System.Drawing.Color.White
        Me.列表框.ContextMenuStrip = Me.快捷菜单
        Me.列表框.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列表框.LayoutStyle = AlriTia.midalix.浏览器.扩展部件.公共扩展.EditPanel.PanelLayoutStyle.Vertical
        Me.列表框.Location = New System.Drawing.Point(272, 3)
        Me.列表框.Name = "列表框"
        Me.列表框.Size = New System.Drawing.Size(292, 141)
        Me.列表框.TabIndex = 1
        '
        '快捷菜单
        '
        Me.快捷菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看日程VToolStripMenuItem, Me.结束日程CToolStripMenuItem, Me.删除日程DToolStripMenuItem, Me.ToolStripMenuItem1, Me.重新启用ToolStripMenuItem})
        Me.快捷菜单.Name = "快捷菜单"
        Me.快捷菜单.Size = New System.Drawing.Size(137, 98)
        '
        '查看日程VToolStripMenuItem
        '
        Me.查看日程VToolStripMenuItem.Name = "查看日程VToolStripMenuItem"
        Me.查看日程VToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.查看日程VToolStripMenuItem.Text = "查看日程(&V)"
        '
        '结束日程CToolStripMenuItem
        '
        Me.结束日程CToolStripMenuItem.Name = "结束日程CToolStripMenuItem"
        Me.结束日程CToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.结束日程CToolStripMenuItem.Text = "结束日程(&C)"
        '
        '删除日程DToolStripMenuItem
        '
        Me.删除日程DToolStripMenuItem.Name = "删除日程DToolStripMenuItem"
        Me.删除日程DToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.删除日程DToolStripMenuItem.Text = "删除日程(&D)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(133, 6)
        '
        '重新启用ToolStripMenuItem
        '
        Me.重新启用ToolStripMenuItem.Name = "重新启用ToolStripMenuItem"
        Me.重新启用ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.重新启用ToolStripMenuItem.Text = "重新启用(&R)"
        '
        'Form日程管理
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(567, 198)
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Controls.Add(Me.工具栏)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form日程管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "日程管理"
        Me.TopMost = True
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.快捷菜单.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents 日历 As System.Windows.Forms.MonthCalendar
    Friend WithEvents 列表框 As AlriTia.midalix.浏览器.扩展部件.公共扩展.列表框
    Friend WithEvents 添加日程ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 快捷菜单 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 查看日程VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除日程DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 结束日程CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看所有日程ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 重新启用ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
