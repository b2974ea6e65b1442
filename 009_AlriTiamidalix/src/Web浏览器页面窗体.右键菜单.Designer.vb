Partial Class Web浏览器页面窗体
    Inherits 页面窗体

    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 目标另存为SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 图片另存为SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 添加到收藏夹ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加到日程SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 内容存档LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 创建快捷方式TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制快捷方式CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 刷新RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 查看源文件VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 撤消UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 剪切ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 复制CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 删除DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 编码ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 自动选择AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 其他ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 简体中文GB2312ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 简体中文GB18030ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 简体中文HZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 繁体中文Big5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents UnicodeUTF8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 打印ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 属性AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Web浏览器 As System.Windows.Forms.WebBrowser
    Friend WithEvents 显示状态栏BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 全屏UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 添加为工具栏自定义按钮ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip将选中文字作为链接打开 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip在新进程中打开 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 正常模式NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐私模式PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip保存当前所有链接以便下次访问 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 扩展功能ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 翻译选定文字LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
