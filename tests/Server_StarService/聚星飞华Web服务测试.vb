Imports System.Net
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.StarService
Imports Xunit

''' <summary>经 002 的 SOAP 客户端（聚星飞华Web服务，默认地址 127.0.0.1:20080）调用本进程内启动的替身服务器。</summary>
Public Class 聚星飞华Web服务测试

    ''' <summary>
    ''' xUnit builds a new instance per test, so each test gets its own client.
    ''' </summary>
    Private ReadOnly 服务 As 聚星飞华Web服务

    Public Sub New()
        pritevia替身服务器.服务器.启动()
        服务 = New 聚星飞华Web服务
    End Sub

    Private Shared Function 新用户名() As String
        Return "用户" & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    <Fact>
    Public Sub 注册后能以同一密码登录()
        Dim 用户名 As String = 新用户名()
        Assert.Equal("注册成功！", 服务.注册(用户名, "密码1", "昵称", "a@b.example"))
        Assert.Equal("登录成功！", 服务.登录(用户名, "密码1"))
        ' A wrong password and a repeat registration both get answers other than the success text.
        Assert.NotEqual("登录成功！", 服务.登录(用户名, "密码2"))
        Assert.NotEqual("注册成功！", 服务.注册(用户名, "密码3", "昵称", "a@b.example"))
    End Sub

    Private Shared Function 标题(ByVal 表 As DataTable) As String()
        ' Returns the 评论标题 values in row order, so ordering is part of each assertion.
        Return 表.AsEnumerable.Select(Function(行) CStr(行("评论标题"))).ToArray
    End Function

    <Fact>
    Public Sub 发表的评论出现在分类列表评论列表和相关列表中()
        ' A random category makes this run's comments the only ones in their category.
        Dim 分类 As String = "分类" & Guid.NewGuid.ToString("N").Substring(0, 6)
        Dim 网址 As String = "http://127.0.0.1/" & 分类
        服务.发表评论("评论人甲", "电脑", "127.0.0.1", 网址, 分类, "标题一", "内容一", "")
        服务.发表评论("评论人乙", "电脑", "127.0.0.1", 网址, 分类, "标题二", "内容二", "")
        服务.发表评论("评论人丙", "电脑", "127.0.0.1", 网址 & "/其他", 分类, "标题三", "内容三", "")

        Assert.Contains(分类, 服务.查询评论分类列表().AsEnumerable.Select(Function(行) CStr(行("分类名称"))))
        ' 最新的在前；起始行号从 0 起，条数限定行数
        Dim 第一页 As DataTable = 服务.查询评论列表(0, 2, 分类)
        ' Newest first: of 三, 二 and 一, the page starting at row 0 with 2 rows holds 标题三 and 标题二.
        Assert.Equal({"标题三", "标题二"}, 标题(第一页))
        Assert.Equal({网址, "评论人乙"}, {CStr(第一页.Rows(1)("Url")), CStr(第一页.Rows(1)("评论人"))})
        Assert.IsType(Of Date)(第一页.Rows(1)("评论时间"))
        ' Starting at row 2 leaves only 标题一, even though up to 10 rows are allowed.
        Assert.Equal({"标题一"}, 标题(服务.查询评论列表(2, 10, 分类)))
        ' Only the two comments at exactly 网址 are related, and the one under /其他 is excluded.
        Assert.Equal({"标题二", "标题一"}, 标题(服务.获取相关评论列表(网址)))
    End Sub

    <Fact>
    Public Sub 图书馆计费只在测试设为已付费后放行()
        Dim 用户名 As String = 新用户名()
        ' A new user who has not paid gets 0 and counts as expired.
        Assert.Equal(0, 服务.确认用户开通图书馆(用户名, "空白书.book", "电脑", "127.0.0.1"))
        Assert.True(服务.检查图书馆用户付费是否过期(用户名))

        Using 客户 As New WebClient
            客户.DownloadString("http://127.0.0.1:20080/test/paid?user=" & Uri.EscapeDataString(用户名))
        End Using
        Assert.True(服务.确认用户开通图书馆(用户名, "空白书.book", "电脑", "127.0.0.1") > 0)
        Assert.False(服务.检查图书馆用户付费是否过期(用户名))
    End Sub
End Class
