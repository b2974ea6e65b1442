Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports Xunit

Public Class 多页面控件测试

    ''' <summary>一边处理消息一边等待条件成立（页面在各自的线程上，消息要排到本线程处理）。</summary>
    Friend Shared Sub 等待(ByVal 条件 As Func(Of Boolean), Optional ByVal 秒 As Integer = 10)
        Dim 截止 = Now.AddSeconds(秒)
        While Not 条件() AndAlso Now < 截止
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.True(条件())
    End Sub

    <Fact>
    Public Sub 添加切换关闭网页与插件页()
        Using 窗体 As New Form With {.Width = 800, .Height = 600}
            Dim 多页面 As New 多页面控件 With {.Dock = DockStyle.Top}
            窗体.Controls.Add(多页面)
            多页面.应用程序信息集合.Add(New 多页面控件.应用程序信息 With {.名称 = "测试插件", .路径 = GetType(测试插件.测试插件聚星飞华应用接口).Assembly.Location, .Url = "app://test/"})
            Dim 切换 As New List(Of 多页面控件.多页面控件事件参数)
            Dim 关闭 As New List(Of 多页面控件.页面关闭事件参数)
            AddHandler 多页面.页面切换, Sub(s, e) 切换.Add(e)
            AddHandler 多页面.页面已关闭, Sub(s, e) 关闭.Add(e)
            窗体.Show()

            Dim 网页 = 多页面.Add页面("", "about:blank", True)
            Dim 插件页 = 多页面.Add页面("", "APP://test/首页", True)

            Assert.IsType(Of Web浏览器页面窗体)(网页)
            Assert.IsType(Of 应用程序页面窗体)(插件页)
            Assert.Equal(2, 多页面.Count页面)
            Assert.Equal(2, 多页面.标签栏.Count标签)
            Assert.Equal("测试插件", 插件页.所对应标签.Text)
            等待(Function() 多页面.当前页面 Is 插件页)

            多页面.选择页面(网页)
            等待(Function() 多页面.当前页面 Is 网页)
            Assert.Equal("about:blank", 切换(切换.Count - 1).当前地址)

            多页面.标签栏.通过标签关闭页面(Nothing, EventArgs.Empty, 插件页.所对应标签)
            等待(Function() 关闭.Count = 1)
            Assert.Equal("APP://test/首页", 关闭(0).Url)
            Assert.Equal(1, 多页面.Count页面)
            Assert.Equal(1, 多页面.标签栏.Count标签)
        End Using
    End Sub

End Class
