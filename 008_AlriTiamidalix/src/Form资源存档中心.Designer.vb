<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form资源存档中心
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form资源存档中心))
        Me.工具栏 = New System.Windows.Forms.ToolStrip()
        Me.新建分类ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.添加页面ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.添加文件ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.高级自定义ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip关闭 = New System.Windows.Forms.ToolStripButton()
        Me.PanelAll = New System.Windows.Forms.Panel()
        Me.PanelFill = New System.Windows.Forms.Panel()
        Me.列表框 = New AlriTia.midalix.浏览器.扩展部件.公共扩展.列表框()
        Me.ListMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.打开OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.删除选中项DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重命名RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelLeft = New System.Windows.Forms.Panel()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.TreeMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除选中分类DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重命名ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.新建子分类NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.工具栏.SuspendLayout()
        Me.PanelAll.SuspendLayout()
        Me.PanelFill.SuspendLayout()
        Me.ListMenu.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.TreeMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        '工具栏
        '
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建分类ToolStripButton, Me.ToolStripSeparator1, Me.添加页面ToolStripButton, Me.添加文件ToolStripButton, Me.ToolStripSeparator2, Me.高级自定义ToolStripButton, Me.ToolStrip关闭})
        Me.工具栏.Location = New System.Drawing.Point(0, 0)
        Me.工具栏.Name = "工具栏"
        Me.工具栏.Size = New System.Drawing.Size(657, 51)
        Me.工具栏.TabIndex = 8
        Me.工具栏.Text = "ToolStrip1"
        '
        '新建分类ToolStripButton
        '
        Me.新建分类ToolStripButton.Image = CType(resources.GetObject("新建分类ToolStripButton.Image"), System.Drawing.Image)
        Me.新建分类ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.新建分类ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新建分类ToolStripButton.Name = "新建分类ToolStripButton"
        Me.新建分类ToolStripButton.Size = New System.Drawing.Size(69, 48)
        Me.新建分类ToolStripButton.Text = "新建子分类"
        Me.新建分类ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 51)
        '
        '添加页面ToolStripButton
        '
        Me.添加页面ToolStripButton.Image = My.Resources.Resources.globe_32
        Me.添加页面ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.添加页面ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.添加页面ToolStripButton.Name = "添加页面ToolStripButton"
        Me.添加页面ToolStripButton.Size = New System.Drawing.Size(57, 48)
        Me.添加页面ToolStripButton.Text = "添加页面"
        Me.添加页面ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '添加文件ToolStripButton
        '
        Me.添加文件ToolStripButton.Image = My.Resources.Resources.添加文件
        Me.添加文件ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.添加文件ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.添加文件ToolStripButton.Name = "添加文件ToolStripButton"
        Me.添加文件ToolStripButton.Size = New System.Drawing.Size(57, 48)
        Me.添加文件ToolStripButton.Text = "添加文件"
        Me.添加文件ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 51)
        '
        '高级自定义ToolStripButton
        '
        Me.高级自定义ToolStripButton.Image = My.Resources.Resources.tick_32
        Me.高级自定义ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.高级自定义ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.高级自定义ToolStripButton.Name = "高级自定义ToolStripButton"
        Me.高级自定义ToolStripButton.Size = New System.Drawing.Size(69, 48)
        Me.高级自定义ToolStripButton.Text = "高级自定义"
        Me.高级自定义ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip关闭
        '
        Me.ToolStrip关闭.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStrip关闭.Image = My.Resources.Resources.delete_32
        Me.ToolStrip关闭.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip关闭.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip关闭.Name = "ToolStrip关闭"
        Me.ToolStrip关闭.Size = New System.Drawing.Size(36, 48)
        Me.ToolStrip关闭.Text = "关闭"
        Me.ToolStrip关闭.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PanelAll
        '
        Me.PanelAll.Controls.Add(Me.PanelFill)
        Me.PanelAll.Controls.Add(Me.PanelLeft)
        Me.PanelAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAll.Location = New System.Drawing.Point(0, 51)
        Me.PanelAll.Name = "PanelAll"
        Me.PanelAll.Size = New System.Drawing.Size(657, 433)
        Me.PanelAll.TabIndex = 9
        '
        'PanelFill
        '
        Me.PanelFill.Controls.Add(Me.列表框)
        Me.PanelFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelFill.Location = New System.Drawing.Point(223, 0)
        Me.PanelFill.Name = "PanelFill"
        Me.PanelFill.Size = New System.Drawing.Size(434, 433)
        Me.PanelFill.TabIndex = 8
        '
        '列表框
        '
        Me.列表框.BackColor = System.Drawing.Color.White
        Me.列表框.ContextMenuStrip = Me.ListMenu
        Me.列表框.Dock = System.Windows.Forms.DockStyle.Fill
        Me.列表框.LayoutStyle = AlriTia.midalix.浏览器.扩展部件.公共扩展.EditPanel.PanelLayoutStyle.index列表_竖向
        Me.列表框.Location = New System.Drawing.Point(0, 0)
        Me.列表框.Name = "列表框"
        Me.列表框.Size = New System.Drawing.Size(434, 433)
        Me.列表框.TabIndex = 0
        '
        'ListMenu
        '
        Me.ListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开OToolStripMenuItem, Me.ToolStripMenuItem1, Me.删除选中项DToolStripMenuItem, Me.重命名RToolStripMenuItem})
        Me.ListMenu.Name = "ListMenu"
        Me.ListMenu.Size = New System.Drawing.Size(149, 76)
        '
        '打开OToolStripMenuItem
        '
        Me.打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        Me.打开OToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.打开OToolStripMenuItem.Text = "打开(&O)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(145, 6)
        '
        '删除选中项DToolStripMenuItem
        '
        Me.删除选中项DToolStripMenuItem.Name = "删除选中项DToolStripMenuItem"
        Me.删除选中项DToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.删除选中项DToolStripMenuItem.Text = "删除选中项(&D)"
        '
        '重命名RToolStripMenuItem
        '
        Me.重命名RToolStripMenuItem.Name = "重命名RToolStripMenuItem"
        Me.重命名RToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.重命名RToolStripMenuItem.Text = "重命名(&R)"
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.Tree)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(223, 433)
        Me.PanelLeft.TabIndex = 6
        '
        'Tree
        '
        Me.Tree.ContextMenuStrip = Me.TreeMenu
        Me.Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree.ImageIndex = 0
        Me.Tree.ImageList = Me.ImageList
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Name = "Tree"
        Me.Tree.SelectedImageIndex = 1
        Me.Tree.Size = New System.Drawing.Size(223, 433)
        Me.Tree.TabIndex = 2
        '
        'TreeMenu
        '
        Me.TreeMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除选中分类DToolStripMenuItem, Me.重命名ToolStripMenuItem, Me.新建子分类NToolStripMenuItem})
        Me.TreeMenu.Name = "TreeMenu"
        Me.TreeMenu.Size = New System.Drawing.Size(161, 70)
        '
        '删除选中分类DToolStripMenuItem
        '
        Me.删除选中分类DToolStripMenuItem.Name = "删除选中分类DToolStripMenuItem"
        Me.删除选中分类DToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.删除选中分类DToolStripMenuItem.Text = "删除选中分类(&D)"
        '
        '重命名ToolStripMenuItem
        '
        Me.重命名ToolStripMenuItem.Name = "重命名ToolStripMenuItem"
        Me.重命名ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.重命名ToolStripMenuItem.Text = "重命名(&R)"
        '
        '新建子分类NToolStripMenuItem
        '
        Me.新建子分类NToolStripMenuItem.Name = "新建子分类NToolStripMenuItem"
        Me.新建子分类NToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.新建子分类NToolStripMenuItem.Text = "新建子分类(&N)"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "00032.ico")
        Me.ImageList.Images.SetKeyName(1, "00023.ico")
        '
        'Form资源存档中心
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(657, 484)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelAll)
        Me.Controls.Add(Me.工具栏)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Form资源存档中心"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.PanelAll.ResumeLayout(False)
        Me.PanelFill.ResumeLayout(False)
        Me.ListMenu.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.TreeMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelAll As System.Windows.Forms.Panel
    Friend WithEvents PanelFill As System.Windows.Forms.Panel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents 添加页面ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 添加文件ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 新建分类ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TreeMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除选中分类DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除选中项DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重命名ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重命名RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新建子分类NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打开OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 高级自定义ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 列表框 As AlriTia.midalix.浏览器.扩展部件.公共扩展.列表框
    Friend WithEvents ToolStrip关闭 As System.Windows.Forms.ToolStripButton
End Class
