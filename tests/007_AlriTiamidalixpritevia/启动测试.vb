Imports System.Xml
Imports Xunit

''' <summary>程序像 Modu.Main 那样启动：读入发布的配置，填好菜单和工具栏，打开第一个页面；关闭时写回配置。</summary>
Public Class 启动测试
    Inherits 窗体测试

    <Fact>
    Public Sub 启动时按配置填好菜单和工具栏并登记打开的页面()
        ' With no arguments the program starts from the shipped configuration, and the call
        ' returns once the first page is current.
        Dim 窗体 As MainForm = 启动主窗体()

        Dim 应用程序 As List(Of String) = 窗体.应用程序PToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList
        Assert.Contains("网页评论", 应用程序)
        Assert.Contains("图书馆", 应用程序)
        Assert.DoesNotContain("图书阅读", 应用程序) ' ShowInStartMenu="False"
        ' Index 27 holds the first custom button only while the built-in buttons before it stay
        ' the same; adding or removing a built-in button shifts it.
        Dim 自定义按钮 As ToolStripItem = 窗体.工具栏.Items(27)
        Assert.Equal("开始页", 自定义按钮.Text)
        Assert.Equal("about:start", 自定义按钮.Tag)
        Assert.Equal(Color.Tan, 窗体.文件FToolStripMenuItem.BackColor) ' 皮肤“经典”的主背景色
        Assert.Equal("about:start", 窗体.AddressBar.Text)

        Dim 配置 As New XmlDocument
        配置.Load(配置文件)
        ' This process's Links element lists its open pages; IsClosedNormal stays "False" while
        ' the program is running.
        Dim 本进程 As XmlElement = CType(配置.SelectSingleNode("/Config/LinksNow/Links"), XmlElement)
        Assert.Equal("False", 本进程.GetAttribute("IsClosedNormal"))
        Assert.Equal("about:start", CType(本进程.FirstChild, XmlElement).GetAttribute("URL"))
    End Sub

    <Fact>
    Public Sub 地址簿根上的网页不妨碍启动和收藏夹菜单()
        准备程序目录()
        Dim 地址簿 As String = IO.Path.Combine(程序目录, "ConfigDLL", "标准版", "AddressBook.dll")
        ' The address book is an XML file. The new Address goes straight under the root element
        ' and not inside any folder, which is the case under test.
        IO.File.WriteAllText(地址簿, IO.File.ReadAllText(地址簿).Replace("</AddressBook>", "<Address URL=""about:blank"" Comment=""根上的页"" /></AddressBook>"))
        ' 显示主窗体 is used instead of 启动主窗体, which would copy the shipped address book back over the
        ' edit.
        Dim 窗体 As MainForm = 显示主窗体()
        Dim 应用程序 As ToolStripItem = 窗体.收藏夹FToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Single(Function(i) i.Text = "应用程序")
        Assert.Same(应用程序, 窗体.收藏夹FToolStripMenuItem.DropDownItems(2 + CInt(应用程序.Tag))) ' 收藏夹分项菜单_Click 按 Tag 找回它
        Assert.NotEmpty(窗体.皮肤风格CToolStripMenuItem.DropDownItems) ' 配置读完了
    End Sub

    <Fact>
    Public Sub 启动时打开的应用程序页面盖住标签栏下面的页面区()
        ' "app:view" makes the first page an application page instead of the default web page.
        Dim 窗体 As MainForm = 启动主窗体("app:view")
        Dim 页面区 As Rectangle = 窗体.PanelContent.RectangleToScreen(窗体.PanelContent.ClientRectangle)
        Dim 标签栏高 As Integer = 窗体.多页面.标签栏.Height
        Assert.Equal(标签栏高, 窗体.多页面.Height) ' 标签控件只有标签栏那么高
        ' The page must fill the content panel minus the tab strip. For example, with a panel at
        ' (X, Y) of height H and a strip 25 high, the page is at (X, Y+25) with height H−25.
        Assert.Equal(New Rectangle(页面区.X, 页面区.Y + 标签栏高, 页面区.Width, 页面区.Height - 标签栏高), 窗体.多页面.当前页面.Bounds)
    End Sub

    <Fact>
    Public Sub 关闭时去掉本进程的页面登记并保存()
        Dim 窗体 As MainForm = 启动主窗体()
        关闭主窗体(窗体)

        Dim 配置 As New XmlDocument
        配置.Load(配置文件)
        ' Closing normally removes every Links element and saves the file.
        Assert.Empty(配置.SelectNodes("/Config/LinksNow/Links"))
    End Sub

    <Fact>
    Public Sub 选项对话框是程序记住的那一个并读主窗体的配置()
        Dim 窗体 As MainForm = 启动主窗体()
        Dim 所见 As Form选项 = Nothing
        Dim 所见热页 As String = Nothing
        对话框出现时(Sub(f)
                   所见 = TryCast(f, Form选项)
                   ' The timer stops at the first modal form; if that form is not Form选项, nothing
                   ' is recorded and the assertions below fail.
                   If 所见 IsNot Nothing Then
                       所见热页 = 所见.txt热页.Text
                       f.Close()
                   End If
               End Sub)
        窗体.pritevia选项OToolStripMenuItem.PerformClick()

        Assert.Same(Modu.Form选项, 所见)
        ' CObj lets Assert.Same compare the two references even though their declared types
        ' differ.
        Assert.Same(窗体, CObj(所见.主窗体))
        Assert.Equal("about:start", 所见热页)
    End Sub
End Class
