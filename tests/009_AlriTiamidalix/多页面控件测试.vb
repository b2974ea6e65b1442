Imports System.Reflection
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports Xunit

''' <summary>
''' The form, panel and 多页面控件 are instance fields, so xUnit builds a fresh set for every test and
''' calls Dispose after it.
''' </summary>
Public Class 多页面控件测试
    Implements IDisposable

    Private ReadOnly 窗体 As New Form With {.Width = 800, .Height = 600}
    Private ReadOnly 页面区 As New Panel With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Docked at the top of the panel. The pages are expected to cover the panel below this
    ''' control's Height.
    ''' </summary>
    Private ReadOnly 多页面 As New 多页面控件 With {.Dock = DockStyle.Top}

    ''' <summary>
    ''' Mono 为每个窗口建 X 输入法上下文，页面线程建窗口时主线程正在 XFilterEvent 里，Xlib 就会崩溃（SIGSEGV）：
    ''' 这是 Mono 自己的问题，测试进程在 Windows Forms 启动之前关掉 X 输入法，避开它。
    ''' </summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_WINFORMS_XIM_STYLE", "disabled")
    End Sub

    ''' <summary>像主窗体那样：多页面控件在一块面板上方，页面盖住面板的其余部分。</summary>
    Public Sub New()
        窗体.Controls.Add(页面区)
        页面区.Controls.Add(多页面)
        多页面.应用程序信息集合.Add(New 多页面控件.应用程序信息 With {.名称 = "测试插件", .路径 = GetType(测试插件.测试插件聚星飞华应用接口).Assembly.Location, .Url = "app://test/"})
        窗体.Show()
    End Sub

    ''' <summary>关掉留下的页面并等它们的线程结束（页面线程是前台线程），再关掉背景页面。</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Each page's thread is collected before its page is removed, so the threads can still be
        ' awaited afterwards. Counting down from the last index keeps the lower indices valid
        ' while pages are removed.
        Dim 线程 As New List(Of Threading.Thread)
        For i = 多页面.Count页面 - 1 To 0 Step -1
            线程.Add(多页面(i).所属线程.线程)
            多页面.Remove页面(多页面(i))
        Next
        等待(Function() 线程.All(Function(t) Not t.IsAlive))
        ' 背景页面 is checked for Nothing before it is closed.
        If 多页面.背景页面 IsNot Nothing Then 多页面.背景页面.Close()
        窗体.Dispose()
    End Sub

    ''' <summary>一边处理消息一边等待条件成立（页面在各自的线程上，发来的消息要在本线程处理）。</summary>
    Private Shared Sub 等待(ByVal 条件 As Func(Of Boolean))
        ' Polls about every 10 ms for at most 10 seconds.
        Dim 截止 = Now.AddSeconds(10)
        While Not 条件() AndAlso Now < 截止
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' The condition is evaluated once more after the loop, so a timeout fails the test instead
        ' of returning quietly.
        Assert.True(条件())
    End Sub

    ''' <summary>像浏览器那样引发 Web浏览器 的事件（Mono 的 WebBrowser 没有引擎，自己不引发）。</summary>
    Private Shared Sub 浏览器引发(ByVal 页面 As Web浏览器页面窗体, ByVal 方法 As String, ByVal e As EventArgs)
        ' The method is looked up by name alone, so 方法 must be a non-overloaded instance method of
        ' WebBrowser that takes e as its only argument.
        GetType(WebBrowser).GetMethod(方法, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(页面.Web浏览器, New Object() {e})
    End Sub

    ''' <summary>代浏览器记下页面的状态（状态文字、最近一次点链接的时刻），Mono 上没有引擎报告它们。</summary>
    Private Shared Sub 设置字段(ByVal 页面 As Web浏览器页面窗体, ByVal 字段 As String, ByVal 值 As Object)
        ' Looks the field up by name. If no private instance field has that name, GetField returns
        ' Nothing and SetValue fails.
        GetType(Web浏览器页面窗体).GetField(字段, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(页面, 值)
    End Sub

    <Fact>
    Public Sub 添加切换关闭网页与插件页()
        ' Events are appended in the order they are raised, so later asserts can read the most
        ' recent switch and each close in turn.
        Dim 切换 As New List(Of 多页面控件.多页面控件事件参数)
        Dim 关闭 As New List(Of 多页面控件.页面关闭事件参数)
        AddHandler 多页面.页面切换, Sub(s, e) 切换.Add(e)
        AddHandler 多页面.页面已关闭, Sub(s, e) 关闭.Add(e)

        Dim 网页 = 多页面.Add页面("", "about:blank", True)
        Dim 插件页 = 多页面.Add页面("", "APP://test/首页", True)

        Assert.IsType(Of Web浏览器页面窗体)(网页)
        Assert.IsType(Of 应用程序页面窗体)(插件页)
        Assert.Equal(2, 多页面.Count页面)
        Assert.Equal(2, 多页面.标签栏.Count标签)
        ' The plugin page's tab takes the registered 名称, not the address.
        Assert.Equal("测试插件", 插件页.所对应标签.Text)
        等待(Function() 多页面.当前页面 Is 插件页)

        多页面.选择页面(网页)
        等待(Function() 多页面.当前页面 Is 网页 AndAlso 切换.Count >= 3 AndAlso 切换(切换.Count - 1).页面 Is 网页)
        Assert.Equal("about:blank", 切换(切换.Count - 1).当前地址)

        多页面.标签栏.通过标签关闭页面(Nothing, EventArgs.Empty, 插件页.所对应标签)
        等待(Function() 关闭.Count = 1)
        ' The closed page reports the address exactly as it was passed to Add页面, including its
        ' upper-case scheme.
        Assert.Equal("APP://test/首页", 关闭(0).Url)
        Assert.Equal(1, 多页面.Count页面)
        Assert.Equal(1, 多页面.标签栏.Count标签)

        多页面.标签栏.通过标签关闭页面(Nothing, EventArgs.Empty, 网页.所对应标签)
        等待(Function() 关闭.Count = 2)
        Assert.Equal(0, 多页面.标签栏.Count标签)
        ' Once the last tab is closed, the 背景页面 is expected to be shown.
        Assert.True(多页面.背景页面.Visible)
    End Sub

    <Fact>
    Public Sub 标签放不下时平分宽度_新页面按钮留在栏内()
        Dim 栏 = 多页面.标签栏
        ' 五个 153 宽的标签只在不算左边菜单时放得下
        窗体.ClientSize = New Size(5 * 153 + 栏.cmd新增页面.Width + 栏.标签栏菜单.Right - 10, 600)
        等待(Function() 栏.Width = 窗体.ClientSize.Width)
        For i = 1 To 5
            多页面.Add页面("", "about:blank", True)
        Next
        ' The tabs must shrink to share the width, so the new-page button ends exactly at the
        ' bar's right edge rather than beyond it.
        Assert.Equal(栏.Width, 栏.cmd新增页面.Right)
    End Sub

    <Fact>
    Public Sub 插件不生成控件时不留页面也不挂起()
        ' The test plugin returns no control for addresses containing "无控件". Add页面 must then
        ' return Nothing, add no page or tab, and come back rather than block.
        Dim 页面 = 多页面.Add页面("", "app://test/无控件", True)

        Assert.Null(页面)
        Assert.Equal(0, 多页面.Count页面)
        Assert.Equal(0, 多页面.标签栏.Count标签)
    End Sub

    <Fact>
    Public Sub 标签菜单添加到日程取当前页面()
        Dim 日程 As Web浏览器页面窗体.添加到日程EventArgs = Nothing
        ' 标签菜单_添加到日程 passes the tab as a third argument. Only the event args are kept.
        AddHandler 多页面.标签菜单_添加到日程, Sub(s, e, 标签) 日程 = e
        Dim 网页 = 多页面.Add页面("", "about:blank", True)
        网页.Title = "空白页"
        等待(Function() 多页面.当前页面 Is 网页)

        网页.所对应标签.添加到日程ToolStripMenuItem.PerformClick()

        ' The event args carry the current page's Title and Url, taken when the menu item is
        ' clicked.
        Assert.Equal("空白页", 日程.Title)
        Assert.Equal("about:blank", 日程.Url)
    End Sub

    <Fact>
    Public Sub 浏览器事件经多页面控件转给主窗体()
        Dim 转到 As WebBrowserNavigatedEventArgs = Nothing
        Dim 完成的页面 As 页面窗体 = Nothing
        AddHandler 多页面.Navigated, Sub(s, e, 页面) 转到 = e
        AddHandler 多页面.DocumentCompleted, Sub(s, e, 页面) 完成的页面 = 页面
        Dim 网页 As Web浏览器页面窗体 = 多页面.Add页面("新标签", "about:blank", True)
        等待(Function() 多页面.当前页面 Is 网页)

        浏览器引发(网页, "OnNavigated", New WebBrowserNavigatedEventArgs(New Uri("about:test")))
        浏览器引发(网页, "OnDocumentCompleted", New WebBrowserDocumentCompletedEventArgs(New Uri("about:test")))
        浏览器引发(网页, "OnDocumentTitleChanged", EventArgs.Empty)

        Assert.Equal("about:test", 转到.Url.ToString)
        ' OnNavigated also updates the page's UrlGoing, not only the forwarded event.
        Assert.Equal("about:test", 网页.UrlGoing)
        Assert.Same(网页, 完成的页面)
        ' The title change is copied into the tab text.
        Assert.Equal(网页.Web浏览器.DocumentTitle, 网页.所对应标签.Text)
    End Sub

    <Fact>
    Public Sub 两个页面接连打开_地址和事件各归各页()
        Dim 提示 As New List(Of 页面窗体)
        ' Each status prompt records which page raised it, so the final assert can check
        ' attribution and order together.
        AddHandler 多页面.页面状态提示改变, Sub(文字, 页面) 提示.Add(页面)
        ' 页面线程排队的打开请求，在 Add页面 等待新页面时处理
        多页面.添加新页面(New Object() {"", "about:blank#2", True, False, False})
        Dim 网页 As Web浏览器页面窗体 = 多页面.Add页面("", "about:blank#1", True)
        等待(Function() 多页面.Count页面 = 2 AndAlso 多页面(1).已显示)
        ' The page that is not 网页 is picked explicitly, since its index is not fixed.
        Dim 另一页 As Web浏览器页面窗体 = If(多页面(0) Is 网页, 多页面(1), 多页面(0))

        Assert.Equal("about:blank#1", 网页.UrlGoing)
        Assert.Equal("about:blank#2", 另一页.UrlGoing)
        浏览器引发(网页, "OnStatusTextChanged", EventArgs.Empty)
        浏览器引发(另一页, "OnStatusTextChanged", EventArgs.Empty)
        ' Each status event is attributed to the page that raised it, in the order they were
        ' raised.
        Assert.Equal({网页, 另一页}, 提示)
    End Sub

    <Fact>
    Public Sub 弹出窗口阻止程序拒绝阻止列表中的地址()
        多页面.阻止弹出网址列表.LoadXml("<List><Item Url=""127.0.0.1:20080/ad"" /></List>")
        多页面.是否打开弹出窗口阻止程序 = True
        Dim 网页 As Web浏览器页面窗体 = 多页面.Add页面("", "about:blank", True)
        设置字段(网页, "当前StatusText", "http://127.0.0.1:20080/ad/1.htm")
        设置字段(网页, "弹出窗口开放开始时刻", Now)
        Dim 新窗口 As New ComponentModel.CancelEventArgs

        浏览器引发(网页, "OnNewWindow", 新窗口)

        ' The blocker cancels the window and opens no new tab, so the count stays at 1.
        Assert.True(新窗口.Cancel)
        Assert.Equal(1, 多页面.Count页面)
    End Sub

    <Fact>
    Public Sub 新窗口在新标签中打开()
        Dim 网页 As Web浏览器页面窗体 = 多页面.Add页面("", "about:blank", True)
        设置字段(网页, "当前StatusText", "about:新窗口")
        Dim 新窗口 As New ComponentModel.CancelEventArgs

        浏览器引发(网页, "OnNewWindow", 新窗口)

        Assert.True(新窗口.Cancel)
        ' The new page is appended at index 1, after the page that asked for it.
        Assert.Equal(2, 多页面.Count页面)
        Assert.Equal("about:新窗口", 多页面(1).UrlGoing)

        ' 插件地址的新窗口开成插件页，不是网页：发出请求的页面线程照样回来
        设置字段(网页, "当前StatusText", "app://test/首页")
        Dim 已返回 As Boolean
        网页.BeginInvoke(New MethodInvoker(Sub()
                                           浏览器引发(网页, "OnNewWindow", New ComponentModel.CancelEventArgs)
                                           已返回 = True
                                       End Sub))
        等待(Function() 已返回)
        Assert.IsType(Of 应用程序页面窗体)(多页面(2))
    End Sub

    <Fact>
    Public Sub 页面开在标签栏下方的页面区域()
        Dim 网页 = 多页面.Add页面("", "about:blank", True)
        ' The panel's client Location is converted to screen coordinates, because page Bounds are
        ' screen positions.
        Dim 区域 As New Rectangle(窗体.PointToScreen(页面区.Location), 页面区.Size)

        等待(Function() 网页.Bounds = Rectangle.FromLTRB(区域.Left, 区域.Top + 多页面.Height, 区域.Right, 区域.Bottom))
        ' 页位置 must agree with where the page was actually placed.
        Assert.Equal(网页.Location, 多页面.页位置)
    End Sub

    <Fact>
    Public Sub 隐藏所有页面后选择的页面重新显示()
        Dim 网页 = 多页面.Add页面("", "about:blank", True)
        等待(Function() 网页.Visible)

        多页面.隐藏所有页面()
        等待(Function() Not 网页.Visible)
        多页面.选择页面(网页)
        等待(Function() 网页.Visible)
    End Sub

    <Fact>
    Public Sub 下载中心一次就选中隐藏的下载页()
        Dim 网页 = 多页面.Add页面("", "about:blank", True)
        等待(Function() 多页面.当前页面 Is 网页)
        ' Adding "about:download" must make the download page current in a single step.
        Dim 下载页 = 多页面.Add页面("", "about:download", True)
        Try
            等待(Function() 多页面.当前页面 Is 下载页)
        Finally
            下载页.BeginInvoke(New MethodInvoker(AddressOf 下载页.Close))
            等待(Function() Not 下载页.所属线程.线程.IsAlive)
        End Try
    End Sub

End Class
