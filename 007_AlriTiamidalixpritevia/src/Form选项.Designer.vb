<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form选项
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Tab选项 = New System.Windows.Forms.TabControl()
        Me.TabPage启动 = New System.Windows.Forms.TabPage()
        Me.txt搜索页 = New System.Windows.Forms.TextBox()
        Me.Check搜索页 = New System.Windows.Forms.CheckBox()
        Me.txt热页 = New System.Windows.Forms.TextBox()
        Me.Check热页 = New System.Windows.Forms.CheckBox()
        Me.Check主页 = New System.Windows.Forms.CheckBox()
        Me.TabPage阻止弹窗 = New System.Windows.Forms.TabPage()
        Me.CheckBoxEnabled = New System.Windows.Forms.CheckBox()
        Me.Button添加阻止网址 = New System.Windows.Forms.Button()
        Me.TextBox阻止网址 = New System.Windows.Forms.TextBox()
        Me.ListBox阻止弹窗 = New System.Windows.Forms.ListBox()
        Me.TabPage内容模版 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Combo模版 = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Tab选项.SuspendLayout()
        Me.TabPage启动.SuspendLayout()
        Me.TabPage阻止弹窗.SuspendLayout()
        Me.TabPage内容模版.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(213, 242)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'Tab选项
        '
        Me.Tab选项.Controls.Add(Me.TabPage启动)
        Me.Tab选项.Controls.Add(Me.TabPage阻止弹窗)
        Me.Tab选项.Controls.Add(Me.TabPage内容模版)
        Me.Tab选项.Dock = System.Windows.Forms.DockStyle.Top
        Me.Tab选项.Location = New System.Drawing.Point(0, 0)
        Me.Tab选项.Name = "Tab选项"
        Me.Tab选项.SelectedIndex = 0
        Me.Tab选项.Size = New System.Drawing.Size(371, 236)
        Me.Tab选项.TabIndex = 1
        '
        'TabPage启动
        '
        Me.TabPage启动.Controls.Add(Me.txt搜索页)
        Me.TabPage启动.Controls.Add(Me.Check搜索页)
        Me.TabPage启动.Controls.Add(Me.txt热页)
        Me.TabPage启动.Controls.Add(Me.Check热页)
        Me.TabPage启动.Controls.Add(Me.Check主页)
        Me.TabPage启动.Location = New System.Drawing.Point(4, 22)
        Me.TabPage启动.Name = "TabPage启动"
        Me.TabPage启动.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage启动.Size = New System.Drawing.Size(363, 210)
        Me.TabPage启动.TabIndex = 0
        Me.TabPage启动.Text = "启动运行"
        Me.TabPage启动.UseVisualStyleBackColor = True
        '
        'txt搜索页
        '
        Me.txt搜索页.Location = New System.Drawing.Point(36, 151)
        Me.txt搜索页.Name = "txt搜索页"
        Me.txt搜索页.Size = New System.Drawing.Size(316, 21)
        Me.txt搜索页.TabIndex = 4
        '
        'Check搜索页
        '
        Me.Check搜索页.AutoSize = True
        Me.Check搜索页.Location = New System.Drawing.Point(19, 129)
        Me.Check搜索页.Name = "Check搜索页"
        Me.Check搜索页.Size = New System.Drawing.Size(192, 16)
        Me.Check搜索页.TabIndex = 3
        Me.Check搜索页.Text = "启动浏览器时自动打开""搜索页"""
        Me.Check搜索页.UseVisualStyleBackColor = True
        '
        'txt热页
        '
        Me.txt热页.Location = New System.Drawing.Point(36, 93)
        Me.txt热页.Name = "txt热页"
        Me.txt热页.Size = New System.Drawing.Size(316, 21)
        Me.txt热页.TabIndex = 2
        '
        'Check热页
        '
        Me.Check热页.AutoSize = True
        Me.Check热页.Location = New System.Drawing.Point(19, 71)
        Me.Check热页.Name = "Check热页"
        Me.Check热页.Size = New System.Drawing.Size(180, 16)
        Me.Check热页.TabIndex = 1
        Me.Check热页.Text = "启动浏览器时自动打开""热页"""
        Me.Check热页.UseVisualStyleBackColor = True
        '
        'Check主页
        '
        Me.Check主页.AutoSize = True
        Me.Check主页.Location = New System.Drawing.Point(19, 36)
        Me.Check主页.Name = "Check主页"
        Me.Check主页.Size = New System.Drawing.Size(180, 16)
        Me.Check主页.TabIndex = 0
        Me.Check主页.Text = "启动浏览器时自动打开""主页"""
        Me.Check主页.UseVisualStyleBackColor = True
        '
        'TabPage阻止弹窗
        '
        Me.TabPage阻止弹窗.Controls.Add(Me.CheckBoxEnabled)
        Me.TabPage阻止弹窗.Controls.Add(Me.Button添加阻止网址)
        Me.TabPage阻止弹窗.Controls.Add(Me.TextBox阻止网址)
        Me.TabPage阻止弹窗.Controls.Add(Me.ListBox阻止弹窗)
        Me.TabPage阻止弹窗.Location = New System.Drawing.Point(4, 22)
        Me.TabPage阻止弹窗.Name = "TabPage阻止弹窗"
        Me.TabPage阻止弹窗.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage阻止弹窗.Size = New System.Drawing.Size(363, 210)
        Me.TabPage阻止弹窗.TabIndex = 1
        Me.TabPage阻止弹窗.Text = "阻止弹窗"
        Me.TabPage阻止弹窗.UseVisualStyleBackColor = True
        '
        'CheckBoxEnabled
        '
        Me.CheckBoxEnabled.AutoSize = True
        Me.CheckBoxEnabled.Location = New System.Drawing.Point(6, 6)
        Me.CheckBoxEnabled.Name = "CheckBoxEnabled"
        Me.CheckBoxEnabled.Size = New System.Drawing.Size(132, 16)
        Me.CheckBoxEnabled.TabIndex = 4
        Me.CheckBoxEnabled.Text = "要阻止的网址列表："
        Me.CheckBoxEnabled.UseVisualStyleBackColor = True
        '
        'Button添加阻止网址
        '
        Me.Button添加阻止网址.Location = New System.Drawing.Point(285, 176)
        Me.Button添加阻止网址.Name = "Button添加阻止网址"
        Me.Button添加阻止网址.Size = New System.Drawing.Size(72, 21)
        Me.Button添加阻止网址.TabIndex = 3
        Me.Button添加阻止网址.Text = "添加"
        Me.Button添加阻止网址.UseVisualStyleBackColor = True
        '
        'TextBox阻止网址
        '
        Me.TextBox阻止网址.Location = New System.Drawing.Point(6, 176)
        Me.TextBox阻止网址.Name = "TextBox阻止网址"
        Me.TextBox阻止网址.Size = New System.Drawing.Size(273, 21)
        Me.TextBox阻止网址.TabIndex = 2
        '
        'ListBox阻止弹窗
        '
        Me.ListBox阻止弹窗.FormattingEnabled = True
        Me.ListBox阻止弹窗.ItemHeight = 12
        Me.ListBox阻止弹窗.Location = New System.Drawing.Point(6, 22)
        Me.ListBox阻止弹窗.Name = "ListBox阻止弹窗"
        Me.ListBox阻止弹窗.Size = New System.Drawing.Size(351, 148)
        Me.ListBox阻止弹窗.TabIndex = 1
        '
        'TabPage内容模版
        '
        Me.TabPage内容模版.Controls.Add(Me.Label2)
        Me.TabPage内容模版.Controls.Add(Me.Label1)
        Me.TabPage内容模版.Controls.Add(Me.Combo模版)
        Me.TabPage内容模版.Location = New System.Drawing.Point(4, 22)
        Me.TabPage内容模版.Name = "TabPage内容模版"
        Me.TabPage内容模版.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage内容模版.Size = New System.Drawing.Size(363, 210)
        Me.TabPage内容模版.TabIndex = 2
        Me.TabPage内容模版.Text = "内容模版"
        Me.TabPage内容模版.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(221, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "此项设置会在下一次启动浏览器时生效。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "将pritevia的内容模版设置为："
        '
        'Combo模版
        '
        Me.Combo模版.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo模版.FormattingEnabled = True
        Me.Combo模版.Location = New System.Drawing.Point(234, 53)
        Me.Combo模版.Name = "Combo模版"
        Me.Combo模版.Size = New System.Drawing.Size(121, 20)
        Me.Combo模版.TabIndex = 0
        '
        'Form选项
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(371, 280)
        Me.Controls.Add(Me.Tab选项)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form选项"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "pritevia - 选项"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Tab选项.ResumeLayout(False)
        Me.TabPage启动.ResumeLayout(False)
        Me.TabPage启动.PerformLayout()
        Me.TabPage阻止弹窗.ResumeLayout(False)
        Me.TabPage阻止弹窗.PerformLayout()
        Me.TabPage内容模版.ResumeLayout(False)
        Me.TabPage内容模版.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Tab选项 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage启动 As System.Windows.Forms.TabPage
    Friend WithEvents Check热页 As System.Windows.Forms.CheckBox
    Friend WithEvents Check主页 As System.Windows.Forms.CheckBox
    Friend WithEvents txt热页 As System.Windows.Forms.TextBox
    Friend WithEvents txt搜索页 As System.Windows.Forms.TextBox
    Friend WithEvents Check搜索页 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage阻止弹窗 As System.Windows.Forms.TabPage
    Friend WithEvents Button添加阻止网址 As System.Windows.Forms.Button
    Friend WithEvents TextBox阻止网址 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox阻止弹窗 As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage内容模版 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo模版 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
