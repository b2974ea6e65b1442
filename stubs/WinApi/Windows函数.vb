' 替身（stand-in）：项目调用的 Windows 函数（user32、gdi32、CreateShortcut.dll 等）在 Mono 上没有，
' 这里用同名函数以 Mono 自己的手段完成同样的工作；各部分删去 Declare 行，在 .vbproj 中 Import 本命名空间，调用处不变。
Imports System.Reflection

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
        If 窗体.InvokeRequired Then
            窗体.BeginInvoke(New MethodInvoker(AddressOf 窗体.Activate))
        Else
            窗体.Activate()
        End If
        Return 1
    End Function
End Module
