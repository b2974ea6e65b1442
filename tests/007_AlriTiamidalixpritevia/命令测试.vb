Imports System.Xml
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports Xunit

''' <summary>主窗体的菜单、工具栏和地址栏命令，在像 Modu.Main 那样启动的主窗体上执行。</summary>
Public Class 命令测试
    Inherits 窗体测试

    <Fact>
    Public Sub 地址栏输入的地址在当前页面打开()
        ' Starts on about:start, so the assertion below shows that the typed address replaced it
        ' instead of adding a page.
        Dim 窗体 As MainForm = 启动主窗体()
        窗体.AddressBar.Text = "http://127.0.0.1:20080/AlriTia/news/rss.xml"
        窗体.cmdGo.PerformClick()
        等待(1500)
        Assert.Equal({"http://127.0.0.1:20080/AlriTia/news/rss.xml"}, 正在打开的页面())
    End Sub

    <Fact>
    Public Sub 关闭的页面可以撤消关闭重新打开()
        Dim 窗体 As MainForm = 启动主窗体()
        窗体.关闭当前窗口DToolStripMenuItem.PerformClick()
        等待(1500)
        ' Closing records the page's URL in the Tag of the first item under the undo-close menu.
        Assert.Equal("about:start", CStr(窗体.撤消关闭窗口ToolStripMenuItem.DropDownItems(0).Tag))

        ' 窗口不在屏幕原点时，切换页面后窗体区域仍从窗口左上角算起
        窗体.WindowState = FormWindowState.Normal
        窗体.Location = New Point(60, 40)
        窗体.撤消最近关闭的窗口UToolStripMenuItem.PerformClick()
        等待(1500)
        Assert.Empty(窗体.撤消关闭窗口ToolStripMenuItem.DropDownItems)
        Assert.Contains("about:start", 正在打开的页面())
        ' Region is in window coordinates, so (5, 5) is near the window's top-left corner, and it
        ' must be visible even after the move to (60, 40).
        Assert.True(窗体.Region.IsVisible(5, 5))
    End Sub

    <Fact>
    Public Sub 打开的url文件只取URL那一行作地址()
        Dim 文件 As String = IO.Path.Combine(IO.Path.GetTempPath, "链接测试.url")
        ' A standard Internet shortcut file; only the URL= line should become the address, not the
        ' section header or IconIndex.
        IO.File.WriteAllText(文件, "[InternetShortcut]" & vbCrLf & "URL=http://127.0.0.1:20080/AlriTia/news/rss.xml" & vbCrLf & "IconIndex=0" & vbCrLf)
        Dim 窗体 As MainForm = 启动主窗体()
        对话框出现时(Sub(f)
                   ' The file-name box is the only ComboBox with empty text. The path is typed
                   ' there and confirmed with the dialog's accept button.
                   f.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "").Text = 文件 ' 文件名
                   f.AcceptButton.PerformClick()
               End Sub)
        窗体.打开OToolStripMenuItem.PerformClick()
        等待(1500)
        Assert.Contains("http://127.0.0.1:20080/AlriTia/news/rss.xml", 正在打开的页面())
    End Sub

    <Fact>
    Public Sub 导出收藏夹覆盖确认过的已有文件()
        ' Contains "旧" first, so the export has to go through the overwrite confirmation.
        Dim 文件 As String = IO.Path.Combine(IO.Path.GetTempPath, "收藏夹导出测试.xml")
        IO.File.WriteAllText(文件, "旧")
        Dim 窗体 As MainForm = 启动主窗体()
        对话框出现时(Sub(f)
                   对话框出现时(Sub(确认) 确认.AcceptButton.PerformClick()) ' 替换已有的文件
                   ' The handler for the confirmation is registered from inside this handler, so
                   ' it waits for the overwrite prompt that the accept button triggers. The name
                   ' box is found by its preset default name.
                   f.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "收藏夹导出文件").Text = 文件
                   f.AcceptButton.PerformClick()
               End Sub)
        窗体.导出收藏夹ToolStripMenuItem.PerformClick()
        ' The export must be a byte-for-byte copy of the shipped address book.
        Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(程序目录, "ConfigDLL", "标准版", "AddressBook.dll")), IO.File.ReadAllBytes(文件))
    End Sub

    <Fact>
    Public Sub 默认浏览器命令写入注册表()
        Dim 窗体 As MainForm = 启动主窗体()
        ' The keys are deleted first (False means no error if they are absent), so the values
        ' checked below come from the command.
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("http", False)
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("htmlfile", False)
        窗体.设置pritevia为默认浏览器ToolStripMenuItem.PerformClick()
        ' The verb text is the key's default value, the one with the empty name.
        Assert.Equal("用pritevia打开", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("htmlfile\shell").GetValue(""))
        ' The open command ends with the quoted program path followed by %1.
        Assert.EndsWith("AlriTia.midalix.浏览器.pritevia.exe"" %1", CStr(Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("http\shell\open\command").GetValue("")))

        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree("http", False)
        窗体.恢复IE为默认浏览器ToolStripMenuItem.PerformClick()
        ' Restoring writes "open" as the default verb of http\shell, which was deleted just
        ' before.
        Assert.Equal("open", Microsoft.Win32.Registry.ClassesRoot.OpenSubKey("http\shell").GetValue(""))
    End Sub

    <Fact>
    Public Sub 自定义按钮按完整标题删除()
        Dim 窗体 As MainForm = 启动主窗体()
        窗体.添加自定义按钮("聚星飞华新闻", "http://127.0.0.1:20080/AlriTia/news/rss.xml")
        Dim 按钮数 As Integer = 窗体.工具栏.Items.Count
        ' Removal goes through 主窗体接口 with the full title and URL; the count shows exactly one
        ' button went away.
        CType(窗体, 主窗体接口).删除自定义按钮("聚星飞华新闻", "http://127.0.0.1:20080/AlriTia/news/rss.xml")
        Assert.Equal(按钮数 - 1, 窗体.工具栏.Items.Count)
        Assert.DoesNotContain(窗体.工具栏.Items.Cast(Of ToolStripItem), Function(i) CStr(i.Tag) = "http://127.0.0.1:20080/AlriTia/news/rss.xml")
    End Sub
End Class

Public Class 皮肤测试
    Inherits 窗体测试

    <Fact>
    Public Sub 选中的皮肤立即用上并存入Vision配置()
        Dim 窗体 As MainForm = 启动主窗体()
        Dim 天空蓝 As ToolStripItem = 窗体.皮肤风格CToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "天空蓝")
        天空蓝.PerformClick()
        等待(1000)

        ' LightSkyBlue is the main background of the 天空蓝 skin, and it is applied without a
        ' restart.
        Assert.Equal(Color.LightSkyBlue, 窗体.文件FToolStripMenuItem.BackColor)
        Dim 配置 As New XmlDocument
        配置.Load(IO.Path.Combine(程序目录, "ConfigDLL", "Vision.dll"))
        ' Vision.dll is XML; the root's SelectedName attribute records the chosen skin.
        Assert.Equal("天空蓝", 配置.DocumentElement.GetAttribute("SelectedName"))
    End Sub
End Class

Public Class 栏目测试
    Inherits 窗体测试

    <Fact>
    Public Sub 工具栏和状态栏可以隐藏再显示()
        Dim 窗体 As MainForm = 启动主窗体()
        ' The original height is kept to show that showing the bars again restores the layout
        ' exactly.
        Dim 原高度 As Integer = 窗体.PanelTop.Height
        窗体.标准工具栏TToolStripMenuItem.PerformClick()
        窗体.状态栏SToolStripMenuItem.PerformClick()
        等待(500)
        Assert.False(窗体.工具栏.Visible)
        ' With the toolbar hidden, PanelTop shrinks to exactly the address bar's height.
        Assert.Equal(窗体.地址栏.Height, 窗体.PanelTop.Height)
        Assert.False(窗体.StatusStrip.Visible)

        窗体.标准工具栏TToolStripMenuItem.PerformClick()
        窗体.状态栏SToolStripMenuItem.PerformClick()
        等待(500)
        ' A second click on each item toggles it back.
        Assert.Equal(原高度, 窗体.PanelTop.Height)
        Assert.True(窗体.StatusStrip.Visible)
    End Sub
End Class

Public Class 专题测试
    Inherits 窗体测试

    <Fact>
    Public Sub 专题菜单的项打开本专题的链接()
        ' 远程配置取不到（官方域名指向没有服务的端口）时，专题来自程序自带的 Subject.dll。
        准备程序目录()
        ' After 准备程序目录 restores the shipped files, Domain is set to a port with no service before
        ' the form is shown, so the remote request fails.
        Dim 配置 As New XmlDocument
        配置.Load(配置文件)
        配置.DocumentElement.SetAttribute("Domain", "127.0.0.1:1")
        配置.Save(配置文件)
        Dim 窗体 As MainForm = 显示主窗体()
        ' 程序在自己的线程上运行 LoadSubject；测试中别的线程的 My.Application 指着测试运行器的目录，所以在本线程上再运行一次。
        GetType(MainForm).GetMethod("LoadSubject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(窗体, Nothing)

        Dim 本机新闻 As ToolStripMenuItem = 窗体.专题SToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Single(Function(i) i.Text = "本机新闻")
        本机新闻.DropDownItems(0).PerformClick()
        等待(1500)
        ' The first item of 本机新闻 opens the local news feed.
        Assert.Contains("http://127.0.0.1:20080/AlriTia/news/rss.xml", 正在打开的页面())
    End Sub

    <Fact>
    Public Sub 远程配置的版本不比程序新时不提示升级()
        pritevia替身服务器.服务器.启动()
        ' The remote config lives in the server's data directory and is shared by all tests, so
        ' the Finally block puts the original text back.
        Dim 远程配置 As String = IO.Path.Combine(pritevia替身服务器.服务器.数据目录, "网站", "AlriTia", "AlriTiaConfig.xml")
        Dim 原有 As String = IO.File.ReadAllText(远程配置)
        ' Versions are compared part by part: 0.9 against 1.0.0 is decided by the major number, 0
        ' < 1, even though the minor 9 is larger than 0.
        Try
            ' 程序是 1.0.0；0.9 只有两段，次版本号大而主版本号小
            IO.File.WriteAllText(远程配置, 原有.Replace("version=""0.0.0""", "version=""0.9"""))
            Dim 窗体 As MainForm = 启动主窗体()
            Dim 提示了 As Boolean
            ' Disposing the timer after LoadSubject returns stops it from handling a dialog from a
            ' later step. LoadSubject runs synchronously here, so any modal prompt it shows is
            ' caught inside that prompt's own message loop.
            Using 计时器 = 对话框出现时(Sub(f)
                                     提示了 = True
                                     f.Close()
                                 End Sub)
                GetType(MainForm).GetMethod("LoadSubject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(窗体, Nothing)
            End Using
            Assert.False(提示了)
            ' The subjects still load from the remote config, even without an upgrade prompt.
            Assert.Contains("本机新闻", 窗体.专题SToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem).Select(Function(i) i.Text))
        Finally
            IO.File.WriteAllText(远程配置, 原有)
        End Try
    End Sub
End Class

Public Class 选项测试
    Inherits 窗体测试

    <Fact>
    Public Sub 选项里选的内容模版存入版本配置()
        Dim 版本配置 As String = IO.Path.Combine(程序目录, "版本配置.xml")
        Dim 原有 As String = IO.File.ReadAllText(版本配置)
        Try
            ' Adds a template entry named 测试版, so the options dialog's combo box can select it;
            ' the Finally block restores the file.
            IO.File.WriteAllText(版本配置, 原有.Replace("</版本配置>", "<版本 名称=""测试版"" Text=""测试版"" /></版本配置>"))
            Dim 窗体 As MainForm = 启动主窗体()
            对话框出现时(Sub(f)
                       CType(f, Form选项).Combo模版.SelectedItem = "测试版"
                       CType(f, Form选项).OK_Button.PerformClick()
                   End Sub)
            窗体.pritevia选项OToolStripMenuItem.PerformClick()
            Dim 配置 As New XmlDocument
            配置.Load(版本配置)
            ' Confirming with OK writes the chosen name to the root's 当前版本名称 attribute.
            Assert.Equal("测试版", 配置.DocumentElement.GetAttribute("当前版本名称"))
        Finally
            IO.File.WriteAllText(版本配置, 原有)
        End Try
    End Sub

    <Fact>
    Public Sub 阻止弹出窗口的开关随保存的设置并存回()
        Dim 窗体 As MainForm = 启动主窗体() ' 发布的 PreventConfig.dll 里 Enabled="True"
        Dim 非公共 As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' 多页面 and its blocker flag are non-public, so both are read by reflection. The Func
        ' re-reads the flag on each call, so it sees the state after the click.
        Dim 多页面 As Object = GetType(MainForm).GetProperty("多页面", 非公共).GetValue(窗体)
        Dim 阻止程序开着 As Func(Of Boolean) = Function() CBool(多页面.GetType.GetProperty("是否打开弹出窗口阻止程序", 非公共).GetValue(多页面))
        Assert.True(窗体.阻止弹出窗口ToolStripMenuItem.Checked)
        Assert.True(阻止程序开着())

        窗体.阻止弹出窗口ToolStripMenuItem.PerformClick()
        ' The click unchecks the item and turns the blocker off.
        Assert.False(阻止程序开着())
        Dim 配置 As New XmlDocument
        配置.Load(IO.Path.Combine(程序目录, "ConfigDLL", "PreventConfig.dll"))
        ' The new setting is written to PreventConfig.dll right away, not only on exit.
        Assert.Equal("False", 配置.DocumentElement.GetAttribute("Enabled"))
    End Sub
End Class
