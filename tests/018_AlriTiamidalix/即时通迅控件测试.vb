Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.StarService
Imports Xunit

''' <summary>即时通迅控件连到本进程内启动的替身服务器（127.0.0.1:20090），用户经 SOAP 注册。</summary>
Public Class 即时通迅控件测试
    Implements IDisposable

    ''' <summary>
    ''' The controls are added to this visible host form so they run inside a shown window.
    ''' </summary>
    Private ReadOnly 窗体 As New Form

    Public Sub New()
        pritevia替身服务器.服务器.启动()
        窗体.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        窗体.Dispose()
    End Sub

    Private Shared Function 注册新用户() As String
        ' "聊" plus 8 hex digits from a new GUID, so each test registers unused names.
        Dim 用户名 As String = "聊" & Guid.NewGuid.ToString("N").Substring(0, 8)
        Assert.Equal("注册成功！", New 聚星飞华Web服务().注册(用户名, "密码", "", ""))
        Return 用户名
    End Function

    Private Function 新面板() As 即时通迅控件
        ' The chat server listens on 20090, apart from the web service on 20080.
        Dim 面板 As New 即时通迅控件 With {.服务器IP = "127.0.0.1", .服务器端口 = 20090}
        窗体.Controls.Add(面板)
        Return 面板
    End Function

    ''' <summary>处理界面消息，直到条件成立或过了 10 秒</summary>
    Private Shared Sub 等到(ByVal 条件 As Func(Of Boolean))
        ' Returns silently on timeout and leaves the following Assert to report the failure.
        Dim 期限 As Date = Now.AddSeconds(10)
        Do Until 条件() OrElse Now > 期限
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub 登录后列出在线用户_收到别人发的消息()
        Dim 甲 As String = 注册新用户(), 乙 As String = 注册新用户()
        Dim 面板甲 = 新面板(), 面板乙 = 新面板()
        面板甲.登录(甲, "密码")
        等到(Function() 面板甲.Label状态.Text = "已登录：" & 甲)
        Assert.Equal("已登录：" & 甲, 面板甲.Label状态.Text)
        面板乙.登录(乙, "密码")
        等到(Function() 面板甲.ListBox在线用户.Items.Contains(乙))
        Assert.Contains(甲, 面板甲.ListBox在线用户.Items.Cast(Of String))
        Assert.Contains(乙, 面板甲.ListBox在线用户.Items.Cast(Of String))

        面板乙.TextBox输入.Text = "你好" & vbTab & "甲"
        面板乙.Button发送.PerformClick()
        等到(Function() 面板甲.TextBox消息.Text <> "")
        ' The receiver shows "sender：text" plus CrLf, and the embedded tab arrives unchanged.
        Assert.Equal(乙 & "：你好" & vbTab & "甲" & vbCrLf, 面板甲.TextBox消息.Text)
        ' Sending clears the sender's input box.
        Assert.Equal("", 面板乙.TextBox输入.Text)
    End Sub

    <Fact>
    Public Sub 密码错时显示服务器的理由()
        Dim 面板 = 新面板()
        面板.登录(注册新用户(), "错的")
        等到(Function() 面板.Label状态.Text.StartsWith("登录失败"))
        ' The text after 登录失败： is the reason sent by the server.
        Assert.Equal("登录失败：用户名或密码错误", 面板.Label状态.Text)
        Assert.Equal(0, 面板.ListBox在线用户.Items.Count)
    End Sub

End Class
