<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 评论板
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
        Me.PanelBack = New System.Windows.Forms.SplitContainer
        Me.LinkLabel用户名 = New System.Windows.Forms.LinkLabel
        Me.PanelContent = New System.Windows.Forms.SplitContainer
        Me.TextBox评论 = New System.Windows.Forms.RichTextBox
        Me.PanelContentTop = New System.Windows.Forms.Panel
        Me.Label评论时间 = New System.Windows.Forms.Label
        Me.PanelBack.Panel1.SuspendLayout()
        Me.PanelBack.Panel2.SuspendLayout()
        Me.PanelBack.SuspendLayout()
        Me.PanelContent.Panel1.SuspendLayout()
        Me.PanelContent.SuspendLayout()
        Me.PanelContentTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelBack
        '
        Me.PanelBack.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBack.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.PanelBack.IsSplitterFixed = True
        Me.PanelBack.Location = New System.Drawing.Point(0, 0)
        Me.PanelBack.Name = "PanelBack"
        '
        'PanelBack.Panel1
        '
        Me.PanelBack.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.PanelBack.Panel1.Controls.Add(Me.LinkLabel用户名)
        '
        'PanelBack.Panel2
        '
        Me.PanelBack.Panel2.Controls.Add(Me.PanelContent)
        Me.PanelBack.Panel2.Controls.Add(Me.PanelContentTop)
        Me.PanelBack.Size = New System.Drawing.Size(779, 257)
        Me.PanelBack.SplitterDistance = 173
        Me.PanelBack.TabIndex = 0
        '
        'LinkLabel用户名
        '
        Me.LinkLabel用户名.AutoSize = True
        Me.LinkLabel用户名.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.LinkLabel用户名.Location = New System.Drawing.Point(12, 11)
        Me.LinkLabel用户名.Name = "LinkLabel用户名"
        Me.LinkLabel用户名.Size = New System.Drawing.Size(29, 12)
        Me.LinkLabel用户名.TabIndex = 0
        Me.LinkLabel用户名.Text = "匿名"
        '
        'PanelContent
        '
        Me.PanelContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelContent.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.PanelContent.IsSplitterFixed = True
        Me.PanelContent.Location = New System.Drawing.Point(0, 36)
        Me.PanelContent.Name = "PanelContent"
        Me.PanelContent.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'PanelContent.Panel1
        '
        Me.PanelContent.Panel1.Controls.Add(Me.TextBox评论)
        Me.PanelContent.Panel2Collapsed = True
        Me.PanelContent.Size = New System.Drawing.Size(600, 219)
        Me.PanelContent.SplitterDistance = 194
        Me.PanelContent.TabIndex = 1
        '
        'TextBox评论
        '
        Me.TextBox评论.BackColor = System.Drawing.Color.BlanchedAlmond
        Me.TextBox评论.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox评论.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox评论.Font = New System.Drawing.Font("SimSun", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TextBox评论.HideSelection = False
        Me.TextBox评论.Location = New System.Drawing.Point(0, 0)
        Me.TextBox评论.Name = "TextBox评论"
        Me.TextBox评论.ReadOnly = True
        Me.TextBox评论.Size = New System.Drawing.Size(600, 219)
        Me.TextBox评论.TabIndex = 0
        Me.TextBox评论.Text = ""
        '
        'PanelContentTop
        '
        Me.PanelContentTop.BackColor = System.Drawing.Color.Transparent
        Me.PanelContentTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelContentTop.Controls.Add(Me.Label评论时间)
        Me.PanelContentTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelContentTop.Location = New System.Drawing.Point(0, 0)
        Me.PanelContentTop.Name = "PanelContentTop"
        Me.PanelContentTop.Size = New System.Drawing.Size(600, 36)
        Me.PanelContentTop.TabIndex = 0
        '
        'Label评论时间
        '
        Me.Label评论时间.AutoSize = True
        Me.Label评论时间.Location = New System.Drawing.Point(2, 10)
        Me.Label评论时间.Name = "Label评论时间"
        Me.Label评论时间.Size = New System.Drawing.Size(89, 12)
        Me.Label评论时间.TabIndex = 0
        Me.Label评论时间.Text = "发表时间：隐藏"
        '
        '评论板
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.PanelBack)
        Me.Name = "评论板"
        Me.Size = New System.Drawing.Size(779, 257)
        Me.PanelBack.Panel1.ResumeLayout(False)
        Me.PanelBack.Panel1.PerformLayout()
        Me.PanelBack.Panel2.ResumeLayout(False)
        Me.PanelBack.ResumeLayout(False)
        Me.PanelContent.Panel1.ResumeLayout(False)
        Me.PanelContent.ResumeLayout(False)
        Me.PanelContentTop.ResumeLayout(False)
        Me.PanelContentTop.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelBack As System.Windows.Forms.SplitContainer
    Friend WithEvents PanelContentTop As System.Windows.Forms.Panel
    Friend WithEvents PanelContent As System.Windows.Forms.SplitContainer
    Public WithEvents LinkLabel用户名 As System.Windows.Forms.LinkLabel
    Public WithEvents TextBox评论 As System.Windows.Forms.RichTextBox
    Public WithEvents Label评论时间 As System.Windows.Forms.Label

End Class
