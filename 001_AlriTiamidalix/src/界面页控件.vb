' Hosts lightweight child controls that have no windows of their own: it keeps them in 子控件集,
' paints them itself in OnPaint, and hit-tests and forwards mouse input to them. Children are
' added through the 创建… factory methods, which point each one back to this page as parent and
' window handle. When the window is created, WM_CREATE raises Load, and its handler builds the
' page's vertical scrollbar. Painting computes the scroll offset Top偏移 from the scrollbar. The
' mouse handlers shift every child except the scrollbar by that same offset, so what is drawn and
' what is clicked stay aligned.
Imports AlriTia.midalix.水晶界面类库.公共

Partial Public Class 界面页控件
    Implements 容器

    ''' <summary>
    ''' Default starting alpha for 变化 when the caller passes none.
    ''' </summary>
    Private Const 初始不透明度 As Integer = 115

    ''' <summary>
    ''' The page-level scrollbar stays Nothing until the Load handler runs, so the code below must
    ''' tolerate its absence before window creation.
    ''' </summary>
    Friend WithEvents 竖滚动条 As 水晶控件.竖滚动条逻辑控件

    Public Sub New()
        InitializeComponent()
        ' OnPaint redraws the whole background and every child on each paint, so double buffering
        ' keeps the page from flickering.
        Me.DoubleBuffered = True
    End Sub

#Region "重写基础事件"
    Private Const WM_CREATE As Integer = &H1
    Friend Event Load(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The base class handles the message first, so by the time Load is raised for WM_CREATE the
    ''' window handle already exists.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m) '处理基础message，对自己来讲这时候是不处理任何消息的。
        Select Case m.Msg
            Case WM_CREATE
                RaiseEvent Load(Me, New EventArgs)
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Set on MouseDown and read by Click, whose EventArgs carries no position.
    ''' </summary>
    Private 当前点击位置 As Point
    ''' <summary>
    ''' Vertical shift applied to all children except the scrollbar: zero at the top and negative
    ''' when scrolled down. OnPaint writes it, and the mouse handlers reuse it for hit-testing.
    ''' </summary>
    Private Top偏移 As Integer
    ''' <summary>
    ''' Lowest bottom edge of any child except the scrollbar, recomputed on every paint.
    ''' </summary>
    Private BottomMax As Integer
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            Dim g As Graphics = e.Graphics
            ' Drawing is limited to the parent's display rectangle, given in this control's
            ' coordinates.
            g.SetClip(Parent.DisplayRectangle)
            If 背景图片 Is Nothing Then
                If 背景笔刷 Is Nothing Then
                    Using 底色笔刷 As New SolidBrush(Me.BackColor)
                        g.FillRectangle(底色笔刷, Me.DisplayRectangle)
                    End Using
                Else
                    g.FillRectangle(背景笔刷, Me.DisplayRectangle)
                End If
            Else
                g.DrawImage(背景图片, Me.DisplayRectangle)
            End If

            ' The scrollbar is skipped here so that its own full-height rectangle does not count
            ' as content.
            BottomMax = 0
            For Each 子控件 As 逻辑控件 In 子控件集
                If 子控件 IsNot 竖滚动条 Then
                    BottomMax = Math.Max(BottomMax, 子控件.Top + 子控件.Height)
                End If
            Next
            ' Example: with Height 200 and BottomMax 400, the ratio is 2, log10(2)+1 ≈ 1.301,
            ' 10^1.301 ≈ 20, and 20×2 gives MaxValue 40, so 大步长 is 4. When the content fits, Value
            ' is reset to 0 and the offset below becomes 0.
            If BottomMax > Me.Height Then
                竖滚动条.Visible = True '设置滚动条
                竖滚动条.MaxValue = Int(10 ^ (Math.Abs(Math.Log10(BottomMax / Me.Height)) + 1) * BottomMax / Me.Height)
                竖滚动条.大步长 = Math.Max(1, 竖滚动条.MaxValue / 10)
            Else
                竖滚动条.Visible = False '设置滚动条
                竖滚动条.Value = 0
            End If
            ' Maps Value 0..MaxValue linearly onto 0..-(BottomMax-Height). With the numbers above,
            ' Value 40 gives -200, so the lowest child's bottom lines up with the page's bottom.
            Top偏移 = ((0 - (BottomMax - Me.Height)) * 竖滚动条.Value) / 竖滚动条.MaxValue

            ' Children are drawn in collection order, so later ones appear on top. The scrollbar
            ' is drawn last, unshifted, so it overlays the content.
            For Each 子控件 As 逻辑控件 In 子控件集
                If 子控件 IsNot 竖滚动条 Then
                    Me.显示逻辑控件外观(子控件, g, New Rectangle(0, 0 + Top偏移, Me.Width, Me.Height), 子控件.当前动画参数)
                End If
            Next
            Me.显示逻辑控件外观(竖滚动条, g, Me.DisplayRectangle, 竖滚动条.当前动画参数)
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Adds the child's own Left/Top to the origin of 绝对位置. Ordinary children get an origin of (0,
    ''' Top偏移), which is how scrolling moves them.
    ''' </summary>
    Friend Sub 显示逻辑控件外观(ByVal 子控件 As 公共.控件, ByVal 真实Graphics As Graphics, ByVal 绝对位置 As Rectangle, Optional ByVal 动画参数 As 逻辑控件.控件动画参数 = Nothing) Implements 容器.显示逻辑控件外观
        Try
            If 子控件.Visible Then
                子控件.绘制外观(New PaintEventArgs(真实Graphics, New Rectangle(绝对位置.Left + 子控件.Left, 绝对位置.Top + 子控件.Top, 子控件.Width, 子控件.Height)), 动画参数)
            End If
        Catch ex As Exception : End Try
    End Sub
    ''' <summary>
    ''' Nothing records that the whole page, not one child, asked for the repaint. The base Refresh
    ''' repaints synchronously.
    ''' </summary>
    Friend Overloads Sub Refresh() Implements 容器.Refresh
        当前刷新控件 = Nothing
        MyBase.Refresh()

    End Sub
    ''' <summary>
    ''' Records which child asked for the repaint, exposed through 容器.当前刷新控件, before repainting.
    ''' </summary>
    Friend Overloads Sub Refresh(ByVal 刷新控件 As 公共.控件) Implements 容器.Refresh
        当前刷新控件 = 刷新控件
        MyBase.Refresh()
    End Sub

    ''' <summary>
    ''' Animates sender over 变化速率+1 frames (j = 0..变化速率). Each frame is composed off-screen from the
    ''' parent's background plus a scaled snapshot of sender, then blitted to g at the origin.
    ''' Position runs linearly from sender's Left/Top to 结束位置, and scale runs from 1 to 放大倍数 about
    ''' 放大中心.
    ''' </summary>
    Friend Shared Sub 变化(ByVal sender As 逻辑控件, ByVal g As Graphics, Optional ByVal 结束位置 As Point = Nothing, Optional ByVal 变化速率 As Single = 10, Optional ByVal 放大倍数 As Single = 1, Optional ByVal 放大中心 As Point = Nothing, Optional ByVal 初始Alpha As Integer = 初始不透明度, Optional ByVal 结束Alpha As Integer = 40)
        ' A Point compared with Nothing means Point.Empty, so an explicit (0,0) also falls back to
        ' the sender's own position.
        If 结束位置 = Nothing Then 结束位置 = New Point(sender.Left, sender.Top)
        If 放大中心 = Nothing Then 放大中心 = New Point(sender.Left, sender.Top)

        Dim 速率 As Single
        Dim 纵向速率 As Single
        Dim 放大倍数速率 As Single
        Dim alpha变化速率 As Integer
        Dim 最终迭加layer_Alpha As Integer

        Dim 目前Left As Integer
        Dim 目前Top As Integer
        Dim 目前Width As Integer
        Dim 目前Height As Integer
        Dim 放大倍数计算 As Single

        Dim bmp As Bitmap
        Dim TMPg As Bitmap

        '-----
        '图层
        '-----
        Try
            bmp = New Bitmap(CType(sender.父控件, 界面页控件).Width, CType(sender.父控件, 界面页控件).Height)
            Using g2 As Graphics = Graphics.FromImage(bmp)
            ' Example: Left 10, 结束位置.X 110, 变化速率 10, 放大倍数 2, center (0,0). At j=5 the unscaled
            ' Left is 60 and the scale 1.5, giving 90. At j=10 the result is 110×2 = 220.
            For j As Single = 0 To 变化速率
                ' Setting 终止变化 stops the animation at the next frame. The flag is cleared and
                ' sender keeps its original geometry.
                If Not sender.终止变化 Then
                    g2.Clear(CType(sender.父控件, 界面页控件).BackColor)
                    If CType(sender.父控件, 界面页控件).BackgroundImage IsNot Nothing Then g2.DrawImage(CType(sender.父控件, 界面页控件).BackgroundImage, 0, 0)

                    速率 = (结束位置.X - sender.Left) / 变化速率
                    纵向速率 = (结束位置.Y - sender.Top) / 变化速率
                    放大倍数速率 = (放大倍数 - 1) / 变化速率
                    alpha变化速率 = (结束Alpha - 初始Alpha) / 变化速率

                    目前Left = sender.Left + 速率 * j
                    目前Top = sender.Top + 纵向速率 * j
                    放大倍数计算 = 1 + 放大倍数速率 * j

                    目前Left = (目前Left - 放大中心.X) * 放大倍数计算 + 放大中心.X
                    目前Top = (目前Top - 放大中心.Y) * 放大倍数计算 + 放大中心.Y
                    目前Width = sender.Width * 放大倍数计算
                    目前Height = sender.Height * 放大倍数计算

                    最终迭加layer_Alpha = 初始Alpha + alpha变化速率 * j

                    ' The bitmap is sized to the scaled frame. ScaleTransform then draws sender's
                    ' unscaled rectangle at that same scale, so the snapshot fills it.
                    TMPg = New Bitmap(目前Width, 目前Height)
                    Dim g3 As Graphics = Graphics.FromImage(TMPg)
                    g3.ScaleTransform(1 + 放大倍数速率 * j, 1 + 放大倍数速率 * j)
                    sender.绘制外观(New PaintEventArgs(g3, New Rectangle(0, 0, sender.Width, sender.Height)), Nothing)
                    g2.DrawImage(TMPg, New Point(目前Left, 目前Top))
                    g3.Dispose()
                    TMPg.Dispose()

                    g.DrawImage(bmp, New Point(0, 0))
                Else
                    sender.终止变化 = False
                    Exit Sub
                End If
            Next
            End Using

        Catch ex As Exception
            ' On any failure the method returns before the geometry update below, leaving sender
            ' unchanged.
            Exit Sub
        Finally
            If TMPg IsNot Nothing Then TMPg.Dispose()
            If bmp IsNot Nothing Then bmp.Dispose()
        End Try

        ' Commits the last frame's position, which includes scaling about 放大中心 (220 in the example
        ' above), and multiplies the size by 放大倍数.
        sender.Left = 目前Left
        sender.Top = 目前Top
        sender.Width *= 放大倍数
        sender.Height *= 放大倍数
    End Sub

    ''' <summary>
    ''' The factory methods share one pattern: create the child, point 父控件 and Handle at this page,
    ''' then append it to 子控件集. Append order becomes paint and event order.
    ''' </summary>
    Friend Function 创建标签逻辑控件() As 水晶控件.标签逻辑控件 Implements 容器.创建标签逻辑控件
        Dim 标签逻辑控件 As New 水晶控件.标签逻辑控件()
        标签逻辑控件.父控件 = Me
        标签逻辑控件.Handle = Me.Handle
        创建标签逻辑控件 = 标签逻辑控件
        Me.子控件集.Add(创建标签逻辑控件)
    End Function
    Friend Function 创建按钮逻辑控件() As 水晶控件.按钮逻辑控件 Implements 容器.创建按钮逻辑控件
        Dim 按钮逻辑控件 As New 水晶控件.按钮逻辑控件()
        按钮逻辑控件.父控件 = Me
        按钮逻辑控件.Handle = Me.Handle
        创建按钮逻辑控件 = 按钮逻辑控件
        Me.子控件集.Add(创建按钮逻辑控件)
    End Function
    Friend Function 创建图标按钮逻辑控件() As 水晶控件.图标按钮逻辑控件 Implements 容器.创建图标按钮逻辑控件
        Dim 图标按钮逻辑控件 As New 水晶控件.图标按钮逻辑控件()
        图标按钮逻辑控件.父控件 = Me
        图标按钮逻辑控件.Handle = Me.Handle
        创建图标按钮逻辑控件 = 图标按钮逻辑控件
        Me.子控件集.Add(创建图标按钮逻辑控件)
    End Function
    Friend Function 创建工具栏逻辑控件() As 水晶控件.工具栏逻辑控件 Implements 容器.创建工具栏逻辑控件
        Dim Panel逻辑控件 As New 水晶控件.工具栏逻辑控件()
        Panel逻辑控件.父控件 = Me
        Panel逻辑控件.Handle = Me.Handle
        创建工具栏逻辑控件 = Panel逻辑控件
        Me.子控件集.Add(创建工具栏逻辑控件)
    End Function
    Friend Function 创建列表逻辑控件() As 水晶控件.列表逻辑控件 Implements 容器.创建列表逻辑控件
        Dim Panel逻辑控件 As New 水晶控件.列表逻辑控件()
        Panel逻辑控件.父控件 = Me
        Panel逻辑控件.Handle = Me.Handle
        创建列表逻辑控件 = Panel逻辑控件
        Me.子控件集.Add(创建列表逻辑控件)
    End Function
    Friend Function 创建表格逻辑控件() As 水晶控件.表格布局逻辑控件 Implements 容器.创建表格逻辑控件
        Dim Panel逻辑控件 As New 水晶控件.表格布局逻辑控件()
        Panel逻辑控件.父控件 = Me
        Panel逻辑控件.Handle = Me.Handle
        创建表格逻辑控件 = Panel逻辑控件
        Me.子控件集.Add(创建表格逻辑控件)
    End Function
    Friend Function 创建Panel逻辑控件() As 水晶控件.Panel逻辑控件 Implements 容器.创建Panel逻辑控件
        Dim Panel逻辑控件 As New 水晶控件.Panel逻辑控件()
        Panel逻辑控件.父控件 = Me
        Panel逻辑控件.Handle = Me.Handle
        创建Panel逻辑控件 = Panel逻辑控件
        Me.子控件集.Add(创建Panel逻辑控件)
    End Function
    Friend Function 创建Picture逻辑控件() As 水晶控件.Picture逻辑控件 Implements 容器.创建Picture逻辑控件
        Dim Picture逻辑控件 As New 水晶控件.Picture逻辑控件()
        Picture逻辑控件.父控件 = Me
        Picture逻辑控件.Handle = Me.Handle
        创建Picture逻辑控件 = Picture逻辑控件
        Me.子控件集.Add(创建Picture逻辑控件)
    End Function
    Friend Function 创建竖滚动条逻辑控件() As 水晶控件.竖滚动条逻辑控件 Implements 容器.创建竖滚动条逻辑控件
        Dim 竖滚动条逻辑控件 As New 水晶控件.竖滚动条逻辑控件()
        竖滚动条逻辑控件.父控件 = Me
        竖滚动条逻辑控件.Handle = Me.Handle
        创建竖滚动条逻辑控件 = 竖滚动条逻辑控件
        Me.子控件集.Add(创建竖滚动条逻辑控件)
    End Function
    Friend Function 创建经典Button逻辑控件() As 经典风格控件.经典Button逻辑控件 Implements 容器.创建经典Button逻辑控件
        Dim 经典Button逻辑控件 As New 经典风格控件.经典Button逻辑控件()
        经典Button逻辑控件.父控件 = Me
        经典Button逻辑控件.Handle = Me.Handle
        创建经典Button逻辑控件 = 经典Button逻辑控件
        Me.子控件集.Add(创建经典Button逻辑控件)
    End Function
    Friend Function 创建COM逻辑控件(ByVal ClassId As String) As 公共.COM逻辑控件 Implements 容器.创建COM逻辑控件
        Return Nothing
    End Function
    Friend Function 创建CLR逻辑控件(ByVal 程序集 As String, ByVal 类名 As String) As 公共.CLR逻辑控件 Implements 容器.创建CLR逻辑控件
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the position saved on MouseDown. Every child whose shifted rectangle contains it gets
    ''' the click, so overlapping children all receive it.
    ''' </summary>
    Private Sub 界面页控件_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Dim 逻辑控件 As 逻辑控件

        For Each 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(当前点击位置, New Rectangle(逻辑控件.Left, 逻辑控件.Top + Top偏移 * IIf(逻辑控件 Is 竖滚动条, 0, 1), 逻辑控件.Width, 逻辑控件.Height)) Then
                逻辑控件.OnClick(e)
            End If
        Next

    End Sub
    Private Sub 界面页控件_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        当前点击位置 = e.Location
        Dim 逻辑控件 As 逻辑控件

        For Each 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(逻辑控件.Left, 逻辑控件.Top + Top偏移 * IIf(逻辑控件 Is 竖滚动条, 0, 1), 逻辑控件.Width, 逻辑控件.Height)) Then
                逻辑控件.OnMouseDown(e)
            End If
        Next

    End Sub
    ''' <summary>
    ''' Forwards the release to hit children, then clears the pressed flag on every scrollbar
    ''' regardless of pointer position. A drag that ends outside the bar is therefore still
    ''' released.
    ''' </summary>
    Private Sub 界面页控件_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Dim 逻辑控件 As 逻辑控件

        For Each 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(逻辑控件.Left, 逻辑控件.Top + Top偏移 * IIf(逻辑控件 Is 竖滚动条, 0, 1), 逻辑控件.Width, 逻辑控件.Height)) Then
                逻辑控件.OnMouseUp(e)
            End If
            If TypeOf 逻辑控件 Is 水晶控件.竖滚动条逻辑控件 Then
                CType(逻辑控件, 水晶控件.竖滚动条逻辑控件).鼠标在条域上被按下 = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' The paired flags give one Enter per entry and one Leave per exit. Children are processed in
    ''' collection order, so when the pointer crosses from one child into another, whichever is
    ''' later decides the final cursor.
    ''' </summary>
    Private Sub 界面页控件_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        Dim 逻辑控件 As 逻辑控件

        For Each 逻辑控件 In 子控件集
            If 绘制图形.点在矩形内部(e.Location, New Rectangle(逻辑控件.Left, 逻辑控件.Top + Top偏移 * IIf(逻辑控件 Is 竖滚动条, 0, 1), 逻辑控件.Width, 逻辑控件.Height)) Then
                If 逻辑控件.鼠标首次进入 Then
                    Me.Cursor = 逻辑控件.Cursor
                    逻辑控件.OnMouseEnter(e)
                    逻辑控件.鼠标首次进入 = False
                End If
                逻辑控件.鼠标首次离开 = True
                逻辑控件.OnMouseMove(e)
            Else
                If 逻辑控件.鼠标首次离开 Then
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    逻辑控件.OnMouseLeave(e)
                    逻辑控件.鼠标首次离开 = False
                End If
                逻辑控件.鼠标首次进入 = True
            End If
        Next
        ' The page scrollbar always gets the move, even outside its rectangle, so a drag keeps
        ' tracking the pointer. Before Load creates it, the null reference is swallowed.
        Try
            竖滚动条.OnMouseMove(e)
        Catch ex As NullReferenceException : End Try
    End Sub

    ''' <summary>
    ''' True when a hit Panel child with a visible scrollbar consumes the wheel, keeping the page
    ''' from also scrolling.
    ''' </summary>
    Dim 容器判断是否允许鼠标滚轮事件冒泡 As Boolean
    ''' <summary>
    ''' Wheel input is handled only while the page scrollbar is visible. Otherwise it reaches no
    ''' child either.
    ''' </summary>
    Private Sub 界面页控件_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        If 竖滚动条.Visible Then
            Dim 逻辑控件 As 逻辑控件
            容器判断是否允许鼠标滚轮事件冒泡 = False
            ' The flag is reset to False for every hit child, so the last hit child in collection
            ' order decides whether the page scrolls.
            For Each 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(e.Location, New Rectangle(逻辑控件.Left, 逻辑控件.Top + Top偏移 * IIf(逻辑控件 Is 竖滚动条, 0, 1), 逻辑控件.Width, 逻辑控件.Height)) Then
                    容器判断是否允许鼠标滚轮事件冒泡 = False
                    If Not TypeOf 逻辑控件 Is 水晶控件.竖滚动条逻辑控件 Then
                        逻辑控件.OnMouseWheel(e)
                        If TypeOf 逻辑控件 Is 水晶控件.Panel逻辑控件 Then
                            If CType(逻辑控件, 水晶控件.Panel逻辑控件).竖滚动条.Visible Then
                                容器判断是否允许鼠标滚轮事件冒泡 = True
                            End If
                        End If
                    End If
                End If
            Next

            ' With no hit scrolling Panel, the page scrollbar takes the wheel and moves the
            ' content.
            If Not 容器判断是否允许鼠标滚轮事件冒泡 Then
                竖滚动条.OnMouseWheel(e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs from WM_CREATE and adds the scrollbar through the factory, so it joins 子控件集 like any
    ''' child. It is pinned 18 px wide to the right edge at full page height.
    ''' </summary>
    Private Sub 界面页控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        竖滚动条 = 创建竖滚动条逻辑控件()
        With 竖滚动条
            ' Settings are applied between 闭锁布局 and 开放布局(False), which wrap this whole batch of
            ' property changes.
            .闭锁布局()
            .Visible = False
            .Width = 18
            .Height = Me.Height
            .Left = Me.Width - .Width
            .Top = 0
            .BackColor = Color.DeepPink
            .Name = "竖滚动条"
            .不透明度 = 40
            .鼠标进入不透明度 = 100
            .MaxValue = 100
            .Value = 0
            ' Step of a tenth of MaxValue, never below 1. OnPaint recomputes MaxValue and this
            ' step once content overflows.
            .大步长 = Math.Max(1, .MaxValue / 10)
            .开放布局(False)
        End With
    End Sub

#Region "私有变量"
    Private _当前刷新控件 As 公共.控件
    Private _背景笔刷 As System.Drawing.Brush
    Private _背景图片 As Image


#End Region

#Region "公开属性"
    Private Property 当前刷新控件() As 公共.控件 Implements 容器.当前刷新控件
        Get
            Return Me._当前刷新控件
        End Get
        Set(ByVal value As 公共.控件)
            Me._当前刷新控件 = value
        End Set
    End Property
    Friend Property 背景笔刷() As System.Drawing.Brush
        Get
            Return Me._背景笔刷
        End Get
        Set(ByVal value As System.Drawing.Brush)
            Me._背景笔刷 = value
        End Set
    End Property
    Friend Property 背景图片() As Image
        Get
            Return Me._背景图片
        End Get
        Set(ByVal value As Image)
            Me._背景图片 = value
        End Set
    End Property
    Friend Property 内边距() As 公共.边距
    ''' <summary>
    ''' The one list used for painting, hit-testing and event dispatch. Its order determines both
    ''' which child draws on top and which handles events first.
    ''' </summary>
    Friend Property 子控件集() As System.Collections.ObjectModel.Collection(Of 公共.控件) = New System.Collections.ObjectModel.Collection(Of 公共.控件)
    ''' <summary>
    ''' Exposes the client area to 容器 users, in place of the inherited member.
    ''' </summary>
    Friend Shadows ReadOnly Property ClipRectangle() As Rectangle Implements 容器.ClipRectangle
        Get
            Return MyBase.ClientRectangle
        End Get
    End Property
    Friend Shadows Property Cursor() As System.Windows.Forms.Cursor Implements 容器.Cursor
        Get
            Return MyBase.Cursor
        End Get
        Set(ByVal value As System.Windows.Forms.Cursor)
            MyBase.Cursor = value
        End Set
    End Property
    ''' <summary>
    ''' Reading returns the real window handle. The setter discards its value, so the factories'
    ''' Handle assignment on this type has no effect.
    ''' </summary>
    Friend Shadows Property Handle As IntPtr
        Get
            Return MyBase.Handle
        End Get
        Set(ByVal value As IntPtr)
        End Set
    End Property

#End Region

End Class
