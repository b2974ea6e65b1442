Imports System.IO
Imports System.Reflection

''' <summary>
''' 像 Modu.Main 那样建立并显示主窗体，以测试的输出目录为程序目录（程序的数据文件由构建复制到这里）。
''' </summary>
Friend Module 测试环境

    Friend ReadOnly 程序目录 As String = Path.GetDirectoryName(GetType(MainForm).Assembly.Location)

    Friend ReadOnly Property 配置文件 As String
        Get
            Return Path.Combine(程序目录, "ConfigDLL", "标准版", "Config.dll")
        End Get
    End Property

    ''' <summary>
    ''' 程序从 My.Application.Info.DirectoryPath 读数据，而测试进程的入口程序集是测试运行器，
    ''' 所以把程序的 Info 指向程序自己的程序集；再用发布时的配置覆盖上一个测试留下的。
    ''' </summary>
    Friend Sub 准备程序目录()
        Dim 应用 As ApplicationServices.ApplicationBase = Global.AlriTia.midalix.浏览器.pritevia.My.MyProject.Application
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(应用, New ApplicationServices.AssemblyInfo(GetType(MainForm).Assembly))
        Dim 原始目录 As String = Path.Combine(程序目录, "原始配置")
        For Each 文件 As String In Directory.GetFiles(原始目录, "*", SearchOption.AllDirectories)
            File.Copy(文件, 程序目录 & 文件.Substring(原始目录.Length), True)
        Next
    End Sub

    ''' <summary>
    ''' Modu.Main 的做法：New MainForm 存入 Modu.MainForm 再显示。关闭时程序的 FormClosed 结束整个进程
    ''' （Environment.Exit），测试中去掉这一个处理程序，让测试运行器活下来。
    ''' </summary>
    Friend Function 启动主窗体() As MainForm
        准备程序目录()
        Modu.MainForm = New MainForm()
        Dim 键 As Object = GetType(Form).GetField("FormClosedEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim 事件表 As ComponentModel.EventHandlerList = CType(GetType(ComponentModel.Component).GetProperty("Events", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Modu.MainForm), ComponentModel.EventHandlerList)
        事件表.RemoveHandler(键, 事件表(键))
        Modu.MainForm.Show()
        等待(2000)
        Return Modu.MainForm
    End Function

    Friend Sub 等待(ByVal 毫秒 As Integer)
        Dim 计时 As Stopwatch = Stopwatch.StartNew
        While 计时.ElapsedMilliseconds < 毫秒
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>关闭主窗体，对“是否确定要退出”答“是”。</summary>
    Friend Sub 关闭主窗体(ByVal 窗体 As MainForm)
        Dim 计时器 As New Timer With {.Interval = 100}
        AddHandler 计时器.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                     If TypeOf f Is 扩展部件.公共扩展.Form信息框 Then f.AcceptButton.PerformClick()
                                 Next
                             End Sub
        计时器.Start()
        窗体.Close()
        计时器.Stop()
    End Sub
End Module
