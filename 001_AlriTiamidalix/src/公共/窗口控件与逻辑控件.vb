' Two kinds of control share the 控件 interface. 窗口控件 owns a real child window and receives its
' messages. It paints by drawing into an off-screen bitmap and then copying that bitmap to the
' window. 逻辑控件 has no window of its own: it asks its 父控件 container to repaint it and is drawn
' through 绘制外观. In both classes the property setters act only when the value actually changes. In
' 逻辑控件 the On... methods raise the matching events, while in 窗口控件 they are empty override points.
Namespace 公共
    ''' <summary>
    ''' Takes over a host Control's handle so the window's messages arrive in WndProc. Drawing goes
    ''' through CreateGraphics and 执行OnPaint, and every geometry property funnels into 窗口矩形.
    ''' </summary>
    Friend Class 窗口控件
        Inherits NativeWindow
        Implements 控件

        Private Const WS_CHILD = &H40000000
        Private Const WS_VISIBLE = &H10000000
        Private Const WM_CREATE = &H1

        Private Const WM_PAINT = &HF
        Private Const WM_MOUSEMOVE = &H200
        Private Const WM_LBUTTONDOWN = &H201
        Private Const WM_LBUTTONUP = &H202
        Private Const WM_MBUTTONDOWN = &H207
        Private Const WM_MBUTTONUP = &H208

        ''' <summary>
        ''' Off-screen bitmap sized to _窗口矩形. 执行OnPaint draws into it and then copies it to the
        ''' window with a single DrawImage.
        ''' </summary>
        Private 绘图缓存 As Bitmap
        ''' <summary>
        ''' Holds the Graphics that 执行OnPaint stores from CreateGraphics' result; CreateGraphics
        ''' hands it back while the size is unchanged.
        ''' </summary>
        Private 绘图缓存Graphics As Graphics


        ''' <summary>
        ''' Set once by the constructor; Parent resolves it back to a Control on each read.
        ''' </summary>
        Private _父窗口句柄 As IntPtr
        Private _窗口矩形 As Rectangle
        ''' <summary>
        ''' On a real change, moves the native window, then copies the four parts into the fields
        ''' that the Left, Top, Width and Height getters read. It then calls OnSizeChanged, which
        ''' happens for a pure move as well as for a resize. The argument passed is Nothing, so
        ''' overrides must not dereference it.
        ''' </summary>
        Friend Property 窗口矩形() As Rectangle
            Get
                Return _窗口矩形
            End Get
            Set(ByVal value As Rectangle)
                If _窗口矩形 <> value Then
                    _窗口矩形 = value
                    窗口处理.设置窗口矩形(Handle, _窗口矩形)
                    _Width = _窗口矩形.Width
                    _Height = _窗口矩形.Height
                    _Left = _窗口矩形.Left
                    _Top = _窗口矩形.Top
                    OnSizeChanged(Nothing)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Throws when the parent handle is zero. Control.FromHandle must find a Control for the
        ''' handle, because the host is added to its Controls collection.
        ''' </summary>
        Friend Sub New(ByVal 父窗口句柄 As System.IntPtr)
            If 父窗口句柄 <> IntPtr.Zero Then
                _父窗口句柄 = 父窗口句柄
                ' Mono's X11 driver takes every child window for a Control's, so a plain Control added to
                ' the parent stands in for the window: this NativeWindow takes its handle and its messages.
                Dim 承载控件 As New Control
                Control.FromHandle(父窗口句柄).Controls.Add(承载控件)
                ' When the host's handle is destroyed, this wrapper releases it as well, so
                ' WndProc stops receiving that window's messages.
                AddHandler 承载控件.HandleDestroyed, Sub() ReleaseHandle()
                Me.AssignHandle(承载控件.Handle)
                ' The handle already exists, so no WM_CREATE arrives for it.
                Call OnLoad(New System.EventArgs)
            Else
                Throw New Exception("未设置父窗口！")
            End If
        End Sub

        ''' <summary>
        ''' The base handling runs first, so each message's default processing is done before the
        ''' dispatch below.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
            MyBase.WndProc(m)
            Select Case m.Msg
                Case WM_CREATE
                    Call OnLoad(New System.EventArgs)
                Case WM_PAINT
                    Call 执行OnPaint()
                Case WM_MOUSEMOVE
                    ' Shift count for the high word. Example: LParam &H320014 gives column &H14 =
                    ' 20 and row &H32 = 50. The row comes from an arithmetic shift, so a high word
                    ' above &H7FFF comes out negative.
                    Dim 移动后的位置_行 As Integer = 16
                    '低16位为列，高16位为行，与进程位数无关。
                    Dim 移动后的位置_列 As Integer = (UInteger.MaxValue >> 移动后的位置_行) And CInt(m.LParam)
                    Dim 移动后的位置_行2 As Integer = (((CInt(m.LParam)) >> 移动后的位置_行))

                    ' Only the position is reported: no button, zero clicks and zero wheel delta.
                    Call OnMouseMove(New MouseEventArgs(System.Windows.Forms.MouseButtons.None, 0, 移动后的位置_列, 移动后的位置_行2, 0))

                ' Button messages reach no handler here, so this WndProc never calls OnMouseDown,
                ' OnMouseUp or OnClick.
                Case WM_LBUTTONDOWN, WM_MBUTTONDOWN

                Case WM_LBUTTONUP, WM_MBUTTONUP

            End Select

        End Sub

        ''' <summary>
        ''' Returns Nothing while either side of _窗口矩形 is zero or negative, so nothing is painted
        ''' until the window has a size. Example: a 200×100 rectangle with no buffer yet creates a
        ''' 200×100 bitmap and a fresh Graphics on it.
        ''' </summary>
        Friend Shadows Function CreateGraphics() As Graphics
            If _窗口矩形.Width > 0 AndAlso _窗口矩形.Height > 0 Then
                If 绘图缓存 Is Nothing Then
                    绘图缓存 = New Bitmap(_窗口矩形.Width, _窗口矩形.Height)
                    Return Graphics.FromImage(绘图缓存)
                Else
                    ' The buffer follows only _窗口矩形. When the rectangle's size changes, the old
                    ' bitmap and Graphics are disposed and new ones made. When it is unchanged, the
                    ' Graphics kept by 执行OnPaint is reused.
                    If 绘图缓存.Size <> _窗口矩形.Size Then
                        If 绘图缓存Graphics IsNot Nothing Then 绘图缓存Graphics.Dispose()
                        绘图缓存.Dispose()
                        绘图缓存 = New Bitmap(_窗口矩形.Width, _窗口矩形.Height)
                        Return Graphics.FromImage(绘图缓存)
                    Else
                        Return 绘图缓存Graphics
                    End If

                End If
            Else
                Return Nothing
            End If

        End Function

#Region "事件"
        ''' <summary>
        ''' Receives the buffer's Graphics, not the window's. Whatever it draws appears only after
        ''' 执行OnPaint copies the bitmap to the window.
        ''' </summary>
        Protected Friend Overridable Sub OnPaint(ByVal e As PaintEventArgs)


        End Sub
        ''' <summary>
        ''' Called with Nothing from 窗口矩形 on any move or resize.
        ''' </summary>
        Friend Overridable Sub OnSizeChanged(e As System.EventArgs)

        End Sub
        ''' <summary>
        ''' Called once from the constructor, and again if a WM_CREATE message arrives.
        ''' </summary>
        Friend Overridable Sub OnLoad(e As System.EventArgs)

        End Sub
        Friend Overridable Sub OnClick(e As System.EventArgs)

        End Sub
        Friend Overridable Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)

        End Sub
        Friend Overridable Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)

        End Sub
        ''' <summary>
        ''' Fed from WM_MOUSEMOVE with client coordinates decoded from LParam.
        ''' </summary>
        Friend Overridable Sub OnMouseMove(e As System.Windows.Forms.MouseEventArgs)

        End Sub
        Friend Overridable Sub OnMouseWheel(e As System.Windows.Forms.MouseEventArgs)

        End Sub

        ''' <summary>
        ''' Works in three steps: get the buffer's Graphics, let OnPaint draw on it, then copy the
        ''' whole bitmap to the window at 0,0. Storing the result in 绘图缓存Graphics is what lets
        ''' CreateGraphics reuse it on the next paint of the same size.
        ''' </summary>
        Friend Sub 执行OnPaint()
            绘图缓存Graphics = CreateGraphics()
            If Not 绘图缓存Graphics Is Nothing Then
                ' The clip rectangle is the window's size at 0,0, where the buffer starts.
                OnPaint(New PaintEventArgs(绘图缓存Graphics, New Rectangle(Point.Empty, 窗口矩形.Size)))
                ' A Graphics for the window itself is created and disposed on every paint; only
                ' the buffer's Graphics is kept between paints.
                Using 窗口Graphics As Graphics = Graphics.FromHwnd(Me.Handle)
                    窗口Graphics.DrawImage(绘图缓存, 0, 0)
                End Using
            End If
        End Sub


#End Region
        Private Sub 闭锁布局()
            _闭锁布局状态 = True
        End Sub
        Private _闭锁布局状态 As Boolean = False
        ''' <summary>
        ''' Repaints immediately through 执行OnPaint rather than invalidating, and does nothing while
        ''' hidden.
        ''' </summary>
        Friend Overridable Sub Refresh()
            If Visible Then
                执行OnPaint()
            End If

        End Sub

#Region "属性"
        Private ReadOnly Property 闭锁布局状态 As Boolean
            Get
                Return _闭锁布局状态
            End Get
        End Property
        ''' <summary>
        ''' Returns the control the host was added to, not the host itself.
        ''' </summary>
        Friend ReadOnly Property Parent() As System.Windows.Forms.Control
            Get
                Return Windows.Forms.Control.FromHandle(_父窗口句柄)
            End Get
        End Property

        ''' <summary>
        ''' Hiding calls Refresh, which skips invisible windows, so turning Visible off paints
        ''' nothing.
        ''' </summary>
        Friend Property Visible() As Boolean Implements 控件.Visible
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                If _Visible <> value Then
                    _Visible = value
                    If Not 闭锁布局状态 Then
                        Refresh()
                    End If
                End If
            End Set
        End Property
        Private _Visible As Boolean = True

        ''' <summary>
        ''' Each of the four geometry setters builds a new rectangle from the three stored values
        ''' plus the new one and assigns it to 窗口矩形. Example: setting Width = 100 with Left 10, Top
        ''' 20 and Height 30 assigns Rectangle(10, 20, 100, 30).
        ''' </summary>
        Friend Property Height() As Integer Implements 控件.Height
            Get
                Return _Height
            End Get
            Set(ByVal value As Integer)
                If _Height <> value Then
                    窗口矩形 = New Rectangle(_Left, _Top, _Width, value)
                End If
            End Set
        End Property
        Private _Height As Integer
        Private _Left As Integer
        Friend Property Left() As Integer Implements 控件.Left
            Get
                Return _Left
            End Get
            Set(ByVal value As Integer)
                If _Left <> value Then
                    窗口矩形 = New Rectangle(value, _Top, _Width, _Height)
                End If
            End Set
        End Property
        Private _Top As Integer
        Friend Property Top() As Integer Implements 控件.Top
            Get
                Return _Top
            End Get
            Set(ByVal value As Integer)
                If _Top <> value Then
                    窗口矩形 = New Rectangle(_Left, value, _Width, _Height)
                End If
            End Set
        End Property
        Private _Width As Integer

        Friend Property Width() As Integer Implements 控件.Width
            Get
                Return _Width
            End Get
            Set(ByVal value As Integer)
                If _Width <> value Then
                    窗口矩形 = New Rectangle(_Left, _Top, value, _Height)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Left empty; this class draws through OnPaint rather than 绘制外观.
        ''' </summary>
        Private Sub 控件_绘制外观(ByVal GDI_Plus_缓存参数 As System.Windows.Forms.PaintEventArgs, Optional 动画参数 As 逻辑控件.控件动画参数 = Nothing) Implements 控件.绘制外观

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' A windowless control drawn by its 父控件 container. Refresh asks the container to repaint this
    ''' control, and the container's call to 绘制外观 triggers OnLoad once and then OnPaint.
    ''' </summary>
    Friend Class 逻辑控件
        Implements 控件

        Private _Text As String = ""

        Friend 终止变化 As Boolean = False
        Friend 鼠标首次进入 As Boolean = True
        Friend 鼠标首次离开 As Boolean = False

        Friend Property 外边距 As 边距

        ''' <summary>
        ''' The 不透明度 setter copies each new opacity into this object's 临时不透明度.
        ''' </summary>
        Friend Property 当前动画参数 As New 控件动画参数
        Friend Class 控件动画参数
            Public 结束位置 As Point
            Public 变化速率 As Single
            Public 放大倍数 As Single
            Public 放大中心 As Point
            Public 初始Alpha As Integer
            Public 结束Alpha As Integer
            Public Property 临时不透明度 As Integer = 40 '鼠标进入时的不透明度
        End Class

        Friend Property Tag As Object

        Friend Overridable Property Handle As IntPtr

        Friend Property 角度 As Single


        Friend Property Name As String
        Friend Property 父控件 As 容器


        Friend Property 鼠标进入不透明度 As Integer = 80
        Friend Property 背景图片 As Image

        Friend ReadOnly Property 闭锁布局状态 As Boolean
            Get
                Return _闭锁布局状态
            End Get
        End Property
        Private _闭锁布局状态 As Boolean = False
        ''' <summary>
        ''' While locked, the Visible, Text and 不透明度 setters skip Refresh, the geometry setters skip
        ''' Resize, and 绘制外观 skips OnPaint. The new values are still stored.
        ''' </summary>
        Friend Sub 闭锁布局()
            _闭锁布局状态 = True
        End Sub
        ''' <summary>
        ''' Unlocks and, by default, repaints once. It does not raise Resize, so a caller that moved
        ''' or sized the control while locked must call 开放Resize for that.
        ''' </summary>
        Friend Sub 开放布局(Optional 是否刷新 As Boolean = True)
            _闭锁布局状态 = False
            If 是否刷新 Then
                Refresh()
            End If
        End Sub


        ''' <summary>
        ''' The only place where Resize is raised.
        ''' </summary>
        Friend Sub 开放Resize()
            RaiseEvent Resize(Me, New EventArgs)
        End Sub

        Friend Overridable Property BackColor As Color = Color.White

        Friend Property Text() As String
            Get
                Return _Text
            End Get
            Set(ByVal value As String)
                ' VB string comparison treats Nothing as equal to an empty string, so setting
                ' Nothing while the text is empty changes nothing and does not repaint.
                If _Text <> value Then
                    _Text = value
                    If Not 闭锁布局状态 Then
                        Refresh()
                    End If
                End If
            End Set
        End Property

        Friend Overridable Property Font As Font = New Font("宋体", 9)

        Friend Overridable Property ForeColor As Color = Color.Yellow

        ''' <summary>
        ''' Each geometry setter stores the new value and, unless layout is locked, raises Resize;
        ''' none of them repaints by itself.
        ''' </summary>
        Friend Overridable Property Left() As Integer Implements 控件.Left
            Get
                Return _Left
            End Get
            Set(ByVal value As Integer)
                If _Left <> value Then
                    _Left = value
                    If Not 闭锁布局状态 Then
                        开放Resize()
                    End If
                End If
            End Set
        End Property
        Private _Left As Integer

        Friend Overridable Property Top() As Integer Implements 控件.Top
            Get
                Return _Top
            End Get
            Set(value As Integer)
                If _Top <> value Then
                    _Top = value
                    If Not 闭锁布局状态 Then
                        开放Resize()
                    End If
                End If
            End Set
        End Property
        Private _Top As Integer

        Friend Overridable Property Width() As Integer Implements 控件.Width
            Get
                Return _Width
            End Get
            Set(value As Integer)
                If _Width <> value Then
                    _Width = value
                    If Not 闭锁布局状态 Then
                        开放Resize()
                    End If
                End If
            End Set
        End Property
        Private _Width As Integer

        Friend Overridable Property Height() As Integer Implements 控件.Height
            Get
                Return _Height
            End Get
            Set(value As Integer)
                If _Height <> value Then
                    _Height = value
                    If Not 闭锁布局状态 Then
                        开放Resize()
                    End If
                End If
            End Set
        End Property
        Private _Height As Integer

        Friend Property Visible() As Boolean Implements 控件.Visible
            Get
                Return _Visible
            End Get
            Set(ByVal value As Boolean)
                If _Visible <> value Then
                    _Visible = value
                    If Not 闭锁布局状态 Then
                        Refresh()
                    End If
                End If
            End Set
        End Property
        Private _Visible As Boolean = True

        ''' <summary>
        ''' Unlike the other setters, this one has no change check. Every assignment, even of the
        ''' same value, refreshes unless layout is locked.
        ''' </summary>
        Friend Property 不透明度 As Integer
            Set(ByVal value As Integer)
                _不透明度 = value
                If Not 当前动画参数 Is Nothing Then
                    当前动画参数.临时不透明度 = _不透明度
                End If

                If Not 闭锁布局状态 Then
                    Refresh()
                End If
            End Set
            Get
                Return _不透明度
            End Get
        End Property
        ''' <summary>
        ''' Setting this also sets the container's cursor, so 父控件 must be assigned first.
        ''' </summary>
        Friend Overridable Property Cursor As Cursor
            Get
                Return _Cursor

            End Get
            Set(value As Cursor)
                _Cursor = value
                父控件.Cursor = value
            End Set
        End Property
        Private _Cursor As Cursor = System.Windows.Forms.Cursors.Default

        Private _不透明度 As Integer = 0

#Region "事件"



        Friend Event Resize(ByVal sender As 逻辑控件, ByVal e As EventArgs)
        Friend Event MouseDown(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)
        Friend Event MouseUp(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)
        Friend Event MouseMove(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)
        Friend Event MouseEnter(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)
        Friend Event MouseLeave(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)
        Friend Event MouseWheel(ByVal sender As 逻辑控件, ByVal e As MouseEventArgs)

        Friend Event Load(ByVal sender As 逻辑控件, ByVal e As EventArgs)

        Friend Event Click(ByVal sender As 逻辑控件, ByVal e As EventArgs)
#End Region

        ''' <summary>
        ''' Requires 父控件 when visible; a hidden control requests no repaint.
        ''' </summary>
        Friend Overridable Sub Refresh()
            If Visible Then
                父控件.Refresh(Me)
            End If

        End Sub


        Friend Sub 绘制外观(ByVal GDI_Plus_缓存参数 As PaintEventArgs, Optional 动画参数 As 控件动画参数 = Nothing) Implements 控件.绘制外观

            ' A Static local in an instance method is kept per instance, so OnLoad runs once per
            ' control, on its first draw. This happens even while layout is locked, and the
            ' PaintEventArgs is passed on as the EventArgs.
            Static 首次加载控件 As Boolean = True
            If 首次加载控件 Then
                首次加载控件 = False
                OnLoad(GDI_Plus_缓存参数)
            End If
            If Not _闭锁布局状态 Then
                OnPaint(GDI_Plus_缓存参数, 动画参数)
            End If
        End Sub

        ''' <summary>
        ''' Override point for drawing; 动画参数 is Nothing unless the caller passes one.
        ''' </summary>
        Friend Overridable Sub OnPaint(ByVal GDI_Plus_缓存参数 As PaintEventArgs, Optional 动画参数 As 控件动画参数 = Nothing)

        End Sub
        ''' <summary>
        ''' An override of any of these On... methods that skips the base call also stops the
        ''' matching event from being raised.
        ''' </summary>
        Friend Overridable Sub OnMouseDown(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseDown(Me, e)

        End Sub
        Friend Overridable Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
        Friend Overridable Sub OnMouseMove(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
        Friend Overridable Sub OnMouseEnter(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseEnter(Me, e)
        End Sub
        Friend Overridable Sub OnMouseLeave(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseLeave(Me, e)
        End Sub
        Friend Overridable Sub OnMouseWheel(e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent MouseWheel(Me, e)
        End Sub
        Friend Overridable Sub OnLoad(e As System.EventArgs)
            RaiseEvent Load(Me, e)
        End Sub
        Friend Overridable Sub OnClick(e As System.EventArgs)
            RaiseEvent Click(Me, e)
        End Sub

    End Class

End Namespace
