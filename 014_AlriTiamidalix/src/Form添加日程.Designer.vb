<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form添加日程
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
        Me.日期和时间 = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Text再次提醒时间间隔 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Text文字内容 = New System.Windows.Forms.TextBox
        Me.Text附加链接 = New System.Windows.Forms.TextBox
        Me.cmdOK = New System.Windows.Forms.Button
        Me.CheckBox附加链接 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.ComboBox类型 = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        '日期和时间
        '
        Me.日期和时间.CustomFormat = "yyyy-MM-dd HH:mm"
        Me.日期和时间.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.日期和时间.Location = New System.Drawing.Point(95, 12)
        Me.日期和时间.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.日期和时间.MinDate = New Date(2009, 1, 1, 0, 0, 0, 0)
        Me.日期和时间.Name = "日期和时间"
        Me.日期和时间.Size = New System.Drawing.Size(129, 21)
        Me.日期和时间.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "日期和时间："
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(248, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "再次提醒时间间隔："
        '
        'Text再次提醒时间间隔
        '
        Me.Text再次提醒时间间隔.Location = New System.Drawing.Point(367, 12)
        Me.Text再次提醒时间间隔.Name = "Text再次提醒时间间隔"
        Me.Text再次提醒时间间隔.Size = New System.Drawing.Size(43, 21)
        Me.Text再次提醒时间间隔.TabIndex = 3
        Me.Text再次提醒时间间隔.Text = "30"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(416, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "分钟"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 12)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "日程内容："
        '
        'Text文字内容
        '
        Me.Text文字内容.Location = New System.Drawing.Point(14, 61)
        Me.Text文字内容.Multiline = True
        Me.Text文字内容.Name = "Text文字内容"
        Me.Text文字内容.Size = New System.Drawing.Size(431, 78)
        Me.Text文字内容.TabIndex = 6
        '
        'Text附加链接
        '
        Me.Text附加链接.Enabled = False
        Me.Text附加链接.Location = New System.Drawing.Point(14, 163)
        Me.Text附加链接.Name = "Text附加链接"
        Me.Text附加链接.Size = New System.Drawing.Size(431, 21)
        Me.Text附加链接.TabIndex = 8
        Me.Text附加链接.Text = "http://"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(188, 190)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 23)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "确定"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'CheckBox附加链接
        '
        Me.CheckBox附加链接.AutoSize = True
        Me.CheckBox附加链接.Location = New System.Drawing.Point(14, 145)
        Me.CheckBox附加链接.Name = "CheckBox附加链接"
        Me.CheckBox附加链接.Size = New System.Drawing.Size(84, 16)
        Me.CheckBox附加链接.TabIndex = 10
        Me.CheckBox附加链接.Text = "附加链接："
        Me.CheckBox附加链接.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(320, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "类型："
        '
        'ComboBox类型
        '
        Me.ComboBox类型.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox类型.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.ComboBox类型.FormattingEnabled = True
        Me.ComboBox类型.Items.AddRange(New Object() {"个人", "系统"})
        Me.ComboBox类型.Location = New System.Drawing.Point(367, 39)
        Me.ComboBox类型.Name = "ComboBox类型"
        Me.ComboBox类型.Size = New System.Drawing.Size(78, 20)
        Me.ComboBox类型.TabIndex = 12
        '
        'Form添加日程
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(459, 220)
        Me.Controls.Add(Me.ComboBox类型)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CheckBox附加链接)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.Text附加链接)
        Me.Controls.Add(Me.Text文字内容)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Text再次提醒时间间隔)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.日期和时间)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Form添加日程"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "编辑日程"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents 日期和时间 As System.Windows.Forms.DateTimePicker
    Public WithEvents Text再次提醒时间间隔 As System.Windows.Forms.TextBox
    Public WithEvents Text文字内容 As System.Windows.Forms.TextBox
    Public WithEvents Text附加链接 As System.Windows.Forms.TextBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents CheckBox附加链接 As System.Windows.Forms.CheckBox
    Public WithEvents ComboBox类型 As System.Windows.Forms.ComboBox
End Class
