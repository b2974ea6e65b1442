Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.开始菜单 = New System.Windows.Forms.ToolStripSplitButton
        Me.AlriTiaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.内容存档中心CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.文件FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新建NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.空白页面ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.主页ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.热页ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新建浏览器窗口ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打开OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.另存为SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.页面设置UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印预览ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.导入导出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.导出收藏夹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.属性ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.编辑EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.撤消关闭窗口ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.撤消最近关闭的窗口UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.剪切XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.粘贴VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.删除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.全选AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查找FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.内容存档LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.工具栏TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.标准工具栏TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.地址栏AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.标签栏BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.状态栏SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.侧边栏LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.字体大小ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.特大ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.较大ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.中等ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.较小ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.特小ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.编码EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.转到GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.前进FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.后退BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.主页HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.热页OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator
        Me.停止PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.刷新RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator
        Me.全部停止APToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全部刷新HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator
        Me.查看源文件VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全屏NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.收藏夹FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打开收藏夹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.添加到收藏夹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.设置OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.默认浏览器MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.设置pritevia为默认浏览器ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.恢复IE为默认浏览器ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator
        Me.pritevia选项OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Internet选项IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.工具TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.英汉词典EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.日程SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.窗口WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.上一窗口UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.下一窗口NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.关闭当前窗口DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.关闭所有窗口AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.专题SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.常用字符ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.您还想要什么功能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.访问pritevia官方论坛ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator
        Me.关于聚星飞华ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.用户帐户UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.登录LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.注册新用户RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.皮肤风格CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.应用程序PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.安装管理TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator
        Me.聊天QToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.共享SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.邮件EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.游戏GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.学术大厅CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator
        Me.退出XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tool应用程序 = New System.Windows.Forms.ToolStripSplitButton
        Me.聊天QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatus分隔 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tool进度 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tool内容收藏 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Tool屏幕取词 = New System.Windows.Forms.ToolStripSplitButton
        Me.手工查词LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator
        Me.屏幕取词EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStrip阻止弹窗根 = New System.Windows.Forms.ToolStripDropDownButton
        Me.阻止弹出窗口ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolLabel消息 = New System.Windows.Forms.ToolStripSplitButton
        Me.消息设置SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.新闻NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.聊天ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tool消息 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PanelTop = New System.Windows.Forms.Panel
        Me.工具栏 = New System.Windows.Forms.ToolStrip
        Me.工具栏快捷菜单 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.编辑自定义按钮ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tool后退 = New System.Windows.Forms.ToolStripSplitButton
        Me.Tool前进 = New System.Windows.Forms.ToolStripSplitButton
        Me.Tool停止 = New System.Windows.Forms.ToolStripSplitButton
        Me.Tool刷新 = New System.Windows.Forms.ToolStripSplitButton
        Me.Tool撤消关闭页面 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip搜索 = New System.Windows.Forms.ToolStripSplitButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.Tool主页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.Tool热页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Tool收藏夹 = New System.Windows.Forms.ToolStripSplitButton
        Me.添加到收藏夹AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip应用程序 = New System.Windows.Forms.ToolStripSplitButton
        Me.安装管理MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator
        Me.下载中心DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.笔记中心NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.日程中心SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton下载中心 = New System.Windows.Forms.ToolStripButton
        Me.Tool存档 = New System.Windows.Forms.ToolStripButton
        Me.Tool日程 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.Tool提建议 = New System.Windows.Forms.ToolStripButton
        Me.ToolExit = New System.Windows.Forms.ToolStripButton
        Me.最小化ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip音乐大厅 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton电影院 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolRoom = New System.Windows.Forms.ToolStripContainer
        Me.地址栏 = New System.Windows.Forms.ToolStrip
        Me.Label地址 = New System.Windows.Forms.ToolStripLabel
        Me.AddressBar = New System.Windows.Forms.ToolStripComboBox
        Me.cmdGo = New System.Windows.Forms.ToolStripButton
        Me.发表评论ToolStripButton = New System.Windows.Forms.ToolStripButton
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel
        Me.MenuStartPopup = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PicSizeLeft = New System.Windows.Forms.PictureBox
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.多页面 = New AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件
        Me.TimerIcon = New System.Windows.Forms.Timer(Me.components)
        Me.Notify = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.信息栏 = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip.SuspendLayout()
        Me.PanelTop.SuspendLayout()
        Me.工具栏.SuspendLayout()
        Me.工具栏快捷菜单.SuspendLayout()
        Me.ToolRoom.TopToolStripPanel.SuspendLayout()
        Me.ToolRoom.SuspendLayout()
        Me.地址栏.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        CType(Me.PicSizeLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.AutoSize = False
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.开始菜单, Me.Tool应用程序, Me.ToolStripStatus分隔, Me.ToolStripStatusLabel, Me.ToolStatus, Me.ToolStripStatusLabel1, Me.Tool进度, Me.ToolStripStatusLabel5, Me.Tool内容收藏, Me.ToolStripStatusLabel3, Me.Tool屏幕取词, Me.ToolStripStatusLabel2, Me.ToolStrip阻止弹窗根, Me.ToolStripStatusLabel4, Me.ToolLabel消息, Me.Tool消息})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 468)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.StatusStrip.Size = New System.Drawing.Size(1159, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        '开始菜单
        '
        Me.开始菜单.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.开始菜单.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlriTiaToolStripMenuItem, Me.内容存档中心CToolStripMenuItem, Me.ToolStripMenuItem5, Me.文件FToolStripMenuItem, Me.编辑EToolStripMenuItem, Me.查看VToolStripMenuItem, Me.收藏夹FToolStripMenuItem, Me.设置OToolStripMenuItem, Me.工具TToolStripMenuItem, Me.窗口WToolStripMenuItem, Me.专题SToolStripMenuItem, Me.常用字符ToolStripMenuItem, Me.帮助HToolStripMenuItem, Me.ToolStripMenuItem1, Me.用户帐户UToolStripMenuItem, Me.皮肤风格CToolStripMenuItem, Me.应用程序PToolStripMenuItem, Me.ToolStripMenuItem17, Me.退出XToolStripMenuItem})
        Me.开始菜单.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.开始菜单.Image = My.Resources.Resources._09209
        Me.开始菜单.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.开始菜单.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.开始菜单.Name = "开始菜单"
        Me.开始菜单.Size = New System.Drawing.Size(68, 20)
        Me.开始菜单.Text = " 开始"
        Me.开始菜单.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.开始菜单.ToolTipText = "开始菜单"
        '
        'AlriTiaToolStripMenuItem
        '
        Me.AlriTiaToolStripMenuItem.Image = My.Resources.Resources.BlogHomePage
        Me.AlriTiaToolStripMenuItem.Name = "AlriTiaToolStripMenuItem"
        Me.AlriTiaToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AlriTiaToolStripMenuItem.Text = "AlriTia 官方主页"
        '
        '内容存档中心CToolStripMenuItem
        '
        Me.内容存档中心CToolStripMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.内容存档中心CToolStripMenuItem.Image = My.Resources.Resources.CreateForm
        Me.内容存档中心CToolStripMenuItem.Name = "内容存档中心CToolStripMenuItem"
        Me.内容存档中心CToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.内容存档中心CToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.内容存档中心CToolStripMenuItem.Text = "摘录存档中心(&C)"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(189, 6)
        '
        '文件FToolStripMenuItem
        '
        Me.文件FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建NToolStripMenuItem, Me.新建浏览器窗口ToolStripMenuItem, Me.打开OToolStripMenuItem, Me.另存为SToolStripMenuItem, Me.ToolStripMenuItem2, Me.页面设置UToolStripMenuItem, Me.打印预览ToolStripMenuItem, Me.打印PToolStripMenuItem, Me.ToolStripMenuItem4, Me.导入导出ToolStripMenuItem, Me.属性ToolStripMenuItem})
        Me.文件FToolStripMenuItem.Image = My.Resources.Resources._00019
        Me.文件FToolStripMenuItem.Name = "文件FToolStripMenuItem"
        Me.文件FToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.文件FToolStripMenuItem.Text = "文件(&F)"
        '
        '新建NToolStripMenuItem
        '
        Me.新建NToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.空白页面ToolStripMenuItem, Me.主页ToolStripMenuItem, Me.热页ToolStripMenuItem})
        Me.新建NToolStripMenuItem.Image = My.Resources.Resources._00018
        Me.新建NToolStripMenuItem.Name = "新建NToolStripMenuItem"
        Me.新建NToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.新建NToolStripMenuItem.Text = "新建(&N)..."
        '
        '空白页面ToolStripMenuItem
        '
        Me.空白页面ToolStripMenuItem.Name = "空白页面ToolStripMenuItem"
        Me.空白页面ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.空白页面ToolStripMenuItem.Text = "空白页面"
        '
        '主页ToolStripMenuItem
        '
        Me.主页ToolStripMenuItem.Name = "主页ToolStripMenuItem"
        Me.主页ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.主页ToolStripMenuItem.Text = "主页"
        '
        '热页ToolStripMenuItem
        '
        Me.热页ToolStripMenuItem.Name = "热页ToolStripMenuItem"
        Me.热页ToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.热页ToolStripMenuItem.Text = "热页"
        '
        '新建浏览器窗口ToolStripMenuItem
        '
        Me.新建浏览器窗口ToolStripMenuItem.Image = My.Resources.Resources._00127
        Me.新建浏览器窗口ToolStripMenuItem.Name = "新建浏览器窗口ToolStripMenuItem"
        Me.新建浏览器窗口ToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.新建浏览器窗口ToolStripMenuItem.Text = "新建浏览器窗口"
        '
        '打开OToolStripMenuItem
        '
        Me.打开OToolStripMenuItem.Image = My.Resources.Resources._00023
        Me.打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        Me.打开OToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.打开OToolStripMenuItem.Text = "打开(&O)"
        '
        '另存为SToolStripMenuItem
        '
        Me.另存为SToolStripMenuItem.Image = My.Resources.Resources._00003
        Me.另存为SToolStripMenuItem.Name = "另存为SToolStripMenuItem"
        Me.另存为SToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.另存为SToolStripMenuItem.Text = "另存为(&S)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(165, 6)
        '
        '页面设置UToolStripMenuItem
        '
        Me.页面设置UToolStripMenuItem.Image = My.Resources.Resources._00162
        Me.页面设置UToolStripMenuItem.Name = "页面设置UToolStripMenuItem"
        Me.页面设置UToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.页面设置UToolStripMenuItem.Text = "页面设置(&U)..."
        '
        '打印预览ToolStripMenuItem
        '
        Me.打印预览ToolStripMenuItem.Name = "打印预览ToolStripMenuItem"
        Me.打印预览ToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.打印预览ToolStripMenuItem.Text = "打印预览(&V)..."
        '
        '打印PToolStripMenuItem
        '
        Me.打印PToolStripMenuItem.Name = "打印PToolStripMenuItem"
        Me.打印PToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.打印PToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.打印PToolStripMenuItem.Text = "打印(&P)..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(165, 6)
        '
        '导入导出ToolStripMenuItem
        '
        Me.导入导出ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.导出收藏夹ToolStripMenuItem})
        Me.导入导出ToolStripMenuItem.Name = "导入导出ToolStripMenuItem"
        Me.导入导出ToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.导入导出ToolStripMenuItem.Text = "导入/导出"
        '
        '导出收藏夹ToolStripMenuItem
        '
        Me.导出收藏夹ToolStripMenuItem.Name = "导出收藏夹ToolStripMenuItem"
        Me.导出收藏夹ToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.导出收藏夹ToolStripMenuItem.Text = "导出收藏夹"
        '
        '属性ToolStripMenuItem
        '
        Me.属性ToolStripMenuItem.Image = My.Resources.Resources._03478
        Me.属性ToolStripMenuItem.Name = "属性ToolStripMenuItem"
        Me.属性ToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.属性ToolStripMenuItem.Text = "属性(&R)"
        '
        '编辑EToolStripMenuItem
        '
        Me.编辑EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.撤消关闭窗口ToolStripMenuItem, Me.撤消最近关闭的窗口UToolStripMenuItem, Me.ToolStripMenuItem3, Me.剪切XToolStripMenuItem, Me.复制CToolStripMenuItem, Me.粘贴VToolStripMenuItem, Me.删除DToolStripMenuItem, Me.ToolStripMenuItem7, Me.全选AToolStripMenuItem, Me.查找FToolStripMenuItem, Me.内容存档LToolStripMenuItem})
        Me.编辑EToolStripMenuItem.Image = My.Resources.Resources._00212
        Me.编辑EToolStripMenuItem.Name = "编辑EToolStripMenuItem"
        Me.编辑EToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.编辑EToolStripMenuItem.Text = "编辑(&E)"
        '
        '撤消关闭窗口ToolStripMenuItem
        '
        Me.撤消关闭窗口ToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.撤消关闭窗口ToolStripMenuItem.Name = "撤消关闭窗口ToolStripMenuItem"
        Me.撤消关闭窗口ToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.撤消关闭窗口ToolStripMenuItem.Text = "撤消关闭窗口(&U)"
        '
        '撤消最近关闭的窗口UToolStripMenuItem
        '
        Me.撤消最近关闭的窗口UToolStripMenuItem.Name = "撤消最近关闭的窗口UToolStripMenuItem"
        Me.撤消最近关闭的窗口UToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.撤消最近关闭的窗口UToolStripMenuItem.Text = "撤消最近关闭的窗口(&U)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(205, 6)
        '
        '剪切XToolStripMenuItem
        '
        Me.剪切XToolStripMenuItem.Enabled = False
        Me.剪切XToolStripMenuItem.Image = My.Resources.Resources._00021
        Me.剪切XToolStripMenuItem.Name = "剪切XToolStripMenuItem"
        Me.剪切XToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.剪切XToolStripMenuItem.Text = "剪切(&X)"
        '
        '复制CToolStripMenuItem
        '
        Me.复制CToolStripMenuItem.Enabled = False
        Me.复制CToolStripMenuItem.Image = My.Resources.Resources._000191
        Me.复制CToolStripMenuItem.Name = "复制CToolStripMenuItem"
        Me.复制CToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.复制CToolStripMenuItem.Text = "复制(&C)"
        '
        '粘贴VToolStripMenuItem
        '
        Me.粘贴VToolStripMenuItem.Enabled = False
        Me.粘贴VToolStripMenuItem.Image = My.Resources.Resources._00022
        Me.粘贴VToolStripMenuItem.Name = "粘贴VToolStripMenuItem"
        Me.粘贴VToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.粘贴VToolStripMenuItem.Text = "粘贴(&V)"
        '
        '删除DToolStripMenuItem
        '
        Me.删除DToolStripMenuItem.Enabled = False
        Me.删除DToolStripMenuItem.Image = My.Resources.Resources._03620
        Me.删除DToolStripMenuItem.Name = "删除DToolStripMenuItem"
        Me.删除DToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.删除DToolStripMenuItem.Text = "删除(&D)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(205, 6)
        '
        '全选AToolStripMenuItem
        '
        Me.全选AToolStripMenuItem.Image = My.Resources.Resources._00007
        Me.全选AToolStripMenuItem.Name = "全选AToolStripMenuItem"
        Me.全选AToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.全选AToolStripMenuItem.Text = "全选(&A)"
        '
        '查找FToolStripMenuItem
        '
        Me.查找FToolStripMenuItem.Image = My.Resources.Resources._00172
        Me.查找FToolStripMenuItem.Name = "查找FToolStripMenuItem"
        Me.查找FToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.查找FToolStripMenuItem.Text = "查找(&F)..."
        '
        '内容存档LToolStripMenuItem
        '
        Me.内容存档LToolStripMenuItem.Image = My.Resources.Resources.CreateForm
        Me.内容存档LToolStripMenuItem.Name = "内容存档LToolStripMenuItem"
        Me.内容存档LToolStripMenuItem.Size = New System.Drawing.Size(208, 22)
        Me.内容存档LToolStripMenuItem.Text = "添加到""资源存档中心""(&L)"
        '
        '查看VToolStripMenuItem
        '
        Me.查看VToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.工具栏TToolStripMenuItem, Me.状态栏SToolStripMenuItem, Me.侧边栏LToolStripMenuItem, Me.ToolStripMenuItem8, Me.字体大小ToolStripMenuItem, Me.编码EToolStripMenuItem, Me.ToolStripMenuItem9, Me.转到GToolStripMenuItem, Me.ToolStripMenuItem11, Me.停止PToolStripMenuItem, Me.刷新RToolStripMenuItem, Me.ToolStripMenuItem12, Me.全部停止APToolStripMenuItem, Me.全部刷新HToolStripMenuItem, Me.ToolStripMenuItem13, Me.查看源文件VToolStripMenuItem, Me.全屏NToolStripMenuItem})
        Me.查看VToolStripMenuItem.Image = My.Resources.Resources._00140
        Me.查看VToolStripMenuItem.Name = "查看VToolStripMenuItem"
        Me.查看VToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.查看VToolStripMenuItem.Text = "查看(&V)"
        '
        '工具栏TToolStripMenuItem
        '
        Me.工具栏TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.标准工具栏TToolStripMenuItem, Me.地址栏AToolStripMenuItem, Me.标签栏BToolStripMenuItem})
        Me.工具栏TToolStripMenuItem.Name = "工具栏TToolStripMenuItem"
        Me.工具栏TToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.工具栏TToolStripMenuItem.Text = "工具栏(&T)"
        '
        '标准工具栏TToolStripMenuItem
        '
        Me.标准工具栏TToolStripMenuItem.Checked = True
        Me.标准工具栏TToolStripMenuItem.CheckOnClick = True
        Me.标准工具栏TToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.标准工具栏TToolStripMenuItem.Name = "标准工具栏TToolStripMenuItem"
        Me.标准工具栏TToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.标准工具栏TToolStripMenuItem.Text = "标准工具栏(&T)"
        '
        '地址栏AToolStripMenuItem
        '
        Me.地址栏AToolStripMenuItem.Checked = True
        Me.地址栏AToolStripMenuItem.CheckOnClick = True
        Me.地址栏AToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.地址栏AToolStripMenuItem.Name = "地址栏AToolStripMenuItem"
        Me.地址栏AToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.地址栏AToolStripMenuItem.Text = "地址栏(&A)"
        '
        '标签栏BToolStripMenuItem
        '
        Me.标签栏BToolStripMenuItem.Checked = True
        Me.标签栏BToolStripMenuItem.CheckOnClick = True
        Me.标签栏BToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.标签栏BToolStripMenuItem.Name = "标签栏BToolStripMenuItem"
        Me.标签栏BToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.标签栏BToolStripMenuItem.Text = "标签栏(&B)"
        '
        '状态栏SToolStripMenuItem
        '
        Me.状态栏SToolStripMenuItem.Checked = True
        Me.状态栏SToolStripMenuItem.CheckOnClick = True
        Me.状态栏SToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.状态栏SToolStripMenuItem.Name = "状态栏SToolStripMenuItem"
        Me.状态栏SToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.状态栏SToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.状态栏SToolStripMenuItem.Text = "状态栏(&S)"
        '
        '侧边栏LToolStripMenuItem
        '
        Me.侧边栏LToolStripMenuItem.Checked = True
        Me.侧边栏LToolStripMenuItem.CheckOnClick = True
        Me.侧边栏LToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.侧边栏LToolStripMenuItem.Name = "侧边栏LToolStripMenuItem"
        Me.侧边栏LToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.侧边栏LToolStripMenuItem.Text = "侧边栏(&L)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(168, 6)
        '
        '字体大小ToolStripMenuItem
        '
        Me.字体大小ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.特大ToolStripMenuItem, Me.较大ToolStripMenuItem, Me.中等ToolStripMenuItem, Me.较小ToolStripMenuItem, Me.特小ToolStripMenuItem})
        Me.字体大小ToolStripMenuItem.Name = "字体大小ToolStripMenuItem"
        Me.字体大小ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.字体大小ToolStripMenuItem.Text = "字体大小(&F)"
        '
        '特大ToolStripMenuItem
        '
        Me.特大ToolStripMenuItem.CheckOnClick = True
        Me.特大ToolStripMenuItem.Name = "特大ToolStripMenuItem"
        Me.特大ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.特大ToolStripMenuItem.Text = "特大"
        '
        '较大ToolStripMenuItem
        '
        Me.较大ToolStripMenuItem.CheckOnClick = True
        Me.较大ToolStripMenuItem.Name = "较大ToolStripMenuItem"
        Me.较大ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.较大ToolStripMenuItem.Text = "较大"
        '
        '中等ToolStripMenuItem
        '
        Me.中等ToolStripMenuItem.Checked = True
        Me.中等ToolStripMenuItem.CheckOnClick = True
        Me.中等ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.中等ToolStripMenuItem.Name = "中等ToolStripMenuItem"
        Me.中等ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.中等ToolStripMenuItem.Text = "中等"
        '
        '较小ToolStripMenuItem
        '
        Me.较小ToolStripMenuItem.CheckOnClick = True
        Me.较小ToolStripMenuItem.Name = "较小ToolStripMenuItem"
        Me.较小ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.较小ToolStripMenuItem.Text = "较小"
        '
        '特小ToolStripMenuItem
        '
        Me.特小ToolStripMenuItem.CheckOnClick = True
        Me.特小ToolStripMenuItem.Name = "特小ToolStripMenuItem"
        Me.特小ToolStripMenuItem.Size = New System.Drawing.Size(100, 22)
        Me.特小ToolStripMenuItem.Text = "特小"
        '
        '编码EToolStripMenuItem
        '
        Me.编码EToolStripMenuItem.Name = "编码EToolStripMenuItem"
        Me.编码EToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.编码EToolStripMenuItem.Text = "编码(&E)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(168, 6)
        '
        '转到GToolStripMenuItem
        '
        Me.转到GToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.前进FToolStripMenuItem, Me.后退BToolStripMenuItem, Me.ToolStripMenuItem10, Me.主页HToolStripMenuItem, Me.热页OToolStripMenuItem})
        Me.转到GToolStripMenuItem.Name = "转到GToolStripMenuItem"
        Me.转到GToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.转到GToolStripMenuItem.Text = "转到(&G)"
        '
        '前进FToolStripMenuItem
        '
        Me.前进FToolStripMenuItem.Name = "前进FToolStripMenuItem"
        Me.前进FToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.前进FToolStripMenuItem.Text = "前进(&F)"
        '
        '后退BToolStripMenuItem
        '
        Me.后退BToolStripMenuItem.Name = "后退BToolStripMenuItem"
        Me.后退BToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.后退BToolStripMenuItem.Text = "后退(&B)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(162, 6)
        '
        '主页HToolStripMenuItem
        '
        Me.主页HToolStripMenuItem.Name = "主页HToolStripMenuItem"
        Me.主页HToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.主页HToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.主页HToolStripMenuItem.Text = "主页(&H)"
        '
        '热页OToolStripMenuItem
        '
        Me.热页OToolStripMenuItem.Name = "热页OToolStripMenuItem"
        Me.热页OToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.热页OToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.热页OToolStripMenuItem.Text = "热页(&O)"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(168, 6)
        '
        '停止PToolStripMenuItem
        '
        Me.停止PToolStripMenuItem.Name = "停止PToolStripMenuItem"
        Me.停止PToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.停止PToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.停止PToolStripMenuItem.Text = "停止(&P)"
        '
        '刷新RToolStripMenuItem
        '
        Me.刷新RToolStripMenuItem.Name = "刷新RToolStripMenuItem"
        Me.刷新RToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.刷新RToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.刷新RToolStripMenuItem.Text = "刷新(&R)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(168, 6)
        '
        '全部停止APToolStripMenuItem
        '
        Me.全部停止APToolStripMenuItem.Enabled = False
        Me.全部停止APToolStripMenuItem.Name = "全部停止APToolStripMenuItem"
        Me.全部停止APToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.全部停止APToolStripMenuItem.Text = "全部停止(&A)"
        '
        '全部刷新HToolStripMenuItem
        '
        Me.全部刷新HToolStripMenuItem.Enabled = False
        Me.全部刷新HToolStripMenuItem.Name = "全部刷新HToolStripMenuItem"
        Me.全部刷新HToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.全部刷新HToolStripMenuItem.Text = "全部刷新(&H)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(168, 6)
        '
        '查看源文件VToolStripMenuItem
        '
        Me.查看源文件VToolStripMenuItem.Name = "查看源文件VToolStripMenuItem"
        Me.查看源文件VToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.查看源文件VToolStripMenuItem.Text = "查看源文件(&V)"
        '
        '全屏NToolStripMenuItem
        '
        Me.全屏NToolStripMenuItem.CheckOnClick = True
        Me.全屏NToolStripMenuItem.Name = "全屏NToolStripMenuItem"
        Me.全屏NToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.全屏NToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.全屏NToolStripMenuItem.Text = "全屏(&N)"
        '
        '收藏夹FToolStripMenuItem
        '
        Me.收藏夹FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开收藏夹ToolStripMenuItem, Me.添加到收藏夹ToolStripMenuItem})
        Me.收藏夹FToolStripMenuItem.Image = My.Resources.Resources.GroupBlogInsertLinks
        Me.收藏夹FToolStripMenuItem.Name = "收藏夹FToolStripMenuItem"
        Me.收藏夹FToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.收藏夹FToolStripMenuItem.Text = "收藏夹(&A)"
        '
        '打开收藏夹ToolStripMenuItem
        '
        Me.打开收藏夹ToolStripMenuItem.Name = "打开收藏夹ToolStripMenuItem"
        Me.打开收藏夹ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.打开收藏夹ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.打开收藏夹ToolStripMenuItem.Text = "打开收藏夹(&B)..."
        '
        '添加到收藏夹ToolStripMenuItem
        '
        Me.添加到收藏夹ToolStripMenuItem.Name = "添加到收藏夹ToolStripMenuItem"
        Me.添加到收藏夹ToolStripMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.添加到收藏夹ToolStripMenuItem.Text = "添加到收藏夹(&D)"
        '
        '设置OToolStripMenuItem
        '
        Me.设置OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.默认浏览器MToolStripMenuItem, Me.ToolStripMenuItem14, Me.pritevia选项OToolStripMenuItem, Me.Internet选项IToolStripMenuItem})
        Me.设置OToolStripMenuItem.Image = My.Resources.Resources._03874
        Me.设置OToolStripMenuItem.Name = "设置OToolStripMenuItem"
        Me.设置OToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.设置OToolStripMenuItem.Text = "设置(&O)"
        '
        '默认浏览器MToolStripMenuItem
        '
        Me.默认浏览器MToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.设置pritevia为默认浏览器ToolStripMenuItem, Me.恢复IE为默认浏览器ToolStripMenuItem})
        Me.默认浏览器MToolStripMenuItem.Name = "默认浏览器MToolStripMenuItem"
        Me.默认浏览器MToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.默认浏览器MToolStripMenuItem.Text = "默认浏览器(&M)"
        '
        '设置pritevia为默认浏览器ToolStripMenuItem
        '
        Me.设置pritevia为默认浏览器ToolStripMenuItem.Name = "设置pritevia为默认浏览器ToolStripMenuItem"
        Me.设置pritevia为默认浏览器ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.设置pritevia为默认浏览器ToolStripMenuItem.Text = "pritevia"
        '
        '恢复IE为默认浏览器ToolStripMenuItem
        '
        Me.恢复IE为默认浏览器ToolStripMenuItem.Name = "恢复IE为默认浏览器ToolStripMenuItem"
        Me.恢复IE为默认浏览器ToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.恢复IE为默认浏览器ToolStripMenuItem.Text = "IE浏览器"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(212, 6)
        '
        'pritevia选项OToolStripMenuItem
        '
        Me.pritevia选项OToolStripMenuItem.Name = "pritevia选项OToolStripMenuItem"
        Me.pritevia选项OToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.pritevia选项OToolStripMenuItem.Text = "pritevia 设置(&O)..."
        '
        'Internet选项IToolStripMenuItem
        '
        Me.Internet选项IToolStripMenuItem.Name = "Internet选项IToolStripMenuItem"
        Me.Internet选项IToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.Internet选项IToolStripMenuItem.Text = "Internet设置(&I)..."
        '
        '工具TToolStripMenuItem
        '
        Me.工具TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.英汉词典EToolStripMenuItem, Me.日程SToolStripMenuItem})
        Me.工具TToolStripMenuItem.Image = My.Resources.Resources._00247
        Me.工具TToolStripMenuItem.Name = "工具TToolStripMenuItem"
        Me.工具TToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.工具TToolStripMenuItem.Text = "工具(&T)"
        '
        '英汉词典EToolStripMenuItem
        '
        Me.英汉词典EToolStripMenuItem.Name = "英汉词典EToolStripMenuItem"
        Me.英汉词典EToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.英汉词典EToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.英汉词典EToolStripMenuItem.Text = "英汉词典(&E)"
        '
        '日程SToolStripMenuItem
        '
        Me.日程SToolStripMenuItem.Name = "日程SToolStripMenuItem"
        Me.日程SToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.日程SToolStripMenuItem.Text = "日程(&S)"
        '
        '窗口WToolStripMenuItem
        '
        Me.窗口WToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.上一窗口UToolStripMenuItem, Me.下一窗口NToolStripMenuItem, Me.ToolStripMenuItem6, Me.关闭当前窗口DToolStripMenuItem, Me.关闭所有窗口AToolStripMenuItem})
        Me.窗口WToolStripMenuItem.Image = My.Resources.Resources.Computer
        Me.窗口WToolStripMenuItem.Name = "窗口WToolStripMenuItem"
        Me.窗口WToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.窗口WToolStripMenuItem.Text = "窗口(&W)"
        '
        '上一窗口UToolStripMenuItem
        '
        Me.上一窗口UToolStripMenuItem.Name = "上一窗口UToolStripMenuItem"
        Me.上一窗口UToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.上一窗口UToolStripMenuItem.Text = "上一窗口(&P)"
        '
        '下一窗口NToolStripMenuItem
        '
        Me.下一窗口NToolStripMenuItem.Name = "下一窗口NToolStripMenuItem"
        Me.下一窗口NToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.下一窗口NToolStripMenuItem.Text = "下一窗口(&N)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(162, 6)
        '
        '关闭当前窗口DToolStripMenuItem
        '
        Me.关闭当前窗口DToolStripMenuItem.Name = "关闭当前窗口DToolStripMenuItem"
        Me.关闭当前窗口DToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.关闭当前窗口DToolStripMenuItem.Text = "关闭当前窗口(&D)"
        '
        '关闭所有窗口AToolStripMenuItem
        '
        Me.关闭所有窗口AToolStripMenuItem.Name = "关闭所有窗口AToolStripMenuItem"
        Me.关闭所有窗口AToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.关闭所有窗口AToolStripMenuItem.Text = "关闭所有窗口(&A)"
        '
        '专题SToolStripMenuItem
        '
        Me.专题SToolStripMenuItem.Image = My.Resources.Resources.iChat
        Me.专题SToolStripMenuItem.Name = "专题SToolStripMenuItem"
        Me.专题SToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.专题SToolStripMenuItem.Text = "专题(&S)"
        '
        '常用字符ToolStripMenuItem
        '
        Me.常用字符ToolStripMenuItem.Image = My.Resources.Resources.CustomEquationsGallery
        Me.常用字符ToolStripMenuItem.Name = "常用字符ToolStripMenuItem"
        Me.常用字符ToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.常用字符ToolStripMenuItem.Text = "常用字符(&U)"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.您还想要什么功能ToolStripMenuItem, Me.访问pritevia官方论坛ToolStripMenuItem, Me.ToolStripMenuItem15, Me.关于聚星飞华ToolStripMenuItem})
        Me.帮助HToolStripMenuItem.Image = My.Resources.Resources._03278
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.帮助HToolStripMenuItem.Text = "帮助(&H)"
        '
        '您还想要什么功能ToolStripMenuItem
        '
        Me.您还想要什么功能ToolStripMenuItem.Name = "您还想要什么功能ToolStripMenuItem"
        Me.您还想要什么功能ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.您还想要什么功能ToolStripMenuItem.Text = "您还想要什么功能？"
        '
        '访问pritevia官方论坛ToolStripMenuItem
        '
        Me.访问pritevia官方论坛ToolStripMenuItem.Name = "访问pritevia官方论坛ToolStripMenuItem"
        Me.访问pritevia官方论坛ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.访问pritevia官方论坛ToolStripMenuItem.Text = "访问官方论坛"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(185, 6)
        '
        '关于聚星飞华ToolStripMenuItem
        '
        Me.关于聚星飞华ToolStripMenuItem.Name = "关于聚星飞华ToolStripMenuItem"
        Me.关于聚星飞华ToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.关于聚星飞华ToolStripMenuItem.Text = "关于 pritevia"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(189, 6)
        '
        '用户帐户UToolStripMenuItem
        '
        Me.用户帐户UToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.登录LToolStripMenuItem, Me.注册新用户RToolStripMenuItem})
        Me.用户帐户UToolStripMenuItem.Image = My.Resources.Resources.AddOrRemoveAttendees
        Me.用户帐户UToolStripMenuItem.Name = "用户帐户UToolStripMenuItem"
        Me.用户帐户UToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.用户帐户UToolStripMenuItem.Text = "用户帐户(&R)"
        '
        '登录LToolStripMenuItem
        '
        Me.登录LToolStripMenuItem.Name = "登录LToolStripMenuItem"
        Me.登录LToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.登录LToolStripMenuItem.Text = "登录(&L)"
        '
        '注册新用户RToolStripMenuItem
        '
        Me.注册新用户RToolStripMenuItem.Name = "注册新用户RToolStripMenuItem"
        Me.注册新用户RToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.注册新用户RToolStripMenuItem.Text = "注册新用户(&R)"
        '
        '皮肤风格CToolStripMenuItem
        '
        Me.皮肤风格CToolStripMenuItem.Image = CType(resources.GetObject("皮肤风格CToolStripMenuItem.Image"), System.Drawing.Image)
        Me.皮肤风格CToolStripMenuItem.Name = "皮肤风格CToolStripMenuItem"
        Me.皮肤风格CToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.皮肤风格CToolStripMenuItem.Text = "皮肤风格(&C)"
        '
        '应用程序PToolStripMenuItem
        '
        Me.应用程序PToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.安装管理TToolStripMenuItem, Me.ToolStripMenuItem18, Me.聊天QToolStripMenuItem1, Me.共享SToolStripMenuItem, Me.邮件EToolStripMenuItem, Me.游戏GToolStripMenuItem, Me.学术大厅CToolStripMenuItem})
        Me.应用程序PToolStripMenuItem.Image = My.Resources.Resources.applications
        Me.应用程序PToolStripMenuItem.Name = "应用程序PToolStripMenuItem"
        Me.应用程序PToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.应用程序PToolStripMenuItem.Text = "应用程序(&P)"
        '
        '安装管理TToolStripMenuItem
        '
        Me.安装管理TToolStripMenuItem.Image = My.Resources.Resources.applications
        Me.安装管理TToolStripMenuItem.Name = "安装管理TToolStripMenuItem"
        Me.安装管理TToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.安装管理TToolStripMenuItem.Text = "安装管理(&T)..."
        Me.安装管理TToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(145, 6)
        Me.ToolStripMenuItem18.Visible = False
        '
        '聊天QToolStripMenuItem1
        '
        Me.聊天QToolStripMenuItem1.Name = "聊天QToolStripMenuItem1"
        Me.聊天QToolStripMenuItem1.Size = New System.Drawing.Size(148, 22)
        Me.聊天QToolStripMenuItem1.Text = "聊天(&Q)"
        Me.聊天QToolStripMenuItem1.Visible = False
        '
        '共享SToolStripMenuItem
        '
        Me.共享SToolStripMenuItem.Name = "共享SToolStripMenuItem"
        Me.共享SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.共享SToolStripMenuItem.Text = "共享(&S)"
        Me.共享SToolStripMenuItem.Visible = False
        '
        '邮件EToolStripMenuItem
        '
        Me.邮件EToolStripMenuItem.Name = "邮件EToolStripMenuItem"
        Me.邮件EToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.邮件EToolStripMenuItem.Text = "邮件(&E)"
        Me.邮件EToolStripMenuItem.Visible = False
        '
        '游戏GToolStripMenuItem
        '
        Me.游戏GToolStripMenuItem.Name = "游戏GToolStripMenuItem"
        Me.游戏GToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.游戏GToolStripMenuItem.Text = "游戏(&G)"
        Me.游戏GToolStripMenuItem.Visible = False
        '
        '学术大厅CToolStripMenuItem
        '
        Me.学术大厅CToolStripMenuItem.Name = "学术大厅CToolStripMenuItem"
        Me.学术大厅CToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.学术大厅CToolStripMenuItem.Text = "学术大厅(&C)"
        Me.学术大厅CToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(189, 6)
        '
        '退出XToolStripMenuItem
        '
        Me.退出XToolStripMenuItem.Image = My.Resources.Resources.exit_m
        Me.退出XToolStripMenuItem.Name = "退出XToolStripMenuItem"
        Me.退出XToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.退出XToolStripMenuItem.Text = "退出(&X)"
        '
        'Tool应用程序
        '
        Me.Tool应用程序.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool应用程序.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.聊天QToolStripMenuItem})
        Me.Tool应用程序.Image = My.Resources.Resources.Press
        Me.Tool应用程序.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool应用程序.Name = "Tool应用程序"
        Me.Tool应用程序.Size = New System.Drawing.Size(32, 20)
        Me.Tool应用程序.Text = "应用程序"
        Me.Tool应用程序.ToolTipText = "应用程序"
        Me.Tool应用程序.Visible = False
        '
        '聊天QToolStripMenuItem
        '
        Me.聊天QToolStripMenuItem.Image = My.Resources.Resources.消息
        Me.聊天QToolStripMenuItem.Name = "聊天QToolStripMenuItem"
        Me.聊天QToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.聊天QToolStripMenuItem.Text = "聊天(&Q)"
        '
        'ToolStripStatus分隔
        '
        Me.ToolStripStatus分隔.Name = "ToolStripStatus分隔"
        Me.ToolStripStatus分隔.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatus分隔.Text = "|"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(0, 17)
        Me.ToolStripStatusLabel.Text = "状态"
        '
        'ToolStatus
        '
        Me.ToolStatus.AutoSize = False
        Me.ToolStatus.AutoToolTip = True
        Me.ToolStatus.DoubleClickEnabled = True
        Me.ToolStatus.Image = My.Resources.Resources.globe_16
        Me.ToolStatus.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolStatus.Name = "ToolStatus"
        Me.ToolStatus.Size = New System.Drawing.Size(250, 17)
        Me.ToolStatus.Text = "完毕。"
        Me.ToolStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel1.Text = "|"
        '
        'Tool进度
        '
        Me.Tool进度.Name = "Tool进度"
        Me.Tool进度.Size = New System.Drawing.Size(80, 16)
        Me.Tool进度.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel5.Text = "|"
        '
        'Tool内容收藏
        '
        Me.Tool内容收藏.BackColor = System.Drawing.SystemColors.Control
        Me.Tool内容收藏.Image = My.Resources.Resources.save_32
        Me.Tool内容收藏.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Tool内容收藏.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool内容收藏.Name = "Tool内容收藏"
        Me.Tool内容收藏.Size = New System.Drawing.Size(64, 20)
        Me.Tool内容收藏.Text = "便笺"
        Me.Tool内容收藏.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tool内容收藏.ToolTipText = "将页面的内容保存在本地计算机上。"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'Tool屏幕取词
        '
        Me.Tool屏幕取词.BackColor = System.Drawing.SystemColors.Control
        Me.Tool屏幕取词.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.手工查词LToolStripMenuItem, Me.ToolStripMenuItem16, Me.屏幕取词EToolStripMenuItem})
        Me.Tool屏幕取词.Enabled = False
        Me.Tool屏幕取词.Image = My.Resources.Resources.search_32
        Me.Tool屏幕取词.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Tool屏幕取词.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool屏幕取词.Name = "Tool屏幕取词"
        Me.Tool屏幕取词.Size = New System.Drawing.Size(88, 20)
        Me.Tool屏幕取词.Text = "查词翻译"
        Me.Tool屏幕取词.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tool屏幕取词.ToolTipText = "屏幕取词功能切换。"
        '
        '手工查词LToolStripMenuItem
        '
        Me.手工查词LToolStripMenuItem.Name = "手工查词LToolStripMenuItem"
        Me.手工查词LToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.手工查词LToolStripMenuItem.Text = "手工查词(&L)"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(136, 6)
        '
        '屏幕取词EToolStripMenuItem
        '
        Me.屏幕取词EToolStripMenuItem.Name = "屏幕取词EToolStripMenuItem"
        Me.屏幕取词EToolStripMenuItem.Size = New System.Drawing.Size(139, 22)
        Me.屏幕取词EToolStripMenuItem.Text = "屏幕取词(&E)"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStrip阻止弹窗根
        '
        Me.ToolStrip阻止弹窗根.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip阻止弹窗根.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip阻止弹窗根.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.阻止弹出窗口ToolStripMenuItem})
        Me.ToolStrip阻止弹窗根.Image = My.Resources.Resources.block_32
        Me.ToolStrip阻止弹窗根.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolStrip阻止弹窗根.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip阻止弹窗根.Name = "ToolStrip阻止弹窗根"
        Me.ToolStrip阻止弹窗根.Size = New System.Drawing.Size(29, 20)
        Me.ToolStrip阻止弹窗根.Text = "阻止弹窗"
        Me.ToolStrip阻止弹窗根.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStrip阻止弹窗根.ToolTipText = "阻止弹出窗口功能"
        '
        '阻止弹出窗口ToolStripMenuItem
        '
        Me.阻止弹出窗口ToolStripMenuItem.CheckOnClick = True
        Me.阻止弹出窗口ToolStripMenuItem.Name = "阻止弹出窗口ToolStripMenuItem"
        Me.阻止弹出窗口ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.阻止弹出窗口ToolStripMenuItem.Text = "阻止弹出窗口"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(11, 17)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ToolLabel消息
        '
        Me.ToolLabel消息.BackColor = System.Drawing.SystemColors.Control
        Me.ToolLabel消息.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.消息设置SToolStripMenuItem, Me.ToolStripMenuItem19, Me.新闻NToolStripMenuItem, Me.聊天ToolStripMenuItem})
        Me.ToolLabel消息.Enabled = False
        Me.ToolLabel消息.Image = My.Resources.Resources.消息
        Me.ToolLabel消息.ImageAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ToolLabel消息.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolLabel消息.Name = "ToolLabel消息"
        Me.ToolLabel消息.Size = New System.Drawing.Size(76, 20)
        Me.ToolLabel消息.Text = "消息："
        Me.ToolLabel消息.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolLabel消息.ToolTipText = "来自网络的消息"
        '
        '消息设置SToolStripMenuItem
        '
        Me.消息设置SToolStripMenuItem.Name = "消息设置SToolStripMenuItem"
        Me.消息设置SToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.消息设置SToolStripMenuItem.Text = "消息设置(&S)..."
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(145, 6)
        '
        '新闻NToolStripMenuItem
        '
        Me.新闻NToolStripMenuItem.Checked = True
        Me.新闻NToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.新闻NToolStripMenuItem.Name = "新闻NToolStripMenuItem"
        Me.新闻NToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.新闻NToolStripMenuItem.Text = "新闻(&N)"
        '
        '聊天ToolStripMenuItem
        '
        Me.聊天ToolStripMenuItem.Name = "聊天ToolStripMenuItem"
        Me.聊天ToolStripMenuItem.Size = New System.Drawing.Size(148, 22)
        Me.聊天ToolStripMenuItem.Text = "聊天(&Q)"
        Me.聊天ToolStripMenuItem.Visible = False
        '
        'Tool消息
        '
        Me.Tool消息.AutoSize = False
        Me.Tool消息.BackColor = System.Drawing.Color.White
        Me.Tool消息.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.Tool消息.Enabled = False
        Me.Tool消息.Font = New System.Drawing.Font("SimSun", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Tool消息.Name = "Tool消息"
        Me.Tool消息.Size = New System.Drawing.Size(471, 17)
        Me.Tool消息.Spring = True
        Me.Tool消息.Text = "正在接收来自网络的消息......"
        Me.Tool消息.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.工具栏)
        Me.PanelTop.Controls.Add(Me.ToolRoom)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(1159, 77)
        Me.PanelTop.TabIndex = 11
        '
        '工具栏
        '
        Me.工具栏.AllowItemReorder = True
        Me.工具栏.ContextMenuStrip = Me.工具栏快捷菜单
        Me.工具栏.GripMargin = New System.Windows.Forms.Padding(0)
        Me.工具栏.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool后退, Me.Tool前进, Me.Tool停止, Me.Tool刷新, Me.Tool撤消关闭页面, Me.ToolStripSeparator1, Me.ToolStrip搜索, Me.ToolStripSeparator5, Me.Tool主页, Me.ToolStripSeparator4, Me.Tool热页, Me.ToolStripSeparator2, Me.Tool收藏夹, Me.ToolStrip应用程序, Me.ToolStripSeparator9, Me.ToolStripButton下载中心, Me.Tool存档, Me.Tool日程, Me.ToolStripSeparator7, Me.Tool提建议, Me.ToolExit, Me.最小化ToolStripButton, Me.ToolStripSeparator6, Me.ToolStripSeparator8, Me.ToolStrip音乐大厅, Me.ToolStripButton电影院, Me.ToolStripSeparator3})
        Me.工具栏.Location = New System.Drawing.Point(0, 0)
        Me.工具栏.Name = "工具栏"
        Me.工具栏.Padding = New System.Windows.Forms.Padding(0)
        Me.工具栏.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.工具栏.Size = New System.Drawing.Size(1159, 56)
        Me.工具栏.TabIndex = 16
        Me.工具栏.Text = "工具栏"
        '
        '工具栏快捷菜单
        '
        Me.工具栏快捷菜单.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.编辑自定义按钮ToolStripMenuItem})
        Me.工具栏快捷菜单.Name = "工具栏快捷菜单"
        Me.工具栏快捷菜单.Size = New System.Drawing.Size(185, 26)
        '
        '编辑自定义按钮ToolStripMenuItem
        '
        Me.编辑自定义按钮ToolStripMenuItem.Name = "编辑自定义按钮ToolStripMenuItem"
        Me.编辑自定义按钮ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.编辑自定义按钮ToolStripMenuItem.Text = "编辑自定义按钮(&E)..."
        Me.编辑自定义按钮ToolStripMenuItem.ToolTipText = "编辑工具栏自定义按钮"
        '
        'Tool后退
        '
        Me.Tool后退.AutoToolTip = False
        Me.Tool后退.Image = My.Resources.Resources.left_32
        Me.Tool后退.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool后退.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool后退.Name = "Tool后退"
        Me.Tool后退.Size = New System.Drawing.Size(48, 53)
        Me.Tool后退.Text = "后退"
        Me.Tool后退.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Tool后退.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool后退.ToolTipText = "后退"
        '
        'Tool前进
        '
        Me.Tool前进.AutoToolTip = False
        Me.Tool前进.Image = My.Resources.Resources.right_32
        Me.Tool前进.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool前进.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool前进.Name = "Tool前进"
        Me.Tool前进.Size = New System.Drawing.Size(48, 53)
        Me.Tool前进.Text = "前进"
        Me.Tool前进.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool前进.ToolTipText = "前进"
        '
        'Tool停止
        '
        Me.Tool停止.AutoToolTip = False
        Me.Tool停止.Image = My.Resources.Resources.block_32
        Me.Tool停止.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool停止.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool停止.Name = "Tool停止"
        Me.Tool停止.Size = New System.Drawing.Size(48, 53)
        Me.Tool停止.Text = "停止"
        Me.Tool停止.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tool刷新
        '
        Me.Tool刷新.AutoToolTip = False
        Me.Tool刷新.Image = My.Resources.Resources.refresh
        Me.Tool刷新.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool刷新.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool刷新.Name = "Tool刷新"
        Me.Tool刷新.Size = New System.Drawing.Size(48, 53)
        Me.Tool刷新.Text = "刷新"
        Me.Tool刷新.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool刷新.ToolTipText = "刷新"
        '
        'Tool撤消关闭页面
        '
        Me.Tool撤消关闭页面.AutoToolTip = False
        Me.Tool撤消关闭页面.Image = My.Resources.Resources.present_32
        Me.Tool撤消关闭页面.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool撤消关闭页面.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool撤消关闭页面.Name = "Tool撤消关闭页面"
        Me.Tool撤消关闭页面.Size = New System.Drawing.Size(48, 53)
        Me.Tool撤消关闭页面.Text = "撤消"
        Me.Tool撤消关闭页面.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool撤消关闭页面.ToolTipText = "撤消关闭页面"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(10, 52)
        '
        'ToolStrip搜索
        '
        Me.ToolStrip搜索.AutoToolTip = False
        Me.ToolStrip搜索.Image = My.Resources.Resources.search_32
        Me.ToolStrip搜索.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip搜索.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip搜索.Name = "ToolStrip搜索"
        Me.ToolStrip搜索.Size = New System.Drawing.Size(48, 53)
        Me.ToolStrip搜索.Text = "搜索"
        Me.ToolStrip搜索.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.AutoSize = False
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(10, 52)
        '
        'Tool主页
        '
        Me.Tool主页.AutoToolTip = False
        Me.Tool主页.Image = My.Resources.Resources.home_32
        Me.Tool主页.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool主页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool主页.Name = "Tool主页"
        Me.Tool主页.Size = New System.Drawing.Size(36, 53)
        Me.Tool主页.Text = "主页"
        Me.Tool主页.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = False
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(10, 52)
        '
        'Tool热页
        '
        Me.Tool热页.AutoToolTip = False
        Me.Tool热页.Image = My.Resources.Resources.heart_32
        Me.Tool热页.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool热页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool热页.Name = "Tool热页"
        Me.Tool热页.Size = New System.Drawing.Size(36, 53)
        Me.Tool热页.Text = "热页"
        Me.Tool热页.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(10, 52)
        '
        'Tool收藏夹
        '
        Me.Tool收藏夹.AutoToolTip = False
        Me.Tool收藏夹.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.添加到收藏夹AToolStripMenuItem})
        Me.Tool收藏夹.Image = My.Resources.Resources.Favor
        Me.Tool收藏夹.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool收藏夹.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool收藏夹.Name = "Tool收藏夹"
        Me.Tool收藏夹.Size = New System.Drawing.Size(60, 53)
        Me.Tool收藏夹.Text = "收藏夹"
        Me.Tool收藏夹.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '添加到收藏夹AToolStripMenuItem
        '
        Me.添加到收藏夹AToolStripMenuItem.Name = "添加到收藏夹AToolStripMenuItem"
        Me.添加到收藏夹AToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.添加到收藏夹AToolStripMenuItem.Text = "添加到收藏夹(&A)..."
        '
        'ToolStrip应用程序
        '
        Me.ToolStrip应用程序.AutoToolTip = False
        Me.ToolStrip应用程序.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.安装管理MToolStripMenuItem, Me.ToolStripMenuItem20, Me.下载中心DToolStripMenuItem, Me.笔记中心NToolStripMenuItem, Me.日程中心SToolStripMenuItem, Me.ToolStripMenuItem21})
        Me.ToolStrip应用程序.Image = My.Resources.Resources.applications
        Me.ToolStrip应用程序.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip应用程序.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip应用程序.Name = "ToolStrip应用程序"
        Me.ToolStrip应用程序.Size = New System.Drawing.Size(72, 53)
        Me.ToolStrip应用程序.Text = "应用程序"
        Me.ToolStrip应用程序.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        '安装管理MToolStripMenuItem
        '
        Me.安装管理MToolStripMenuItem.Image = My.Resources.Resources.applications
        Me.安装管理MToolStripMenuItem.Name = "安装管理MToolStripMenuItem"
        Me.安装管理MToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.安装管理MToolStripMenuItem.Text = "安装管理(&M)..."
        Me.安装管理MToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(150, 6)
        Me.ToolStripMenuItem20.Visible = False
        '
        '下载中心DToolStripMenuItem
        '
        Me.下载中心DToolStripMenuItem.Image = My.Resources.Resources.下载中心
        Me.下载中心DToolStripMenuItem.Name = "下载中心DToolStripMenuItem"
        Me.下载中心DToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.下载中心DToolStripMenuItem.Text = "下载中心(&D)"
        '
        '笔记中心NToolStripMenuItem
        '
        Me.笔记中心NToolStripMenuItem.Image = My.Resources.Resources.save_16
        Me.笔记中心NToolStripMenuItem.Name = "笔记中心NToolStripMenuItem"
        Me.笔记中心NToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.笔记中心NToolStripMenuItem.Text = "摘录中心(&N)"
        '
        '日程中心SToolStripMenuItem
        '
        Me.日程中心SToolStripMenuItem.Image = My.Resources.Resources.calendar_32
        Me.日程中心SToolStripMenuItem.Name = "日程中心SToolStripMenuItem"
        Me.日程中心SToolStripMenuItem.Size = New System.Drawing.Size(153, 22)
        Me.日程中心SToolStripMenuItem.Text = "日程中心(&S)"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(150, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.AutoSize = False
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(10, 52)
        '
        'ToolStripButton下载中心
        '
        Me.ToolStripButton下载中心.AutoToolTip = False
        Me.ToolStripButton下载中心.Image = My.Resources.Resources.下载中心
        Me.ToolStripButton下载中心.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton下载中心.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton下载中心.Name = "ToolStripButton下载中心"
        Me.ToolStripButton下载中心.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton下载中心.Text = "下载中心"
        Me.ToolStripButton下载中心.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton下载中心.ToolTipText = "下载中心"
        '
        'Tool存档
        '
        Me.Tool存档.AutoToolTip = False
        Me.Tool存档.Image = My.Resources.Resources.save_32
        Me.Tool存档.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool存档.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool存档.Name = "Tool存档"
        Me.Tool存档.Size = New System.Drawing.Size(60, 53)
        Me.Tool存档.Text = "摘录中心"
        Me.Tool存档.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool存档.ToolTipText = "资源存档"
        '
        'Tool日程
        '
        Me.Tool日程.AutoToolTip = False
        Me.Tool日程.Image = My.Resources.Resources.calendar_32
        Me.Tool日程.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool日程.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool日程.Name = "Tool日程"
        Me.Tool日程.Size = New System.Drawing.Size(60, 53)
        Me.Tool日程.Text = "日程中心"
        Me.Tool日程.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool日程.ToolTipText = "上网日程"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AutoSize = False
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(10, 52)
        '
        'Tool提建议
        '
        Me.Tool提建议.AutoToolTip = False
        Me.Tool提建议.Image = My.Resources.Resources.info_32
        Me.Tool提建议.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tool提建议.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tool提建议.Name = "Tool提建议"
        Me.Tool提建议.Size = New System.Drawing.Size(48, 53)
        Me.Tool提建议.Text = "提建议"
        Me.Tool提建议.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Tool提建议.ToolTipText = "提建议"
        '
        'ToolExit
        '
        Me.ToolExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolExit.AutoToolTip = False
        Me.ToolExit.Image = My.Resources.Resources.delete_32
        Me.ToolExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolExit.Name = "ToolExit"
        Me.ToolExit.Size = New System.Drawing.Size(36, 53)
        Me.ToolExit.Text = "退出"
        Me.ToolExit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolExit.ToolTipText = "退出"
        '
        '最小化ToolStripButton
        '
        Me.最小化ToolStripButton.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.最小化ToolStripButton.AutoToolTip = False
        Me.最小化ToolStripButton.Image = My.Resources.Resources.Minimize32
        Me.最小化ToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.最小化ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.最小化ToolStripButton.Name = "最小化ToolStripButton"
        Me.最小化ToolStripButton.Size = New System.Drawing.Size(48, 53)
        Me.最小化ToolStripButton.Text = "最小化"
        Me.最小化ToolStripButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.最小化ToolStripButton.ToolTipText = "最小化"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(10, 52)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(10, 52)
        '
        'ToolStrip音乐大厅
        '
        Me.ToolStrip音乐大厅.AutoToolTip = False
        Me.ToolStrip音乐大厅.Image = My.Resources.Resources.CD
        Me.ToolStrip音乐大厅.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip音乐大厅.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip音乐大厅.Name = "ToolStrip音乐大厅"
        Me.ToolStrip音乐大厅.Size = New System.Drawing.Size(60, 53)
        Me.ToolStrip音乐大厅.Text = "扩展功能"
        Me.ToolStrip音乐大厅.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripButton电影院
        '
        Me.ToolStripButton电影院.AutoToolTip = False
        Me.ToolStripButton电影院.Image = My.Resources.Resources.Terminal
        Me.ToolStripButton电影院.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton电影院.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton电影院.Name = "ToolStripButton电影院"
        Me.ToolStripButton电影院.Size = New System.Drawing.Size(60, 53)
        Me.ToolStripButton电影院.Text = "扩展功能"
        Me.ToolStripButton电影院.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(10, 52)
        '
        'ToolRoom
        '
        Me.ToolRoom.BottomToolStripPanelVisible = False
        '
        'ToolRoom.ContentPanel
        '
        Me.ToolRoom.ContentPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolRoom.ContentPanel.Size = New System.Drawing.Size(1159, 0)
        Me.ToolRoom.ContentPanel.Visible = False
        Me.ToolRoom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolRoom.LeftToolStripPanelVisible = False
        Me.ToolRoom.Location = New System.Drawing.Point(0, 53)
        Me.ToolRoom.Name = "ToolRoom"
        Me.ToolRoom.RightToolStripPanelVisible = False
        Me.ToolRoom.Size = New System.Drawing.Size(1159, 24)
        Me.ToolRoom.TabIndex = 15
        Me.ToolRoom.Text = "ToolStripContainer1"
        '
        'ToolRoom.TopToolStripPanel
        '
        Me.ToolRoom.TopToolStripPanel.Controls.Add(Me.地址栏)
        Me.ToolRoom.TopToolStripPanel.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        '地址栏
        '
        Me.地址栏.AutoSize = False
        Me.地址栏.Dock = System.Windows.Forms.DockStyle.None
        Me.地址栏.GripMargin = New System.Windows.Forms.Padding(0)
        Me.地址栏.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.地址栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Label地址, Me.AddressBar, Me.cmdGo, Me.发表评论ToolStripButton})
        Me.地址栏.Location = New System.Drawing.Point(0, 0)
        Me.地址栏.Name = "地址栏"
        Me.地址栏.Padding = New System.Windows.Forms.Padding(0)
        Me.地址栏.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.地址栏.Size = New System.Drawing.Size(1159, 25)
        Me.地址栏.Stretch = True
        Me.地址栏.TabIndex = 1
        Me.地址栏.TabStop = True
        '
        'Label地址
        '
        Me.Label地址.Name = "Label地址"
        Me.Label地址.Size = New System.Drawing.Size(44, 22)
        Me.Label地址.Text = "地址："
        '
        'AddressBar
        '
        Me.AddressBar.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.AddressBar.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.AddressBar.AutoSize = False
        Me.AddressBar.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AddressBar.Name = "AddressBar"
        Me.AddressBar.Size = New System.Drawing.Size(600, 25)
        '
        'cmdGo
        '
        Me.cmdGo.AutoSize = False
        Me.cmdGo.Image = My.Resources.Resources.right_16
        Me.cmdGo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdGo.Name = "cmdGo"
        Me.cmdGo.Size = New System.Drawing.Size(51, 22)
        Me.cmdGo.Text = "转到"
        '
        '发表评论ToolStripButton
        '
        Me.发表评论ToolStripButton.Image = My.Resources.Resources.iChat
        Me.发表评论ToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.发表评论ToolStripButton.Name = "发表评论ToolStripButton"
        Me.发表评论ToolStripButton.Size = New System.Drawing.Size(76, 22)
        Me.发表评论ToolStripButton.Text = "发表评论"
        Me.发表评论ToolStripButton.ToolTipText = "对该网页发表评论"
        '
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 0)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(150, 150)
        '
        'MenuStartPopup
        '
        Me.MenuStartPopup.Name = "MenuStartPopup"
        Me.MenuStartPopup.Size = New System.Drawing.Size(61, 4)
        '
        'PanelLeft
        '
        Me.PanelLeft.BackColor = System.Drawing.Color.White
        Me.PanelLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLeft.Controls.Add(Me.PicSizeLeft)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 77)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(227, 391)
        Me.PanelLeft.TabIndex = 14
        Me.PanelLeft.Visible = False
        '
        'PicSizeLeft
        '
        Me.PicSizeLeft.Dock = System.Windows.Forms.DockStyle.Right
        Me.PicSizeLeft.Location = New System.Drawing.Point(220, 0)
        Me.PicSizeLeft.Name = "PicSizeLeft"
        Me.PicSizeLeft.Size = New System.Drawing.Size(5, 389)
        Me.PicSizeLeft.TabIndex = 0
        Me.PicSizeLeft.TabStop = False
        '
        'PanelContent
        '
        Me.PanelContent.BackColor = System.Drawing.Color.White
        Me.PanelContent.Controls.Add(Me.多页面)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(227, 77)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(932, 391)
        Me.PanelContent.TabIndex = 15
        '
        '多页面
        '
        Me.多页面.BackColor = System.Drawing.Color.White
        Me.多页面.Dock = System.Windows.Forms.DockStyle.Top
        Me.多页面.Location = New System.Drawing.Point(0, 0)
        Me.多页面.Name = "多页面"
        Me.多页面.Size = New System.Drawing.Size(932, 25)
        Me.多页面.TabIndex = 13
        Me.多页面.标签栏宽度 = 25
        Me.多页面.标签栏方位 = AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件.enum标签栏方位.标签栏_上方
        Me.多页面.标签栏显示 = True
        '
        'TimerIcon
        '
        Me.TimerIcon.Enabled = True
        Me.TimerIcon.Interval = 500
        '
        'Notify
        '
        Me.Notify.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.Notify.BalloonTipTitle = "聚星飞华提示"
        Me.Notify.Visible = True
        '
        '信息栏
        '
        Me.信息栏.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.信息栏.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.信息栏.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.信息栏.Location = New System.Drawing.Point(227, 447)
        Me.信息栏.Name = "信息栏"
        Me.信息栏.Size = New System.Drawing.Size(932, 21)
        Me.信息栏.TabIndex = 17
        Me.信息栏.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1159, 490)
        Me.Controls.Add(Me.信息栏)
        Me.Controls.Add(Me.PanelContent)
        Me.Controls.Add(Me.PanelLeft)
        Me.Controls.Add(Me.PanelTop)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "MainForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.PanelTop.ResumeLayout(False)
        Me.PanelTop.PerformLayout()
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.工具栏快捷菜单.ResumeLayout(False)
        Me.ToolRoom.TopToolStripPanel.ResumeLayout(False)
        Me.ToolRoom.ResumeLayout(False)
        Me.ToolRoom.PerformLayout()
        Me.地址栏.ResumeLayout(False)
        Me.地址栏.PerformLayout()
        Me.PanelLeft.ResumeLayout(False)
        CType(Me.PicSizeLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
