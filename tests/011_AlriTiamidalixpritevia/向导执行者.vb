Imports System.IO
Imports AlriTia.midalix.浏览器.pritevia安装向导

''' <summary>在另一个应用程序域里运行向导：那里没有入口程序集，My.Application.Info.DirectoryPath 就是测试的输出目录
''' （向导的 Inc\ 在那里），各测试的 Windows Forms 状态（Application.Exit）也互不相干。</summary>
Public Class 向导执行者
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Each call creates a new domain named with a fresh GUID. Its ApplicationBase is the test
    ''' assembly's folder.
    ''' </summary>
    Public Shared Function 新建(ByVal 安装文件夹 As String, ByVal 桌面 As String) As 向导执行者
        Dim 目录 As String = Path.GetDirectoryName(GetType(向导执行者).Assembly.Location)
        Dim 域 As AppDomain = AppDomain.CreateDomain("安装向导" & Guid.NewGuid.ToString("N"), Nothing, New AppDomainSetup With {.ApplicationBase = 目录})
        ' The class derives from MarshalByRefObject, so the caller receives a proxy. Every later
        ' call runs inside the new domain.
        Dim 执行者 As 向导执行者 = CType(域.CreateInstanceAndUnwrap(GetType(向导执行者).Assembly.FullName, GetType(向导执行者).FullName), 向导执行者)
        执行者.准备(安装文件夹, 桌面)
        ' 准备 has already run in the new domain, so 安装信息.安装路径 is set there before any install call.
        Return 执行者
    End Function

    Private Sub 准备(ByVal 安装文件夹 As String, ByVal 桌面 As String)
        ' Points the desktop at the test's temporary folder, so the shortcut is written there.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", 桌面)
        安装信息.安装路径 = 安装文件夹
    End Sub

    ''' <summary>显示 进度 页（它在 Shown 中安装）；返回读入 Files 的各项类型，以及之后是否 进度 页已关、已完成 页开着。</summary>
    Public Function 安装(ByRef 转到已完成页 As Boolean) As String()
        ' Show raises Shown, which performs the install before Show returns.
        Dim 页 As New 进度
        页.Show()
        转到已完成页 = 页.IsDisposed AndAlso Application.OpenForms.OfType(Of 已完成).Single.Visible
        Return 页.Files.Select(Function(项) 项.类型).ToArray
    End Function

    ''' <summary>
    ''' 像程序那样运行向导（My.MyApplication.Main，命令行给安装文件夹），进度 页一开始安装（计时器最早在它的 DoEvents 里走）就按 取消，对询问答 确定；
    ''' 返回询问框的标题，以及 Main 是否在 10 秒内返回（进程随之结束）。
    ''' </summary>
    Public Function 取消(ByRef 程序已结束 As Boolean) As String
        ' Written by a timer on the wizard thread. It is read only after Join, and stays Nothing
        ' if no dialog appeared.
        Dim 询问标题 As String = Nothing
        Dim 线程 As New Threading.Thread(
            Sub()
                ' Both timers are created on the wizard thread, so they tick in the message loops
                ' that Main and the dialogs run there.
                Dim 按取消 As New Timer With {.Interval = 1}
                Dim 答确定 As New Timer With {.Interval = 1}
                AddHandler 按取消.Tick, Sub()
                                          ' Waits until a 进度 page is open. Until then the tick
                                          ' just returns.
                                          Dim 页 As 进度 = Application.OpenForms.OfType(Of 进度).FirstOrDefault
                                          If 页 Is Nothing Then Return
                                          按取消.Stop()
                                          答确定.Start()
                                          页.Button取消.PerformClick()
                                      End Sub
                ' The answering timer is started before the cancel click, because PerformClick
                ' shows a modal dialog and does not return until that dialog closes.
                AddHandler 答确定.Tick, Sub()
                                          ' Setting DialogResult closes the dialog and answers OK.
                                          Dim 询问框 As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(窗体) 窗体.GetType.Name = "MessageBoxForm")
                                          If 询问框 Is Nothing Then Return
                                          答确定.Stop()
                                          询问标题 = 询问框.Text
                                          询问框.DialogResult = DialogResult.OK
                                      End Sub
                按取消.Start()
                ' The installation folder is passed as the command-line argument, as it would be
                ' when the wizard starts.
                Global.AlriTia.midalix.浏览器.pritevia安装向导.My.MyApplication.Main({安装信息.安装路径})
            End Sub) With {.IsBackground = True}
        线程.Start()
        程序已结束 = 线程.Join(10000)
        ' Join gives Main 10 seconds. The thread is a background thread, so a Main that never
        ' returns does not keep the process alive.
        Return 询问标题
    End Function

    ''' <summary>安装一开始就让窗口画片刻，再看屏幕上 进度 页空白处是否是页的背景色。</summary>
    Public Function 安装时页在屏幕上() As Boolean
        Dim 页 As New 进度
        Dim 在屏幕上 As Boolean
        ' The tick is expected to run inside the install's DoEvents, while the page is still
        ' installing.
        Dim 看屏幕 As New Timer With {.Interval = 1}
        AddHandler 看屏幕.Tick, Sub()
                                  看屏幕.Stop()
                                  ' Pumps about 100 ms in total so the page gets to paint before
                                  ' the screen is read.
                                  For 次 As Integer = 1 To 20
                                      Application.DoEvents()
                                      Threading.Thread.Sleep(5)
                                  Next
                                  Using 截图 As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(截图)
                                      ' Reads one screen pixel at client point (250, 250), which
                                      ' is taken to be empty page area, and compares it with
                                      ' BackColor.
                                      g.CopyFromScreen(页.PointToScreen(New Point(250, 250)), Point.Empty, 截图.Size)
                                      在屏幕上 = 截图.GetPixel(0, 0).ToArgb = 页.BackColor.ToArgb
                                  End Using
                              End Sub
        看屏幕.Start()
        ' The sleep makes the 1 ms timer due before Show, so the first DoEvents of the install
        ' runs it.
        Threading.Thread.Sleep(20)
        页.Show()
        Return 在屏幕上
    End Function
End Class
