Partial Class Web浏览器页面窗体
    Inherits 页面窗体

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.BodyRightClick = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.打开OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip在新进程中打开 = New System.Windows.Forms.ToolStripMenuItem
        Me.正常模式NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.隐私模式PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip将选中文字作为链接打开 = New System.Windows.Forms.ToolStripMenuItem
        Me.翻译选定文字LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.目标另存为SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.图片另存为SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.评论此网页ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.添加到收藏夹ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.添加为工具栏自定义按钮ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.添加到日程SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.内容存档LToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip保存当前所有链接以便下次访问 = New System.Windows.Forms.ToolStripMenuItem
        Me.创建快捷方式TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制快捷方式CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.刷新RToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.查看源文件VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.撤消UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.剪切ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.复制CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.粘贴VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.删除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.编码ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.自动选择AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.其他ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.简体中文GB2312ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.简体中文GB18030ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.简体中文HZToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.繁体中文Big5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.UnicodeUTF8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.打印ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.显示状态栏BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.全屏UToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator
        Me.扩展功能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.属性AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveFileDlg = New System.Windows.Forms.SaveFileDialog
        Me.Web浏览器 = New System.Windows.Forms.WebBrowser
        Me.BodyRightClick.SuspendLayout()
        Me.SuspendLayout()
        '
        'BodyRightClick
        '
        Me.BodyRightClick.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打开OToolStripMenuItem, Me.ToolStrip在新进程中打开, Me.ToolStripSeparator1, Me.ToolStrip将选中文字作为链接打开, Me.翻译选定文字LToolStripMenuItem, Me.ToolStripMenuItem9, Me.目标另存为SToolStripMenuItem, Me.图片另存为SToolStripMenuItem, Me.ToolStripMenuItem6, Me.评论此网页ToolStripMenuItem, Me.添加到收藏夹ToolStripMenuItem, Me.添加为工具栏自定义按钮ToolStripMenuItem, Me.添加到日程SToolStripMenuItem, Me.内容存档LToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStrip保存当前所有链接以便下次访问, Me.创建快捷方式TToolStripMenuItem, Me.复制快捷方式CToolStripMenuItem, Me.刷新RToolStripMenuItem, Me.查看源文件VToolStripMenuItem, Me.ToolStripSeparator3, Me.撤消UToolStripMenuItem, Me.ToolStripMenuItem2, Me.剪切ToolStripMenuItem, Me.复制CToolStripMenuItem, Me.粘贴VToolStripMenuItem, Me.删除DToolStripMenuItem, Me.ToolStripMenuItem4, Me.编码ToolStripMenuItem, Me.打印ToolStripMenuItem, Me.显示状态栏BToolStripMenuItem, Me.全屏UToolStripMenuItem, Me.ToolStripMenuItem10, Me.扩展功能ToolStripMenuItem, Me.ToolStripMenuItem5, Me.属性AToolStripMenuItem})
        Me.BodyRightClick.Name = "MenuRightClick"
        Me.BodyRightClick.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.BodyRightClick.Size = New System.Drawing.Size(213, 674)
        '
        '打开OToolStripMenuItem
        '
        Me.打开OToolStripMenuItem.Image = My.Resources.Resources._00247
        Me.打开OToolStripMenuItem.Name = "打开OToolStripMenuItem"
        Me.打开OToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.打开OToolStripMenuItem.Text = "在新选项卡中打开(&N)"
        '
        'ToolStrip在新进程中打开
        '
        Me.ToolStrip在新进程中打开.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.正常模式NToolStripMenuItem, Me.隐私模式PToolStripMenuItem})
        Me.ToolStrip在新进程中打开.Image = My.Resources.Resources._00247
        Me.ToolStrip在新进程中打开.Name = "ToolStrip在新进程中打开"
        Me.ToolStrip在新进程中打开.Size = New System.Drawing.Size(212, 22)
        Me.ToolStrip在新进程中打开.Text = "在新浏览器进程中打开(&R)"
        '
        '正常模式NToolStripMenuItem
        '
        Me.正常模式NToolStripMenuItem.Name = "正常模式NToolStripMenuItem"
        Me.正常模式NToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.正常模式NToolStripMenuItem.Text = "正常模式(&N)"
        '
        '隐私模式PToolStripMenuItem
        '
        Me.隐私模式PToolStripMenuItem.Name = "隐私模式PToolStripMenuItem"
        Me.隐私模式PToolStripMenuItem.Size = New System.Drawing.Size(142, 22)
        Me.隐私模式PToolStripMenuItem.Text = "隐私模式(&P)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(209, 6)
        '
        'ToolStrip将选中文字作为链接打开
        '
        Me.ToolStrip将选中文字作为链接打开.Image = My.Resources.Resources.GroupBlogInsertLinks
        Me.ToolStrip将选中文字作为链接打开.Name = "ToolStrip将选中文字作为链接打开"
        Me.ToolStrip将选中文字作为链接打开.Size = New System.Drawing.Size(212, 22)
        Me.ToolStrip将选中文字作为链接打开.Text = "选定文本作为链接打开(&B)"
        '
        '翻译选定文字LToolStripMenuItem
        '
        Me.翻译选定文字LToolStripMenuItem.Name = "翻译选定文字LToolStripMenuItem"
        Me.翻译选定文字LToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.翻译选定文字LToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.翻译选定文字LToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.翻译选定文字LToolStripMenuItem.Text = "翻译选定文字(&L)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(209, 6)
        '
        '目标另存为SToolStripMenuItem
        '
        Me.目标另存为SToolStripMenuItem.Image = My.Resources.Resources.FileSaveAs
        Me.目标另存为SToolStripMenuItem.Name = "目标另存为SToolStripMenuItem"
        Me.目标另存为SToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.目标另存为SToolStripMenuItem.Text = "目标下载到(&S)..."
        '
        '图片另存为SToolStripMenuItem
        '
        Me.图片另存为SToolStripMenuItem.Image = My.Resources.Resources.Desktop_2
        Me.图片另存为SToolStripMenuItem.Name = "图片另存为SToolStripMenuItem"
        Me.图片另存为SToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.图片另存为SToolStripMenuItem.Text = "图片下载到(&S)..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(209, 6)
        '
        '评论此网页ToolStripMenuItem
        '
        Me.评论此网页ToolStripMenuItem.Name = "评论此网页ToolStripMenuItem"
        Me.评论此网页ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.评论此网页ToolStripMenuItem.Text = "对该网页发表评论"
        '
        '添加到收藏夹ToolStripMenuItem
        '
        Me.添加到收藏夹ToolStripMenuItem.Image = My.Resources.Resources.CustomActionsMenu
        Me.添加到收藏夹ToolStripMenuItem.Name = "添加到收藏夹ToolStripMenuItem"
        Me.添加到收藏夹ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.添加到收藏夹ToolStripMenuItem.Text = "添加到收藏夹(&F)"
        '
        '添加为工具栏自定义按钮ToolStripMenuItem
        '
        Me.添加为工具栏自定义按钮ToolStripMenuItem.Image = My.Resources.Resources.GroupBlogInsertLinks
        Me.添加为工具栏自定义按钮ToolStripMenuItem.Name = "添加为工具栏自定义按钮ToolStripMenuItem"
        Me.添加为工具栏自定义按钮ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.添加为工具栏自定义按钮ToolStripMenuItem.Text = "添加为工具栏自定义按钮"
        '
        '添加到日程SToolStripMenuItem
        '
        Me.添加到日程SToolStripMenuItem.Image = My.Resources.Resources.GroupCreateReports
        Me.添加到日程SToolStripMenuItem.Name = "添加到日程SToolStripMenuItem"
        Me.添加到日程SToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.添加到日程SToolStripMenuItem.Text = "添加到日程(&S)"
        '
        '内容存档LToolStripMenuItem
        '
        Me.内容存档LToolStripMenuItem.Image = My.Resources.Resources._00003
        Me.内容存档LToolStripMenuItem.Name = "内容存档LToolStripMenuItem"
        Me.内容存档LToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.内容存档LToolStripMenuItem.Text = "添加到""摘录存档中心""(&L)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(209, 6)
        '
        'ToolStrip保存当前所有链接以便下次访问
        '
        Me.ToolStrip保存当前所有链接以便下次访问.Name = "ToolStrip保存当前所有链接以便下次访问"
        Me.ToolStrip保存当前所有链接以便下次访问.Size = New System.Drawing.Size(212, 22)
        Me.ToolStrip保存当前所有链接以便下次访问.Text = "保存当前所有链接"
        Me.ToolStrip保存当前所有链接以便下次访问.ToolTipText = "保存当前所有链接以便下次访问"
        '
        '创建快捷方式TToolStripMenuItem
        '
        Me.创建快捷方式TToolStripMenuItem.Name = "创建快捷方式TToolStripMenuItem"
        Me.创建快捷方式TToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.创建快捷方式TToolStripMenuItem.Text = "创建快捷方式(&T)"
        '
        '复制快捷方式CToolStripMenuItem
        '
        Me.复制快捷方式CToolStripMenuItem.Name = "复制快捷方式CToolStripMenuItem"
        Me.复制快捷方式CToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.复制快捷方式CToolStripMenuItem.Text = "复制快捷方式(&C)"
        '
        '刷新RToolStripMenuItem
        '
        Me.刷新RToolStripMenuItem.Image = My.Resources.Resources._01952
        Me.刷新RToolStripMenuItem.Name = "刷新RToolStripMenuItem"
        Me.刷新RToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.刷新RToolStripMenuItem.Text = "刷新(&R)"
        '
        '查看源文件VToolStripMenuItem
        '
        Me.查看源文件VToolStripMenuItem.Name = "查看源文件VToolStripMenuItem"
        Me.查看源文件VToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.查看源文件VToolStripMenuItem.Text = "查看源文件(&V)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(209, 6)
        '
        '撤消UToolStripMenuItem
        '
        Me.撤消UToolStripMenuItem.Image = My.Resources.Resources.refresh
        Me.撤消UToolStripMenuItem.Name = "撤消UToolStripMenuItem"
        Me.撤消UToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.撤消UToolStripMenuItem.Text = "撤消(&U)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(209, 6)
        '
        '剪切ToolStripMenuItem
        '
        Me.剪切ToolStripMenuItem.Image = My.Resources.Resources._00021
        Me.剪切ToolStripMenuItem.Name = "剪切ToolStripMenuItem"
        Me.剪切ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.剪切ToolStripMenuItem.Text = "剪切(&X)"
        '
        '复制CToolStripMenuItem
        '
        Me.复制CToolStripMenuItem.Image = My.Resources.Resources._00019
        Me.复制CToolStripMenuItem.Name = "复制CToolStripMenuItem"
        Me.复制CToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.复制CToolStripMenuItem.Text = "复制(&C)"
        '
        '粘贴VToolStripMenuItem
        '
        Me.粘贴VToolStripMenuItem.Image = My.Resources.Resources._00022
        Me.粘贴VToolStripMenuItem.Name = "粘贴VToolStripMenuItem"
        Me.粘贴VToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.粘贴VToolStripMenuItem.Text = "粘贴(&V)"
        '
        '删除DToolStripMenuItem
        '
        Me.删除DToolStripMenuItem.Image = My.Resources.Resources._03620
        Me.删除DToolStripMenuItem.Name = "删除DToolStripMenuItem"
        Me.删除DToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.删除DToolStripMenuItem.Text = "删除(&D)"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(209, 6)
        '
        '编码ToolStripMenuItem
        '
        Me.编码ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.自动选择AToolStripMenuItem, Me.ToolStripMenuItem3, Me.其他ToolStripMenuItem})
        Me.编码ToolStripMenuItem.Image = My.Resources.Resources._00002
        Me.编码ToolStripMenuItem.Name = "编码ToolStripMenuItem"
        Me.编码ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.编码ToolStripMenuItem.Text = "编码(&E)"
        '
        '自动选择AToolStripMenuItem
        '
        Me.自动选择AToolStripMenuItem.Checked = True
        Me.自动选择AToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.自动选择AToolStripMenuItem.Name = "自动选择AToolStripMenuItem"
        Me.自动选择AToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.自动选择AToolStripMenuItem.Text = "自动选择(&A)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(137, 6)
        '
        '其他ToolStripMenuItem
        '
        Me.其他ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.简体中文GB2312ToolStripMenuItem, Me.简体中文GB18030ToolStripMenuItem, Me.简体中文HZToolStripMenuItem, Me.ToolStripMenuItem7, Me.繁体中文Big5ToolStripMenuItem, Me.ToolStripMenuItem8, Me.UnicodeUTF8ToolStripMenuItem})
        Me.其他ToolStripMenuItem.Name = "其他ToolStripMenuItem"
        Me.其他ToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.其他ToolStripMenuItem.Text = "其他(&S)"
        '
        '简体中文GB2312ToolStripMenuItem
        '
        Me.简体中文GB2312ToolStripMenuItem.Name = "简体中文GB2312ToolStripMenuItem"
        Me.简体中文GB2312ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.简体中文GB2312ToolStripMenuItem.Text = "简体中文(GB2312)"
        '
        '简体中文GB18030ToolStripMenuItem
        '
        Me.简体中文GB18030ToolStripMenuItem.Name = "简体中文GB18030ToolStripMenuItem"
        Me.简体中文GB18030ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.简体中文GB18030ToolStripMenuItem.Text = "简体中文(GB18030)"
        '
        '简体中文HZToolStripMenuItem
        '
        Me.简体中文HZToolStripMenuItem.Name = "简体中文HZToolStripMenuItem"
        Me.简体中文HZToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.简体中文HZToolStripMenuItem.Text = "简体中文(HZ)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(181, 6)
        '
        '繁体中文Big5ToolStripMenuItem
        '
        Me.繁体中文Big5ToolStripMenuItem.Name = "繁体中文Big5ToolStripMenuItem"
        Me.繁体中文Big5ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.繁体中文Big5ToolStripMenuItem.Text = "繁体中文(Big5)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(181, 6)
        '
        'UnicodeUTF8ToolStripMenuItem
        '
        Me.UnicodeUTF8ToolStripMenuItem.Name = "UnicodeUTF8ToolStripMenuItem"
        Me.UnicodeUTF8ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.UnicodeUTF8ToolStripMenuItem.Text = "Unicode(UTF-8)"
        '
        '打印ToolStripMenuItem
        '
        Me.打印ToolStripMenuItem.Name = "打印ToolStripMenuItem"
        Me.打印ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.打印ToolStripMenuItem.Text = "打印(&P)"
        '
        '显示状态栏BToolStripMenuItem
        '
        Me.显示状态栏BToolStripMenuItem.Checked = True
        Me.显示状态栏BToolStripMenuItem.CheckOnClick = True
        Me.显示状态栏BToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示状态栏BToolStripMenuItem.Name = "显示状态栏BToolStripMenuItem"
        Me.显示状态栏BToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.显示状态栏BToolStripMenuItem.Text = "显示状态栏(&B)"
        '
        '全屏UToolStripMenuItem
        '
        Me.全屏UToolStripMenuItem.CheckOnClick = True
        Me.全屏UToolStripMenuItem.Image = My.Resources.Resources._00007
        Me.全屏UToolStripMenuItem.Name = "全屏UToolStripMenuItem"
        Me.全屏UToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.全屏UToolStripMenuItem.Text = "全屏(&U)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(209, 6)
        '
        '扩展功能ToolStripMenuItem
        '
        Me.扩展功能ToolStripMenuItem.Name = "扩展功能ToolStripMenuItem"
        Me.扩展功能ToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.扩展功能ToolStripMenuItem.Text = "扩展功能-->"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(209, 6)
        '
        '属性AToolStripMenuItem
        '
        Me.属性AToolStripMenuItem.Image = My.Resources.Resources._00162
        Me.属性AToolStripMenuItem.Name = "属性AToolStripMenuItem"
        Me.属性AToolStripMenuItem.Size = New System.Drawing.Size(212, 22)
        Me.属性AToolStripMenuItem.Text = "属性(&A)"
        '
        'Web浏览器
        '
        Me.Web浏览器.ContextMenuStrip = Me.BodyRightClick
        Me.Web浏览器.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Web浏览器.IsWebBrowserContextMenuEnabled = False
        Me.Web浏览器.Location = New System.Drawing.Point(0, 0)
        Me.Web浏览器.MinimumSize = New System.Drawing.Size(20, 20)
        Me.Web浏览器.Name = "Web浏览器"
        Me.Web浏览器.Size = New System.Drawing.Size(613, 435)
        Me.Web浏览器.TabIndex = 1
        '
        'Web浏览器页面窗体
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(613, 435)
        Me.Controls.Add(Me.Web浏览器)
        Me.Name = "Web浏览器页面窗体"
        Me.BodyRightClick.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub
    Friend WithEvents SaveFileDlg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents BodyRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 打开OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
