<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 网页评论控件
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
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.XPanderPanelList1 = New Windows.Forms.XPanderPanelList
        Me.XPanderPanel1 = New Windows.Forms.XPanderPanel
        Me.ListBox分类列表 = New System.Windows.Forms.ListBox
        Me.PictureLogo = New System.Windows.Forms.PictureBox
        Me.PicBanner = New System.Windows.Forms.PictureBox
        Me.Panel评论标题列表 = New System.Windows.Forms.Panel
        Me.DataGrid评论 = New System.Windows.Forms.DataGridView
        Me.示忙框 = New 示忙框
        Me.Panel3.SuspendLayout()
        Me.XPanderPanelList1.SuspendLayout()
        Me.XPanderPanel1.SuspendLayout()
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel评论标题列表.SuspendLayout()
        CType(Me.DataGrid评论, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.XPanderPanelList1)
        Me.Panel3.Location = New System.Drawing.Point(0, 106)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(215, 463)
        Me.Panel3.TabIndex = 7
        '
        'XPanderPanelList1
        '
        Me.XPanderPanelList1.CaptionStyle = Windows.Forms.CaptionStyle.Flat
        Me.XPanderPanelList1.ColorScheme = Windows.Forms.ColorScheme.Custom
        Me.XPanderPanelList1.Controls.Add(Me.XPanderPanel1)
        Me.XPanderPanelList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XPanderPanelList1.GradientBackground = System.Drawing.Color.Empty
        Me.XPanderPanelList1.Location = New System.Drawing.Point(0, 0)
        Me.XPanderPanelList1.Name = "XPanderPanelList1"
        Me.XPanderPanelList1.PanelStyle = Windows.Forms.PanelStyle.Office2003
        Me.XPanderPanelList1.Size = New System.Drawing.Size(213, 461)
        Me.XPanderPanelList1.TabIndex = 0
        Me.XPanderPanelList1.Text = "XPanderPanelList1"
        '
        'XPanderPanel1
        '
        Me.XPanderPanel1.BackColor = System.Drawing.Color.Transparent
        Me.XPanderPanel1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.XPanderPanel1.CaptionFont = New System.Drawing.Font("Microsoft YaHei", 8.0!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel1.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.XPanderPanel1.CloseIconForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.XPanderPanel1.ColorCaptionGradientBegin = System.Drawing.Color.White
        Me.XPanderPanel1.ColorCaptionGradientEnd = System.Drawing.Color.White
        Me.XPanderPanel1.ColorCaptionGradientMiddle = System.Drawing.Color.White
        Me.XPanderPanel1.ColorFlatCaptionGradientBegin = System.Drawing.Color.DarkGray
        Me.XPanderPanel1.ColorFlatCaptionGradientEnd = System.Drawing.Color.FromArgb(CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.XPanderPanel1.ColorScheme = Windows.Forms.ColorScheme.Custom
        Me.XPanderPanel1.Controls.Add(Me.ListBox分类列表)
        Me.XPanderPanel1.Expand = True
        Me.XPanderPanel1.Font = New System.Drawing.Font("Microsoft YaHei", 10.5!, System.Drawing.FontStyle.Bold)
        Me.XPanderPanel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.XPanderPanel1.Image = Nothing
        Me.XPanderPanel1.InnerBorderColor = System.Drawing.Color.White
        Me.XPanderPanel1.IsClosable = False
        Me.XPanderPanel1.Name = "XPanderPanel1"
        Me.XPanderPanel1.PanelStyle = Windows.Forms.PanelStyle.Office2003
        Me.XPanderPanel1.Size = New System.Drawing.Size(213, 461)
        Me.XPanderPanel1.TabIndex = 0
        Me.XPanderPanel1.Text = "评论分类"
        '
        'ListBox分类列表
        '
        Me.ListBox分类列表.BackColor = System.Drawing.Color.White
        Me.ListBox分类列表.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox分类列表.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox分类列表.FormattingEnabled = True
        Me.ListBox分类列表.ItemHeight = 19
        Me.ListBox分类列表.Location = New System.Drawing.Point(0, 25)
        Me.ListBox分类列表.Name = "ListBox分类列表"
        Me.ListBox分类列表.Size = New System.Drawing.Size(213, 436)
        Me.ListBox分类列表.TabIndex = 0
        '
        'PictureLogo
        '
        Me.PictureLogo.Location = New System.Drawing.Point(0, 0)
        Me.PictureLogo.Name = "PictureLogo"
        Me.PictureLogo.Size = New System.Drawing.Size(215, 100)
        Me.PictureLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureLogo.TabIndex = 9
        Me.PictureLogo.TabStop = False
        '
        'PicBanner
        '
        Me.PicBanner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicBanner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBanner.Location = New System.Drawing.Point(221, 0)
        Me.PicBanner.Name = "PicBanner"
        Me.PicBanner.Size = New System.Drawing.Size(604, 100)
        Me.PicBanner.TabIndex = 8
        Me.PicBanner.TabStop = False
        '
        'Panel评论标题列表
        '
        Me.Panel评论标题列表.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel评论标题列表.Controls.Add(Me.DataGrid评论)
        Me.Panel评论标题列表.Location = New System.Drawing.Point(221, 107)
        Me.Panel评论标题列表.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel评论标题列表.Name = "Panel评论标题列表"
        Me.Panel评论标题列表.Size = New System.Drawing.Size(604, 461)
        Me.Panel评论标题列表.TabIndex = 10
        '
        'DataGrid评论
        '
        Me.DataGrid评论.BackgroundColor = System.Drawing.Color.White
        Me.DataGrid评论.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGrid评论.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid评论.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid评论.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid评论.Name = "DataGrid评论"
        Me.DataGrid评论.RowTemplate.Height = 23
        Me.DataGrid评论.Size = New System.Drawing.Size(604, 461)
        Me.DataGrid评论.TabIndex = 0
        '
        '示忙框
        '
        Me.示忙框.BackColor = System.Drawing.Color.Transparent
        Me.示忙框.Location = New System.Drawing.Point(211, 498)
        Me.示忙框.Name = "示忙框"
        Me.示忙框.Size = New System.Drawing.Size(120, 67)
        Me.示忙框.TabIndex = 11
        Me.示忙框.Visible = False
        '
        '网页评论控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.示忙框)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureLogo)
        Me.Controls.Add(Me.Panel评论标题列表)
        Me.Controls.Add(Me.PicBanner)
        Me.Name = "网页评论控件"
        Me.Size = New System.Drawing.Size(827, 569)
        Me.Panel3.ResumeLayout(False)
        Me.XPanderPanelList1.ResumeLayout(False)
        Me.XPanderPanel1.ResumeLayout(False)
        CType(Me.PictureLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBanner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel评论标题列表.ResumeLayout(False)
        CType(Me.DataGrid评论, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents XPanderPanelList1 As Windows.Forms.XPanderPanelList
    Friend WithEvents XPanderPanel1 As Windows.Forms.XPanderPanel
    Friend WithEvents PictureLogo As System.Windows.Forms.PictureBox
    Friend WithEvents PicBanner As System.Windows.Forms.PictureBox
    Friend WithEvents Panel评论标题列表 As System.Windows.Forms.Panel
    Friend WithEvents ListBox分类列表 As System.Windows.Forms.ListBox
    Friend WithEvents DataGrid评论 As System.Windows.Forms.DataGridView
    Friend WithEvents 示忙框 As AlriTia.midalix.浏览器.应用程序.网页评论控件库.示忙框

End Class
