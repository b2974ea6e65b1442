<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form添加文件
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form添加文件))
        Me.PanelTop = New System.Windows.Forms.Panel()
        Me.PanelLeftFill = New System.Windows.Forms.Panel()
        Me.Tree = New System.Windows.Forms.TreeView()
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.PanelLeftTop = New System.Windows.Forms.Panel()
        Me.Button新建分类 = New System.Windows.Forms.Button()
        Me.LabelLeft = New System.Windows.Forms.Label()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button浏览 = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button保存 = New System.Windows.Forms.Button()
        Me.PanelTop.SuspendLayout()
        Me.PanelLeftFill.SuspendLayout()
        Me.PanelLeftTop.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelTop
        '
        Me.PanelTop.Controls.Add(Me.PanelLeftFill)
        Me.PanelTop.Controls.Add(Me.PanelLeftTop)
        resources.ApplyResources(Me.PanelTop, "PanelTop")
        Me.PanelTop.Name = "PanelTop"
        '
        'PanelLeftFill
        '
        Me.PanelLeftFill.Controls.Add(Me.Tree)
        resources.ApplyResources(Me.PanelLeftFill, "PanelLeftFill")
        Me.PanelLeftFill.Name = "PanelLeftFill"
        '
        'Tree
        '
        resources.ApplyResources(Me.Tree, "Tree")
        Me.Tree.HideSelection = False
        Me.Tree.ImageList = Me.ImageList
        Me.Tree.Name = "Tree"
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList.Images.SetKeyName(0, "00032.ico")
        Me.ImageList.Images.SetKeyName(1, "00023.ico")
        '
        'PanelLeftTop
        '
        Me.PanelLeftTop.BackColor = System.Drawing.SystemColors.Control
        Me.PanelLeftTop.Controls.Add(Me.Button新建分类)
        Me.PanelLeftTop.Controls.Add(Me.LabelLeft)
        resources.ApplyResources(Me.PanelLeftTop, "PanelLeftTop")
        Me.PanelLeftTop.Name = "PanelLeftTop"
        '
        'Button新建分类
        '
        resources.ApplyResources(Me.Button新建分类, "Button新建分类")
        Me.Button新建分类.Name = "Button新建分类"
        Me.Button新建分类.UseVisualStyleBackColor = True
        '
        'LabelLeft
        '
        Me.LabelLeft.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.LabelLeft, "LabelLeft")
        Me.LabelLeft.ForeColor = System.Drawing.Color.Blue
        Me.LabelLeft.Name = "LabelLeft"
        '
        'OpenFile
        '
        resources.ApplyResources(Me.OpenFile, "OpenFile")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.Button浏览)
        Me.Panel1.Controls.Add(Me.txtFile)
        Me.Panel1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button浏览
        '
        resources.ApplyResources(Me.Button浏览, "Button浏览")
        Me.Button浏览.Name = "Button浏览"
        Me.Button浏览.UseVisualStyleBackColor = True
        '
        'txtFile
        '
        resources.ApplyResources(Me.txtFile, "txtFile")
        Me.txtFile.Name = "txtFile"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.Controls.Add(Me.Button保存)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Button保存
        '
        resources.ApplyResources(Me.Button保存, "Button保存")
        Me.Button保存.Name = "Button保存"
        Me.Button保存.UseVisualStyleBackColor = True
        '
        'Form添加文件
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PanelTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form添加文件"
        Me.TopMost = True
        Me.PanelTop.ResumeLayout(False)
        Me.PanelLeftFill.ResumeLayout(False)
        Me.PanelLeftTop.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelTop As System.Windows.Forms.Panel
    Friend WithEvents PanelLeftFill As System.Windows.Forms.Panel
    Friend WithEvents Tree As System.Windows.Forms.TreeView
    Friend WithEvents PanelLeftTop As System.Windows.Forms.Panel
    Friend WithEvents LabelLeft As System.Windows.Forms.Label
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button浏览 As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Button保存 As System.Windows.Forms.Button
    Friend WithEvents Button新建分类 As System.Windows.Forms.Button

End Class
