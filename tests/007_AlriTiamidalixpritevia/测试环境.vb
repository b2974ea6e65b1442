Imports System.IO
Imports System.Reflection

''' <summary>
''' 像 Modu.Main 那样建立并显示主窗体，以测试的输出目录为程序目录（程序的数据文件由构建复制到这里）。
''' </summary>
Friend Module 测试环境

    ''' <summary>
    ''' The directory of the program assembly, which is the test output directory that the build
    ''' copies the data files into.
    ''' </summary>
    Friend ReadOnly 程序目录 As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)

    Friend ReadOnly Property 配置文件 As String
        Get
            Return Path.Combine(程序目录, "ConfigDLL", "标准版", "Config.dll")
        End Get
    End Property

    ''' <summary>配置里登记的本进程正在打开的页面地址。</summary>
    Friend Function 正在打开的页面() As List(Of String)
        Dim 配置 As New Xml.XmlDocument
        配置.Load(配置文件)
        ' Matches Link elements under every Links element, so the result covers the records of all
        ' processes, not only this one.
        Return 配置.SelectNodes("/Config/LinksNow/Links/Link").Cast(Of Xml.XmlElement).Select(Function(x) x.GetAttribute("URL")).ToList
    End Function

    ''' <summary>
    ''' 程序从 My.Application.Info.DirectoryPath 读数据、从 My.Application.CommandLineArgs 读参数，而测试进程
    ''' 的入口程序集是测试运行器，所以把这两样换成程序自己的程序集和给定的参数；再用发布时的配置覆盖上一个测试留下的。
    ''' </summary>
    Friend Sub 准备程序目录(ByVal ParamArray 命令行参数() As String)
        ' Mono 为每个窗口建 X 输入法上下文（XCreateIC），页面线程建窗口时主线程正在 XFilterEvent 里，Xlib 就会崩溃（SIGSEGV）：
        ' 这是 Mono 自己的问题，测试进程在 Windows Forms 启动之前（每个测试都先到这里）关掉 X 输入法，避开它。
        Environment.SetEnvironmentVariable("MONO_WINFORMS_XIM_STYLE", "disabled")
        Dim 应用 As ApplicationServices.ConsoleApplicationBase = Global.AlriTia.midalix.浏览器.pritevia.My.MyProject.Application
        ' Replacing m_AssemblyInfo makes My.Application.Info describe the program assembly, so
        ' DirectoryPath points to 程序目录.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(应用, New ApplicationServices.AssemblyInfo(GetType(MainForm).Assembly))
        ' With no arguments the ParamArray is empty, so CommandLineArgs is an empty collection.
        GetType(ApplicationServices.ConsoleApplicationBase).GetField("arguments", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(应用, New ObjectModel.ReadOnlyCollection(Of String)(命令行参数))
        Dim 原始目录 As String = Path.Combine(程序目录, "原始配置")
        ' Every file under 原始配置 is copied over its counterpart. Substring keeps the leading
        ' separator, so 原始配置\ConfigDLL\Vision.dll becomes 程序目录 & "\ConfigDLL\Vision.dll".
        For Each 文件 As String In Directory.GetFiles(原始目录, "*", SearchOption.AllDirectories)
            File.Copy(文件, 程序目录 & 文件.Substring(原始目录.Length), True)
        Next
    End Sub

    ''' <summary>
    ''' Modu.Main 的做法：New MainForm 存入 Modu.MainForm 再显示。关闭时程序的 FormClosed 结束整个进程
    ''' （Environment.Exit），测试中去掉这一个处理程序，让测试运行器活下来。
    ''' </summary>
    Friend Function 启动主窗体(ByVal ParamArray 命令行参数() As String) As MainForm
        准备程序目录(命令行参数)
        Return 显示主窗体()
    End Function

    ''' <summary>在已准备好的程序目录上建立并显示主窗体（见 启动主窗体）。</summary>
    Friend Function 显示主窗体() As MainForm
        Modu.MainForm = New MainForm()
        ' The list returns the combined delegate stored under the key, so this removes every
        ' FormClosed handler on the main form.
        Dim 键 As Object = GetType(Form).GetField("FormClosedEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim 事件表 As ComponentModel.EventHandlerList = CType(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Modu.MainForm), ComponentModel.EventHandlerList)
        事件表.RemoveHandler(键, 事件表(键))
        Modu.MainForm.Show()
        ' 第一个页面在它自己的线程上打开：等到它成为当前页面（慢的机器上要久一些），最多 30 秒
        Dim 计时 As Stopwatch = Stopwatch.StartNew
        ' Leaves the loop after 30 s even if no page became current; the extra 500 ms below lets
        ' the page settle.
        While Modu.MainForm.多页面.当前页面 Is Nothing AndAlso 计时.ElapsedMilliseconds < 30000
            等待(100)
        End While
        等待(500)
        Return Modu.MainForm
    End Function

    ''' <summary>
    ''' 测试之后关掉程序开的窗体：页面窗体各在自己的前台线程上运行，收到 WM_CLOSE 才结束，否则测试进程退不出；
    ''' 主窗体直接释放（程序正常关闭时由 Environment.Exit 结束进程）。
    ''' </summary>
    Friend Sub 关掉所有窗体()
        ' ToList takes a snapshot, because disposing and closing forms change OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is MainForm Then
                f.Dispose()
            ElseIf f.IsHandleCreated Then
                ' PostMessage queues the close on the page's own thread and returns at once,
                ' instead of touching a form owned by another thread.
                WinApi.PostMessage(CInt(f.Handle), &H10, 0, 0)
            End If
        Next
        等待(500)
    End Sub

    Friend Sub 等待(ByVal 毫秒 As Integer)
        Dim 计时 As Stopwatch = Stopwatch.StartNew
        ' DoEvents keeps this thread's queue moving, so timers and calls marshalled back to the UI
        ' thread run while the test waits.
        While 计时.ElapsedMilliseconds < 毫秒
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>下一个模式对话框出现时（在它自己的消息循环里，对话框上又开的取最上面的）把它交给处理；不再等时释放返回的计时器。</summary>
    Friend Function 对话框出现时(ByVal 处理 As Action(Of Form)) As Timer
        Dim 计时器 As New Timer With {.Interval = 100}
        AddHandler 计时器.Tick, Sub()
                                 ' The last visible modal form is the one opened most recently,
                                 ' which is the topmost dialog.
                                 Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(窗体) 窗体.Modal AndAlso 窗体.Visible)
                                 ' The timer stops before 处理 runs, so each call handles exactly
                                 ' one dialog. A handler that opens a further dialog has to
                                 ' register a new 对话框出现时.
                                 If f IsNot Nothing Then
                                     计时器.Stop()
                                     处理(f)
                                 End If
                             End Sub
        计时器.Start()
        ' Until a modal form appears the timer keeps running; disposing it ends the wait.
        Return 计时器
    End Function

    ''' <summary>关闭主窗体，对“是否确定要退出”答“是”。</summary>
    Friend Sub 关闭主窗体(ByVal 窗体 As MainForm)
        对话框出现时(Sub(f) f.AcceptButton.PerformClick())
        窗体.Close()
    End Sub
End Module

''' <summary>打开程序窗体的测试类：每个测试之后关掉这些窗体。</summary>
Public MustInherit Class 窗体测试
    Implements IDisposable

    ''' <summary>
    ''' xUnit calls Dispose after each test, so windows left open by one test do not leak into the
    ''' next.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        关掉所有窗体()
    End Sub
End Class
