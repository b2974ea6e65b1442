Imports AlriTia.midalix.水晶界面类库
Imports AlriTia.midalix.水晶界面类库.水晶控件
Imports AlriTia.midalix.水晶界面类库.经典风格控件
Imports AlriTia.midalix.水晶界面类库.公共
''' <summary>
''' The form's Load builds a 界面页窗口 over the form's own handle and display rectangle. It creates one
''' panel from that window and every other logical control from the panel, then sizes, places and
''' styles each one. The toolbar and list fill in their buttons later, from their own Load events,
''' and a right click opens the popup menu near the pointer.
''' </summary>
Public Class Form测试水晶界面

    ''' <summary>
    ''' These fields stay Nothing until Load assigns them. Because they are WithEvents, the Handles
    ''' clauses on the toolbar and list Load handlers attach when those assignments run.
    ''' </summary>
    Dim WithEvents _Panel As 水晶控件.Panel逻辑控件
    Dim WithEvents _按钮1 As 水晶控件.按钮逻辑控件
    Dim WithEvents _标签2 As 水晶控件.标签逻辑控件
    Dim WithEvents _Button As 经典风格控件.经典Button逻辑控件
    Dim WithEvents 工具栏 As 水晶控件.工具栏逻辑控件
    Dim WithEvents 列表栏 As 水晶控件.列表逻辑控件
    ''' <summary>
    ''' Unlike the other controls, the menu is created at declaration, so it exists before Load
    ''' runs.
    ''' </summary>
    Dim WithEvents 弹出菜单 As New 公共.菜单
    Dim WithEvents 表格 As 水晶控件.表格布局逻辑控件
    ''' <summary>
    ''' Created in Load from the form's handle, and the panel's size is derived from its Width and
    ''' Height.
    ''' </summary>
    Dim WithEvents 界面窗口 As 界面页窗口


    Private Sub Form测试水晶界面_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        界面窗口 = New 界面页窗口(Me.Handle, Me.DisplayRectangle)
        ' Every other logical control is created from the panel, so the panel must exist first.
        _Panel = 界面窗口.创建Panel逻辑控件
        ' All six child controls come from the panel rather than from the window.
        _按钮1 = _Panel.创建按钮逻辑控件
        _标签2 = _Panel.创建标签逻辑控件
        _Button = _Panel.创建经典Button逻辑控件
        工具栏 = _Panel.创建工具栏逻辑控件
        列表栏 = _Panel.创建列表逻辑控件
        表格 = _Panel.创建表格逻辑控件
        With _Panel
            ' Each block sets its properties between 闭锁布局 and 开放布局(True); keep new assignments
            ' inside that pair.
            .闭锁布局()
            ' The panel is 30 narrower and 20 taller than the window.
            .Width = 界面窗口.Width - 30
            .Height = 界面窗口.Height + 20
            .Left = 0
            .Top = 0
            .BackColor = Color.LightYellow
            .Name = "_Panel"
            .不透明度 = 255
            .开放布局(True)
        End With
        With _按钮1
            .闭锁布局()
            .Width = 100
            .Height = 25
            .Left = 0
            .Top = 250
            .BackColor = Color.Red
            .Font = New Font("微软雅黑", 12)
            .ForeColor = Color.Blue
            .Text = "测试按钮1"
            .Name = "测试按钮1"
            .不透明度 = 40
            .开放布局(True)
        End With
        With _标签2
            .闭锁布局()
            .不透明度 = 40
            .Width = 100
            .Height = 25
            .Left = 10
            .Top = 40
            .BackColor = Color.Purple
            .Font = New Font("微软雅黑", 12)
            .ForeColor = Color.Blue
            .Text = "测试标签2"
            .Name = "测试标签2"
            .开放布局(True)
        End With
        With _Button
            .闭锁布局()
            .Width = 70
            .Height = 25
            .Left = 40
            .Top = 80
            .Font = New Font("宋体", 9)
            .Text = "确定"
            .Name = "测试Button1"
            .开放布局(True)
        End With
        With 工具栏
            .闭锁布局()
            .Width = 150
            .Height = 60
            .Left = 40
            .Top = 120
            .BackColor = Color.Red
            .ForeColor = Color.Blue
            .Font = New Font("宋体", 9)
            .不透明度 = 180
            .Name = "工具栏"
            .开放布局(True)
        End With
        With 列表栏
            .闭锁布局()
            .Width = 150
            .Height = 100
            .Left = 40
            .Top = 190
            .BackColor = Color.Red
            .ForeColor = Color.Blue
            .Font = New Font("宋体", 9)
            .不透明度 = 180
            .Name = "列表栏"
            .开放布局(True)
        End With
        ' The grid sits to the right of the list: the list covers 40 to 190 horizontally, and the
        ' grid starts at 240.
        With 表格
            .闭锁布局()
            .Width = 250
            .Height = 200
            .Left = 240
            .Top = 190
            .BackColor = Color.LightBlue
            .不透明度 = 255
            .Name = "表格"
            ' The last argument comes from Width, so Width must be set first: 250 / 5 - 1 = 49.
            .设置表格规格(3, 5, 30, CInt(.Width / 5 - 1))
            ' These run after 设置表格规格, so they adjust the grid it has just set up: row 2 gets
            ' height 60 and column 2 gets width 100.
            .设置行高(2, 60)
            .设置列宽(2, 100)
            .开放布局(True)
        End With
        With 弹出菜单
            .添加菜单项("在新窗口打开", Nothing, Nothing)
            .添加菜单项("目标另存为", Nothing, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' The buttons are added only when the toolbar raises Load, not during the form's Load.
    ''' </summary>
    Private Sub 工具栏_Load() Handles 工具栏.Load
        ' Both buttons are added inside one 闭锁布局/开放布局 pair, like the property blocks in the form's
        ' Load.
        With 工具栏
            .闭锁布局()
            .添加图标按钮("电影院", Nothing)
            .添加图标按钮("音乐大厅", Nothing)
            .开放布局(True)
        End With
    End Sub

    ''' <summary>
    ''' The list gets the same two buttons as the toolbar, in the same lock/unlock pair.
    ''' </summary>
    Private Sub 列表栏_Load() Handles 列表栏.Load
        With 列表栏
            .闭锁布局()
            .添加图标按钮("电影院", Nothing)
            .添加图标按钮("音乐大厅", Nothing)
            .开放布局(True)
        End With
    End Sub

    ''' <summary>
    ''' Only a right click shows the menu. Its position adds the form's and the control's offsets to
    ''' the click point, then 20 more downward: a form at 100, 50, a control at 10, 30 and a click
    ''' at 5, 5 give 115, 105.
    ''' </summary>
    Private Sub 界面页控件1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 界面页控件1.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            弹出菜单.显示(Me.Left + 界面页控件1.Left + e.X, Me.Top + 界面页控件1.Top + e.Y + 20)
        End If
    End Sub
End Class
