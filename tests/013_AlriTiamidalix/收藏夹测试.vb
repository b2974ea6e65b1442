Imports System.Xml
Imports Xunit

''' <summary>
''' Each test gets a new 测试主窗体 and its own version folder, so saved configuration does not leak
''' between tests.
''' </summary>
Public Class 收藏夹测试
    Implements IDisposable

    Private ReadOnly 主窗体 As New 测试主窗体
    Private ReadOnly 目录 As String
    ''' <summary>
    ''' This is the real Favorites folder under the user profile. It is created if missing, and
    ''' Dispose removes only the 工作 and 测试夹 folders the tests may add.
    ''' </summary>
    Private ReadOnly IE目录 As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites")

    ''' <summary>
    ''' 每个测试一个版本目录（在入口程序即测试运行器的目录下），带一个工具栏按钮和一本地址簿；测试后删去它和测试放进 IE 收藏夹的文件。
    ''' </summary>
    Public Sub New()
        主窗体.当前版本名称 = "收藏" & Guid.NewGuid.ToString("N")
        目录 = IO.Path.Combine(My.Application.Info.DirectoryPath, "ConfigDLL", 主窗体.当前版本名称)
        ' The version name holds a fresh GUID, so this folder is new for every test.
        IO.Directory.CreateDirectory(目录)
        IO.Directory.CreateDirectory(IE目录)
        主窗体.配置文件 = IO.Path.Combine(目录, "Config.dll")
        ' The configuration starts with one toolbar button, captioned 本机首页.
        IO.File.WriteAllText(主窗体.配置文件, "<Config><Define><DefineLink URL=""http://127.0.0.1:20080/"" Caption=""本机首页"" /></Define></Config>")
        ' The address book holds the category 工作 with one address, 周报, plus one top-level address,
        ' 测试新闻.
        IO.File.WriteAllText(IO.Path.Combine(目录, "AddressBook.dll"), "<AddressBook><Class name=""工作""><Address URL=""http://127.0.0.1:20080/w"" Comment=""周报"" /></Class><Address URL=""http://127.0.0.1:20080/n"" Comment=""测试新闻"" /></AddressBook>")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The version folder is deleted with everything the form saved into it.
        IO.Directory.Delete(目录, True)
        If IO.Directory.Exists(IO.Path.Combine(IE目录, "工作")) Then IO.Directory.Delete(IO.Path.Combine(IE目录, "工作"), True)
        If IO.Directory.Exists(IO.Path.Combine(IE目录, "测试夹")) Then IO.Directory.Delete(IO.Path.Combine(IE目录, "测试夹"), True)
    End Sub

    Private Function 打开收藏夹(Optional ByVal 添加 As Boolean = False) As Form收藏夹
        Dim 收藏夹 As New Form收藏夹 With {.主窗体 = 主窗体}
        ' 添加 shows the top panel and fills in the address and description the add tests save.
        If 添加 Then
            收藏夹.PanelTop.Visible = True
            收藏夹.txt网址.Text = "http://127.0.0.1:20080/x"
            收藏夹.txt描述.Text = "本机"
        End If
        收藏夹.Show()
        Return 收藏夹
    End Function

    Private Function 地址簿() As XmlDocument
        Dim x As New XmlDocument
        ' The file is reloaded on every call, so it reflects what the form last saved.
        x.Load(IO.Path.Combine(目录, "AddressBook.dll"))
        Return x
    End Function

    <Fact>
    Public Sub 添加到地址簿的链接重新加载后还在()
        Dim 收藏夹 = 打开收藏夹(True)
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.聚星飞华收藏夹).Nodes("工作")
        收藏夹.ButtonAdd.PerformClick()
        ' After adding, the form closes itself.
        Assert.True(收藏夹.IsDisposed)

        Dim 再开 = 打开收藏夹()
        ' The new link shows up under the chosen category, keyed by its description, with the
        ' address in Tag.
        Assert.Equal("http://127.0.0.1:20080/x", 再开.Tree.Nodes(Form收藏夹.聚星飞华收藏夹).Nodes("工作").Nodes("本机").Tag)
        再开.Close()
    End Sub

    <Fact>
    Public Sub 选中链接时新地址放在它旁边()
        Dim 收藏夹 = 打开收藏夹(True)
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.聚星飞华收藏夹).Nodes("测试新闻")
        收藏夹.ButtonAdd.PerformClick()
        ' Adding while a link is selected puts the new address beside it, at the top level of the
        ' address book.
        Assert.Equal("http://127.0.0.1:20080/x", 地址簿.SelectSingleNode("/AddressBook/Address[@Comment='本机']/@URL").Value)
        ' The selected link gains no children.
        Assert.False(地址簿.SelectSingleNode("//Address[@Comment='测试新闻']").HasChildNodes)
    End Sub

    <Fact>
    Public Sub 添加自定义按钮存入配置并通知主窗体()
        Dim 收藏夹 = 打开收藏夹(True)
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.工具栏自定义按钮)
        收藏夹.ButtonAdd.PerformClick()
        ' The main form's flag must be raised, so the toolbar knows to rebuild.
        Assert.True(主窗体.工具栏自定义按钮已更新)
        Dim 配置 As New XmlDocument
        配置.Load(主窗体.配置文件)
        ' The new button is saved with the description as Caption and the address as URL.
        Assert.Equal("http://127.0.0.1:20080/x", 配置.SelectSingleNode("//Define/DefineLink[@Caption='本机']/@URL").Value)
    End Sub

    <Fact>
    Public Sub 删除自定义按钮()
        Dim 收藏夹 = 打开收藏夹()
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.工具栏自定义按钮).Nodes("本机首页")
        测试主窗体.答复对话框("MessageBoxForm", Sub(f) 测试主窗体.点按钮(f, "OK"))
        收藏夹.删除DToolStripMenuItem.PerformClick()
        Dim 配置 As New XmlDocument
        配置.Load(主窗体.配置文件)
        Assert.Empty(配置.SelectNodes("//DefineLink"))
        ' The main form is told about the removal once, as caption and URL joined by "|".
        Assert.Equal(New String() {"本机首页|http://127.0.0.1:20080/"}, 主窗体.删除的按钮.ToArray())
        Assert.Empty(收藏夹.Tree.Nodes(Form收藏夹.工具栏自定义按钮).Nodes)
        收藏夹.Close()
    End Sub

    <Fact>
    Public Sub 从地址簿剪切粘贴到IE收藏夹()
        ' The form is opened without the add panel, so only the existing entries take part.
        Dim 收藏夹 = 打开收藏夹()
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.聚星飞华收藏夹).Nodes("工作").Nodes("周报")
        收藏夹.剪切XToolStripMenuItem.PerformClick()
        收藏夹.Tree.SelectedNode = 收藏夹.Tree.Nodes(Form收藏夹.IE收藏夹)
        测试主窗体.引发(收藏夹.ContextMenuList, "OnOpening", New ComponentModel.CancelEventArgs)
        收藏夹.粘贴VToolStripMenuItem.PerformClick()
        Assert.Contains("URL=http://127.0.0.1:20080/w", IO.File.ReadAllLines(IO.Path.Combine(IE目录, "工作", "周报.url"))) ' 类别的文件夹先建好
        ' Cut removes the address from the address book once it has been pasted.
        Assert.Null(地址簿.SelectSingleNode("//Address[@Comment='周报']"))
        收藏夹.Close()
    End Sub

    <Fact>
    Public Sub IE收藏夹中剪切粘贴的链接保留文件名()
        ' A subfolder is created inside 测试夹, to serve as the paste target.
        IO.Directory.CreateDirectory(IO.Path.Combine(IE目录, "测试夹", "子夹"))
        ' The shortcut is written in .url format, with a URL line.
        IO.File.WriteAllText(IO.Path.Combine(IE目录, "测试夹", "测试新闻.url"), "[InternetShortcut]" & vbCrLf & "URL=http://127.0.0.1:20080/n")
        Dim 收藏夹 = 打开收藏夹()
        Dim 测试夹 = 收藏夹.Tree.Nodes(Form收藏夹.IE收藏夹).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "测试夹")
        收藏夹.Tree.SelectedNode = 测试夹.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "测试新闻.url")
        收藏夹.剪切XToolStripMenuItem.PerformClick()
        收藏夹.Tree.SelectedNode = 测试夹.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "子夹")
        测试主窗体.引发(收藏夹.ContextMenuList, "OnOpening", New ComponentModel.CancelEventArgs)
        收藏夹.粘贴VToolStripMenuItem.PerformClick()
        ' The pasted file keeps its original name in the target folder.
        Assert.True(IO.File.Exists(IO.Path.Combine(IE目录, "测试夹", "子夹", "测试新闻.url")))
        ' The source file is gone, so cut and paste moved the file rather than copying it.
        Assert.False(IO.File.Exists(IO.Path.Combine(IE目录, "测试夹", "测试新闻.url")))
        收藏夹.Close()
    End Sub
End Class
