<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form安装管理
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
        Me.Label说明 = New System.Windows.Forms.Label
        Me.DataGridView = New System.Windows.Forms.DataGridView
        Me.Button确定 = New System.Windows.Forms.Button
        Me.Button取消 = New System.Windows.Forms.Button
        Me.Column名称 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column路径 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ColumnUrl = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column开始菜单 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label说明
        '
        Me.Label说明.AutoSize = True
        Me.Label说明.Location = New System.Drawing.Point(12, 12)
        Me.Label说明.Name = "Label说明"
        Me.Label说明.Size = New System.Drawing.Size(60, 12)
        Me.Label说明.TabIndex = 0
        Me.Label说明.Text = "已安装的应用程序（重新启动浏览器后生效）："
        '
        'DataGridView
        '
        Me.DataGridView.AllowUserToResizeRows = False
        Me.DataGridView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView.RowHeadersWidth = 24
        Me.DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column名称, Me.Column路径, Me.ColumnUrl, Me.Column开始菜单})
        Me.DataGridView.Location = New System.Drawing.Point(12, 30)
        Me.DataGridView.Name = "DataGridView"
        Me.DataGridView.Size = New System.Drawing.Size(560, 250)
        Me.DataGridView.TabIndex = 1
        '
        'Button确定
        '
        Me.Button确定.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button确定.Location = New System.Drawing.Point(416, 289)
        Me.Button确定.Name = "Button确定"
        Me.Button确定.Size = New System.Drawing.Size(75, 23)
        Me.Button确定.TabIndex = 2
        Me.Button确定.Text = "确定"
        '
        'Button取消
        '
        Me.Button取消.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button取消.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button取消.Location = New System.Drawing.Point(497, 289)
        Me.Button取消.Name = "Button取消"
        Me.Button取消.Size = New System.Drawing.Size(75, 23)
        Me.Button取消.TabIndex = 3
        Me.Button取消.Text = "取消"
        '
        'Column名称
        '
        Me.Column名称.HeaderText = "名称"
        Me.Column名称.Name = "Name"
        '
        'Column路径
        '
        Me.Column路径.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Column路径.HeaderText = "程序文件（相对于程序文件夹）"
        Me.Column路径.Name = "Path"
        '
        'ColumnUrl
        '
        Me.ColumnUrl.HeaderText = "地址"
        Me.ColumnUrl.Name = "Url"
        '
        'Column开始菜单
        '
        Me.Column开始菜单.FalseValue = "False"
        Me.Column开始菜单.TrueValue = "True"
        Me.Column开始菜单.HeaderText = "在开始菜单中显示"
        Me.Column开始菜单.Name = "ShowInStartMenu"
        '
        'Form安装管理
        '
        Me.CancelButton = Me.Button取消
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 322)
        Me.Controls.Add(Me.Button取消)
        Me.Controls.Add(Me.Button确定)
        Me.Controls.Add(Me.DataGridView)
        Me.Controls.Add(Me.Label说明)
        Me.Name = "Form安装管理"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "安装管理"
        CType(Me.DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label说明 As System.Windows.Forms.Label
    Friend WithEvents DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents Button确定 As System.Windows.Forms.Button
    Friend WithEvents Button取消 As System.Windows.Forms.Button
    Friend WithEvents Column名称 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column路径 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnUrl As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column开始菜单 As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
