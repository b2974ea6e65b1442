Imports System.IO
Imports System.Xml
Imports Xunit

''' <summary>程序的命令行：链接列表文件（.lto）、隐私模式（-p）和调试标记（Debug）。</summary>
Public Class 命令行测试
    Inherits 窗体测试

    <Fact>
    Public Sub 链接列表文件里的每个地址各开一页()
        Dim 列表 As String = Path.Combine(Path.GetTempPath, "链接列表测试.lto")
        ' An .lto file is XML with one Link element per address.
        File.WriteAllText(列表, "<Links><Link Url=""about:start"" /><Link Url=""http://127.0.0.1:20080/AlriTia/news/rss.xml"" /></Links>")
        启动主窗体(列表)
        ' The pages are recorded in file order, one Link for each Url.
        Assert.Equal({"about:start", "http://127.0.0.1:20080/AlriTia/news/rss.xml"}, 正在打开的页面())
    End Sub

    <Fact>
    Public Sub 隐私模式不登记打开的页面()
        启动主窗体("about:start", "-p")
        ' With -p nothing is recorded, so there are no Link elements even though a page opens.
        Assert.Empty(正在打开的页面())
    End Sub

    <Fact>
    Public Sub 调试标记不当作地址打开()
        启动主窗体("Debug")
        ' "Debug" is read as a flag, so only the default home page opens.
        Assert.Equal({"about:start"}, 正在打开的页面())
    End Sub
End Class

Public Class 新窗口测试
    Inherits 窗体测试

    <Fact>
    Public Sub 新建浏览器窗口启动本程序的另一个进程()
        Dim 窗体 As MainForm = 启动主窗体()
        ' Mono 下别的 Mono 进程都叫 mono-sgen，所以按命令行里的程序文件找（Linux 的 /proc/进程号/cmdline）。
        Dim 程序文件 As String = GetType(MainForm).Assembly.GetName.Name & ".exe"
        ' Processes without a /proc/<id>/cmdline file are skipped, so the list is empty where
        ' /proc does not exist.
        Dim 运行本程序的进程 As Func(Of List(Of Process)) = Function() Process.GetProcesses.Where(Function(p) File.Exists("/proc/" & p.Id & "/cmdline") AndAlso File.ReadAllText("/proc/" & p.Id & "/cmdline").Contains(程序文件)).ToList
        ' The ids before the click let the new process be told apart from ones already running.
        Dim 原有 As List(Of Integer) = 运行本程序的进程().Select(Function(p) p.Id).ToList
        窗体.新建浏览器窗口ToolStripMenuItem.PerformClick()
        等待(3000)
        Dim 新进程 As List(Of Process) = 运行本程序的进程().Where(Function(p) Not 原有.Contains(p.Id)).ToList
        ' The new processes are killed before the assertion, so a failure does not leave them
        ' running.
        For Each p As Process In 新进程
            p.Kill()
        Next
        Assert.Single(新进程)
    End Sub

    <Fact>
    Public Sub 第二个窗口保留第一个窗口的页面登记()
        准备程序目录()
        ' Polls the config every 500 ms for up to 30 s and returns True as soon as the number of
        ' Links elements equals 数.
        Dim 登记数达到 As Func(Of Integer, Boolean) = Function(数)
                                                      Dim 计时 As Stopwatch = Stopwatch.StartNew
                                                      Do
                                                          等待(500)
                                                          Dim 配置 As New XmlDocument
                                                          Try
                                                              配置.Load(配置文件)
                                                          Catch ex As XmlException
                                                              ' Continue Do jumps to the Loop While test, so the
                                                              ' 30-second limit still applies while the file is
                                                              ' half-written.
                                                              Continue Do ' 程序正在写这个文件
                                                          End Try
                                                          If 配置.SelectNodes("/Config/LinksNow/Links").Count = 数 Then Return True
                                                      Loop While 计时.ElapsedMilliseconds < 30000
                                                      Return False
                                                  End Function
        ' 两个窗口都是本程序的进程，像“新建浏览器窗口”那样启动
        Dim 窗口 As New List(Of Process)
        ' Shell with Wait False returns the new process id at once; the Finally block kills every
        ' process that was started, even if an assertion fails.
        Try
            窗口.Add(Process.GetProcessById(Shell(Path.Combine(程序目录, "AlriTia.midalix.浏览器.pritevia.exe"), AppWinStyle.NormalFocus, False, -1)))
            Assert.True(登记数达到(1))
            窗口.Add(Process.GetProcessById(Shell(Path.Combine(程序目录, "AlriTia.midalix.浏览器.pritevia.exe"), AppWinStyle.NormalFocus, False, -1)))
            ' The second process adds its own Links element and keeps the first one's, giving two.
            Assert.True(登记数达到(2))
        Finally
            窗口.ForEach(Sub(p) p.Kill())
        End Try
    End Sub
End Class
