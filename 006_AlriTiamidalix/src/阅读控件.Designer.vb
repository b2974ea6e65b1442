<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class 阅读控件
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(阅读控件))
        Me.工具栏 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton最前页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton上一页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton下一页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton最后页 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton后退 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton前进 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.Text转至页码 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.Label页总数 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton确定转向 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton关闭 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton全屏 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.Text显示比例 = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton确定比例 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton放大 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton缩小 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.PanelReader = New System.Windows.Forms.Panel
        Me.示忙框 = New AlriTia.midalix.浏览器.应用程序.图书馆控件库.示忙框
        Me.竖滚动条 = New System.Windows.Forms.VScrollBar
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.PanelBottom = New System.Windows.Forms.Panel
        Me.状态栏 = New System.Windows.Forms.StatusStrip
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.工具栏.SuspendLayout()
        Me.PanelReader.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBottom.SuspendLayout()
        Me.状态栏.SuspendLayout()
        Me.SuspendLayout()
        '
        '工具栏
        '
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton最前页, Me.ToolStripSeparator1, Me.ToolStripButton上一页, Me.ToolStripSeparator2, Me.ToolStripButton下一页, Me.ToolStripSeparator3, Me.ToolStripButton最后页, Me.ToolStripSeparator12, Me.ToolStripLabel8, Me.ToolStripSeparator4, Me.ToolStripButton后退, Me.ToolStripButton前进, Me.ToolStripSeparator13, Me.ToolStripLabel7, Me.ToolStripSeparator10, Me.ToolStripSeparator9, Me.ToolStripLabel1, Me.Text转至页码, Me.ToolStripLabel2, Me.Label页总数, Me.ToolStripLabel5, Me.ToolStripButton确定转向, Me.ToolStripButton关闭, Me.ToolStripButton全屏, Me.ToolStripSeparator11, Me.ToolStripSeparator5, Me.ToolStripLabel6, Me.ToolStripSeparator8, Me.ToolStripLabel3, Me.Text显示比例, Me.ToolStripLabel4, Me.ToolStripButton确定比例, Me.ToolStripSeparator6, Me.ToolStripButton放大, Me.ToolStripButton缩小, Me.ToolStripSeparator7})
        Me.工具栏.Location = New System.Drawing.Point(0, 0)
        Me.工具栏.Name = "工具栏"
        Me.工具栏.Size = New System.Drawing.Size(947, 25)
        Me.工具栏.TabIndex = 0
        Me.工具栏.Text = "ToolStrip1"
        '
        'ToolStripButton最前页
        '
        Me.ToolStripButton最前页.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton最前页.Image = CType(resources.GetObject("ToolStripButton最前页.Image"), System.Drawing.Image)
        Me.ToolStripButton最前页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton最前页.Name = "ToolStripButton最前页"
        Me.ToolStripButton最前页.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripButton最前页.Text = "最前页"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton上一页
        '
        Me.ToolStripButton上一页.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton上一页.Image = CType(resources.GetObject("ToolStripButton上一页.Image"), System.Drawing.Image)
        Me.ToolStripButton上一页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton上一页.Name = "ToolStripButton上一页"
        Me.ToolStripButton上一页.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripButton上一页.Text = "上一页"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton下一页
        '
        Me.ToolStripButton下一页.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton下一页.Image = CType(resources.GetObject("ToolStripButton下一页.Image"), System.Drawing.Image)
        Me.ToolStripButton下一页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton下一页.Name = "ToolStripButton下一页"
        Me.ToolStripButton下一页.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripButton下一页.Text = "下一页"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton最后页
        '
        Me.ToolStripButton最后页.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton最后页.Image = CType(resources.GetObject("ToolStripButton最后页.Image"), System.Drawing.Image)
        Me.ToolStripButton最后页.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton最后页.Name = "ToolStripButton最后页"
        Me.ToolStripButton最后页.Size = New System.Drawing.Size(48, 22)
        Me.ToolStripButton最后页.Text = "最后页"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel8
        '
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        Me.ToolStripLabel8.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel8.Text = "               "
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton后退
        '
        Me.ToolStripButton后退.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton后退.Image = CType(resources.GetObject("ToolStripButton后退.Image"), System.Drawing.Image)
        Me.ToolStripButton后退.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton后退.Name = "ToolStripButton后退"
        Me.ToolStripButton后退.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton后退.Text = "后退"
        '
        'ToolStripButton前进
        '
        Me.ToolStripButton前进.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton前进.Image = CType(resources.GetObject("ToolStripButton前进.Image"), System.Drawing.Image)
        Me.ToolStripButton前进.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton前进.Name = "ToolStripButton前进"
        Me.ToolStripButton前进.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton前进.Text = "前进"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel7
        '
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        Me.ToolStripLabel7.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel7.Text = "               "
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(32, 22)
        Me.ToolStripLabel1.Text = "转到"
        '
        'Text转至页码
        '
        ' Mono lays an empty tool-strip text box out 1 pixel wide, and creating it then scrolls it.
        Me.Text转至页码.TextBox.MinimumSize = New System.Drawing.Size(40, 0)
        Me.Text转至页码.Name = "Text转至页码"
        Me.Text转至页码.Size = New System.Drawing.Size(40, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(45, 22)
        Me.ToolStripLabel2.Text = "页 / 共"
        '
        'Label页总数
        '
        Me.Label页总数.Name = "Label页总数"
        Me.Label页总数.Size = New System.Drawing.Size(0, 22)
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        Me.ToolStripLabel5.Size = New System.Drawing.Size(20, 22)
        Me.ToolStripLabel5.Text = "页"
        '
        'ToolStripButton确定转向
        '
        Me.ToolStripButton确定转向.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton确定转向.Image = CType(resources.GetObject("ToolStripButton确定转向.Image"), System.Drawing.Image)
        Me.ToolStripButton确定转向.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton确定转向.Name = "ToolStripButton确定转向"
        Me.ToolStripButton确定转向.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton确定转向.Text = "确定"
        '
        'ToolStripButton关闭
        '
        Me.ToolStripButton关闭.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton关闭.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton关闭.Image = CType(resources.GetObject("ToolStripButton关闭.Image"), System.Drawing.Image)
        Me.ToolStripButton关闭.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton关闭.Name = "ToolStripButton关闭"
        Me.ToolStripButton关闭.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton关闭.Text = "关闭"
        '
        'ToolStripButton全屏
        '
        Me.ToolStripButton全屏.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton全屏.CheckOnClick = True
        Me.ToolStripButton全屏.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton全屏.Image = CType(resources.GetObject("ToolStripButton全屏.Image"), System.Drawing.Image)
        Me.ToolStripButton全屏.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton全屏.Name = "ToolStripButton全屏"
        Me.ToolStripButton全屏.Size = New System.Drawing.Size(36, 22)
        Me.ToolStripButton全屏.Text = "全屏"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel6
        '
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        Me.ToolStripLabel6.Size = New System.Drawing.Size(112, 22)
        Me.ToolStripLabel6.Text = "                          "
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripLabel3.Text = "显示比例："
        '
        'Text显示比例
        '
        Me.Text显示比例.Name = "Text显示比例"
        Me.Text显示比例.Size = New System.Drawing.Size(40, 23)
        Me.Text显示比例.Text = "75"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(19, 17)
        Me.ToolStripLabel4.Text = "%"
        '
        'ToolStripButton确定比例
        '
        Me.ToolStripButton确定比例.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton确定比例.Image = CType(resources.GetObject("ToolStripButton确定比例.Image"), System.Drawing.Image)
        Me.ToolStripButton确定比例.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton确定比例.Name = "ToolStripButton确定比例"
        Me.ToolStripButton确定比例.Size = New System.Drawing.Size(36, 21)
        Me.ToolStripButton确定比例.Text = "确定"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton放大
        '
        Me.ToolStripButton放大.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton放大.Image = CType(resources.GetObject("ToolStripButton放大.Image"), System.Drawing.Image)
        Me.ToolStripButton放大.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton放大.Name = "ToolStripButton放大"
        Me.ToolStripButton放大.Size = New System.Drawing.Size(36, 21)
        Me.ToolStripButton放大.Text = "放大"
        '
        'ToolStripButton缩小
        '
        Me.ToolStripButton缩小.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton缩小.Image = CType(resources.GetObject("ToolStripButton缩小.Image"), System.Drawing.Image)
        Me.ToolStripButton缩小.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton缩小.Name = "ToolStripButton缩小"
        Me.ToolStripButton缩小.Size = New System.Drawing.Size(36, 21)
        Me.ToolStripButton缩小.Text = "缩小"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'PanelReader
        '
        Me.PanelReader.BackColor = System.Drawing.Color.Gray
        Me.PanelReader.Controls.Add(Me.示忙框)
        Me.PanelReader.Controls.Add(Me.竖滚动条)
        Me.PanelReader.Controls.Add(Me.Pic)
        Me.PanelReader.Location = New System.Drawing.Point(0, 25)
        Me.PanelReader.Name = "PanelReader"
        Me.PanelReader.Size = New System.Drawing.Size(947, 548)
        Me.PanelReader.TabIndex = 1
        '
        '示忙框
        '
        Me.示忙框.BackColor = System.Drawing.Color.White
        Me.示忙框.Location = New System.Drawing.Point(383, 235)
        Me.示忙框.Name = "示忙框"
        Me.示忙框.Size = New System.Drawing.Size(120, 67)
        Me.示忙框.TabIndex = 2
        Me.示忙框.Visible = False
        '
        '竖滚动条
        '
        Me.竖滚动条.Dock = System.Windows.Forms.DockStyle.Right
        Me.竖滚动条.Location = New System.Drawing.Point(930, 0)
        Me.竖滚动条.Maximum = 20
        Me.竖滚动条.Name = "竖滚动条"
        Me.竖滚动条.Size = New System.Drawing.Size(17, 548)
        Me.竖滚动条.TabIndex = 1
        Me.竖滚动条.Visible = False
        '
        'Pic
        '
        Me.Pic.BackColor = System.Drawing.Color.White
        Me.Pic.Location = New System.Drawing.Point(67, 3)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(782, 486)
        Me.Pic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Pic.TabIndex = 0
        Me.Pic.TabStop = False
        '
        'PanelBottom
        '
        Me.PanelBottom.Controls.Add(Me.状态栏)
        Me.PanelBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelBottom.Location = New System.Drawing.Point(0, 574)
        Me.PanelBottom.Name = "PanelBottom"
        Me.PanelBottom.Size = New System.Drawing.Size(947, 24)
        Me.PanelBottom.TabIndex = 4
        '
        '状态栏
        '
        Me.状态栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel})
        Me.状态栏.Location = New System.Drawing.Point(0, 2)
        Me.状态栏.Name = "状态栏"
        Me.状态栏.Size = New System.Drawing.Size(947, 22)
        Me.状态栏.TabIndex = 4
        Me.状态栏.Text = "StatusStrip1"
        Me.状态栏.Visible = False
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        '阅读控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.PanelBottom)
        Me.Controls.Add(Me.PanelReader)
        Me.Controls.Add(Me.工具栏)
        Me.Name = "阅读控件"
        Me.Size = New System.Drawing.Size(947, 598)
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.PanelReader.ResumeLayout(False)
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBottom.ResumeLayout(False)
        Me.PanelBottom.PerformLayout()
        Me.状态栏.ResumeLayout(False)
        Me.状态栏.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton最前页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton上一页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton下一页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton最后页 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Text转至页码 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton确定转向 As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelReader As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton关闭 As System.Windows.Forms.ToolStripButton
    Public WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton放大 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton缩小 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Text显示比例 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton确定比例 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents 竖滚动条 As System.Windows.Forms.VScrollBar
    Friend WithEvents PanelBottom As System.Windows.Forms.Panel
    Public WithEvents StatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 状态栏 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label页总数 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton后退 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton前进 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents 示忙框 As 示忙框
    Friend WithEvents ToolStripButton全屏 As System.Windows.Forms.ToolStripButton

End Class
