Imports AlriTia.midalix.水晶界面类库
Imports AlriTia.midalix.浏览器.内核.网页编辑控件库
Imports AlriTia.midalix.浏览器.内核.扩展标记类库
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口

    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents ToolRoom As System.Windows.Forms.ToolStripContainer
    Friend WithEvents 地址栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents Label地址 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents AddressBar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents cmdGo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripStatus分隔 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStartPopup As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents Tool后退 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Tool前进 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Tool停止 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Tool刷新 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tool主页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool热页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool提建议 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool进度 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tool消息 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolLabel消息 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Tool内容收藏 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Tool屏幕取词 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 开始菜单 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 文件FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 编辑EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 收藏夹FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 设置OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 窗口WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 专题SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 常用字符ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 撤消关闭窗口ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 撤消最近关闭的窗口UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打开收藏夹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加到收藏夹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool撤消关闭页面 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 新建NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 空白页面ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
