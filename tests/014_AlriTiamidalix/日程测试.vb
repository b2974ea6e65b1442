Imports System.Collections.ObjectModel
Imports System.Xml
Imports Xunit

''' <summary>
''' xUnit builds a new instance for each test, so each test gets its own fresh version directory,
''' 测试主窗体 and 日程控制器, and Dispose removes that directory afterwards.
''' </summary>
Public Class 日程测试
    Implements IDisposable

    Private ReadOnly 主窗体 As 测试主窗体
    Private ReadOnly 控制器 As 日程控制器

    Private ReadOnly 目录 As String

    ''' <summary>
    ''' 每个测试一个版本目录（在入口程序即测试运行器的目录下），其中的 Config 带一条日程；测试后删去。
    ''' </summary>
    Public Sub New()
        ' The "N" format gives 32 hex digits with no hyphens, so each test's version name and
        ' directory are unique and tests never share a Config.dll.
        Dim 版本 As String = "日程" & Guid.NewGuid.ToString("N")
        目录 = IO.Path.Combine(My.Application.Info.DirectoryPath, "ConfigDLL", 版本)
        IO.Directory.CreateDirectory(目录)
        主窗体 = New 测试主窗体 With {.当前版本名称 = 版本, .配置文件 = IO.Path.Combine(目录, "Config.dll"), .XML = New XmlDocument}
        主窗体.XML.LoadXml("<Config><Schedule><Item 序号=""7"" 提醒日期时间=""" & New Date(2026, 12, 15, 9, 30, 0).ToString & """ 再次提醒时间间隔=""30"" 文字内容=""开会"" 链接="""" 已终结=""False"" 类型=""个人"" /></Schedule></Config>")
        主窗体.保存Config()
        控制器 = New 日程控制器(New Collection(Of 日程控制器.日程项), 主窗体)
        主窗体.日程表对象 = 控制器
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The recursive delete also removes anything the controller wrote beside Config.dll in
        ' this test's version directory.
        IO.Directory.Delete(目录, True)
    End Sub

    ''' <summary>
    ''' Loads a fresh document from 配置文件 on every call, so assertions see the file on disk rather
    ''' than the in-memory 主窗体.XML; returns Nothing when no Item has the given 序号, which the
    ''' deletion check relies on.
    ''' </summary>
    Private Function 日程(ByVal 序号 As String) As XmlElement
        Dim 配置 As New XmlDocument
        配置.Load(主窗体.配置文件)
        Return CType(配置.SelectSingleNode("//Schedule/Item[@序号='" & 序号 & "']"), XmlElement)
    End Function

    <Fact>
    Public Sub 添加日程存入配置且日期读回不变()
        控制器.显示Form添加日程(主窗体, "读完这篇", "http://127.0.0.1:20080/a")
        Dim 添加 = 日程控制器.Form添加日程
        Dim 时间 As New Date(2026, 12, 20, 8, 5, 0)
        添加.日期和时间.Value = 时间
        测试主窗体.答复对话框("Form信息框", Sub(f) 测试主窗体.点按钮(f, "确定"))
        添加.cmdOK.PerformClick()

        ' The seeded item 7 comes first, so the item just added is the last Item in the in-memory
        ' document.
        Dim 新项 = 主窗体.XML.SelectNodes("//Schedule/Item").Cast(Of XmlElement).Last
        Assert.Equal("读完这篇", 日程(新项.GetAttribute("序号")).GetAttribute("文字内容"))
        Dim 读回 = 控制器.日程项集合.Single(Function(i) i.序号 = 新项.GetAttribute("序号"))
        ' 时间 has zero seconds, so exact equality holds only if the stored text parses back to the
        ' same date and time.
        Assert.Equal(时间, 读回.提醒日期时间)
        Assert.Equal("读完这篇", 读回.文字内容)
    End Sub

    <Fact>
    Public Sub 到时的日程在计时器走到时引发日程时间已到()
        ' One item is a minute overdue and one is a day away, so exactly one of them should fire.
        Dim 到时 As New 日程控制器.日程项 With {.序号 = "7", .提醒日期时间 = Now.AddMinutes(-1), .文字内容 = "开会", .链接 = "", .类型 = "个人"}
        Dim 未到 As New 日程控制器.日程项 With {.序号 = "8", .提醒日期时间 = Now.AddDays(1), .文字内容 = "明天", .链接 = "", .类型 = "个人"}
        控制器.日程项集合 = New Collection(Of 日程控制器.日程项) From {到时, 未到}
        Dim 引发的 As New List(Of String)
        AddHandler 控制器.日程时间已到, Sub(s, e) 引发的.Add(e.日程项.文字内容)
        控制器.开始计时(20)
        ' The loop pumps messages for up to 5 seconds, so a timer tick on this thread can run and
        ' raise the event.
        Dim 截止 = Now.AddSeconds(5)
        Do While 引发的.Count = 0 AndAlso Now < 截止
            Application.DoEvents()
        Loop
        ' Distinct tolerates the overdue item firing more than once, and Single still fails if 明天
        ' fired as well.
        Assert.Equal("开会", 引发的.Distinct.Single)
    End Sub

    <Fact>
    Public Sub 延迟把提醒时间移到现在加上间隔()
        日程控制器.初始化Form延迟日程(主窗体)
        Dim 延迟 = 日程控制器.Form延迟日程
        延迟.当前日程 = New 日程控制器.日程项 With {.序号 = "7"}
        延迟.Show()
        延迟.Radio延迟日程.Checked = True
        延迟.Text延迟天数.Text = "0"
        延迟.Text延迟小时.Text = "2"
        延迟.Text延迟分钟.Text = "30"
        ' 0 days, 2 hours and 30 minutes is 150 minutes; the extra second below the lower bound
        ' allows for seconds lost when the stored time text is parsed back.
        Dim 之前 = Now
        延迟.cmdOK.PerformClick()
        Dim 新时间 = CDate(日程("7").GetAttribute("提醒日期时间"))
        Assert.InRange(新时间, 之前.AddMinutes(150).AddSeconds(-1), Now.AddMinutes(150))
        ' Single also checks that the delay changed the existing item rather than adding a second
        ' one.
        Assert.Equal(新时间, 控制器.日程项集合.Single.提醒日期时间)
    End Sub

    <Fact>
    Public Sub 结束和删除改变管理器的列表()
        控制器.显示Form日程管理(主窗体)
        Dim 管理 = 日程控制器.Form日程管理
        ' 像用户点选那样选中日程所在的那天（SetDate 不引发 DateSelected）
        管理.日历.SetDate(New Date(2026, 12, 15))
        测试主窗体.引发(管理.日历, "OnDateSelected", New DateRangeEventArgs(New Date(2026, 12, 15), New Date(2026, 12, 15)))
        ' Only 开会 falls on 2026-12-15, so the first control in the list is its entry.
        Dim 项 As Control = 管理.列表框.Controls(0)
        测试主窗体.引发(项, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))

        测试主窗体.答复对话框("Form信息框", Sub(f) 测试主窗体.点按钮(f, "是"))
        管理.结束日程CToolStripMenuItem.PerformClick()
        ' Finishing an item prefixes its list text with [已终结] and writes "True" to the saved
        ' attribute.
        Assert.Equal("[已终结]开会", 项.Text)
        Assert.Equal("True", 日程("7").GetAttribute("已终结"))
        Assert.True(控制器.日程项集合.Single.已完成)

        测试主窗体.答复对话框("Form信息框", Sub(f) 测试主窗体.点按钮(f, "是"))
        管理.删除日程DToolStripMenuItem.PerformClick()
        ' Deleting clears the list control, the saved Item and the controller's collection
        ' together.
        Assert.Empty(管理.列表框.Controls)
        Assert.Null(日程("7"))
        Assert.Empty(控制器.日程项集合)
        管理.Close()
    End Sub
End Class
