' Loads the browser's XML configuration at startup and turns it into runtime state: client
' settings, pages left open by a session that did not close normally, the favorites menu, skin
' menu entries and schedule items handed to a 日程控制器. LoadConfig first loads the config document
' into XML, or restores it from a backup copy and reloads it. It then rewrites the LinksNow
' section so this instance owns a Links element marked IsClosedNormal="False". 本程序进程数 decides
' whether stale Links entries are harvested and whether schedule timing starts. Any failure after
' loading reports the error, shows a notice and runs an emergency helper.
Option Strict Off
Option Explicit On

Imports System.Xml
Imports System.IO
Imports System.Security.AccessControl
Imports System.Threading.Thread
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms.CurrencyManager
Imports System.Drawing
Imports System.ComponentModel.ComponentResourceManager
Imports System.Collections.ObjectModel
Imports System.ComponentModel.Design

Imports System.Web.Services
Imports System.Xml.XPath

Imports AlriTia.midalix.水晶界面类库
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展.公共扩展类
Imports System.Runtime.InteropServices
Imports AlriTia.midalix.浏览器.扩展部件.日程扩展
Imports AlriTia.midalix.浏览器.扩展部件.日程扩展.日程控制器


Partial Public Class MainForm
    Inherits Form
    Implements 主窗体接口


#Region "自动生成 特征码:generatedRowNextPageId=2"

#End Region


#Region "私有变量"


#End Region


    ''' <summary>日程控制器</summary>
    Private WithEvents p日程表 As 日程控制器


    ''' <summary>
    ''' 运行本程序的进程数。Mono 下每个程序的进程都叫 mono/mono-sgen，所以也按进程命令行（/proc/进程号/cmdline）里的程序文件找。
    ''' </summary>
    Private Function 本程序进程数() As Integer
        ' Starts from processes named after the application title or its ".vshost" variant, so
        ' both a normal run and a debugger-hosted run are counted.
        Dim 进程号 As List(Of Integer) = System.Diagnostics.Process.GetProcessesByName(My.Application.Info.Title).Concat(System.Diagnostics.Process.GetProcessesByName(My.Application.Info.Title & ".vshost")).Select(Function(p) p.Id).ToList
        For Each p As System.Diagnostics.Process In System.Diagnostics.Process.GetProcesses
            ' Mono gives processes the runtime's name, so each process's /proc/<id>/cmdline is
            ' searched for "<title>.exe". Where /proc does not exist, File.Exists is false and
            ' only name matches count.
            Dim 命令行 As String = "/proc/" & p.Id & "/cmdline"
            If Not 进程号.Contains(p.Id) AndAlso File.Exists(命令行) AndAlso File.ReadAllText(命令行).Contains(My.Application.Info.Title & ".exe") Then 进程号.Add(p.Id)
        Next
        ' The current process is included, so a lone instance returns 1.
        Return 进程号.Count
    End Function

    ''' <summary>读取配置文档</summary>
    Private Sub LoadConfig()

        Try
            XML = New XmlDocument
            ' If loading fails, the backup file is copied over the config file with overwrite on
            ' and loading is retried. A second failure goes to 自动修复.
            Try
                XML.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称))
            Catch ex As Exception
                File.Copy(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Config.dll", My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称), True)
                Application.DoEvents()
                XML.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称))
            End Try
        Catch ex As Exception
            自动修复(ex)
        End Try

        Try
            ' GetAttribute yields an empty string for a missing ClientType. A missing Domain or
            ' FirstUse attribute makes .Value fail and sends control to the outer Catch.
            ClientType = XML.DocumentElement.GetAttribute("ClientType")

            官方域名 = XML.DocumentElement.Attributes.GetNamedItem("Domain").Value

            If 官方域名 = "" Then
                官方域名 = "www.browser.example"
            End If

            ' Only the exact text "True" sets FirstUse; "true" gives False.
            If XML.DocumentElement.Attributes.GetNamedItem("FirstUse").Value = "True" Then
                FirstUse = True
            Else
                FirstUse = False
            End If

            FalseLinks = New InfoLinks


            Dim 进程数 As Integer = 本程序进程数()
            If 进程数 = 1 Then
                ' ToList snapshots the children first, because the loop removes nodes from
                ' LinksNow and iterating the live list would skip siblings.
                For Each ChildNode As XmlNode In XML.DocumentElement.GetElementsByTagName("LinksNow")(0).ChildNodes.Cast(Of XmlNode)().ToList()


                    ' A Links element without attributes is dropped. One still marked
                    ' IsClosedNormal="False" has its pages collected into FalseLinks before
                    ' removal. This runs only when this is the sole instance, so a live instance's
                    ' entry is never taken.
                    If ChildNode.Attributes.Count > 0 Then
                        If ChildNode.Attributes("IsClosedNormal").Value = "False" Then
                            For Each xn As XmlNode In ChildNode.ChildNodes
                                FalseLinks.Add(xn.Attributes("URL").Value, xn.Attributes("Caption").Value, "")
                            Next

                            XML.DocumentElement.GetElementsByTagName("LinksNow")(0).RemoveChild(ChildNode)
                        End If
                    Else
                        XML.DocumentElement.GetElementsByTagName("LinksNow")(0).RemoveChild(ChildNode)
                    End If
                Next
            End If

            Try
                加载应用程序()
            Catch ex As Exception
                自动修复(ex)
            End Try

            ' The reopen page is opened for recovered links, except when the single recovered link
            ' is that page itself.
            If FalseLinks.Count > 0 Then
                If FalseLinks.Count = 1 Then
                    If FalseLinks.Item(0).Url <> My.Resources.UrlAboutReOpen Then
                        Navigate(My.Resources.UrlAboutReOpen)
                        bReOpen = True
                    End If
                Else
                    Navigate(My.Resources.UrlAboutReOpen)
                    bReOpen = True
                End If
            End If


            With XML.DocumentElement.GetElementsByTagName("LinksNow")(0)
                ProcessNum = XMLGetSpaceNum(XML)

                ' Keeps Links ordered by number. For example, with 2 children and ProcessNum 3,
                ' 3-1=2 so it is appended; otherwise it goes before the element for ProcessNum+1.
                If ProcessNum - 1 = .ChildNodes.Count Then
                    .AppendChild(XML.CreateElement("Links"))
                Else
                    .InsertBefore(XML.CreateElement("Links"), GetLinksByProcessNum(ProcessNum + 1, XML))
                End If

                With GetLinksByProcessNum(ProcessNum, XML)
                    .Attributes.SetNamedItem(XML.CreateAttribute("ProcessNum"))
                    ' Str puts a leading space before positive numbers, which Trim removes.
                    ' Marking False means a later run that still finds False treats these pages as
                    ' left open.
                    .Attributes.GetNamedItem("ProcessNum").Value = Trim(Str(ProcessNum))
                    .Attributes.SetNamedItem(XML.CreateAttribute("IsClosedNormal"))
                    .Attributes.GetNamedItem("IsClosedNormal").Value = "False"
                End With
            End With

            HotPage = XML.DocumentElement.Item("Option").Item("Hotpage").GetAttribute("content")
            SearchPage = XML.DocumentElement.Item("Option").Item("Searchpage").GetAttribute("content")


            ' Each Show flag is true only for the exact text "True".
            ShowHotPage = GetConfigAttr("Option", 2, "Hotpage") = "True"

            ShowHomePage = GetConfigAttr("Option", 2, "Homepage") = "True"
            ShowSearchPage = GetConfigAttr("Option", 2, "Searchpage") = "True"

            加载自定义按钮()


            LoadURLClosedList()



            XMLAddress.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\AddressBook.dll")

            收藏夹FToolStripMenuItem.DropDownItems.Add("-")
            Dim AddressCount As Integer = 0

            ' Only the categories (Class) become menu items; a page saved at the book's root has no name.
            Dim 类别 As List(Of XmlElement) = XMLAddress.DocumentElement.ChildNodes.OfType(Of XmlElement).Where(Function(x) x.Name = "Class").ToList
            Dim CountX As Integer = 类别.Count

            ' AddressCount sums the entries in every category.
            For i As Integer = 1 To CountX
                AddressCount = AddressCount + 类别(i - 1).ChildNodes.Count
            Next


            ' Index 2+i assumes two items already precede the separator added above, so category 1
            ' lands at index 3. Its Tag holds the 1-based category number.
            For i As Integer = 1 To CountX
                收藏夹FToolStripMenuItem.DropDownItems.Add(类别(i - 1).Attributes.GetNamedItem("name").Value, Nothing, AddressOf 收藏夹分项菜单_Click)

                收藏夹FToolStripMenuItem.DropDownItems(2 + i).Tag = i
            Next

            收藏夹FToolStripMenuItem.DropDownItems.Add("-")
            FavorOtherLinks = New InfoLinks
            Dim CacaptionString, HrefString As String
            ' After the second separator at index 3+CountX, link i sits at 3+CountX+i. Its Tag
            ' holds the link's URL.
            For i As Integer = 1 To GetConfigSubTotal("FavorOtherLink")
                CacaptionString = GetConfigAttr("FavorOtherLink", i, "Caption")
                HrefString = GetConfigAttr("FavorOtherLink", i, "URL")
                FavorOtherLinks.Add(HrefString, CacaptionString, "")
                收藏夹FToolStripMenuItem.DropDownItems.Add(CacaptionString, Nothing, AddressOf menu打开页面)

                收藏夹FToolStripMenuItem.DropDownItems(3 + CountX + i).Tag = FavorOtherLinks.Item(i - 1).Url()
            Next


            Dim XMLClient As New XmlDocument


            ' The skin list lives in its own document. Each menu item's Tag keeps its XmlElement,
            ' and the item whose text equals SelectedName is checked.
            XMLClient.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\Vision.dll")

            For Each XN As XmlElement In XMLClient.DocumentElement.GetElementsByTagName("Vision")
                皮肤风格CToolStripMenuItem.DropDownItems.Add(XN.GetAttribute("Name"), Nothing, AddressOf 皮肤菜单_Click).Tag = XN
            Next


            For Each xn As ToolStripMenuItem In 皮肤风格CToolStripMenuItem.DropDownItems
                If xn.Text = XMLClient.DocumentElement.GetAttribute("SelectedName") Then
                    xn.Checked = True
                End If
            Next

            刷新菜单样式()

            Dim col As New Collection(Of 日程控制器.日程项)

            ' Every child of the first Schedule element must carry all seven attributes. CDate and
            ' CInt follow the current culture, and 已终结 is compared case-insensitively.
            Dim PP As XmlElement = XML.DocumentElement.GetElementsByTagName("Schedule")(0)

            For Each P As XmlElement In PP.ChildNodes

                Dim O As 日程控制器.日程项 = New 日程控制器.日程项
                O.序号 = P.Attributes.GetNamedItem("序号").Value
                O.提醒日期时间 = CDate(P.Attributes.GetNamedItem("提醒日期时间").Value)
                O.延迟间隔时间 = CInt(P.Attributes.GetNamedItem("再次提醒时间间隔").Value)
                O.文字内容 = P.Attributes.GetNamedItem("文字内容").Value
                O.链接 = P.Attributes.GetNamedItem("链接").Value
                O.已完成 = P.Attributes.GetNamedItem("已终结").Value.ToLower = "true"
                O.类型 = P.Attributes.GetNamedItem("类型").Value
                col.Add(O)
            Next
            p日程表 = New 日程控制器(col, Me)

            ' The controller is built in every instance, but its timer starts only when at most
            ' one instance runs.
            If 进程数 <= 1 Then
                p日程表.开始计时(60000)
            End If

            加载阻止弹出网址()
            保存Config()
        Catch ex As Exception

            发送错误信息(ex, "")
            MessageBox.Show(My.Resources.尝试进行自我修复前的提示, My.Resources.重要提示对话框标题)
            Try
                ' Wait True with timeout -1 blocks until the helper exits. A failure to start it
                ' is ignored.
                Shell(My.Application.Info.DirectoryPath & "\应急处理程序.exe", AppWinStyle.Hide, True, -1)
            Catch ex1 As Exception

            End Try

        End Try

    End Sub

End Class
