' 替身（stand-in）：项目调用的 Windows 函数（user32、gdi32、CreateShortcut.dll 等）在 Mono 上没有，
' 这里用同名函数以 Mono 自己的手段完成同样的工作；各部分删去 Declare 行，在 .vbproj 中 Import 本命名空间，调用处不变。
Imports System.Reflection
Imports System.Runtime.InteropServices

Public Module Windows函数

    Private ReadOnly XplatUI类型 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
    Private ReadOnly Msg类型 As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.Msg")

    Private Function 调用XplatUI(ByVal 方法名 As String, ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As Object
        Dim 方法 As MethodInfo = XplatUI类型.GetMethod(方法名, BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic, Nothing, New Type() {GetType(IntPtr), Msg类型, GetType(IntPtr), GetType(IntPtr)}, Nothing)
        Return 方法.Invoke(Nothing, New Object() {hwnd, [Enum].ToObject(Msg类型, wMsg), wParam, lParam})
    End Function

    ''' <summary>把消息放进窗口所在线程的消息队列，立即返回（可从别的线程调用）。</summary>
    Public Function PostMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Return If(CBool(调用XplatUI("PostMessage", New IntPtr(hwnd), wMsg, New IntPtr(wParam), New IntPtr(lParam))), 1, 0)
    End Function

    ''' <summary>把消息直接交给窗口的 WndProc，返回其结果。</summary>
    Public Function SendMessage(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Return CType(调用XplatUI("SendMessage", New IntPtr(hwnd), wMsg, New IntPtr(wParam), New IntPtr(lParam)), IntPtr).ToInt32
    End Function

    ''' <summary>激活句柄所属的顶层窗体。</summary>
    Public Function SetForegroundWindow(ByVal hwnd As Long) As Long
        Dim 控件 As Control = Control.FromHandle(New IntPtr(hwnd))
        If 控件 Is Nothing Then Return 0
        Dim 窗体 As Form = 控件.FindForm
        ' In the cross-thread case activation is only queued, so 1 is returned before the form is
        ' active. Unlike Win32, a handle that maps to no .NET control gives 0.
        If 窗体.InvokeRequired Then
            窗体.BeginInvoke(New MethodInvoker(AddressOf 窗体.Activate))
        Else
            窗体.Activate()
        End If
        Return 1
    End Function
    ' —— 文本（gdi32/user32）：设备上下文以编号代表，记着所属窗口和选入的字体；用 System.Drawing 量字、写字 ——
    Private Class 设备上下文
        Public 窗口 As IntPtr
        Public 字体 As IntPtr
    End Class
    Private ReadOnly 设备上下文集 As New Dictionary(Of Integer, 设备上下文)
    Private 末个设备上下文编号 As Integer

    Private Function 取设备上下文(ByVal hdc As Integer) As 设备上下文
        SyncLock 设备上下文集
            ' An unknown number throws KeyNotFoundException, where the Win32 functions return 0 or
            ' NULL for an invalid DC.
            Return 设备上下文集(hdc)
        End SyncLock
    End Function

    ''' <summary>取整个窗口的设备上下文（编号），用完以 ReleaseDC 交回。</summary>
    Public Function GetWindowDC(ByVal hwnd As Integer) As Integer
        ' The numbers count up from 1 and are not GDI device contexts, so only the functions in
        ' this module accept them. hwnd is stored without any check.
        SyncLock 设备上下文集
            末个设备上下文编号 += 1
            设备上下文集(末个设备上下文编号) = New 设备上下文 With {.窗口 = New IntPtr(hwnd)}
            Return 末个设备上下文编号
        End SyncLock
    End Function

    Public Function ReleaseDC(ByVal hwnd As Integer, ByVal hDC As Integer) As Integer
        SyncLock 设备上下文集
            ' hwnd is ignored; only the number decides what is released.
            Return If(设备上下文集.Remove(hDC), 1, 0)
        End SyncLock
    End Function

    ''' <summary>把字体（Font.ToHfont 的句柄）选入设备上下文，返回先前选入的字体句柄。</summary>
    Public Function SelectObject(ByVal hdc As Integer, ByVal hObject As IntPtr) As IntPtr
        Dim dc As 设备上下文 = 取设备上下文(hdc)
        ' A new context has no font, so the first call returns IntPtr.Zero. A Win32 DC starts with
        ' a default font selected and returns that handle. The object's type is not checked.
        SelectObject = dc.字体
        dc.字体 = hObject
    End Function

    ''' <summary>
    ''' 以 Integer 传来的字体句柄：64 位 Mono 上 Font.ToHfont 的句柄（GDI+ 字体的地址）放不进 32 位，截短后已不指向字体，
    ''' 当作字体读会使进程崩溃，故此时抛出异常；调用方应以 IntPtr 保存和传递字体句柄。
    ''' </summary>
    Public Function SelectObject(ByVal hdc As Integer, ByVal hObject As Integer) As Integer
        If IntPtr.Size > 4 Then Throw New ArgumentException("64 位进程中的字体句柄须以 IntPtr 传递。", NameOf(hObject))
        Return SelectObject(hdc, New IntPtr(hObject)).ToInt32
    End Function

    ''' <summary>Mono 上 Font.ToHfont 的句柄就是该 Font 自己的 GDI+ 字体，随 Font 释放，这里没有另外的对象可删。</summary>
    Public Function DeleteObject(ByVal hObject As IntPtr) As Boolean
        Return True
    End Function

    ''' <summary>ANSI 版函数读的是系统默认代码页下的前 字节数 个字节。</summary>
    Private Function 取ANSI文本(ByVal 文本 As String, ByVal 字节数 As Integer) As String
        Dim 字节() As Byte = System.Text.Encoding.Default.GetBytes(文本)
        Return System.Text.Encoding.Default.GetString(字节, 0, Math.Min(字节数, 字节.Length))
    End Function

    ' Mono 的 Font.ToHfont 给的是 GDI+ 字体本身（Font.FromHfont 在 Mono 上失败）：以 GDI+ 函数读出字族、大小、样式和单位，造一个同样的 Font。
    <DllImport("gdiplus.dll")> Private Function GdipGetFontSize(ByVal font As IntPtr, ByRef size As Single) As Integer
    End Function
    <DllImport("gdiplus.dll")> Private Function GdipGetFontStyle(ByVal font As IntPtr, ByRef style As Integer) As Integer
    End Function
    <DllImport("gdiplus.dll")> Private Function GdipGetFontUnit(ByVal font As IntPtr, ByRef unit As Integer) As Integer
    End Function
    <DllImport("gdiplus.dll")> Private Function GdipGetFamily(ByVal font As IntPtr, ByRef family As IntPtr) As Integer
    End Function
    <DllImport("gdiplus.dll", CharSet:=CharSet.Unicode)> Private Function GdipGetFamilyName(ByVal family As IntPtr, ByVal name As System.Text.StringBuilder, ByVal language As Integer) As Integer
    End Function
    <DllImport("gdiplus.dll")> Private Function GdipDeleteFontFamily(ByVal family As IntPtr) As Integer
    End Function

    Private Function 取字体(ByVal dc As 设备上下文) As Font
        If dc.字体 = IntPtr.Zero Then Return New Font(SystemFonts.DefaultFont, SystemFonts.DefaultFont.Style)
        Dim 大小 As Single, 样式 As Integer, 单位 As Integer, 字族 As IntPtr, 字族名 As New System.Text.StringBuilder(32)
        GdipGetFontSize(dc.字体, 大小) : GdipGetFontStyle(dc.字体, 样式) : GdipGetFontUnit(dc.字体, 单位)
        GdipGetFamily(dc.字体, 字族) : GdipGetFamilyName(字族, 字族名, 0) : GdipDeleteFontFamily(字族)
        Return New Font(字族名.ToString, 大小, CType(样式, FontStyle), CType(单位, GraphicsUnit))
    End Function

    ''' <summary>以设备上下文中的字体量出文本的宽和高（像素）。</summary>
    Public Function GetTextExtentPoint32(ByVal hdc As Integer, ByVal lpsz As String, ByVal cbString As Integer, ByRef lpSize As Size) As Integer
        Using 字体 As Font = 取字体(取设备上下文(hdc))
            lpSize = TextRenderer.MeasureText(取ANSI文本(lpsz, cbString), 字体, Size.Empty, TextFormatFlags.NoPadding)
        End Using
        Return 1
    End Function

    ''' <summary>
    ''' 在窗口上 (x, y) 处以设备上下文中的字体写黑字；wOptions 含 ETO_OPAQUE(2) 时先以白色填满 lpRect，含 ETO_CLIPPED(4) 时只写在 lpRect 内。
    ''' lpRect 是调用方的 RECT 结构（Left、Top、Right、Bottom 字段）。
    ''' </summary>
    Public Function ExtTextOut(ByVal hdc As Integer, ByVal x As Integer, ByVal y As Integer, ByVal wOptions As Integer, ByVal lpRect As Object, ByVal lpString As String, ByVal nCount As Integer, ByVal lpDx As Integer) As Integer
        Dim dc As 设备上下文 = 取设备上下文(hdc)
        ' lpRect must not be Nothing here, though Win32 ExtTextOut accepts NULL. The colours are
        ' fixed black and white instead of the DC's text and background colours, and lpDx spacing
        ' is ignored.
        Dim 矩形 As Rectangle = Rectangle.FromLTRB(lpRect.Left, lpRect.Top, lpRect.Right, lpRect.Bottom)
        Using g As Graphics = Graphics.FromHwnd(dc.窗口), 字体 As Font = 取字体(dc)
            If (wOptions And 2) <> 0 Then g.FillRectangle(Brushes.White, 矩形)
            If (wOptions And 4) <> 0 Then g.SetClip(矩形)
            TextRenderer.DrawText(g, 取ANSI文本(lpString, nCount), 字体, New Point(x, y), Color.Black, TextFormatFlags.NoPadding)
        End Using
        Return 1
    End Function

    ''' <summary>移动窗口、改变其大小：wFlags 含 SWP_NOSIZE(1)/SWP_NOMOVE(2) 时保留原大小/位置；Z 序不变。</summary>
    Public Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Dim 原位置 As Object() = {hWnd, False, 0, 0, 0, 0, 0, 0}
        XplatUI类型.GetMethod("GetWindowPos", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, 原位置)
        If (wFlags And 2) <> 0 Then X = 原位置(2) : Y = 原位置(3)
        If (wFlags And 1) <> 0 Then cx = 原位置(4) : cy = 原位置(5)
        ' hWndInsertAfter and every flag other than SWP_NOSIZE and SWP_NOMOVE, such as
        ' SWP_SHOWWINDOW or SWP_HIDEWINDOW, have no effect here.
        XplatUI类型.GetMethod("SetWindowPos", BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(Nothing, New Object() {hWnd, X, Y, cx, cy})
        Return 1
    End Function

    ''' <summary>CreateShortcut.dll 的 CreateLink：在快捷方式文件的位置写一个本系统用的 .desktop 启动文件（扩展名换成 .desktop）。</summary>
    Public Function CreateLink(ByVal workingDir As String, ByVal targetFile As String, ByVal linkFile As String) As Boolean
        Dim 目标 As String = targetFile.Replace("\", "/")
        Dim 启动文件 As String = IO.Path.ChangeExtension(linkFile.Replace("\", "/"), ".desktop")
        Dim 命令 As String = If(目标.EndsWith(".exe", StringComparison.OrdinalIgnoreCase), "mono", "xdg-open") & " """ & 目标 & """"
        IO.File.WriteAllText(启动文件, "[Desktop Entry]" & vbLf & "Type=Application" & vbLf & "Name=" & IO.Path.GetFileNameWithoutExtension(启动文件) & vbLf &
                             "Exec=" & 命令 & vbLf & "Path=" & workingDir.Replace("\", "/") & vbLf)
        Return True
    End Function

    ''' <summary>regsvr32（登记 COM 组件）：本系统没有 COM，无可登记；文件在时即算成功。</summary>
    Public Function regsvr32(ByVal 文件 As String) As Boolean
        Return IO.File.Exists(文件)
    End Function

    ''' <summary>
    ''' user32 的 keybd_event：像按下（dwFlags 含 KEYEVENTF_KEYUP(2) 时为松开）虚拟键 bVk 一样，把这个键交给有焦点的窗口
    ''' （没有时给活动窗口）：放进它的消息队列一个 WM_KEYDOWN（松开时 WM_KEYUP）。
    ''' </summary>
    Public Sub keybd_event(ByVal bVk As Byte, ByVal bScan As Byte, ByVal dwFlags As Long, ByVal dwExtraInfo As Long)
        Dim 窗口 As IntPtr = CType(XplatUI类型.GetMethod("GetFocus", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), IntPtr)
        If 窗口 = IntPtr.Zero Then 窗口 = CType(XplatUI类型.GetMethod("GetActive", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, Nothing), IntPtr)
        If 窗口 = IntPtr.Zero Then Return
        ' Only a single message with lParam 0 is posted, and bScan and dwExtraInfo are ignored.
        ' The key state seen by GetKeyState is not updated. Alt combinations arrive as WM_KEYDOWN,
        ' not as the WM_SYSKEYDOWN that Win32 produces.
        PostMessage(窗口.ToInt32, If((dwFlags And 2) <> 0, &H101, &H100), bVk, 0)
    End Sub
End Module
