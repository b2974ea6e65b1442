''' <summary>
''' 页面里各个窗口的基类：记着窗口矩形与子元素集；有原生窗口句柄的（页面窗口、html元素控件）收到 WM_PAINT 时
''' 在绘图缓存上绘制，再整幅画到窗口上。其余元素没有句柄，由父窗口画在父窗口的绘图缓存上。
''' </summary>
Friend MustInherit Class 窗口基
    Inherits NativeWindow

    Private Const WS_CHILD = &H40000000
    Private Const WS_VISIBLE = &H10000000
    Private Const WM_PAINT = &HF

    Private _窗口矩形 As Rectangle
    Private 绘图缓存 As Bitmap
    Friend 绘图缓存Graphics As Graphics
    Friend ReadOnly 子元素集 As New List(Of 窗口基)

    ''' <summary>
    ''' 作为父窗口的子窗口创建原生窗口。
    ''' </summary>
    Protected Sub 创建窗口(父窗口句柄 As IntPtr)
        If 父窗口句柄 = IntPtr.Zero Then Throw New Exception("未设置父窗口！")
        Dim CP As New CreateParams
        CP.Caption = ""
        CP.Style = WS_CHILD Or WS_VISIBLE
        CP.Parent = 父窗口句柄
        Me.CreateHandle(CP)
    End Sub

    ''' <summary>
    ''' 窗口在父窗口中的位置与大小；改变时移动原生窗口（如有）并引发 OnSizeChanged。
    ''' </summary>
    Friend Property 窗口矩形 As Rectangle
        Get
            Return _窗口矩形
        End Get
        Set(value As Rectangle)
            If _窗口矩形 <> value Then
                _窗口矩形 = value
                If Handle <> IntPtr.Zero Then SetWindowPos(Handle, 0, value.X, value.Y, value.Width, value.Height, 0)
                OnSizeChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    Friend Property 宽 As Integer
        Get
            Return _窗口矩形.Width
        End Get
        Set(value As Integer)
            窗口矩形 = New Rectangle(左, 顶, value, 高)
        End Set
    End Property

    Friend Property 高 As Integer
        Get
            Return _窗口矩形.Height
        End Get
        Set(value As Integer)
            窗口矩形 = New Rectangle(左, 顶, 宽, value)
        End Set
    End Property

    Friend Property 左 As Integer
        Get
            Return _窗口矩形.Left
        End Get
        Set(value As Integer)
            窗口矩形 = New Rectangle(value, 顶, 宽, 高)
        End Set
    End Property

    Friend Property 顶 As Integer
        Get
            Return _窗口矩形.Top
        End Get
        Set(value As Integer)
            窗口矩形 = New Rectangle(左, value, 宽, 高)
        End Set
    End Property

    Protected Overrides Sub WndProc(ByRef m As Message)
        MyBase.WndProc(m)
        If m.Msg = WM_PAINT Then 触发WM_PAINT()
    End Sub

    ''' <summary>
    ''' 在绘图缓存上执行 OnPaint，再把绘图缓存画到原生窗口上；没有句柄或大小为零时不画。
    ''' </summary>
    Friend Sub 触发WM_PAINT()
        If Handle = IntPtr.Zero OrElse 宽 <= 0 OrElse 高 <= 0 Then Return
        If 绘图缓存 Is Nothing OrElse 绘图缓存.Size <> _窗口矩形.Size Then
            绘图缓存 = New Bitmap(宽, 高)
            绘图缓存Graphics = Graphics.FromImage(绘图缓存)
        End If
        OnPaint(New PaintEventArgs(绘图缓存Graphics, New Rectangle(0, 0, 宽, 高)))
        Using 窗口Graphics As Graphics = Graphics.FromHwnd(Handle)
            窗口Graphics.DrawImage(绘图缓存, 0, 0)
        End Using
    End Sub

    Friend Overridable Sub OnPaint(e As PaintEventArgs)
    End Sub

    Friend Overridable Sub OnSizeChanged(e As EventArgs)
    End Sub
End Class
