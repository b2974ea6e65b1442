Imports AlriTia.midalix.浏览器.内核.网页编辑控件库

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form添加内容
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form添加内容))
        Me.工具栏 = New System.Windows.Forms.ToolStrip()
        Me.保存内容ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PanelDHTML = New System.Windows.Forms.Panel()
        Me.HtmlEditor = New AlriTia.midalix.浏览器.内核.网页编辑控件库.HtmlEditor()
        Me.工具栏.SuspendLayout()
        Me.PanelDHTML.SuspendLayout()
        Me.SuspendLayout()
        '
        '工具栏
        '
        Me.工具栏.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存内容ToolStripButton})
        resources.ApplyResources(Me.工具栏, "工具栏")
        Me.工具栏.Name = "工具栏"
        '
        '保存内容ToolStripButton
        '
        Me.保存内容ToolStripButton.Image = Global.AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.My.Resources.Resources.save_32
        resources.ApplyResources(Me.保存内容ToolStripButton, "保存内容ToolStripButton")
        Me.保存内容ToolStripButton.Name = "保存内容ToolStripButton"
        '
        'PanelDHTML
        '
        Me.PanelDHTML.Controls.Add(Me.HtmlEditor)
        resources.ApplyResources(Me.PanelDHTML, "PanelDHTML")
        Me.PanelDHTML.Name = "PanelDHTML"
        '
        'HtmlEditor
        '
        resources.ApplyResources(Me.HtmlEditor, "HtmlEditor")
        Me.HtmlEditor.Name = "HtmlEditor"
        '
        'Form添加内容
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PanelDHTML)
        Me.Controls.Add(Me.工具栏)
        Me.Name = "Form添加内容"
        Me.TopMost = True
        Me.工具栏.ResumeLayout(False)
        Me.工具栏.PerformLayout()
        Me.PanelDHTML.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents 工具栏 As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelDHTML As System.Windows.Forms.Panel
    Friend WithEvents 保存内容ToolStripButton As System.Windows.Forms.ToolStripButton
    Public WithEvents HtmlEditor As AlriTia.midalix.浏览器.内核.网页编辑控件库.HtmlEditor
End Class
