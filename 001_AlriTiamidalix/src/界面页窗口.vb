' Hosts windowless logical child controls on one window: factory methods create each child with
' this page as parent and add it to 子控件集, OnPaint draws the background and then each child shifted
' by a vertical scroll offset, and the mouse overrides hit-test children against the same shifted
' rectangles to forward events. The page's own vertical scrollbar is created in OnLoad, its range
' is recomputed from the lowest child bottom on each paint, and it is never shifted itself. OnLoad
' must run before painting or mouse input, because it creates the child collection that the other
' members iterate. A shared helper, 变化, draws a frame-by-frame move and zoom of a child.
Imports AlriTia.midalix.水晶界面类库.公共

Friend Class 界面页窗口
    Inherits 公共.窗口控件
    Implements 公共.容器

    ''' <summary>
    ''' Page-level scrollbar; it sits in 子控件集 like any child but is left out of the content height
    ''' and is hit-tested without the scroll offset.
    ''' </summary>
    Friend WithEvents 竖滚动条 As 水晶控件.竖滚动条逻辑控件

    ''' <summary>
    ''' Default starting alpha for 变化.
    ''' </summary>
    Private Const 初始不透明度 As Integer = 115

    ''' <summary>
    ''' Set in OnMouseDown and read by OnClick, whose EventArgs carry no position, so a click is
    ''' routed by where the press happened.
    ''' </summary>
    Private 当前点击位置 As Point
    Private Top偏移 As Integer   '当前滚动条对子控件产生的坐标偏移
    Private BottomMax As Integer  '最大下边界

    ''' <summary>
    ''' Only sets the window rectangle; the child collection and scrollbar are created later, in
    ''' OnLoad.
    ''' </summary>
    Friend Sub New(ByVal 父窗口句柄 As IntPtr, ByVal Rect As Rectangle)
        MyBase.New(父窗口句柄)
        窗口矩形 = Rect
    End Sub

    ''' <summary>
    ''' Fallback fill used by OnPaint when neither 背景图片 nor 背景笔刷 is set.
    ''' </summary>
    Friend Property BackColor As Color = Color.White

    Protected Friend Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            Dim g As Graphics = e.Graphics
            g.SetClip(Parent.DisplayRectangle)
            ' Background priority is image, then brush, then BackColor.
            If 背景图片 Is Nothing Then
                If 背景笔刷 Is Nothing Then
                    Using 底色笔刷 As New SolidBrush(BackColor)
                        g.FillRectangle(底色笔刷, e.ClipRectangle)
                    End Using
                Else
                    g.FillRectangle(背景笔刷, e.ClipRectangle)
                End If
            Else
                g.DrawImage(背景图片, e.ClipRectangle)
            End If

            ' Recomputed on every paint, so adding or moving children changes the scroll range on
            ' the next repaint.
            BottomMax = 0
            For Each obj As 逻辑控件 In 子控件集
                If Not obj Is 竖滚动条 Then
                    BottomMax = Math.Max(BottomMax, obj.Top + obj.Height)
                End If
            Next

            ' Example: BottomMax 400 and Height 200 give ratio 2, log10(2)≈0.301, 10^1.301≈20, so
            ' MaxValue = 40 and 大步长 = 4. When content fits, MaxValue keeps its last value and
            ' Value resets to 0, which makes the offset below 0.
            If BottomMax > Height Then
                竖滚动条.Visible = True
                竖滚动条.MaxValue = Int(10 ^ (Math.Abs(Math.Log10(BottomMax / Height)) + 1) * BottomMax / Height)
                竖滚动条.大步长 = Math.Max(1, 竖滚动条.MaxValue / 10)
            Else
                竖滚动条.Visible = False
                竖滚动条.Value = 0
            End If

            ' Maps the scrollbar value to how far content moves up: with BottomMax 400, Height 200
            ' and MaxValue 40, Value 20 gives -100 and Value 40 gives -200, putting the lowest
            ' child bottom exactly at the page's bottom edge. The result is rounded into an
            ' Integer.
            Top偏移 = (0 - (BottomMax - Height)) * 竖滚动条.Value / 竖滚动条.MaxValue

            '修改如下:
            For Each obj As 逻辑控件 In 子控件集
                ' Children are drawn relative to (0, Top偏移); the scrollbar is drawn last against
                ' the clip rectangle, so it stays on top and unscrolled.
                If Not obj Is 竖滚动条 Then
                    显示逻辑控件外观(obj, g, New Rectangle(0, 0 + Top偏移, Width, Height), obj.当前动画参数) '原理在主窗口那边一样的
                End If
            Next

            显示逻辑控件外观(竖滚动条, g, e.ClipRectangle, 竖滚动条.当前动画参数)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the child's own Left/Top to the base rectangle to get its paint rectangle; invisible
    ''' children are skipped, and an exception is swallowed per child, so the paint loop moves on to
    ''' the next child.
    ''' </summary>
    Friend Sub 显示逻辑控件外观(ByVal 子控件 As 控件, ByVal 真实Graphics As Graphics, ByVal 绝对位置 As Rectangle, Optional ByVal 动画参数 As 逻辑控件.控件动画参数 = Nothing)
        Try
            If 子控件.Visible Then
                子控件.绘制外观(New PaintEventArgs(真实Graphics, New Rectangle(绝对位置.Left + 子控件.Left, 绝对位置.Top + 子控件.Top, 子控件.Width, 子控件.Height)), 动画参数)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Interface entry point; forwards unchanged to the Friend method.
    ''' </summary>
    Private Sub 显示逻辑控件外观2(ByVal 子控件 As 控件, ByVal 真实Graphics As Graphics, ByVal 绝对位置 As Rectangle, Optional ByVal 动画参数 As 逻辑控件.控件动画参数 = Nothing) Implements 容器.显示逻辑控件外观
        显示逻辑控件外观(子控件, 真实Graphics, 绝对位置, 动画参数)
    End Sub

    ''' <summary>
    ''' Clears the recorded control before the base Refresh, so 容器.当前刷新控件 reports no specific
    ''' control during this repaint.
    ''' </summary>
    Friend Overloads Sub Refresh()
        当前刷新控件 = Nothing
        MyBase.Refresh()
    End Sub
    Private Sub R2() Implements 容器.Refresh
        Refresh()
    End Sub

    ''' <summary>
    ''' Records which child asked for the repaint before the base Refresh is called.
    ''' </summary>
    Friend Overloads Sub Refresh(ByVal 刷新控件 As 控件)
        当前刷新控件 = 刷新控件
        MyBase.Refresh()
    End Sub
    Private Sub R2(ByVal 刷新控件 As 控件) Implements 容器.Refresh
        Refresh(刷新控件)
    End Sub

#Region "变化"

    ''' <summary>
    ''' Draws 变化速率 + 1 frames onto g: each frame repaints the parent's background into an offscreen
    ''' bitmap, draws sender scaled around 放大中心 at a position interpolated from its current Left/Top
    ''' toward 结束位置, then copies the bitmap to g. Setting sender.终止变化 stops the loop, clears the
    ''' flag and leaves sender's geometry unchanged; otherwise sender ends at the last frame's
    ''' position with its size multiplied by 放大倍数.
    ''' </summary>
    Friend Shared Sub 变化(ByVal sender As 逻辑控件, ByVal g As Graphics, Optional ByVal 结束位置 As Point = Nothing, Optional ByVal 变化速率 As Single = 10, Optional ByVal 放大倍数 As Single = 1, Optional ByVal 放大中心 As Point = Nothing, Optional ByVal 初始Alpha As Integer = 初始不透明度, Optional ByVal 结束Alpha As Integer = 40)
        ' A Point of (0,0) equals Nothing here, so passing the origin as the target is treated as
        ' staying in place; the same holds for 放大中心.
        If 结束位置 = Nothing Then
            结束位置 = New Point(sender.Left, sender.Top)
        End If
        If 放大中心 = Nothing Then
            放大中心 = New Point(sender.Left, sender.Top)
        End If
        Dim dx, dy, z, dz As Single
        Dim x, y, da, l, x2, y2, w, h As Integer
        Try
            ' The offscreen bitmap has the parent's size, and the parent must be a 界面页控件.
            Using 临时图 As New Bitmap(CType(sender.父控件, 界面页控件).Width, CType(sender.父控件, 界面页控件).Height)
            Using 临时Graphics As Graphics = Graphics.FromImage(临时图)
            ' Inclusive loop: with the default rate 10 there are 11 frames, i = 0 at the start
            ' values and i = 10 exactly at the end values.
            For i As Single = 0 To 变化速率
                If Not sender.终止变化 Then
                    临时Graphics.Clear(CType(sender.父控件, 界面页控件).BackColor)
                    If CType(sender.父控件, 界面页控件).BackgroundImage IsNot Nothing Then 临时Graphics.DrawImage(CType(sender.父控件, 界面页控件).BackgroundImage, 0, 0)
                    ' Steps use sender's unchanged Left/Top, because its position is only written
                    ' after the loop. Example: Left 100, target X 200, rate 10 gives dx = 10 and x
                    ' = 150 at i = 5.
                    dx = (结束位置.X - sender.Left) / 变化速率
                    dy = (结束位置.Y - sender.Top) / 变化速率
                    dz = (放大倍数 - 1) / 变化速率
                    da = (结束Alpha - 初始Alpha) / 变化速率
                    x = sender.Left + dx * i
                    y = sender.Top + dy * i
                    z = 1 + dz * i
                    ' Scales the offset from the zoom centre: with centre X 100, x 200 and z 2 on
                    ' the last frame, x2 = (200-100)*2+100 = 300.
                    x2 = (x - 放大中心.X) * z + 放大中心.X
                    y2 = (y - 放大中心.Y) * z + 放大中心.Y
                    w = sender.Width * z
                    h = sender.Height * z
                    l = 初始Alpha + da * i
                    ' The frame bitmap has the scaled size, and the scale transform lets sender
                    ' draw at its normal size into it.
                    Using temp As New Bitmap(w, h)
                    Using 临时临时Graphics As Graphics = Graphics.FromImage(temp)
                    临时临时Graphics.ScaleTransform(1 + dz * i, 1 + dz * i)
                    sender.绘制外观(New PaintEventArgs(临时临时Graphics, New Rectangle(0, 0, sender.Width, sender.Height)), Nothing)
                    临时Graphics.DrawImage(temp, New Point(x2, y2))
                    End Using
                    End Using
                    g.DrawImage(临时图, New Point(0, 0))
                Else
                    ' Reset so the next animation of this control can run.
                    sender.终止变化 = False
                    Exit Sub
                End If
            Next
            End Using
            End Using
        Catch ex As Exception

        End Try
        ' Uses the last frame's x2/y2; Integer sizes multiplied by a Single are rounded on
        ' assignment.
        sender.Left = x2
        sender.Top = y2
        sender.Width *= 放大倍数
        sender.Height *= 放大倍数
    End Sub

#End Region

    Friend Property 背景笔刷 As Brush

    Friend Property 背景图片 As Image

    Friend Property 内边距 As 边距 '还没用到

    ''' <summary>
    ''' Set by the Refresh overloads and read through the 容器 interface.
    ''' </summary>
    Private Property 当前刷新控件 As 控件 Implements 容器.当前刷新控件

    '原理： C(父控件) -> C(子控件) +="版"C#.子控件集 -> VB.net
    Friend Property 子控件集 As Collections.ObjectModel.Collection(Of 控件)

    Friend Property Cursor As Cursor Implements 容器.Cursor

    ''' <summary>
    ''' The page's own client area at the origin, independent of the scroll offset.
    ''' </summary>
    Friend Shadows ReadOnly Property ClipRectangle As Rectangle Implements 容器.ClipRectangle
        Get
            Return New Rectangle(0, 0, Width, Height)
        End Get
    End Property

    ''' <summary>
    ''' The setter ignores its value; the getter returns the base window handle.
    ''' </summary>
    Friend Shadows Property Handle As IntPtr
        Get
            Return MyBase.Handle
        End Get
        Set(ByVal value As IntPtr)
        End Set
    End Property

    ''' <summary>
    ''' Each factory creates the child with this page as parent and the page's window handle, then
    ''' appends it, so later children paint over earlier ones. 子控件集 must already exist, which OnLoad
    ''' ensures.
    ''' </summary>
    Friend Function 创建标签逻辑控件() As 水晶控件.标签逻辑控件
        Dim c As New 水晶控件.标签逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建标签逻辑控件2() As 水晶控件.标签逻辑控件 Implements 公共.容器.创建标签逻辑控件
        Return 创建标签逻辑控件()
    End Function

    Friend Function 创建按钮逻辑控件() As 水晶控件.按钮逻辑控件
        Dim c As New 水晶控件.按钮逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建按钮逻辑控件2() As 水晶控件.按钮逻辑控件 Implements 公共.容器.创建按钮逻辑控件
        Return 创建按钮逻辑控件()
    End Function

    Friend Function 创建图标按钮逻辑控件() As 水晶控件.图标按钮逻辑控件
        Dim c As New 水晶控件.图标按钮逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建图标按钮逻辑控件2() As 水晶控件.图标按钮逻辑控件 Implements 公共.容器.创建图标按钮逻辑控件
        Return 创建图标按钮逻辑控件()
    End Function

    Friend Function 创建工具栏逻辑控件() As 水晶控件.工具栏逻辑控件
        Dim c As New 水晶控件.工具栏逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建工具栏逻辑控件2() As 水晶控件.工具栏逻辑控件 Implements 公共.容器.创建工具栏逻辑控件
        Return 创建工具栏逻辑控件()
    End Function

    Friend Function 创建列表逻辑控件() As 水晶控件.列表逻辑控件
        Dim c As New 水晶控件.列表逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建列表逻辑控件2() As 水晶控件.列表逻辑控件 Implements 容器.创建列表逻辑控件
        Return 创建列表逻辑控件()
    End Function

    Friend Function 创建表格逻辑控件() As 水晶控件.表格布局逻辑控件
        Dim c As New 水晶控件.表格布局逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建表格逻辑控件2() As 水晶控件.表格布局逻辑控件 Implements 容器.创建表格逻辑控件
        Return 创建表格逻辑控件()
    End Function

    Friend Function 创建Panel逻辑控件() As 水晶控件.Panel逻辑控件
        Dim c As New 水晶控件.Panel逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建Panel逻辑控件2() As 水晶控件.Panel逻辑控件 Implements 容器.创建Panel逻辑控件
        Return 创建Panel逻辑控件()
    End Function

    Friend Function 创建Picture逻辑控件() As 水晶控件.Picture逻辑控件
        Dim c As New 水晶控件.Picture逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建Picture逻辑控件2() As 水晶控件.Picture逻辑控件 Implements 容器.创建Picture逻辑控件
        Return 创建Picture逻辑控件()
    End Function

    Friend Function 创建竖滚动条逻辑控件() As 水晶控件.竖滚动条逻辑控件
        Dim c As New 水晶控件.竖滚动条逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建竖滚动条逻辑控件2() As 水晶控件.竖滚动条逻辑控件 Implements 容器.创建竖滚动条逻辑控件
        Return 创建竖滚动条逻辑控件()
    End Function

    Friend Function 创建经典Button逻辑控件() As 经典风格控件.经典Button逻辑控件
        Dim c As New 经典风格控件.经典Button逻辑控件 With {.父控件 = Me, .Handle = Me.Handle}
        子控件集.Add(c)
        Return c
    End Function
    Private Function 创建经典Button逻辑控件2() As 经典风格控件.经典Button逻辑控件 Implements 容器.创建经典Button逻辑控件
        Return 创建经典Button逻辑控件()
    End Function

    Friend Function 创建COM逻辑控件(ByVal ClassId As String) As 公共.COM逻辑控件
        Return Nothing
    End Function
    Private Function 创建COM逻辑控件2(ByVal ClassId As String) As 公共.COM逻辑控件 Implements 容器.创建COM逻辑控件
        Return 创建COM逻辑控件(ClassId)
    End Function

    Friend Function 创建CLR逻辑控件(ByVal 程序集 As String, ByVal 类名 As String) As 公共.CLR逻辑控件
        Return Nothing
    End Function
    Private Function 创建CLR逻辑控件2(ByVal 程序集 As String, ByVal 类名 As String) As 公共.CLR逻辑控件 Implements 容器.创建CLR逻辑控件
        Return 创建CLR逻辑控件(程序集, 类名)
    End Function

    Friend Overrides Sub OnClick(ByVal e As System.EventArgs)
        MyBase.OnClick(e)
        For Each obj As 逻辑控件 In 子控件集
            ' Every child whose scrolled rectangle contains the stored press position gets the
            ' click, overlapping ones included.
            If 绘制图形.点在矩形内部(当前点击位置, New Rectangle(obj.Left, obj.Top + Top偏移 * IIf(obj Is 竖滚动条, 0, 1), obj.Width, obj.Height)) Then '需要显示滚动条活动！
                obj.OnClick(e)
            End If
        Next
    End Sub

    Friend Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        当前点击位置 = e.Location
        ' Same rectangles as painting: children shifted by Top偏移, the scrollbar (multiplier 0) at
        ' its own place.
        For Each obj As 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(obj.Left, obj.Top + Top偏移 * IIf(obj Is 竖滚动条, 0, 1), obj.Width, obj.Height)) Then '需要显示滚动条活动！
                obj.OnMouseDown(e)
            End If
        Next
    End Sub

    Friend Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        For Each obj As 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(obj.Left, obj.Top + Top偏移 * IIf(obj Is 竖滚动条, 0, 1), obj.Width, obj.Height)) Then '需要显示滚动条活动！
                obj.OnMouseUp(e)
            End If
            ' Cleared on every scrollbar child regardless of the hit test, so a drag released
            ' outside the bar still ends.
            If TypeOf obj Is 水晶控件.竖滚动条逻辑控件 Then
                CType(obj, 水晶控件.竖滚动条逻辑控件).鼠标在条域上被按下 = False
            End If
        Next
    End Sub

    Friend Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs) '当子控件就绪后 开始鼠标进入过滤
        MyBase.OnMouseMove(e)
        For Each obj As 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(obj.Left, obj.Top + Top偏移 * IIf(obj Is 竖滚动条, 0, 1), obj.Width, obj.Height)) Then '需要显示滚动条活动！
                ' 鼠标首次进入 and 鼠标首次离开 make enter and leave fire once per crossing: entering sets the
                ' child's cursor and arms the leave, leaving restores the default cursor and
                ' re-arms the enter.
                If obj.鼠标首次进入 Then
                    Cursor = obj.Cursor
                    obj.OnMouseEnter(e)
                    obj.鼠标首次进入 = False
                End If
                obj.鼠标首次离开 = True
                obj.OnMouseMove(e)
            Else
                If obj.鼠标首次离开 Then
                    Cursor = Cursors.Default
                    obj.OnMouseLeave(e)
                    obj.鼠标首次离开 = False
                End If
                obj.鼠标首次进入 = True
            End If
        Next
        ' The scrollbar receives every move, also when the pointer is outside it; a
        ' NullReferenceException from a scrollbar not yet created is ignored.
        Try
            竖滚动条.OnMouseMove(e)
        Catch ex As NullReferenceException

        End Try
    End Sub

    Friend Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseWheel(e)
        Static 已滚动 As Boolean
        ' Children get wheel events only while the page's own scrollbar is visible.
        If 竖滚动条.Visible Then
            已滚动 = False
            For Each obj As 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(e.Location, New Rectangle(obj.Left, obj.Top + Top偏移 * IIf(obj Is 竖滚动条, 0, 1), obj.Width, obj.Height)) Then '需要显示滚动条活动！

                    If Not TypeOf obj Is 水晶控件.竖滚动条逻辑控件 Then
                        obj.OnMouseWheel(e)
                        ' A hit Panel whose own scrollbar is visible takes the wheel, so the page
                        ' does not scroll as well.
                        If TypeOf obj Is 水晶控件.Panel逻辑控件 AndAlso CType(obj, 水晶控件.Panel逻辑控件).竖滚动条.Visible Then
                            已滚动 = True
                        End If
                    End If
                End If
            Next
            If Not 已滚动 Then
                竖滚动条.OnMouseWheel(e)
            End If
        End If
    End Sub

    Friend Overrides Sub OnLoad(ByVal e As System.EventArgs)
        ' The child collection is created before the scrollbar factory runs, because the factory
        ' adds the scrollbar to it.
        MyBase.OnLoad(e)

        子控件集 = New Collections.ObjectModel.Collection(Of 控件)()
        竖滚动条 = 创建竖滚动条逻辑控件()
        With 竖滚动条
            ' Layout is locked while the properties are set and reopened with 开放布局(False)
            ' afterwards.
            .闭锁布局()
            .Visible = False
            .Width = 18
            .Height = Height
            ' Placed at the right edge, 18 pixels wide and as tall as the page.
            .Left = Width - .Width
            .Top = 0
            .BackColor = Color.DeepPink
            .Name = "竖滚动条"
            .不透明度 = 40
            .鼠标进入不透明度 = 100
            .MaxValue = 100
            .Value = 0
            ' Default range 0 to 100 with a big step of 10; OnPaint replaces MaxValue and 大步长 once
            ' content overflows.
            .大步长 = Math.Max(1, .MaxValue / 10)
            .开放布局(False)
        End With
    End Sub

End Class
