Imports XPander
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 背景页面窗体
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PanelAll = New AlriTia.midalix.浏览器.扩展部件.多页面扩展.XPanel
        Me.PanelIntroduction = New AlriTia.midalix.浏览器.扩展部件.多页面扩展.XPanel
        Me.Panel图片 = New Windows.Forms.Panel
        Me.Tabs = New System.Windows.Forms.TabControl
        Me.TabPage关于 = New System.Windows.Forms.TabPage
        Me.TabPage开始菜单 = New System.Windows.Forms.TabPage
        Me.TabPage保存便笺 = New System.Windows.Forms.TabPage
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.XPanderPanelList1 = New Windows.Forms.XPanderPanelList
        Me.XPanderPanel1 = New Windows.Forms.XPanderPanel
        Me.XPanderPanel2 = New Windows.Forms.XPanderPanel
        Me.TabPage撤消关闭 = New System.Windows.Forms.TabPage
        Me.TabPage发表评论 = New System.Windows.Forms.TabPage
        Me.TabPage即时翻译 = New System.Windows.Forms.TabPage
        Me.TabPage快速查找 = New System.Windows.Forms.TabPage
        Me.TabPage日程提醒 = New System.Windows.Forms.TabPage
        Me.TabPage隐私模式 = New System.Windows.Forms.TabPage
        Me.TabPage应用程序 = New System.Windows.Forms.TabPage
        Me.TabPage自定义按钮 = New System.Windows.Forms.TabPage
        Me.TabPage意见建议 = New System.Windows.Forms.TabPage
        Me.PanelAll.SuspendLayout()
        Me.PanelIntroduction.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.PanelLeft.SuspendLayout()
        Me.XPanderPanelList1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelAll
        '
        Me.PanelAll.BackColor = System.Drawing.Color.Lavender
        Me.PanelAll.Controls.Add(Me.PanelIntroduction)
        Me.PanelAll.Controls.Add(Me.PanelLeft)
        Me.PanelAll.Location = New System.Drawing.Point(71, 89)
        Me.PanelAll.Name = "PanelAll"
        Me.PanelAll.Size = New System.Drawing.Size(937, 440)
        Me.PanelAll.TabIndex = 1
        '
        'PanelIntroduction
        '
        Me.PanelIntroduction.Controls.Add(Me.Panel图片)
        Me.PanelIntroduction.Controls.Add(Me.Tabs)
        Me.PanelIntroduction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelIntroduction.Location = New System.Drawing.Point(200, 0)
        Me.PanelIntroduction.Name = "PanelIntroduction"
        Me.PanelIntroduction.Size = New System.Drawing.Size(737, 440)
        Me.PanelIntroduction.TabIndex = 2
        '
        'Panel图片
        '
        Me.Panel图片.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel图片.BackColor = System.Drawing.Color.Transparent
        Me.Panel图片.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel图片.CaptionFont = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Bold)
        Me.Panel图片.CaptionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel图片.CloseIconForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel图片.CollapsedCaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel图片.ColorCaptionGradientBegin = System.Drawing.Color.FromArgb(CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.Panel图片.ColorCaptionGradientEnd = System.Drawing.SystemColors.ButtonShadow
        Me.Panel图片.ColorCaptionGradientMiddle = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Panel图片.ColorContentPanelGradientBegin = System.Drawing.Color.Empty
        Me.Panel图片.ColorContentPanelGradientEnd = System.Drawing.Color.Empty
        Me.Panel图片.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel图片.Image = Nothing
        Me.Panel图片.InnerBorderColor = System.Drawing.Color.White
        Me.Panel图片.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.Panel图片.Location = New System.Drawing.Point(0, 22)
        Me.Panel图片.Name = "Panel图片"
        Me.Panel图片.PanelStyle = Windows.Forms.PanelStyle.Xp
        Me.Panel图片.Size = New System.Drawing.Size(730, 415)
        Me.Panel图片.TabIndex = 1
        '
        'Tabs
        '
        Me.Tabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tabs.Controls.Add(Me.TabPage关于)
        Me.Tabs.Controls.Add(Me.TabPage开始菜单)
        Me.Tabs.Controls.Add(Me.TabPage保存便笺)
        Me.Tabs.Controls.Add(Me.TabPage撤消关闭)
        Me.Tabs.Controls.Add(Me.TabPage发表评论)
        Me.Tabs.Controls.Add(Me.TabPage即时翻译)
        Me.Tabs.Controls.Add(Me.TabPage快速查找)
        Me.Tabs.Controls.Add(Me.TabPage日程提醒)
        Me.Tabs.Controls.Add(Me.TabPage隐私模式)
        Me.Tabs.Controls.Add(Me.TabPage应用程序)
        Me.Tabs.Controls.Add(Me.TabPage自定义按钮)
        Me.Tabs.Controls.Add(Me.TabPage意见建议)
        Me.Tabs.Location = New System.Drawing.Point(0, 0)
        Me.Tabs.Multiline = True
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(737, 22)
        Me.Tabs.TabIndex = 0
        '
        'TabPage关于
        '
        Me.TabPage关于.Location = New System.Drawing.Point(4, 22)
        Me.TabPage关于.Name = "TabPage关于"
        Me.TabPage关于.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage关于.Size = New System.Drawing.Size(729, 0)
        Me.TabPage关于.TabIndex = 1
        Me.TabPage关于.Text = "关于"
        Me.TabPage关于.UseVisualStyleBackColor = True
        '
        'TabPage开始菜单
        '
        Me.TabPage开始菜单.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage开始菜单.Location = New System.Drawing.Point(4, 22)
        Me.TabPage开始菜单.Name = "TabPage开始菜单"
        Me.TabPage开始菜单.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage开始菜单.Size = New System.Drawing.Size(729, 0)
        Me.TabPage开始菜单.TabIndex = 0
        Me.TabPage开始菜单.Text = "开始菜单"
        Me.TabPage开始菜单.UseVisualStyleBackColor = True
        '
        'TabPage保存便笺
        '
        Me.TabPage保存便笺.Location = New System.Drawing.Point(4, 22)
        Me.TabPage保存便笺.Name = "TabPage保存便笺"
        Me.TabPage保存便笺.Size = New System.Drawing.Size(729, 0)
        Me.TabPage保存便笺.TabIndex = 2
        Me.TabPage保存便笺.Text = "保存便笺"
        Me.TabPage保存便笺.UseVisualStyleBackColor = True
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.XPanderPanelList1)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(200, 440)
        Me.PanelLeft.TabIndex = 1
        Me.PanelLeft.Visible = False
        '
        'XPanderPanelList1
        '
        Me.XPanderPanelList1.CaptionStyle = Windows.Forms.CaptionStyle.ColorBackground
        Me.XPanderPanelList1.ColorScheme = Windows.Forms.ColorScheme.Blue
        Me.XPanderPanelList1.Controls.Add(Me.XPanderPanel1)
        Me.XPanderPanelList1.Controls.Add(Me.XPanderPanel2)
        Me.XPanderPanelList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanelList1.GradientBackground = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XPanderPanelList1.Location = New System.Drawing.Point(0, 0)
        Me.XPanderPanelList1.Name = "XPanderPanelList1"
        Me.XPanderPanelList1.PanelStyle = Windows.Forms.PanelStyle.Flat
        Me.XPanderPanelList1.Size = New System.Drawing.Size(200, 440)
        Me.XPanderPanelList1.TabIndex = 0
        Me.XPanderPanelList1.Text = "XPanderPanelList1"
        '
        'XPanderPanel1
        '
        Me.XPanderPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XPanderPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XPanderPanel1.CaptionFont = New System.Drawing.Font("Microsoft YaHei", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel1.CaptionForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.XPanderPanel1.CloseIconForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.XPanderPanel1.ColorCaptionGradientBegin = System.Drawing.Color.LightSteelBlue
        Me.XPanderPanel1.ColorCaptionGradientEnd = System.Drawing.Color.CadetBlue
        Me.XPanderPanel1.ColorCaptionGradientMiddle = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.XPanderPanel1.ColorFlatCaptionGradientBegin = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanderPanel1.ColorFlatCaptionGradientEnd = System.Drawing.Color.White
        Me.XPanderPanel1.ColorScheme = Windows.Forms.ColorScheme.Blue
        Me.XPanderPanel1.Expand = True
        Me.XPanderPanel1.Font = New System.Drawing.Font("Microsoft YaHei", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XPanderPanel1.Image = Nothing
        Me.XPanderPanel1.InnerBorderColor = System.Drawing.Color.White
        Me.XPanderPanel1.Name = "XPanderPanel1"
        Me.XPanderPanel1.PanelStyle = Windows.Forms.PanelStyle.Flat
        Me.XPanderPanel1.Size = New System.Drawing.Size(200, 415)
        Me.XPanderPanel1.TabIndex = 0
        Me.XPanderPanel1.Text = "XPanderPanel1"
        '
        'XPanderPanel2
        '
        Me.XPanderPanel2.BackColor = System.Drawing.Color.Transparent
        Me.XPanderPanel2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XPanderPanel2.CaptionFont = New System.Drawing.Font("Microsoft YaHei", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel2.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.XPanderPanel2.CloseIconForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.XPanderPanel2.ColorCaptionGradientBegin = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.XPanderPanel2.ColorCaptionGradientEnd = System.Drawing.SystemColors.Control
        Me.XPanderPanel2.ColorCaptionGradientMiddle = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XPanderPanel2.ColorFlatCaptionGradientBegin = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.XPanderPanel2.ColorFlatCaptionGradientEnd = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.XPanderPanel2.ColorScheme = Windows.Forms.ColorScheme.Blue
        Me.XPanderPanel2.Font = New System.Drawing.Font("Microsoft YaHei", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XPanderPanel2.Image = Nothing
        Me.XPanderPanel2.InnerBorderColor = System.Drawing.Color.White
        Me.XPanderPanel2.Name = "XPanderPanel2"
        Me.XPanderPanel2.PanelStyle = Windows.Forms.PanelStyle.Flat
        Me.XPanderPanel2.Size = New System.Drawing.Size(200, 25)
        Me.XPanderPanel2.TabIndex = 1
        Me.XPanderPanel2.Text = "XPanderPanel2"
        '
        'TabPage撤消关闭
        '
        Me.TabPage撤消关闭.Location = New System.Drawing.Point(4, 22)
        Me.TabPage撤消关闭.Name = "TabPage撤消关闭"
        Me.TabPage撤消关闭.Size = New System.Drawing.Size(729, 0)
        Me.TabPage撤消关闭.TabIndex = 3
        Me.TabPage撤消关闭.Text = "撤消关闭"
        Me.TabPage撤消关闭.UseVisualStyleBackColor = True
        '
        'TabPage发表评论
        '
        Me.TabPage发表评论.Location = New System.Drawing.Point(4, 22)
        Me.TabPage发表评论.Name = "TabPage发表评论"
        Me.TabPage发表评论.Size = New System.Drawing.Size(729, 0)
        Me.TabPage发表评论.TabIndex = 4
        Me.TabPage发表评论.Text = "发表评论"
        Me.TabPage发表评论.UseVisualStyleBackColor = True
        '
        'TabPage即时翻译
        '
        Me.TabPage即时翻译.Location = New System.Drawing.Point(4, 22)
        Me.TabPage即时翻译.Name = "TabPage即时翻译"
        Me.TabPage即时翻译.Size = New System.Drawing.Size(729, 0)
        Me.TabPage即时翻译.TabIndex = 5
        Me.TabPage即时翻译.Text = "即时翻译"
        Me.TabPage即时翻译.UseVisualStyleBackColor = True
        '
        'TabPage快速查找
        '
        Me.TabPage快速查找.Location = New System.Drawing.Point(4, 22)
        Me.TabPage快速查找.Name = "TabPage快速查找"
        Me.TabPage快速查找.Size = New System.Drawing.Size(729, 0)
        Me.TabPage快速查找.TabIndex = 6
        Me.TabPage快速查找.Text = "快速查找"
        Me.TabPage快速查找.UseVisualStyleBackColor = True
        '
        'TabPage日程提醒
        '
        Me.TabPage日程提醒.Location = New System.Drawing.Point(4, 22)
        Me.TabPage日程提醒.Name = "TabPage日程提醒"
        Me.TabPage日程提醒.Size = New System.Drawing.Size(729, 0)
        Me.TabPage日程提醒.TabIndex = 7
        Me.TabPage日程提醒.Text = "日程提醒"
        Me.TabPage日程提醒.UseVisualStyleBackColor = True
        '
        'TabPage隐私模式
        '
        Me.TabPage隐私模式.Location = New System.Drawing.Point(4, 22)
        Me.TabPage隐私模式.Name = "TabPage隐私模式"
        Me.TabPage隐私模式.Size = New System.Drawing.Size(729, 0)
        Me.TabPage隐私模式.TabIndex = 8
        Me.TabPage隐私模式.Text = "隐私模式"
        Me.TabPage隐私模式.UseVisualStyleBackColor = True
        '
        'TabPage应用程序
        '
        Me.TabPage应用程序.Location = New System.Drawing.Point(4, 22)
        Me.TabPage应用程序.Name = "TabPage应用程序"
        Me.TabPage应用程序.Size = New System.Drawing.Size(729, 0)
        Me.TabPage应用程序.TabIndex = 9
        Me.TabPage应用程序.Text = "应用程序"
        Me.TabPage应用程序.UseVisualStyleBackColor = True
        '
        'TabPage自定义按钮
        '
        Me.TabPage自定义按钮.Location = New System.Drawing.Point(4, 22)
        Me.TabPage自定义按钮.Name = "TabPage自定义按钮"
        Me.TabPage自定义按钮.Size = New System.Drawing.Size(729, 0)
        Me.TabPage自定义按钮.TabIndex = 10
        Me.TabPage自定义按钮.Text = "自定义按钮"
        Me.TabPage自定义按钮.UseVisualStyleBackColor = True
        '
        'TabPage意见建议
        '
        Me.TabPage意见建议.Location = New System.Drawing.Point(4, 22)
        Me.TabPage意见建议.Name = "TabPage意见建议"
        Me.TabPage意见建议.Size = New System.Drawing.Size(729, 0)
        Me.TabPage意见建议.TabIndex = 11
        Me.TabPage意见建议.Text = "意见建议"
        Me.TabPage意见建议.UseVisualStyleBackColor = True
        '
        '背景页面窗体
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1071, 568)
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelAll)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "背景页面窗体"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.PanelAll.ResumeLayout(False)
        Me.PanelIntroduction.ResumeLayout(False)
        Me.Tabs.ResumeLayout(False)
        Me.PanelLeft.ResumeLayout(False)
        Me.XPanderPanelList1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelAll As AlriTia.midalix.浏览器.扩展部件.多页面扩展.XPanel
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents XPanderPanelList1 As Windows.Forms.XPanderPanelList
    Friend WithEvents XPanderPanel1 As Windows.Forms.XPanderPanel
    Friend WithEvents XPanderPanel2 As Windows.Forms.XPanderPanel
    Friend WithEvents PanelIntroduction As AlriTia.midalix.浏览器.扩展部件.多页面扩展.XPanel
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabPage开始菜单 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage关于 As System.Windows.Forms.TabPage
    Friend WithEvents Panel图片 As Windows.Forms.Panel
    Friend WithEvents TabPage保存便笺 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage撤消关闭 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage发表评论 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage即时翻译 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage快速查找 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage日程提醒 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage隐私模式 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage应用程序 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage自定义按钮 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage意见建议 As System.Windows.Forms.TabPage
End Class
