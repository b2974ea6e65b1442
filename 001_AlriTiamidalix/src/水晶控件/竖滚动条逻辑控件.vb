' Implements a vertical scroll bar. OnPaint computes the arrow buttons, the track and the thumb
' from the size, MaxValue and 大步长, stores them in fields, and draws them. The mouse handlers
' hit-test against those stored rectangles, so they always reflect the last paint. Arrow clicks
' move Value by 小步长, track clicks by 大步长, and dragging the thumb maps the pointer back to a value.
' The wheel moves by the larger of twice 小步长 and half 大步长.
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 水晶控件
Friend Class 竖滚动条逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.公共.逻辑控件
    Private _Value As Integer = 0
    ''' <summary>
    ''' This is evaluated while MaxValue is still 0, so the starting big step is Max(1, 0) = 1.
    ''' </summary>
    Private _大步长 As Integer = Math.Max(1, Me.MaxValue / 10)
    Private _小步长 As Integer = 1
    Private _MaxValue As Integer = 0
    Private 减小按钮位置 As Rectangle
    Private 增大按钮位置 As Rectangle
    Private 绝对位置 As Rectangle
    Private 当前条域 As Rectangle
    Private 条总长度 As Integer
    Private 条长度 As Integer
    Private 值域总长度 As Integer
    Private 条顶位置 As Integer
    Private 单位移动距离 As Single
    ''' <summary>
    ''' True while a thumb drag is in progress. It is Friend, so code elsewhere in the assembly can
    ''' read or clear it.
    ''' </summary>
    Friend 鼠标在条域上被按下 As Boolean = False
    Private 鼠标在条域上被按下时的位置 As Point
    Private 鼠标在条域上被按下时的Value As Integer
    ''' <summary>
    ''' Distance from the thumb top to the press point, kept so the thumb does not jump under the
    ''' pointer while dragging.
    ''' </summary>
    Private 鼠标在条域上被按下时与条域顶的距离 As Integer
    ''' <summary>
    ''' 在水晶控件的当前值发生改变时发生
    ''' </summary>
    ''' <remarks></remarks>
    Friend Event ValueChanged(ByVal sender As AlriTia.midalix.水晶界面类库.公共.逻辑控件, ByVal e As EventArgs)
    ''' <summary>
    ''' 获取或设置水晶控件的大步长
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 大步长 As Integer
        Get
            Return Me._大步长
        End Get
        Set(ByVal value As Integer)
            If Me._大步长 <> value Then
                Me._大步长 = value
                ' In this setter and the two below, the value is stored but not repainted while
                ' layout is locked.
                If Me.闭锁布局状态 = False Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' 获取或设置水晶控件的小步长
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 小步长 As Integer
        Get
            Return Me._小步长
        End Get
        Set(ByVal value As Integer)
            If Me._小步长 <> value Then
                Me._小步长 = value
                If Me.闭锁布局状态 = False Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' 获取或设置水晶控件的值域总数
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property MaxValue As Integer
        Get
            Return Me._MaxValue
        End Get
        Set(ByVal value As Integer)
            If Me._MaxValue <> value Then
                Me._MaxValue = value
                If Me.闭锁布局状态 = False Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' 获取或设置水晶控件的当前值
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property Value As Integer
        Get
            Return Me._Value
        End Get
        Set(ByVal value As Integer)
            ' In-range values raise ValueChanged only when they differ from the current value.
            ' Out-of-range values are clamped, reassigned and reported every time: with MaxValue
            ' 100, setting 150 stores 100 and raises the event even if 100 was already stored.
            ' While layout is locked, the value changes without a repaint or event.
            If value >= 0 AndAlso value <= Me.MaxValue Then
                If Me._Value <> value Then
                    Me._Value = value
                    If Me.闭锁布局状态 = False Then
                        Me.Refresh()
                        RaiseEvent ValueChanged(Me, New EventArgs)
                    End If
                End If
            Else
                If value < 0 Then
                    Me._Value = 0
                    If Me.闭锁布局状态 = False Then
                        Me.Refresh()
                        RaiseEvent ValueChanged(Me, New EventArgs)
                    End If
                End If
                If value > Me.MaxValue Then
                    Me._Value = Me.MaxValue
                    If Me.闭锁布局状态 = False Then
                        Me.Refresh()
                        RaiseEvent ValueChanged(Me, New EventArgs)
                    End If
                End If
            End If
        End Set
    End Property
    ''' <summary>
    ''' 在鼠标按键被释放时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        Me.鼠标在条域上被按下 = False
    End Sub
    ''' <summary>
    ''' 在鼠标移动时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Me.鼠标在条域上被按下 = True Then
            ' This is the inverse of the thumb-top formula in OnPaint: (pointer Y - track top -
            ' grab offset) / 单位移动距离. For example, top 0, Width 18, grab offset 5, unit 2 and a
            ' pointer at 60 give (60-19-5)/2 = 18, and the setter clamps the result.
            Me.Value = ((e.Location.Y - (Me.绝对位置.Top + Me.Width + 1)) - 鼠标在条域上被按下时与条域顶的距离) / 单位移动距离
        End If
    End Sub
    ''' <summary>
    ''' 在鼠标按键被按下时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' These rectangles come from the last OnPaint, in the same coordinates as that paint's
        ' clip rectangle.
        If 点在矩形内部(e.Location, 当前条域) Then
            Me.鼠标在条域上被按下 = True
            Me.鼠标在条域上被按下时的位置 = e.Location
            Me.鼠标在条域上被按下时的Value = Me.Value
            Me.鼠标在条域上被按下时与条域顶的距离 = e.Y - Me.条顶位置
        Else
            Me.鼠标在条域上被按下 = False
            If 点在矩形内部(e.Location, 减小按钮位置) Then
                Me.Value = Me.Value - Me.小步长
            ElseIf 点在矩形内部(e.Location, 增大按钮位置) Then
                Me.Value = Me.Value + Me.小步长
            Else
                ' A track click pages by 大步长 toward the pointer: above the thumb decreases Value,
                ' below it increases Value.
                If e.Location.Y < Me.当前条域.Top Then
                    Me.Value = Me.Value - Me.大步长
                End If
                If e.Location.Y > Me.当前条域.Bottom Then
                    Me.Value = Me.Value + Me.大步长
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' 在鼠标移入水晶控件时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseEnter(ByVal e As MouseEventArgs)
        ' Create the parameters if none exist, then switch to the hover opacity and repaint
        ' through the parent.
        If Me.当前动画参数 IsNot Nothing Then
            Me.当前动画参数.临时不透明度 = Me.鼠标进入不透明度
        Else
            Me.当前动画参数 = New 控件动画参数
            Me.当前动画参数.临时不透明度 = Me.鼠标进入不透明度
        End If
        MyBase.OnMouseEnter(e)
        Me.父控件.Refresh(Me)
    End Sub
    ''' <summary>
    ''' 在鼠标移开水晶控件时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseLeave(ByVal e As MouseEventArgs)
        If Me.当前动画参数 IsNot Nothing Then
            Me.当前动画参数.临时不透明度 = Me.不透明度
        Else
            Me.当前动画参数 = New 控件动画参数
            Me.当前动画参数.临时不透明度 = Me.不透明度
        End If
        MyBase.OnMouseLeave(e)
        Me.父控件.Refresh(Me)
    End Sub
    ''' <summary>
    ''' 在滚动轮滚动时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        ' A positive Delta lowers Value. For example, 小步长 1 and 大步长 10 move Value by Max(2, 5) = 5
        ' per wheel event.
        Me.Value = Me.Value - Math.Max(Me.小步长 * 2, Me.大步长 / 2) * Math.Sign(e.Delta)
    End Sub
    ''' <summary>
    ''' 在控件需要重绘自己时发生：先按当前大小、值域和步长算出两端按钮、滑道与条域（鼠标处理按这些位置判断），再画出来。
    ''' 两端按钮是宽×宽的方块，滑道在两按钮之间、各隔 1 像素；条长按大步长在值域中所占的比例，至少一个宽度。
    ''' </summary>
    Friend Overrides Sub OnPaint(ByVal GDI_Plus_缓存参数 As PaintEventArgs, Optional ByVal 动画参数 As 控件动画参数 = Nothing)
        MyBase.OnPaint(GDI_Plus_缓存参数, 动画参数)
        Me.绝对位置 = GDI_Plus_缓存参数.ClipRectangle
        Me.减小按钮位置 = New Rectangle(Me.绝对位置.Left, Me.绝对位置.Top, Me.Width, Me.Width)
        Me.增大按钮位置 = New Rectangle(Me.绝对位置.Left, Me.绝对位置.Top + Me.Height - Me.Width, Me.Width, Me.Width)
        ' Worked example: Width 18, Height 200, MaxValue 90 and 大步长 10 give a track of 200-36-2 =
        ' 162, a range of 100 and a thumb of Max(18, 1620\100 = 16) = 18. The unit is (162-18)/90
        ' = 1.6, so Value 45 puts the thumb top at top+18+1+Int(72) = top+91.
        Me.条总长度 = Math.Max(0, Me.Height - Me.Width * 2 - 2)
        Me.值域总长度 = Me.MaxValue + Me.大步长
        Me.条长度 = Math.Min(Me.条总长度, Math.Max(Me.Width, Me.条总长度 * Me.大步长 \ Math.Max(1, Me.值域总长度)))
        ' The Max(1, ...) guards keep the unit positive and the division defined when MaxValue is
        ' 0 or the thumb fills the whole track.
        Me.单位移动距离 = Math.Max(1, Me.条总长度 - Me.条长度) / Math.Max(1, Me.MaxValue)
        Me.条顶位置 = Me.减小按钮位置.Bottom + 1 + Int(Me.Value * Me.单位移动距离)
        Me.当前条域 = New Rectangle(Me.绝对位置.Left, Me.条顶位置, Me.Width, Me.条长度)

        Dim g As Graphics = GDI_Plus_缓存参数.Graphics
        g.SetClip(Me.父控件.ClipRectangle)
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim 四分宽 As Integer = Me.Width \ 4
        ' The thumb and arrows use twice the track opacity, capped at 255.
        Using 滑道笔刷 As New SolidBrush(Color.FromArgb(动画参数.临时不透明度, Me.BackColor)), _
              条笔刷 As New SolidBrush(Color.FromArgb(Math.Min(255, 动画参数.临时不透明度 * 2), Me.BackColor))
            g.FillRectangle(滑道笔刷, Me.绝对位置.Left, Me.绝对位置.Top, Me.Width, Me.Height)
            g.FillPath(条笔刷, 画圆角矩形(Me.Width / 2.0F, Me.当前条域))
            With Me.减小按钮位置
                ' The arrow triangles are inset a quarter of the width on each side. The top one
                ' points up and the bottom one points down.
                g.FillPolygon(条笔刷, New Point() {New Point(.Left + .Width \ 2, .Top + 四分宽), New Point(.Left + 四分宽, .Bottom - 四分宽), New Point(.Right - 四分宽, .Bottom - 四分宽)})
            End With
            With Me.增大按钮位置
                g.FillPolygon(条笔刷, New Point() {New Point(.Left + .Width \ 2, .Bottom - 四分宽), New Point(.Left + 四分宽, .Top + 四分宽), New Point(.Right - 四分宽, .Top + 四分宽)})
            End With
        End Using
    End Sub
    ''' <summary>
    ''' 在控件第一次被加载时发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnLoad(ByVal e As EventArgs)
        ' Defaults are filled in while layout is locked: opacity 40, width 18 and height 50, each
        ' only if it is still 0.
        Me.闭锁布局()
        If Me.不透明度 = 0 Then
            Me.不透明度 = 40
        End If
        If Me.Width = 0 Then
            Me.Width = 18
        End If
        If Me.Height = 0 Then
            Me.Height = 50
        End If
        Me.开放布局(False)
        ' Reset to 0 after unlocking, so that a change can be repainted and reported.
        Me.Value = 0
        MyBase.OnLoad(e)
    End Sub
End Class
End Namespace
