Imports System.IO
Imports Xunit

''' <summary>下载升级包、安装管理、消息设置。</summary>
Public Class 设置窗体测试

    Private ReadOnly 主窗体 As New 测试主窗体
    ''' <summary>
    ''' The folder of the assembly that contains the forms; the forms resolve their Update and
    ''' ConfigDLL folders from there.
    ''' </summary>
    Private Shared ReadOnly 程序文件夹 As String = Path.GetDirectoryName(GetType(Form安装管理).Assembly.Location)

    <Fact>
    Public Sub 升级包下载到程序的Update文件夹()
        pritevia替身服务器.服务器.启动()
        Dim 目标 As String = Path.Combine(程序文件夹, "Update", "pritevia_update.zip")
        ' File.Delete does not throw when the file is absent, and removing a stale copy means only
        ' a fresh download can pass.
        File.Delete(目标)
        Using f As New Form下载升级包 With {.主窗体 = 主窗体, .UpdateURL = "/AlriTia/update/pritevia_update.zip", .官方域名 = 主窗体.官方域名}
            f.Show()
            ' Polls the status label for up to 20 seconds; DoEvents lets the form process its
            ' messages while the short sleep avoids a busy spin.
            Dim 期限 As Date = Now.AddSeconds(20)
            Do While Not f.Label状态.Text.StartsWith("升级包已下载到") AndAlso Now < 期限
                Application.DoEvents()
                Threading.Thread.Sleep(20)
            Loop
            Assert.Equal("升级包已下载到：" & 目标, f.Label状态.Text)
        End Using
        Assert.Equal(File.ReadAllBytes(Path.Combine(pritevia替身服务器.服务器.数据目录, "网站", "AlriTia", "update", "pritevia_update.zip")), File.ReadAllBytes(目标))
    End Sub

    <Fact>
    Public Sub 安装管理改写配置的应用程序并经主窗体保存()
        主窗体.XML = New Xml.XmlDocument
        主窗体.XML.LoadXml("<Config><Applications><Application Name=""甲"" Path=""\甲.dll"" Url=""app:"" ShowInStartMenu=""True"" /><Application Name=""乙"" Path=""\乙.dll"" Url=""book://"" ShowInStartMenu=""False"" /></Applications><Option /></Config>")
        Using f As New Form安装管理 With {.主窗体 = 主窗体}
            f.Show()
            Assert.Equal(3, f.DataGridView.Rows.Count) ' 两个应用程序和一个新行
            Assert.Equal(CObj(True), f.DataGridView.Rows(0).Cells(f.Column开始菜单.Index).Value) ' 勾选框里是配置的 True
            ' Unchecking row 0 (甲) and removing row 1 (乙) should leave only 甲, with
            ' ShowInStartMenu set to "False".
            f.DataGridView.Rows(0).Cells(f.Column开始菜单.Index).Value = False
            f.DataGridView.Rows.RemoveAt(1)
            f.Button确定.PerformClick()
        End Using
        ' The exact OuterXml check means attribute order and the self-closing form also have to
        ' match.
        Assert.Equal("<Applications><Application Name=""甲"" Path=""\甲.dll"" Url=""app:"" ShowInStartMenu=""False"" /></Applications>", 主窗体.XML.DocumentElement("Applications").OuterXml)
        ' Confirming the dialog saves through 主窗体 exactly once.
        Assert.Equal(1, 主窗体.保存次数)
    End Sub

    <Fact>
    Public Sub 消息设置改写当前版本的新闻订阅()
        ' With the default version name this is ConfigDLL\测试版\NewsConfig.dll under the program
        ' folder.
        Dim 文件 As String = Path.Combine(程序文件夹, "ConfigDLL", 主窗体.当前版本名称, "NewsConfig.dll")
        Directory.CreateDirectory(Path.GetDirectoryName(文件))
        File.WriteAllText(文件, "<?xml version=""1.0"" encoding=""utf-8""?><NewsConfig><Rss Title=""甲"" Url=""http://127.0.0.1:20080/a.xml"" /></NewsConfig>")
        Using f As New Form消息设置 With {.主窗体 = 主窗体}
            f.Show()
            Assert.Equal("甲", f.DataGridView.Rows(0).Cells(0).Value)
            f.DataGridView.Rows.Add("乙", "http://127.0.0.1:20080/b.xml")
            f.Button确定.PerformClick()
        End Using
        Dim 配置 As New Xml.XmlDocument
        配置.Load(文件)
        ' The existing 甲 keeps first place, and the row added in the grid is appended after it.
        Assert.Equal({"甲", "乙"}, 配置.DocumentElement.SelectNodes("Rss/@Title").Cast(Of Xml.XmlNode).Select(Function(n) n.Value))
    End Sub

End Class
