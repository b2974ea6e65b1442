''' <summary>
''' 页面里各个窗口的基类：记着窗口矩形与子元素集。有窗口的（页面窗口、html元素控件）重绘时在绘图缓存上绘制，
''' 再整幅画到窗口上；其余元素没有窗口，由父窗口画在父窗口的绘图缓存上。
''' Mono 上不单独属于控件的 NativeWindow 不能作可见的子窗口（Control.FromHandle 会失败），
''' 所以窗口由一个承载控件担当：它加在父窗口上，它的重绘就是 WM_PAINT。
''' </summary>
Friend MustInherit Class 窗口基
    Inherits NativeWindow

    Private _窗口矩形 As Rectangle
    ''' <summary>
    ''' Nothing for windowless elements. Handle and 触发WM_PAINT test it to tell the two kinds apart.
    ''' </summary>
    Private 承载控件 As Control
    ''' <summary>
    ''' Reused while its size matches the window, and recreated in 触发WM_PAINT when the size changes.
    ''' </summary>
    Private 绘图缓存 As Bitmap
    Friend 绘图缓存Graphics As Graphics
    Friend ReadOnly 子元素集 As New List(Of 窗口基)

    ''' <summary>
    ''' 作为父窗口（句柄所属的控件）的子窗口创建窗口；像新建的 Windows 子窗口一样放在最上面。
    ''' </summary>
    Protected Sub 创建窗口(父窗口句柄 As IntPtr)
        ' The check runs before any control is created, so nothing is added when the handle is
        ' zero.
        If 父窗口句柄 = IntPtr.Zero Then Throw New Exception("未设置父窗口！")
        承载控件 = New Control
        ' The host's own e.Graphics is not used. Painting goes to the bitmap, which is then copied
        ' with CreateGraphics.
        AddHandler 承载控件.Paint, Sub(sender, e) 触发WM_PAINT()
        ' Control.FromHandle returns Nothing for a handle that does not belong to a WinForms
        ' control, and the Controls access would then throw.
        Control.FromHandle(父窗口句柄).Controls.Add(承载控件)
        承载控件.BringToFront()
    End Sub

    ''' <summary>
    ''' 窗口的句柄；没有窗口的元素为 IntPtr.Zero。
    ''' </summary>
    Friend Shadows ReadOnly Property Handle As IntPtr
        Get
            ' Reading 承载控件.Handle creates the host's native window if it does not exist yet.
            Return If(承载控件 Is Nothing, IntPtr.Zero, 承载控件.Handle)
        End Get
    End Property

    ''' <summary>
    ''' 窗口在父窗口中的位置与大小；改变时移动窗口（如有）并引发 OnSizeChanged。
    ''' </summary>
    Friend Property 窗口矩形 As Rectangle
        Get
            Return _窗口矩形
        End Get
        Set(value As Rectangle)
            ' Setting an equal rectangle does nothing. OnSizeChanged fires for any change,
            ' including a pure move.
            If _窗口矩形 <> value Then
                _窗口矩形 = value
                If 承载控件 IsNot Nothing Then 承载控件.Bounds = value
                OnSizeChanged(EventArgs.Empty)
            End If
        End Set
    End Property

    ''' <summary>
    ''' 宽, 高, 左 and 顶 each rebuild the full rectangle through 窗口矩形, so the move and OnSizeChanged
    ''' rules apply to them too.
    ''' </summary>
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

    ''' <summary>
    ''' 在绘图缓存上执行 OnPaint，再把绘图缓存画到窗口上；没有窗口或大小为零时不画。
    ''' </summary>
    Friend Sub 触发WM_PAINT()
        If 承载控件 Is Nothing OrElse 宽 <= 0 OrElse 高 <= 0 Then Return
        ' For example, resizing from 100x50 to 120x50 makes a new bitmap and Graphics on the next
        ' paint.
        If 绘图缓存 Is Nothing OrElse 绘图缓存.Size <> _窗口矩形.Size Then
            绘图缓存 = New Bitmap(宽, 高)
            绘图缓存Graphics = Graphics.FromImage(绘图缓存)
        End If
        ' OnPaint gets the bitmap's Graphics and a rectangle in local coordinates starting at (0,
        ' 0), covering the whole window.
        OnPaint(New PaintEventArgs(绘图缓存Graphics, New Rectangle(0, 0, 宽, 高)))
        Using 窗口Graphics As Graphics = 承载控件.CreateGraphics
            窗口Graphics.DrawImage(绘图缓存, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' This and OnSizeChanged are empty hooks for subclasses to override.
    ''' </summary>
    Friend Overridable Sub OnPaint(e As PaintEventArgs)
    End Sub

    Friend Overridable Sub OnSizeChanged(e As EventArgs)
    End Sub
End Class
