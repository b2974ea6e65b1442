' Startup and loading routines for the main browser form. A background registration step reports
' the product, machine name and local addresses to a web service, then uploads the local error log
' and deletes it only on a confirmed success reply. The first-page routine chooses what to open
' from network availability, command-line arguments and the home, hot and search flags. Other
' routines read the shared XML config into menus, toolbar buttons and skin colours, then hand them
' to the 多页面 control. If loading fails, 自动修复 restores a backup config and runs a helper program.
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.GrapeWhiteBar
Imports System.Xml
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports System.Security.Permissions
Imports System.Net
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.StarService
Imports System.IO
Imports AlriTia.midalix.浏览器.扩展部件.日程扩展
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports AlriTia.midalix.水晶界面类库

Partial Public Class MainForm
    Inherits Form
    Implements 主窗体接口

    ''' <summary>
    ''' Each stage has its own Try, so a failure in one stage (creating the service, resolving
    ''' addresses, reading the log) still lets the later stages run. If the service object is left
    ''' Nothing, calls on it throw and are swallowed.
    ''' </summary>
    Private Sub 服务登记线程()
        Try
            a聚星飞华Web服务 = New 聚星飞华Web服务
        Catch ex As Exception
        End Try

        Dim t As String
        Try
            ' Every local address is followed by a full-width "；", and then the text from the
            ' local HTTP endpoint is appended; two addresses give "a；b；" plus that text.
            Dim hosts() As IPAddress = Dns.GetHostEntry(Environment.MachineName).AddressList
            Dim ip As String = ""
            If hosts.Length > 0 Then
                ip = ""
                For Each hh As IPAddress In hosts
                    ip = ip & hh.ToString & "；"
                Next
                Try
                    Dim getIP As New WebClient()
                    ip = ip & getIP.DownloadString("http://127.0.0.1:20080/ip/")
                Catch ex As Exception
                End Try
                ' Removes one trailing "；" so separators sit only between entries. When the
                ' download added text, the last character is normally not "；" and nothing is cut.
                If ip <> "" And ip.Length > 1 Then
                    If ip.Substring(ip.Length - 1, 1) = "；" Then ip = ip.Substring(0, ip.Length - 1)
                End If
            End If
            Try
                ' The cached user name is read as GB2312 and reused both for the registration
                ' below and for the error report.
                If File.Exists(My.Application.Info.DirectoryPath & "\UserState.ini") Then
                    p缓存用户名 = File.ReadAllText(My.Application.Info.DirectoryPath & "\UserState.ini", System.Text.Encoding.GetEncoding("GB2312"))
                End If
            Catch ex As Exception
            End Try
            ' The client label is product name plus version plus ClientType in full-width
            ' parentheses. The returned t is not used later in this method.
            t = a聚星飞华Web服务.访问登记(My.Application.Info.ProductName & My.Application.Info.Version.ToString & "（" & ClientType & "）", My.Computer.Name, ip, False, p缓存用户名)
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception

        End Try
        Dim s As String = ""
        Dim result As String = ""
        Try
            If File.Exists(My.Application.Info.DirectoryPath & "\System\ErrorLog\ErrorLog.txt") Then
                s = File.ReadAllText(My.Application.Info.DirectoryPath & "\System\ErrorLog\ErrorLog.txt", System.Text.Encoding.GetEncoding("GB2312"))
            End If
        Catch ex As Exception
        End Try
        Try
            If s <> "" Then

                ' The whole error log text is sent as the body of one suggestion, together with
                ' the machine name and the cached user name.
                result = a聚星飞华Web服务.建议("auto@vendor.example", s, My.Computer.Name, p缓存用户名)
            End If
        Catch ex As Exception
        End Try
        Try
            ' Only this exact reply deletes the log. Any other reply or an exception keeps the
            ' file, so a later call sends it again.
            If result = "发送成功！" Then
                File.Delete(My.Application.Info.DirectoryPath & "\System\ErrorLog\ErrorLog.txt")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' With no network, only about:start opens. With no arguments, or in debug state, each enabled
    ''' home, hot and search page opens, giving up to three tabs, and the address bar keeps the text
    ''' of the last one. On first use, about:setting opens last, in its own Try, so earlier failures
    ''' do not block it.
    ''' </summary>
    Private Sub 首次打开新页面线程()
        Try
            If My.Computer.Network.IsAvailable = True Then
                If My.Application.CommandLineArgs.Count = 0 OrElse 调试状态 Then
                    If ShowHomePage = True Then
                        Me.AddressBar.Text = "about:home"
                        打开新页面("about:home", Not FirstUse, "")

                    End If
                    If ShowHotPage = True Then
                        Me.AddressBar.Text = HotPage
                        打开新页面(HotPage, Not FirstUse, "")
                    End If

                    If ShowSearchPage = True Then
                        Me.AddressBar.Text = SearchPage
                        打开新页面(SearchPage, Not FirstUse, "")
                    End If
                Else
                    Dim ss As String

                    ' A second argument of exactly "-p" turns on privacy mode before argument 0 is
                    ' opened.
                    If My.Application.CommandLineArgs.Count >= 2 Then
                        If My.Application.CommandLineArgs(1) = "-p" Then
                            Me.多页面.隐私模式 = True
                        End If

                    End If

                    ss = My.Application.CommandLineArgs(0)
                    ' A path ending in ".lto" (any letter case) is treated as a link list file;
                    ' anything else is opened directly as an address.
                    If ss.ToLower.EndsWith(".lto") = True Then
                        Me.加载连接列表(ss)
                    Else
                        打开新页面(ss, Not FirstUse, "")
                    End If

                End If
            Else
                打开新页面("about:start", Not FirstUse, "")
            End If

        Catch ex As Exception
        End Try
        Try
            If FirstUse = True Then
                打开新页面("about:setting", True, "")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each child of the root element opens one page from its Url attribute, and DoEvents keeps the
    ''' UI responsive between tabs. A load or parse error is reported, and the remaining entries are
    ''' skipped.
    ''' </summary>
    Private Sub 加载连接列表(ByVal LTOFile As String)
        Try
            Dim obj As New XmlDocument

            obj.Load(LTOFile)
            Dim xn As XmlElement
            For Each xn In obj.DocumentElement.ChildNodes
                打开新页面(xn.GetAttribute("Url"), False, "")
                Application.DoEvents()
            Next xn
            obj = Nothing

        Catch ex As Exception
            发送错误信息(ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Each child of the first Applications element becomes an 应用程序信息 whose path is the application
    ''' directory joined with Path. Entries with ShowInStartMenu true also appear in both dropdowns,
    ''' tagged "Path - Url" using the unprefixed Path. There is no Try here, so a missing attribute
    ''' or a non-boolean value throws to the caller.
    ''' </summary>
    Private Sub 加载应用程序()

        Dim xn As XmlNode


        For Each xn In XML.DocumentElement.GetElementsByTagName("Applications")(0).ChildNodes
            应用程序信息集合.Add(New 多页面控件.应用程序信息 With {.名称 = xn.Attributes("Name").Value, .路径 = My.Application.Info.DirectoryPath & xn.Attributes("Path").Value, .Url = xn.Attributes("Url").Value, .在开始菜单中显示 = Boolean.Parse(xn.Attributes("ShowInStartMenu").Value)})
            If Boolean.Parse(xn.Attributes("ShowInStartMenu").Value) = True Then
                应用程序PToolStripMenuItem.DropDownItems.Add(xn.Attributes("Name").Value, Nothing, AddressOf 应用程序Menu_Click).Tag = xn.Attributes("Path").Value & " - " & xn.Attributes("Url").Value
                ToolStrip应用程序.DropDownItems.Add(xn.Attributes("Name").Value, Nothing, AddressOf 应用程序Menu_Click).Tag = xn.Attributes("Path").Value & " - " & xn.Attributes("Url").Value
            End If
        Next xn
        多页面.应用程序信息集合 = 应用程序信息集合

    End Sub

    ''' <summary>
    ''' Vision.dll is parsed as XML. The chosen theme is the Vision element whose Name equals the
    ''' root's SelectedName, or else the first Vision element.
    ''' </summary>
    Private Sub 加载皮肤设置()
        Dim VisionXml As New XmlDocument
        Dim xn As XmlElement = Nothing
        VisionXml.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\Vision.dll")

        For Each x As XmlElement In VisionXml.DocumentElement.GetElementsByTagName("Vision")
            If x.GetAttribute("Name") = VisionXml.DocumentElement.GetAttribute("SelectedName") Then
                xn = x
                Exit For
            End If
        Next
        If xn Is Nothing Then
            Try
                xn = DirectCast(VisionXml.DocumentElement.GetElementsByTagName("Vision")(0), XmlElement)

            Catch ex As Exception
                Exit Sub
            End Try

        End If

        ' Each colour element is looked up by tag name; a theme that lacks one of them leaves that
        ' variable Nothing, and 获取颜色 then throws on it.
        Dim t主背景色 As XmlElement = DirectCast(xn.GetElementsByTagName("主背景色")(0), XmlElement)
        Dim t菜单辅色 As XmlElement = DirectCast(xn.GetElementsByTagName("菜单辅色")(0), XmlElement)
        Dim t标签正常色渐变头色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签正常色渐变头色")(0), XmlElement)
        Dim t标签正常色渐变尾色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签正常色渐变尾色")(0), XmlElement)
        Dim t标签鼠标移动色渐变头色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签鼠标移动色渐变头色")(0), XmlElement)
        Dim t标签鼠标移动色渐变尾色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签鼠标移动色渐变尾色")(0), XmlElement)
        Dim t标签按下色渐变头色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签按下色渐变头色")(0), XmlElement)
        Dim t标签按下色渐变尾色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签按下色渐变尾色")(0), XmlElement)
        Dim t标签栏边框色 As XmlElement = DirectCast(xn.GetElementsByTagName("标签栏边框色")(0), XmlElement)

        获取颜色(t主背景色, 主背景色)
        获取颜色(t菜单辅色, 菜单辅色)
        获取颜色(t标签正常色渐变头色, 标签正常色渐变头色)
        获取颜色(t标签正常色渐变尾色, 标签正常色渐变尾色)
        获取颜色(t标签鼠标移动色渐变头色, 标签鼠标移动色渐变头色)
        获取颜色(t标签鼠标移动色渐变尾色, 标签鼠标移动色渐变尾色)
        获取颜色(t标签按下色渐变头色, 标签按下色渐变头色)
        获取颜色(t标签按下色渐变尾色, 标签按下色渐变尾色)
        获取颜色(t标签栏边框色, 标签栏边框色)

        ' The parsed colours are copied onto 多页面, and Refresh repaints it with the new colours.
        With 多页面
            .主背景色 = 主背景色
            .菜单辅色 = 菜单辅色
            .标签正常色渐变头色 = 标签正常色渐变头色
            .标签正常色渐变尾色 = 标签正常色渐变尾色
            .标签鼠标移动色渐变头色 = 标签鼠标移动色渐变头色
            .标签鼠标移动色渐变尾色 = 标签鼠标移动色渐变尾色
            .标签按下色渐变头色 = 标签按下色渐变头色
            .标签按下色渐变尾色 = 标签按下色渐变尾色
            .标签栏边框色 = 标签栏边框色
        End With
        多页面.Refresh()
    End Sub

    Private Sub 刷新菜单样式()
        菜单样式设置(收藏夹FToolStripMenuItem, False)
        菜单样式设置(Tool撤消关闭页面, False)
        菜单样式设置(Tool收藏夹, False)
        菜单样式设置(Tool屏幕取词, False)
        菜单样式设置(ToolLabel消息, False)
        菜单样式设置(皮肤风格CToolStripMenuItem, False)
        菜单样式设置(应用程序PToolStripMenuItem, False)
        菜单样式设置(ToolStrip应用程序, False)
        菜单样式设置(ToolStrip搜索, False)

    End Sub

    ''' <summary>
    ''' XOR keeps the area covered by exactly one of the two rectangles. The translation moves the
    ''' form's own rectangle from its screen position to (0,0); for example, a form at (100,50) has
    ''' its rectangle moved from (100,50) to (0,0). Any exception, such as having no current page,
    ''' leaves Region unchanged.
    ''' </summary>
    Private Sub 重置窗体区域()

        Try
            Dim rt As New Rectangle(Me.Left, Me.Top, Me.Width, Me.Height)
            Dim M1 As New Region(rt)
            Dim M2 = New Region(多页面.当前页面.Bounds)
            M1.Xor(M2)
            M2.Dispose()
            M1.Translate(-Me.Left, -Me.Top)
            Me.Region = M1
        Catch ex As Exception

        End Try

    End Sub

#Region "加载配置相关函数"
    ''' <summary>
    ''' Loading PreventConfig.dll replaces the blocked-address list. If Load succeeds but Enabled is
    ''' missing or not a boolean, the new list is kept while the menu check and the blocker flag
    ''' stay as they were.
    ''' </summary>
    Friend Sub 加载阻止弹出网址()

        Try
            多页面.阻止弹出网址列表.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\PreventConfig.dll")
            ' 阻止弹出窗口的开关随保存的 Enabled
            阻止弹出窗口ToolStripMenuItem.Checked = Boolean.Parse(多页面.阻止弹出网址列表.DocumentElement.GetAttribute("Enabled"))
            多页面.是否打开弹出窗口阻止程序 = 阻止弹出窗口ToolStripMenuItem.Checked
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One InfoLink is reused for every Define child, and the loop index starts at 1 because
    ''' GetConfigAttr subtracts 1.
    ''' </summary>
    Private Sub 加载自定义按钮()

        Dim i As Integer
        Dim t快速链接 As New InfoLink
        For i = 1 To XML.DocumentElement.GetElementsByTagName("Define")(0).ChildNodes.Count
            t快速链接.Caption = GetConfigAttr("Define", i, "Caption")
            t快速链接.Url = GetConfigAttr("Define", i, "URL")
            添加自定义按钮(t快速链接.Caption, t快速链接.Url)
        Next

    End Sub
    ''' <summary>
    ''' Looks up ProcessNum 1 through the child count and counts entries whose IsClosedNormal is
    ''' exactly "False". An entry whose ProcessNum lies outside that range is never counted, and for
    ''' a duplicated ProcessNum only the first entry is checked.
    ''' </summary>
    Private Function XMLGetFalseLinksCount() As Integer
        Dim i, FalseLinksCount As Integer
        For i = 1 To XML.DocumentElement.GetElementsByTagName("LinksNow")(0).ChildNodes.Count

            Try
                Dim t节点 As XmlNode = GetLinksByProcessNum(i, XML)
                If t节点.Attributes.GetNamedItem("IsClosedNormal").Value = "False" Then FalseLinksCount += 1

            Catch ex As Exception
            End Try
        Next
        XMLGetFalseLinksCount = FalseLinksCount
    End Function

    ''' <summary>
    ''' If TagName is absent, indexing (0) gives Nothing and reading ChildNodes throws.
    ''' </summary>
    Private Function GetConfigSubTotal(ByVal TagName As String) As Integer

        Return XML.DocumentElement.GetElementsByTagName(TagName)(0).ChildNodes.Count
    End Function
    ''' <summary>
    ''' Checks each i from 1 to count+1, and the result is overwritten on every miss, so it ends as
    ''' the largest unused number in that range. ProcessNums {1,3} give 2, {1,2} give 3, {2,3} give
    ''' 1, {5,6} give 3, and an empty list gives 1. Nodes without ProcessNum are skipped by the
    ''' Catch.
    ''' </summary>
    Private Shared Function XMLGetSpaceNum(ByRef XMLHere As XmlDocument) As Long
        Dim max As Long = XMLHere.DocumentElement.GetElementsByTagName("LinksNow")(0).ChildNodes.Count
        Dim i As Long
        Dim bl As Boolean
        If max > 0 Then
            For i = 1 To max + 1
                bl = False
                For Each xn As XmlNode In XMLHere.DocumentElement.GetElementsByTagName("LinksNow")(0).ChildNodes
                    Try
                        If Val(xn.Attributes.GetNamedItem("ProcessNum").Value) = i Then
                            bl = True
                            Exit For
                        Else
                            bl = False
                        End If
                    Catch ex As Exception
                    End Try
                Next
                If bl = False Then XMLGetSpaceNum = i
            Next
        Else
            XMLGetSpaceNum = 1
        End If

    End Function
    ''' <summary>
    ''' Returns the first node whose ProcessNum matches, or one without ProcessNum, whose failed read
    ''' goes on into the If (LoadConfig finds its new entry this way). Returns Nothing when none matches.
    ''' </summary>
    Private Shared Function GetLinksByProcessNum(ByVal nProcessNum As Long, ByRef XMLHere As XmlDocument) As XmlNode
        For Each xnx As XmlNode In XMLHere.DocumentElement.GetElementsByTagName("LinksNow")(0).ChildNodes
            On Error Resume Next
            ' Val reads a leading number, so "3abc" compares as 3 and non-numeric text compares as
            ' 0.
            If Val(xnx.Attributes.GetNamedItem("ProcessNum").Value) = nProcessNum Then
                GetLinksByProcessNum = xnx
                xnx.GetEnumerator.Reset()
                Exit Function
            End If
        Next
    End Function
    ''' <summary>
    ''' The index is 1-based; 0, or a value above the child count, makes the lookup fail and throw.
    ''' </summary>
    Private Function GetConfigAttr(ByVal TagName As String, ByVal SubIndexNotIncZero As Integer, ByVal AttrName As String) As String
        Return XML.DocumentElement.GetElementsByTagName(TagName)(0).ChildNodes(SubIndexNotIncZero - 1).Attributes.GetNamedItem(AttrName).Value
    End Function

#End Region

    ''' <summary>
    ''' When called off the UI thread, it re-enters itself through Invoke and waits for that call to
    ''' finish. The button text keeps at most four characters ("Search Engine" shows "Sear"), while
    ''' the tooltip holds the full caption and the Url.
    ''' </summary>
    Friend Sub 添加自定义按钮(ByVal Caption As String, ByVal Url As String)
        Dim dl As 添加自定义按钮Delegate

        If Me.InvokeRequired Then
            dl = AddressOf 添加自定义按钮
            Me.Invoke(dl, Caption, Url)
        Else
            With Me
                If Caption.Length > 4 Then
                    .工具栏.Items.Add(Caption.Substring(0, 4), My.Resources.Globe_32).Visible = True

                Else
                    .工具栏.Items.Add(Caption, My.Resources.Globe_32).Visible = True

                End If
                ' The item just added is the last one, so Count-1 addresses it. Its Tag holds the
                ' Url that menu打开页面 reads on click.
                .工具栏.Items(.工具栏.Items.Count - 1).Tag = Url

                With .工具栏.Items(.工具栏.Items.Count - 1)

                    .ToolTipText = My.Resources.自定义链接 & vbCrLf & Caption & vbCrLf & Url
                    .TextImageRelation = TextImageRelation.ImageAboveText
                    .ImageScaling = ToolStripItemImageScaling.None
                    AddHandler .Click, AddressOf menu打开页面
                End With
            End With
        End If
    End Sub

    ''' <summary>
    ''' A non-empty Name wins and goes through Color.FromName. Otherwise A, R, G and B are read with
    ''' Val, so a missing attribute counts as 0 and a node without A is fully transparent. Values
    ''' outside 0–255 make FromArgb throw; A=255 R=30 G=144 B=255 gives an opaque blue.
    ''' </summary>
    Private Shared Sub 获取颜色(ByRef Node As XmlElement, ByRef c As Color)
        With Node
            If .GetAttribute("Name") <> "" Then
                c = Color.FromName(.GetAttribute("Name"))
            Else
                c = Color.FromArgb(Val(.GetAttribute("A")), Val(.GetAttribute("R")), Val(.GetAttribute("G")), Val(.GetAttribute("B")))
            End If
        End With
    End Sub
    ''' <summary>
    ''' Order matters: close the splash screen, report the error (XML errors get a config-load
    ''' prefix), warn the user, then overwrite the config with this version's backup.
    ''' </summary>
    Private Sub 自动修复(ByVal ex As Exception)
        Try
            初始屏幕.Close()
        Catch exx As Exception
        End Try
        If TypeOf ex Is XmlException Then
            发送错误信息(ex, My.Resources.配置文件加载错误 & vbCrLf)
        Else
            发送错误信息(ex, "")
        End If

        MessageBox.Show(My.Resources.尝试进行自我修复前的提示, My.Resources.重要提示对话框标题)
        Try
            File.Copy(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Config.dll", My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称), True)
        Catch excp As Exception

            ' When the copy fails, both paths are shown so the user can copy the file by hand; the
            ' helper program below still runs.
            MessageBox.Show(My.Resources.修复失败_您可以尝试手动将 & vbCrLf & My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Config.dll" & vbCrLf & My.Resources.修复失败_复制到 & vbCrLf & My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称) & vbCrLf & vbCrLf & My.Resources.修复失败_如果问题仍未解决, My.Resources.重要提示对话框标题)
        End Try
        Try
            ' Runs the helper hidden and waits for it to exit before returning.
            Shell(My.Application.Info.DirectoryPath & "\应急处理程序.exe", AppWinStyle.Hide, True)
        Catch excep As Exception
        End Try
    End Sub

End Class
