Imports Xunit
Imports AlriTia.midalix.水晶界面类库
Imports AlriTia.midalix.水晶界面类库.水晶控件
Imports AlriTia.midalix.水晶界面类库.公共
Imports WinApi.Windows函数

''' <summary>
''' 窗体上一个 300×200 的界面页控件，其上一个面板；鼠标以窗口消息送到界面页，如同程序运行时。
''' </summary>
Public Class 水晶界面测试
    Implements IDisposable

    ''' <summary>
    ''' The fixed 300×200 client area is what the pixel coordinates and scroll arithmetic in the
    ''' tests below are computed against.
    ''' </summary>
    Private ReadOnly 窗体 As New Form With {.ClientSize = New Size(300, 200)}
    Private ReadOnly 界面页 As New 界面页控件 With {.Dock = DockStyle.Fill}
    Private ReadOnly 面板 As Panel逻辑控件

    ''' <summary>
    ''' The form is shown before the panel is created, so the page has a window handle that
    ''' SendMessage can target. Every test starts from a 280×150 panel at the origin.
    ''' </summary>
    Public Sub New()
        窗体.Controls.Add(界面页)
        窗体.Show()
        面板 = 界面页.创建Panel逻辑控件()
        设置(面板, 0, 0, 280, 150)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        窗体.Dispose()
    End Sub

    ''' <summary>
    ''' All four bounds are set between 闭锁布局 and 开放布局(False), so they take effect together. Every
    ''' placement in these tests goes through here.
    ''' </summary>
    Private Shared Sub 设置(控件 As 逻辑控件, 左 As Integer, 上 As Integer, 宽 As Integer, 高 As Integer)
        控件.闭锁布局()
        控件.Left = 左 : 控件.Top = 上 : 控件.Width = 宽 : 控件.Height = 高
        控件.开放布局(False)
    End Sub

    ''' <summary>
    ''' 单击 and the scrollbar tests call this first, so the page has painted its current layout
    ''' before any mouse message arrives.
    ''' </summary>
    Private Sub 绘制()
        界面页.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub 鼠标(消息 As Integer, x As Integer, y As Integer, Optional wParam As Integer = 0)
        ' The lParam puts y in the high word and x in the low word, as Windows mouse messages
        ' expect. For example, x 50 and y 30 give (30<<16) Or 50 = 1966130.
        SendMessage(CInt(界面页.Handle), 消息, wParam, (y << 16) Or x)
    End Sub

    Private Sub 单击(x As Integer, y As Integer)
        绘制()
        鼠标(&H201, x, y, 1)
        鼠标(&H202, x, y)
    End Sub

    ''' <summary>
    ''' The closure is returned instead of the count, so the caller can read the number of Click
    ''' events after the clicks have happened.
    ''' </summary>
    Private Function 计数Click(控件 As 逻辑控件) As Func(Of Integer)
        Dim 次数 As Integer
        AddHandler 控件.Click, Sub() 次数 += 1
        Return Function() 次数
    End Function

    <Fact>
    Public Sub 单击逻辑控件引发其Click()
        Dim 按钮 = 面板.创建按钮逻辑控件()
        设置(按钮, 10, 20, 100, 25)
        Dim 次数 = 计数Click(按钮)
        单击(50, 30)
        单击(150, 30)
        ' The button covers x 10 to 110 and y 20 to 45, so (50,30) hits it and (150,30) misses.
        Assert.Equal(1, 次数())
    End Sub

    <Fact>
    Public Sub 列表按样式排列图标按钮()
        Dim 列表 = 面板.创建列表逻辑控件()
        Dim 菜单按钮 = {列表.添加图标按钮("甲"), 列表.添加图标按钮("乙")}
        ' A list stacks its icon buttons 22 pixels apart at a width of 150. A toolbar lays them
        ' side by side, 56 pixels apart starting at 2.
        Assert.Equal({0, 22}, 菜单按钮.Select(Function(按钮) 按钮.Top))
        Assert.Equal({150, 150}, 菜单按钮.Select(Function(按钮) 按钮.Width))
        Dim 工具栏 = 面板.创建工具栏逻辑控件()
        Dim 工具按钮 = {工具栏.添加图标按钮("丙"), 工具栏.添加图标按钮("丁")}
        Assert.Equal({2, 58}, 工具按钮.Select(Function(按钮) 按钮.Left))
        Assert.Equal(图标按钮逻辑控件.图标按钮样式.工具栏按钮, 工具按钮(1).样式)
        Assert.Same(工具栏, 工具按钮(1).父控件)
    End Sub

    <Fact>
    Public Sub 表格设置行列_单元格可点中()
        Dim 表格 = 面板.创建表格逻辑控件()
        设置(表格, 0, 0, 260, 150)
        表格.设置表格规格(3, 5, 30, 49)
        表格.设置表格规格(3, 5, 30, 49)
        表格.设置行高(2, 60)
        表格.设置列宽(2, 100)
        Assert.NotNull(表格(2, 4))
        Assert.Null(表格(3, 0))
        ' 设置列宽(2, 100) widens column index 1, so the row and column numbers given to these setters
        ' count from 1. Column 0 sits at 1 and is 49 wide; column 1 starts at 51 and is 100 wide;
        ' column 2 then starts at 51+100+1 = 152.
        Assert.Equal({1, 51, 152, 202}, Enumerable.Range(0, 4).Select(Function(列) 表格(1, 列).Left))
        Assert.Equal(60, 表格(1, 3).Height)
        ' 第 3 行在 1+30+1+60+1 = 93 处，第 3 列在 152 处
        Dim 次数 = 计数Click(表格(2, 2))
        单击(160, 100)
        ' Column 2 spans x 152 to 201 and row 2 starts at y 93, so the point (160,100) falls
        ' inside cell (2,2).
        Assert.Equal(1, 次数())
        ' 再设规格时，已有的行连同其单元格一起改高
        表格.设置表格规格(3, 5, 40, 49)
        Assert.Equal(40, 表格(0, 0).Height)
    End Sub

    <Fact>
    Public Sub 内容溢出时滚轮滚动_点击随之偏移()
        设置(面板, 0, 0, 280, 400)
        Dim 按钮 = 面板.创建按钮逻辑控件()
        设置(按钮, 10, 100, 100, 25)
        Dim 次数 = 计数Click(按钮)
        绘制()
        Assert.True(界面页.竖滚动条.Visible)
        For 次 = 1 To 3
            鼠标(&H20A, 50, 50, -120 << 16)
        Next
        ' 内容 400 高、界面页 200 高：MaxValue 40，每格滚 2，共 6 → 内容上移 200×6/40 = 30
        Assert.Equal(6, 界面页.竖滚动条.Value)
        单击(50, 105)
        ' The content has moved up 30, so the button now occupies y 70 to 95. A click at 105
        ' misses it and a click at 80 hits it.
        Assert.Equal(0, 次数())
        单击(50, 80)
        Assert.Equal(1, 次数())
        ' 内容缩回界面页之内：滚动条隐去，内容回到原位
        设置(面板, 0, 0, 280, 150)
        单击(50, 102)
        ' With the content back in place, the button spans y 100 to 125 again, so a click at 102
        ' reaches it.
        Assert.Equal(2, 次数())
    End Sub

    <Fact>
    Public Sub 竖滚动条箭头步进_拖动条域()
        设置(面板, 0, 0, 280, 400)
        绘制()
        Dim 条 = 界面页.竖滚动条
        单击(291, 195)
        ' x 291 lies on the scrollbar at the page's right edge, and y 195 is on its lower arrow,
        ' which steps the value by 1.
        Assert.Equal(1, 条.Value)
        ' 滑道 200-2×18-2 = 162，条长 18，每单位 (162-18)/40 = 3.6 像素；条域此时在 19+3 = 22 处
        绘制()
        鼠标(&H201, 291, 30, 1)
        鼠标(&H200, 291, 66, 1)
        鼠标(&H202, 291, 66)
        ' The thumb at 22 to 40 is grabbed at y 30 and dragged 36 pixels. At 3.6 pixels per unit
        ' that is 10 units, so the value goes from 1 to 11.
        Assert.Equal(11, 条.Value)
        单击(291, 5)
        Assert.Equal(10, 条.Value)
    End Sub

    <Fact>
    Public Sub 界面页窗口不在原点时底色从缓存的左上角画起()
        Dim 页窗口 As New 界面页窗口(窗体.Handle, New Rectangle(40, 30, 200, 100)) With {.BackColor = Color.Red}
        页窗口.Refresh()
        ' The private 绘图缓存 bitmap is read through reflection. Its pixel (0,0) must be the
        ' background colour even though the window sits at (40,30) on the form.
        Dim 缓存 = CType(GetType(窗口控件).GetField("绘图缓存", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(页窗口), Bitmap)
        Assert.Equal(Color.Red.ToArgb, 缓存.GetPixel(0, 0).ToArgb)
    End Sub
End Class
