<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form收藏夹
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form收藏夹))
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.ButtonAdd = New System.Windows.Forms.Button()
        Me.Label收藏位置 = New System.Windows.Forms.Label()
        Me.Panel描述 = New System.Windows.Forms.Panel()
        Me.PanelTxt描述 = New System.Windows.Forms.Panel()
        Me.txt描述 = New System.Windows.Forms.TextBox()
        Me.Label描述 = New System.Windows.Forms.Label()
        Me.Panel网址 = New System.Windows.Forms.Panel()
        Me.PanelTxt网址 = New System.Windows.Forms.Panel()
        Me.txt网址 = New System.Windows.Forms.TextBox()
        Me.Label网址 = New System.Windows.Forms.Label()
        Me.PanelBody = New System.Windows.Forms.Panel()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.ContextMenuList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.删除DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.剪切XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.粘贴VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.新建类别NToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelTop.SuspendLayout()
        Me.Panel描述.SuspendLayout()
        Me.PanelTxt描述.SuspendLayout()
        Me.Panel网址.SuspendLayout()
        Me.PanelTxt网址.SuspendLayout()
        Me.PanelBody.SuspendLayout()
        Me.ContextMenuList.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "Go.png")
        Me.ImageList.Images.SetKeyName(1, "IE.png")
        Me.ImageList.Images.SetKeyName(2, "heart_16.png")
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.ButtonAdd)
        Me.PanelTop.Controls.Add(Me.Label收藏位置)
        Me.PanelTop.Controls.Add(Me.Panel描述)
        Me.PanelTop.Controls.Add(Me.Panel网址)
        Me.PanelTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelTop.Name = "PanelTop"
        Me.PanelTop.Size = New System.Drawing.Size(301, 69)
        Me.PanelTop.TabIndex = 2
        Me.PanelTop.Visible = False
        '
        'ButtonAdd
        '
        Me.ButtonAdd.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonAdd.Location = New System.Drawing.Point(244, 46)
        Me.ButtonAdd.Name = "ButtonAdd"
        Me.ButtonAdd.Size = New System.Drawing.Size(57, 23)
        Me.ButtonAdd.TabIndex = 5
        Me.ButtonAdd.Text = "确定"
        Me.ButtonAdd.UseVisualStyleBackColor = True
        '
        'Label收藏位置
        '
        Me.Label收藏位置.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label收藏位置.Location = New System.Drawing.Point(0, 46)
        Me.Label收藏位置.Name = "Label收藏位置"
        Me.Label收藏位置.Size = New System.Drawing.Size(301, 23)
        Me.Label收藏位置.TabIndex = 4
        Me.Label收藏位置.Text = "选择要收藏的位置："
        Me.Label收藏位置.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel描述
        '
        Me.Panel描述.Controls.Add(Me.PanelTxt描述)
        Me.Panel描述.Controls.Add(Me.Label描述)
        Me.Panel描述.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel描述.Location = New System.Drawing.Point(0, 23)
        Me.Panel描述.Name = "Panel描述"
        Me.Panel描述.Size = New System.Drawing.Size(301, 23)
        Me.Panel描述.TabIndex = 3
        '
        'PanelTxt描述
        '
        Me.PanelTxt描述.Controls.Add(Me.txt描述)
        Me.PanelTxt描述.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTxt描述.Location = New System.Drawing.Point(41, 0)
        Me.PanelTxt描述.Name = "PanelTxt描述"
        Me.PanelTxt描述.Size = New System.Drawing.Size(260, 23)
        Me.PanelTxt描述.TabIndex = 4
        '
        'txt描述
        '
        Me.txt描述.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt描述.Location = New System.Drawing.Point(0, 0)
        Me.txt描述.Name = "txt描述"
        Me.txt描述.Size = New System.Drawing.Size(260, 21)
        Me.txt描述.TabIndex = 3
        Me.txt描述.Text = "（在此输入要收藏的网址的描述）"
        '
        'Label描述
        '
        Me.Label描述.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label描述.Location = New System.Drawing.Point(0, 0)
        Me.Label描述.Name = "Label描述"
        Me.Label描述.Size = New System.Drawing.Size(41, 23)
        Me.Label描述.TabIndex = 3
        Me.Label描述.Text = "描述："
        Me.Label描述.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel网址
        '
        Me.Panel网址.Controls.Add(Me.PanelTxt网址)
        Me.Panel网址.Controls.Add(Me.Label网址)
        Me.Panel网址.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel网址.Location = New System.Drawing.Point(0, 0)
        Me.Panel网址.Name = "Panel网址"
        Me.Panel网址.Size = New System.Drawing.Size(301, 23)
        Me.Panel网址.TabIndex = 2
        '
        'PanelTxt网址
        '
        Me.PanelTxt网址.Controls.Add(Me.txt网址)
        Me.PanelTxt网址.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelTxt网址.Location = New System.Drawing.Point(41, 0)
        Me.PanelTxt网址.Name = "PanelTxt网址"
        Me.PanelTxt网址.Size = New System.Drawing.Size(260, 23)
        Me.PanelTxt网址.TabIndex = 4
        '
        'txt网址
        '
        Me.txt网址.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt网址.Location = New System.Drawing.Point(0, 0)
        Me.txt网址.Name = "txt网址"
        Me.txt网址.Size = New System.Drawing.Size(260, 21)
        Me.txt网址.TabIndex = 3
        Me.txt网址.Text = "（在此输入要收藏的网址）"
        '
        'Label网址
        '
        Me.Label网址.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label网址.Location = New System.Drawing.Point(0, 0)
        Me.Label网址.Name = "Label网址"
        Me.Label网址.Size = New System.Drawing.Size(41, 23)
        Me.Label网址.TabIndex = 3
        Me.Label网址.Text = "网址："
        Me.Label网址.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelBody
        '
        Me.PanelBody.Controls.Add(Me.Tree)
        Me.PanelBody.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBody.Location = New System.Drawing.Point(0, 69)
        Me.PanelBody.Name = "PanelBody"
        Me.PanelBody.Size = New System.Drawing.Size(301, 417)
        Me.PanelBody.TabIndex = 3
        '
        'Tree
        '
        Me.Tree.ContextMenuStrip = Me.ContextMenuList
        Me.Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree.ImageIndex = 2
        Me.Tree.ImageList = Me.ImageList
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Margin = New System.Windows.Forms.Padding(0)
        Me.Tree.Name = "Tree"
        Me.Tree.SelectedImageIndex = 2
        Me.Tree.Size = New System.Drawing.Size(301, 417)
        Me.Tree.TabIndex = 1
        '
        'ContextMenuList
        '
        Me.ContextMenuList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.删除DToolStripMenuItem, Me.ToolStripMenuItem1, Me.剪切XToolStripMenuItem, Me.粘贴VToolStripMenuItem, Me.ToolStripMenuItem2, Me.新建类别NToolStripMenuItem})
        Me.ContextMenuList.Name = "ContextMenuList"
        Me.ContextMenuList.Size = New System.Drawing.Size(138, 104)
        '
        '删除DToolStripMenuItem
        '
        Me.删除DToolStripMenuItem.Name = "删除DToolStripMenuItem"
        Me.删除DToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.删除DToolStripMenuItem.Text = "删除(&D)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(134, 6)
        '
        '剪切XToolStripMenuItem
        '
        Me.剪切XToolStripMenuItem.Name = "剪切XToolStripMenuItem"
        Me.剪切XToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.剪切XToolStripMenuItem.Text = "剪切(&X)"
        '
        '粘贴VToolStripMenuItem
        '
        Me.粘贴VToolStripMenuItem.Enabled = False
        Me.粘贴VToolStripMenuItem.Name = "粘贴VToolStripMenuItem"
        Me.粘贴VToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.粘贴VToolStripMenuItem.Text = "粘贴(&V)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(134, 6)
        '
        '新建类别NToolStripMenuItem
        '
        Me.新建类别NToolStripMenuItem.Name = "新建类别NToolStripMenuItem"
        Me.新建类别NToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.新建类别NToolStripMenuItem.Text = "新建类别(&N)"
        '
        'Form收藏夹
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(301, 486)
        Me.Controls.Add(Me.PanelBody)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form收藏夹"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "收藏夹"
        Me.TopMost = True
        Me.PanelTop.ResumeLayout(False)
        Me.Panel描述.ResumeLayout(False)
        Me.PanelTxt描述.ResumeLayout(False)
        Me.PanelTxt描述.PerformLayout()
        Me.Panel网址.ResumeLayout(False)
        Me.PanelTxt网址.ResumeLayout(False)
        Me.PanelTxt网址.PerformLayout()
        Me.PanelBody.ResumeLayout(False)
        Me.ContextMenuList.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents PanelBody As System.Windows.Forms.Panel
    Friend WithEvents Panel网址 As System.Windows.Forms.Panel
    Friend WithEvents PanelTxt网址 As System.Windows.Forms.Panel
    Friend WithEvents Label网址 As System.Windows.Forms.Label
    Friend WithEvents Panel描述 As System.Windows.Forms.Panel
    Friend WithEvents PanelTxt描述 As System.Windows.Forms.Panel
    Friend WithEvents Label描述 As System.Windows.Forms.Label
    Friend WithEvents Label收藏位置 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 删除DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 剪切XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 粘贴VToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 新建类别NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents Tree As System.Windows.Forms.TreeView
    Public WithEvents txt网址 As System.Windows.Forms.TextBox
    Public WithEvents txt描述 As System.Windows.Forms.TextBox
    Public WithEvents ButtonAdd As System.Windows.Forms.Button
    Public WithEvents PanelTop As System.Windows.Forms.Panel
End Class
