''' <summary>
''' 水晶界面类库的示例：窗体上一个界面页控件，其面板上有按钮、标签、图标按钮列表和表格；右键弹出菜单。
''' 面板比界面页高，滚轮可滚动。
''' </summary>
Public Class 示例窗体
    Inherits Form

    Private WithEvents 界面页 As New 界面页控件 With {.Dock = DockStyle.Fill, .BackColor = Color.White}
    Private 面板 As Panel逻辑控件
    Private WithEvents 按钮 As 按钮逻辑控件
    Private 标签 As 标签逻辑控件
    Private WithEvents 列表 As 列表逻辑控件
    Private 表格 As 表格布局逻辑控件
    Private 弹出菜单 As New 菜单
    Private 点击次数 As Integer

    Public Sub New()
        Text = "水晶界面示例"
        ClientSize = New Size(420, 300)
        Controls.Add(界面页)
    End Sub

    ''' <summary>
    ''' Each logical control is created through its container's factory method. The panel is 480
    ''' high while the client area is only 300, which is what gives the wheel something to scroll.
    ''' </summary>
    Private Sub 示例窗体_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        面板 = 界面页.创建Panel逻辑控件()
        按钮 = 面板.创建按钮逻辑控件()
        标签 = 面板.创建标签逻辑控件()
        列表 = 面板.创建列表逻辑控件()
        表格 = 面板.创建表格逻辑控件()
        设置(面板, 0, 0, 390, 480, Color.LightYellow, 255)
        设置(按钮, 10, 10, 100, 28, Color.Red, 60, "点我")
        设置(标签, 10, 50, 130, 28, Color.Purple, 40, "还没点")
        设置(列表, 10, 90, 160, 70, Color.Red, 180)
        设置(表格, 190, 10, 180, 200, Color.LightBlue, 255)
        表格.设置表格规格(3, 3, 30, 59)
        表格.设置行高(2, 60)
        弹出菜单.添加菜单项("在新窗口打开", AddressOf 菜单项_Click)
        弹出菜单.添加菜单项("目标另存为", AddressOf 菜单项_Click)
    End Sub

    ''' <summary>
    ''' All properties are set between 闭锁布局 and 开放布局(True). 文本 defaults to "" for controls without a
    ''' caption.
    ''' </summary>
    Private Shared Sub 设置(控件 As 逻辑控件, 左 As Integer, 上 As Integer, 宽 As Integer, 高 As Integer, 背景色 As Color, 不透明度 As Integer, Optional 文本 As String = "")
        控件.闭锁布局()
        控件.Left = 左 : 控件.Top = 上 : 控件.Width = 宽 : 控件.Height = 高
        控件.BackColor = 背景色 : 控件.ForeColor = Color.Blue : 控件.Font = New Font("宋体", 10)
        控件.不透明度 = 不透明度 : 控件.Text = 文本
        控件.开放布局(True)
    End Sub

    ''' <summary>
    ''' The icon buttons are added when the list raises its own Load, not in the form's Load.
    ''' </summary>
    Private Sub 列表_Load() Handles 列表.Load
        列表.添加图标按钮("电影院")
        列表.添加图标按钮("音乐大厅")
    End Sub

    ''' <summary>
    ''' The sender is typed as 逻辑控件 to match the event. For example, the third click sets the label
    ''' to "点了 3 次".
    ''' </summary>
    Private Sub 按钮_Click(sender As 逻辑控件, e As EventArgs) Handles 按钮.Click
        点击次数 += 1
        标签.Text = "点了 " & 点击次数 & " 次"
    End Sub

    ''' <summary>
    ''' Both menu items share this handler, and the label shows the text of whichever item was
    ''' clicked.
    ''' </summary>
    Private Sub 菜单项_Click(sender As 逻辑控件, e As EventArgs)
        标签.Text = sender.Text
    End Sub

    Private Sub 界面页_MouseClick(sender As Object, e As MouseEventArgs) Handles 界面页.MouseClick
        ' The position comes from MousePosition (screen coordinates), not from e.Location, which
        ' is relative to the page.
        If e.Button = MouseButtons.Right Then 弹出菜单.显示(MousePosition.X, MousePosition.Y)
    End Sub

    ''' <summary>
    ''' Entry point when this form is the startup object.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New 示例窗体)
    End Sub
End Class
