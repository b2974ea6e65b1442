Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.StarService
Imports Xunit

''' <summary>登录、注册、建议、评论：各窗体经 002 的 SOAP 客户端调用本进程内启动的替身服务器。</summary>
Public Class 用户窗体测试

    ''' <summary>
    ''' xUnit creates a new instance per test, so each test starts with a fresh 测试主窗体 whose 保存次数 is
    ''' 0.
    ''' </summary>
    Private ReadOnly 主窗体 As New 测试主窗体

    Public Sub New()
        pritevia替身服务器.服务器.启动()
    End Sub

    Private Shared Function 新名字(ByVal 前缀 As String) As String
        ' For example, "用户" followed by the first 8 hex digits of a new GUID; fresh names keep
        ' registrations from colliding with data left by earlier runs.
        Return 前缀 & Guid.NewGuid.ToString("N").Substring(0, 8)
    End Function

    <Fact>
    Public Sub 已注册用户能登录_密码错或为空时留在对话框()
        Dim 用户名 As String = 新名字("用户")
        Assert.Equal("注册成功！", New 聚星飞华Web服务().注册(用户名, "密码1", "昵称", "a@b.example"))
        Using f As New Form登录 With {.主窗体 = 主窗体}
            f.Show()
            f.txt用户名.Text = 用户名
            ' With the password left empty the form prompts locally and stays open.
            f.Button登录.PerformClick()
            Assert.Equal("请输入用户名和密码！", f.Label提示.Text)
            f.txt密码.Text = "错的"
            f.Button登录.PerformClick()
            ' DialogResult stays None after a wrong password, so the dialog does not close.
            Assert.Equal(DialogResult.None, f.DialogResult)
            Assert.Equal("用户名或密码错误！", f.Label提示.Text)
            f.txt密码.Text = "密码1"
            f.Button登录.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' A successful login leaves a service client on 主窗体.
        Assert.NotNull(主窗体.a聚星飞华Web服务)
    End Sub

    <Fact>
    Public Sub 注册新名字成功_已被注册的名字显示服务的回答()
        Dim 用户名 As String = 新名字("用户")
        Using f As New Form注册 With {.主窗体 = 主窗体}
            f.Show()
            f.txt用户名.Text = 用户名
            f.txt密码.Text = "密码1"
            f.Button注册.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' Logging in directly through the client shows the form really created the account with
        ' 密码1.
        Assert.Equal("登录成功！", New 聚星飞华Web服务().登录(用户名, "密码1"))
        Using f As New Form注册 With {.主窗体 = 主窗体}
            f.Show()
            f.txt用户名.Text = 用户名
            ' The second form reuses the name with no password, and the label shows the service's
            ' own 已被注册 answer.
            f.Button注册.PerformClick()
            Assert.Equal(DialogResult.None, f.DialogResult)
            Assert.Contains("已被注册", f.Label提示.Text)
        End Using
    End Sub

    <Fact>
    Public Sub 建议发到服务器()
        Dim 内容 As String = 新名字("建议")
        Using f As New Form您还想要什么功能 With {.主窗体 = 主窗体}
            f.Show()
            ' Clicking with no content leaves the dialog open.
            f.Button发送.PerformClick()
            Assert.Equal(DialogResult.None, f.DialogResult)
            f.txtContent.Text = 内容
            f.txtEmail.Text = "a@b.example"
            f.Button发送.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
        End Using
        ' 替身服务器没有读出建议的 SOAP 操作，直接看本进程内它记下的建议
        Dim 记录 As List(Of String()) = GetType(pritevia替身服务器.服务器).Assembly.GetType("pritevia替身服务器.聚星飞华Web服务").GetField("建议记录", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        ' Index 0 is the e-mail, 1 is the content and 3 is the user name, which comes from
        ' 主窗体.p缓存用户名.
        Assert.Contains(记录, Function(行) 行(0) = "a@b.example" AndAlso 行(1) = 内容 AndAlso 行(3) = "测试用户")
    End Sub

    <Fact>
    Public Sub 评论发表后列在该网址的评论里_分类来自服务()
        Dim 网址 As String = "http://127.0.0.1/" & 新名字("页")
        ' A fresh category name lets the second form prove that its category list is loaded from
        ' the service.
        Dim 分类 As String = 新名字("分类")
        Using f As New Form发表评论 With {.主窗体 = 主窗体}
            f.Show()
            f.txtUserName.Text = "评论人"
            f.txtUrl.Text = 网址
            f.txt标题.Text = "标题"
            f.txt内容.Text = "内容"
            f.ComboBox分类.Text = 分类
            f.Button发表.PerformClick()
            Assert.Equal("发表成功！", f.Label提示.Text)
        End Using
        Dim 评论 As DataTable = New 聚星飞华Web服务().获取相关评论列表(网址)
        ' The URL is unique to this run, so exactly one comment should be listed for it.
        Assert.Equal(1, 评论.Rows.Count)
        Assert.Equal({"标题", "评论人"}, {CStr(评论.Rows(0)("评论标题")), CStr(评论.Rows(0)("评论人"))})
        Using f As New Form发表评论 With {.主窗体 = 主窗体}
            f.Show()
            Assert.Contains(分类, f.ComboBox分类.Items.Cast(Of String))
        End Using
    End Sub

End Class
