<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 图书馆控件
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(图书馆控件))
        Me.Tree目录 = New System.Windows.Forms.TreeView
        Me.PanelLeft = New System.Windows.Forms.Panel
        Me.PanelLeftBody = New System.Windows.Forms.Panel
        Me.PanelLeftTop = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Logo = New System.Windows.Forms.PictureBox
        Me.工具栏 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton更新目录 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton打开本地图书 = New System.Windows.Forms.ToolStripButton
        Me.PanelAll = New System.Windows.Forms.Panel
        Me.PanelContent = New System.Windows.Forms.Panel
        Me.List图书 = New System.Windows.Forms.ListView
        Me.ColumnHeader书名 = New System.Windows.Forms.ColumnHeader
        Me.示忙框 = New AlriTia.midalix.浏览器.应用程序.图书馆控件库.示忙框
        Me.ToolStripButton关闭 = New System.Windows.Forms.ToolStripButton
        Me.PanelLeft.SuspendLayout()
        Me.PanelLeftBody.SuspendLayout()
        Me.PanelLeftTop.SuspendLayout()
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.工具栏.SuspendLayout()
        Me.PanelAll.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tree目录
        '
        Me.Tree目录.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Tree目录.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree目录.Location = New System.Drawing.Point(0, 0)
        Me.Tree目录.Name = "Tree目录"
        Me.Tree目录.Size = New System.Drawing.Size(290, 494)
        Me.Tree目录.TabIndex = 0
        '
        'PanelLeft
        '
        Me.PanelLeft.Controls.Add(Me.PanelLeftBody)
        Me.PanelLeft.Controls.Add(Me.PanelLeftTop)
        Me.PanelLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelLeft.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeft.Name = "PanelLeft"
        Me.PanelLeft.Size = New System.Drawing.Size(290, 519)
        Me.PanelLeft.TabIndex = 1
        '
        'PanelLeftBody
        '
        Me.PanelLeftBody.Controls.Add(Me.Tree目录)
        Me.PanelLeftBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelLeftBody.Location = New System.Drawing.Point(0, 25)
        Me.PanelLeftBody.Name = "PanelLeftBody"
        Me.PanelLeftBody.Size = New System.Drawing.Size(290, 494)
        Me.PanelLeftBody.TabIndex = 3
        '
        'PanelLeftTop
        '
        Me.PanelLeftTop.Controls.Add(Me.Label1)
        Me.PanelLeftTop.Controls.Add(Me.Logo)
        Me.PanelLeftTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLeftTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelLeftTop.Name = "PanelLeftTop"
        Me.PanelLeftTop.Size = New System.Drawing.Size(290, 25)
        Me.PanelLeftTop.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gainsboro
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(290, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "目录"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Logo
        '
        Me.Logo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Logo.Location = New System.Drawing.Point(0, 0)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(290, 25)
        Me.Logo.TabIndex = 1
        Me.Logo.TabStop = False
        '
        '工具栏
        '
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton关闭, Me.ToolStripButton更新目录, Me.ToolStripButton打开本地图书})
        Me.工具栏.Location = New System.Drawing.Point(0, 0)
        Me.工具栏.Name = "工具栏"
        Me.工具栏.Size = New System.Drawing.Size(895, 25)
        Me.工具栏.TabIndex = 3
        Me.工具栏.Text = "工具栏"
        '
        'ToolStripButton更新目录
        '
        Me.ToolStripButton更新目录.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton更新目录.Image = CType(resources.GetObject("ToolStripButton更新目录.Image"), System.Drawing.Image)
        Me.ToolStripButton更新目录.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton更新目录.Name = "ToolStripButton更新目录"
        Me.ToolStripButton更新目录.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripButton更新目录.Text = "更新远程目录"
        '
        'ToolStripButton打开本地图书
        '
        Me.ToolStripButton打开本地图书.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton打开本地图书.Image = CType(resources.GetObject("ToolStripButton打开本地图书.Image"), System.Drawing.Image)
        Me.ToolStripButton打开本地图书.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton打开本地图书.Name = "ToolStripButton打开本地图书"
        Me.ToolStripButton打开本地图书.Size = New System.Drawing.Size(84, 22)
        Me.ToolStripButton打开本地图书.Text = "打开本地图书"
        Me.ToolStripButton打开本地图书.Visible = False
        '
        'PanelAll
        '
        Me.PanelAll.Controls.Add(Me.PanelContent)
        Me.PanelAll.Controls.Add(Me.PanelLeft)
        Me.PanelAll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelAll.Location = New System.Drawing.Point(0, 25)
        Me.PanelAll.Name = "PanelAll"
        Me.PanelAll.Size = New System.Drawing.Size(895, 519)
        Me.PanelAll.TabIndex = 4
        '
        'PanelContent
        '
        Me.PanelContent.Controls.Add(Me.List图书)
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.Location = New System.Drawing.Point(290, 0)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Size = New System.Drawing.Size(605, 519)
        Me.PanelContent.TabIndex = 3
        '
        'List图书
        '
        Me.List图书.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.List图书.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader书名})
        Me.List图书.Dock = System.Windows.Forms.DockStyle.Fill
        Me.List图书.FullRowSelect = True
        Me.List图书.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.List图书.HideSelection = False
        Me.List图书.Location = New System.Drawing.Point(0, 0)
        Me.List图书.MultiSelect = False
        Me.List图书.Name = "List图书"
        Me.List图书.Size = New System.Drawing.Size(605, 519)
        Me.List图书.TabIndex = 0
        Me.List图书.UseCompatibleStateImageBehavior = False
        Me.List图书.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader书名
        '
        Me.ColumnHeader书名.Text = "书名"
        Me.ColumnHeader书名.Width = 372
        '
        '示忙框
        '
        Me.示忙框.BackColor = System.Drawing.Color.Transparent
        Me.示忙框.Location = New System.Drawing.Point(335, 6)
        Me.示忙框.Name = "示忙框"
        Me.示忙框.Size = New System.Drawing.Size(120, 67)
        Me.示忙框.TabIndex = 5
        Me.示忙框.Visible = False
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
        '图书馆控件
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.示忙框)
        Me.Controls.Add(Me.PanelAll)
        Me.Controls.Add(Me.工具栏)
        Me.Name = "图书馆控件"
        Me.Size = New System.Drawing.Size(895, 544)
        Me.PanelLeft.ResumeLayout(False)
        Me.PanelLeftBody.ResumeLayout(False)
        Me.PanelLeftTop.ResumeLayout(False)
        CType(Me.Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.PanelAll.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tree目录 As System.Windows.Forms.TreeView
    Friend WithEvents PanelLeft As System.Windows.Forms.Panel
    Friend WithEvents PanelLeftBody As System.Windows.Forms.Panel
    Friend WithEvents PanelLeftTop As System.Windows.Forms.Panel
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PanelAll As System.Windows.Forms.Panel
    Friend WithEvents PanelContent As System.Windows.Forms.Panel
    Friend WithEvents List图书 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader书名 As System.Windows.Forms.ColumnHeader
    Public WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Public WithEvents ToolStripButton更新目录 As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripButton打开本地图书 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 示忙框 As AlriTia.midalix.浏览器.应用程序.图书馆控件库.示忙框
    Public WithEvents ToolStripButton关闭 As System.Windows.Forms.ToolStripButton

End Class
