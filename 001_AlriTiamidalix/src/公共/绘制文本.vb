' Wraps native drawing and window calls for the shared UI code. Text can be drawn through GDI+ by
' reading the native handles out of the managed Graphics, Font and Brush objects and handing them
' to GdipDrawString. It can also be drawn or measured through GDI on a window's device context,
' which each call gets and releases itself. 绘制图形 gives a strict point-in-rectangle test and builds
' rounded-rectangle paths, and 窗口处理 moves and resizes windows with SetWindowPos while keeping
' their Z order. Every method is shared and works only on its arguments, so no state carries
' between calls.
Namespace 公共
    Class 绘制文本
#Region "=====处理GDI+ v1.01====="
        ''' <summary>
        ''' Interop copy of the four-float layout box GDI+ takes by reference; the fields are
        ''' declared in X, Y, Width, Height order because a structure's fields are laid out in
        ''' declaration order when it is marshalled.
        ''' </summary>
        Private Structure gpRectF
            Friend X As Single
            Friend Y As Single
            Friend Width As Single
            Friend Height As Single

            Friend Sub New(ByVal x As Single, ByVal y As Single, ByVal width As Single, ByVal height As Single)
                Me.X = x
                Me.Y = y
                Me.Width = width
                Me.Height = height
            End Sub

            Friend Sub New(ByVal rect As RectangleF)
                Me.X = rect.X
                Me.Y = rect.Y
                Me.Width = rect.Width
                Me.Height = rect.Height
            End Sub

            Friend ReadOnly Property SizeF() As SizeF
                Get
                    Return New SizeF(Width, Height)
                End Get
            End Property

            Friend Function ToRectangleF() As RectangleF
                Return New RectangleF(X, Y, Width, Height)
            End Function
        End Structure
        ''' <summary>
        ''' Unicode marshalling sends the text as UTF-16, so the length argument counts characters,
        ''' which is why the caller passes 文本.Length.
        ''' </summary>
        Private Declare Unicode Function GdipDrawString Lib "gdiplus.dll" (ByVal graphics As IntPtr, _
                                                ByVal textString As String, _
                                                ByVal length As Integer, _
                                                ByVal font As IntPtr, _
                                                ByRef layoutRect As gpRectF, _
                                                ByVal stringFormat As IntPtr, _
                                                ByVal brush As IntPtr) As Integer
        ''' <summary>
        ''' Draws text by calling GDI+ directly with handles taken from private fields looked up by
        ''' name. If a field is not found, GetField returns Nothing and the GetValue that follows
        ''' throws.
        ''' </summary>
        Friend Shared Sub 绘制文本GDIplus版(ByVal g As Graphics, _
                                             ByVal 文本 As String, _
                                             ByVal 字体 As Font, _
                                             ByVal 笔刷 As Brush, _
                                             ByVal 字串格式 As StringFormat, _
                                             ByVal Rect As RectangleF)
            '取 Graphics 内部句柄
            Dim g_HDC As IntPtr
            ' The field value comes back as Object and is converted to IntPtr when it is assigned
            ' to g_HDC.
            Dim g_Type As Type = GetType(Graphics)
            Dim g_FieldInfo As Reflection.FieldInfo
            g_FieldInfo = g_Type.GetField("nativeGraphics", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            g_HDC = g_FieldInfo.GetValue(g)

            '设置字体
            Dim f_HFONT As IntPtr
            Dim f_Type As Type = GetType(Font)
            Dim f_FieldInfo As Reflection.FieldInfo
            f_FieldInfo = f_Type.GetField("nativeFont", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            f_HFONT = f_FieldInfo.GetValue(字体)

            '设置笔刷
            Dim c_HBrush As IntPtr
            Dim c_Type As Type = GetType(Brush)
            Dim c_FieldInfo As Reflection.FieldInfo
            c_FieldInfo = c_Type.GetField("nativeBrush", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            c_HBrush = c_FieldInfo.GetValue(笔刷)

            ' The Rectangle is copied into the interop structure so it can be passed ByRef as the
            ' layout box.
            Dim layoutRect As gpRectF = New gpRectF(Rect)
            GdipDrawString(g_HDC, 文本, 文本.Length, f_HFONT, layoutRect, New Runtime.InteropServices.HandleRef(字串格式, IntPtr.Zero), c_HBrush)
        End Sub
#End Region

        ''' <summary>
        ''' Flags for ExtTextOut; of these, only ETO_OPAQUE is passed in this code, and it fills the
        ''' rectangle with the DC's current background colour before the text is drawn.
        ''' </summary>
        Private Enum ETO As Integer
            ETO_CLIPPED = &H4
            ETO_GRAYED = &H1
            ETO_OPAQUE = &H2
        End Enum

        ''' <summary>
        ''' Built from a Rectangle by its edges, so Right is Left+Width and Bottom is Top+Height;
        ''' for example, (10,20,30,40) gives Left 10, Top 20, Right 40, Bottom 60.
        ''' </summary>
        Private Structure RECT
            Public Left As Long
            Public Top As Long
            Public Right As Long
            Public Bottom As Long
            Public Sub New(ByVal r As Rectangle)
                Top = r.Top
                Left = r.Left
                Bottom = r.Bottom
                Right = r.Right
            End Sub
        End Structure

        ''' <summary>
        ''' Draws text at Rect's top-left on the whole-window DC, painting Rect's background first.
        ''' The DC is obtained and released within the call, and the font handle from ToHfont is
        ''' selected into it before drawing.
        ''' </summary>
        Private Shared Sub 绘制文本GDI32版(ByVal vText As String, _
                                            ByRef vFont As Font, _
                                            ByVal WindowHandle As IntPtr, _
                                            ByVal Rect As Rectangle)
            Dim WindowDC As Integer
            Dim hFont As IntPtr
            Dim vText_BufferSize As Integer
            Dim tmp_vText As String
            Dim tmp_vFont As Font
            tmp_vText = vText
            tmp_vFont = vFont
            ' The length passed is the byte count of the text in Encoding.Default, not its
            ' character count; for "ab" it is 2.
            vText_BufferSize = System.Text.Encoding.Default.GetBytes(tmp_vText).Length
            WindowDC = GetWindowDC(WindowHandle.ToInt32)
            hFont = tmp_vFont.ToHfont
            SelectObject(WindowDC, hFont)
            ExtTextOut(WindowDC, Rect.X, Rect.Y, ETO.ETO_OPAQUE, New RECT(Rect), tmp_vText, vText_BufferSize, 0)
            ReleaseDC(WindowHandle.ToInt32, WindowDC)
        End Sub
        ''' <summary>
        ''' Measures the pixel width and height of vText in the given font on the window's DC, using
        ''' the same byte-count length as the drawing routine. hFont is ByRef but is only read, and
        ''' the DC is released before the size is returned.
        ''' </summary>
        Friend Shared Function 测量文本GDI32版(ByVal vText As String, _
                                                ByRef hFont As IntPtr, _
                                                ByVal WindowHandle As IntPtr) As Size
            Dim tmp As Size
            Dim WindowDC As Integer
            Dim vText_BufferSize As Integer
            Dim tmp_vText As String
            Dim tmp_hFont As IntPtr
            tmp_vText = vText
            tmp_hFont = hFont
            vText_BufferSize = System.Text.Encoding.Default.GetBytes(tmp_vText).Length
            WindowDC = GetWindowDC(WindowHandle.ToInt32)
            SelectObject(WindowDC, tmp_hFont)
            GetTextExtentPoint32(WindowDC, tmp_vText, vText_BufferSize, tmp)
            ReleaseDC(WindowHandle.ToInt32, WindowDC)
            测量文本GDI32版 = tmp
        End Function
    End Class

    Class 绘制图形
        ''' <summary>
        ''' The test is strict, so a point on any edge counts as outside. With Rect (0,0,10,10), the
        ''' point (0,5) gives False and (5,5) gives True.
        ''' </summary>
        Friend Shared Function 点在矩形内部(ByVal p As Point, ByVal Rect As Rectangle)
            If p.X > Rect.Left And p.X < Rect.Right And p.Y > Rect.Top And p.Y < Rect.Bottom Then
                Return True
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Goes clockwise from the top-left corner, with each quarter arc joined to the next by a
        ''' straight edge that starts and ends half a diameter in from the corners. For Rect
        ''' (0,0,100,50) and diameter 20, the first arc sits in box (0,0,20,20), the top edge runs
        ''' (10,0) to (90,0), the right edge runs (100,10) to (100,40), and the left edge returns
        ''' from (0,40) to (0,10).
        ''' </summary>
        Friend Shared Function 画圆角矩形(ByVal 圆角直径 As Single, ByVal Rect As Rectangle) As Drawing2D.GraphicsPath
            Dim p As New Drawing2D.GraphicsPath()
            p.AddArc(Rect.Left + 0, Rect.Top + 0, 圆角直径, 圆角直径, 180, 90)
            p.AddLine(Rect.Left + 圆角直径 / 2, Rect.Top + 0, Rect.Left + Rect.Width - 圆角直径 / 2, Rect.Top + 0)
            p.AddArc(Rect.Left + Rect.Width - 圆角直径, Rect.Top + 0, 圆角直径, 圆角直径, 270, 90)
            p.AddLine(Rect.Left + Rect.Width, Rect.Top + 圆角直径 / 2, Rect.Left + Rect.Width, Rect.Top + Rect.Height - 圆角直径 / 2)
            p.AddArc(Rect.Left + Rect.Width - 圆角直径, Rect.Top + Rect.Height - 圆角直径, 圆角直径, 圆角直径, 0, 90)
            p.AddLine(Rect.Left + Rect.Width - 圆角直径 / 2, Rect.Top + Rect.Height, Rect.Left + 圆角直径 / 2, Rect.Top + Rect.Height)
            p.AddArc(Rect.Left + 0, Rect.Top + Rect.Height - 圆角直径, 圆角直径, 圆角直径, 90, 90)
            p.AddLine(Rect.Left + 0, Rect.Top + Rect.Height - 圆角直径 / 2, Rect.Left + 0, Rect.Top + 圆角直径 / 2)
            Return p
        End Function
    End Class

    Class 窗口处理
        ''' <summary>
        ''' Z-order targets for SetWindowPos; only HWND_TOP is passed here, and every call also sets
        ''' SWP_NOZORDER, so it has no effect.
        ''' </summary>
        Private Enum HWND
            HWND_BOTTOM = 1
            HWND_NOTOPMOST = -2
            HWND_TOP = 0
            HWND_TOPMOST = -1
        End Enum

        ''' <summary>
        ''' SetWindowPos flags; SWP_DRAWFRAME and SWP_FRAMECHANGED share a value, as do
        ''' SWP_NOOWNERZORDER and SWP_NOREPOSITION.
        ''' </summary>
        Private Enum SWP
            SWP_DRAWFRAME = &H20
            SWP_FRAMECHANGED = &H20
            SWP_HIDEWINDOW = &H80
            SWP_NOACTIVATE = &H10
            SWP_NOCOPYBITS = &H100
            SWP_NOMOVE = &H2
            SWP_NOOWNERZORDER = &H200
            SWP_NOREDRAW = &H8
            SWP_NOREPOSITION = &H200
            SWP_NOSIZE = &H1
            SWP_NOZORDER = &H4
            SWP_SHOWWINDOW = &H40
        End Enum

        ''' <summary>
        ''' Resizes only, because SWP_NOMOVE makes SetWindowPos ignore the 0,0 position. Since Not
        ''' applies after the "= 0" comparison, the result is True when SetWindowPos returns
        ''' nonzero.
        ''' </summary>
        Friend Shared Function 设置窗口大小(ByVal hWnd As IntPtr, ByVal Size As Size) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, 0, 0, Size.Width, Size.Height, SWP.SWP_NOMOVE Or SWP.SWP_NOZORDER) = 0
        End Function
        Friend Shared Function 设置窗口大小(ByVal hWnd As IntPtr, ByVal Width As Integer, ByVal Height As Integer) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, 0, 0, Width, Height, SWP.SWP_NOMOVE Or SWP.SWP_NOZORDER) = 0
        End Function
        ''' <summary>
        ''' Moves only, because SWP_NOSIZE makes SetWindowPos ignore the 0,0 size.
        ''' </summary>
        Friend Shared Function 设置窗口位置(ByVal hWnd As IntPtr, ByVal Location As Point) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, Location.X, Location.Y, 0, 0, SWP.SWP_NOSIZE Or SWP.SWP_NOZORDER) = 0
        End Function
        Friend Shared Function 设置窗口位置(ByVal hWnd As IntPtr, ByVal Left As Integer, ByVal Top As Integer) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, Left, Top, 0, 0, SWP.SWP_NOSIZE Or SWP.SWP_NOZORDER) = 0
        End Function
        ''' <summary>
        ''' Moves and resizes in one call; Rect's Width and Height become the window's new outer
        ''' size.
        ''' </summary>
        Friend Shared Function 设置窗口矩形(ByVal hWnd As IntPtr, ByVal Rect As Rectangle) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, Rect.Left, Rect.Top, Rect.Width, Rect.Height, SWP.SWP_NOZORDER) = 0
        End Function
        Friend Shared Function 设置窗口矩形(ByVal hWnd As IntPtr, ByVal Left As Integer, ByVal Top As Integer, ByVal Width As Integer, ByVal Height As Integer) As Boolean
            Return Not SetWindowPos(hWnd, 窗口处理.HWND.HWND_TOP, Left, Top, Width, Height, SWP.SWP_NOZORDER) = 0
        End Function
    End Class
End Namespace
