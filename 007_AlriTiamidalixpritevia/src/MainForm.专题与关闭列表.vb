Imports AlriTia.midalix.水晶界面类库
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.Security.Permissions
Imports System.Collections.ObjectModel
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports AlriTia.midalix.浏览器.扩展部件.网络扩展
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '版本号
    Private n As Integer

    ''' <summary>
    ''' Builds the subject, search, hall, message and news menus from a Subject XML. That XML is
    ''' taken from the remote configuration at 官方域名 or, when that cannot be loaded, from the local
    ''' Subject file. It also checks the server version, starts the service-registration thread and
    ''' the message timer, and syncs the download-sites banner. The outer Try catches every
    ''' exception, so an error outside the inner Try blocks ends the load at that point.
    ''' </summary>
    Private Sub LoadSubject()
        Try
开始加载专题:
            Dim AlriTiaConfig As New System.Xml.XmlDocument
            Dim NewsConfig As New Xml.XmlDocument
            ' The news configuration is XML kept under a .dll name in the version folder. If the
            ' file is missing, this throws to the outer Catch and nothing is loaded.
            NewsConfig.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\NewsConfig.dll")
            Dim RssNews As Collection(Of Xml.XmlDocument) = New Collection(Of Xml.XmlDocument)
            If My.Computer.Network.IsAvailable Then
                ToolStatus.Text = My.Resources.状态栏提示_正在接收远程数据
                Try
                    ' A failed fetch leaves AlriTiaConfig with no child nodes, and the check
                    ' further down treats that empty document as the remote configuration being
                    ' unavailable.
                    AlriTiaConfig.Load("http://" & Me.官方域名 & "/AlriTia/AlriTiaConfig.asp?ClientType=" & ClientType)
                Catch ex As Exception

                End Try
                ' Each Rss element becomes one loaded feed document. A feed that fails to load or
                ' lacks a Title attribute is skipped without affecting the others.
                For Each oRss As Xml.XmlNode In NewsConfig.DocumentElement.GetElementsByTagName("Rss")
                    Try
                        Dim RssCollection As New Collection(Of String)
                        Dim RSSURL As String = "http://news.sohu.com/rss/scroll.xml"
                        Try
                            ' If the Url attribute is missing, this throws and the preset address
                            ' above is used instead.
                            RSSURL = oRss.Attributes.GetNamedItem("Url").Value
                            RssCollection.Add(RSSURL)
                        Catch ex As Exception

                        End Try
                        Dim RRSS As New Xml.XmlDocument
                        RRSS.Load(RSSURL)
                        ' The feed's title is stored on its root as 订阅名称, so the news lists built
                        ' later can be named from it.
                        RRSS.DocumentElement.SetAttribute("订阅名称", oRss.Attributes.GetNamedItem("Title").Value)
                        RssNews.Add(RRSS)

                    Catch ex As Exception

                    End Try
                Next


            Else
                ' When offline, no remote configuration or feeds are fetched. The user only gets a
                ' 5-second balloon, and the local Subject file is used below.
                Notify.Icon = My.Resources.i
                Notify.BalloonTipText = My.Resources.气球提示_尚未连接网络
                Notify.ShowBalloonTip(5000)
            End If
            Dim Subjectconfig As New System.Xml.XmlDocument
            If AlriTiaConfig.ChildNodes.Count = 0 Then
                Subjectconfig.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_SubjectXML.Replace("$当前版本名称$", 当前版本名称))
                If AlriTiaConfig.ChildNodes.Count = 0 Then
                    ' The loop starts at 1, so the first Domains entry is not tried here. Each
                    ' later entry is tried in order until one returns a configuration.
                    For k As Integer = 1 To Subjectconfig.DocumentElement.GetElementsByTagName("Domains")(0).ChildNodes.Count - 1
                        Me.官方域名 = Subjectconfig.DocumentElement.GetElementsByTagName("Domains")(0).ChildNodes(k).Attributes.GetNamedItem("Name").Value()
                        If My.Computer.Network.IsAvailable Then
                            Try
                                AlriTiaConfig.Load("http://" & Me.官方域名 & "/AlriTia/AlriTiaConfig.asp?ClientType=" & ClientType)
                            Catch ex As Exception

                            End Try
                        End If
                        ' The first domain that answers is saved as the Domain attribute of the
                        ' main config before the restart.
                        If AlriTiaConfig.ChildNodes.Count <> 0 Then
                            Me.XML.DocumentElement.Attributes.GetNamedItem("Domain").Value = Me.官方域名
                            保存Config()
                            GoTo 开始加载专题
                        End If
                    Next
                End If
            Else
                ' The first pritevia element is the default. Any child whose ClientType attribute
                ' equals ClientType replaces it, so the last match wins.
                Dim oclient As Xml.XmlElement = AlriTiaConfig.DocumentElement.GetElementsByTagName("pritevia")(0)
                For Each oclient1 As Xml.XmlElement In AlriTiaConfig.DocumentElement.ChildNodes
                    If oclient1.GetAttribute("ClientType") = ClientType Then
                        oclient = oclient1
                    End If
                Next
                ' The chosen element becomes the root of Subjectconfig, with a GB2312 declaration
                ' placed in front of its XML.
                Subjectconfig.LoadXml("<?xml version=""1.0"" encoding=""GB2312"" ?>" + vbCrLf + oclient.OuterXml)
                Me.Version = oclient.Attributes.GetNamedItem("version").Value
                Me.UpdateURL = oclient.Attributes.GetNamedItem("UpdateURL").Value
                Dim lngFirstDot, lngSecondDot As Integer
                ' Example: "2.1.5" has dots at 2 and 4, giving parts 2, 1 and 5. For "2.1",
                ' lngSecondDot becomes 4, so the third Mid is empty and Val gives 0.
                lngFirstDot = InStr(1, Me.Version, ".")  '查找第一个“.”的位置
                lngSecondDot = InStr(lngFirstDot + 1, Me.Version, ".")  '查找第二个“.”的位置
                ' With only two parts the third counts as 0.
                If lngSecondDot = 0 Then lngSecondDot = Len(Me.Version) + 1
                ' Version compares its parts in order: a later part counts only when the parts before it are equal.
                Dim 服务器版本 As New Version(Val(Mid(Me.Version, 1, lngFirstDot - 1)), Val(Mid(Me.Version, lngFirstDot + 1, lngSecondDot - lngFirstDot - 1)), Val(Mid(Me.Version, lngSecondDot + 1)))
                ' Only Major, Minor and Build of the running application are compared. A higher
                ' server version asks the user to update.
                If 服务器版本 > New Version(My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Build) Then
                    ShowUpdateMsg()
                End If
            End If
            ' The chosen configuration, remote or local, is written back to the local Subject
            ' file. The main config's Domain is then reset to the first Domains entry.
            Subjectconfig.Save(My.Application.Info.DirectoryPath & My.Resources.相对地址_SubjectXML.Replace("$当前版本名称$", 当前版本名称))
            Me.XML.DocumentElement.Attributes.GetNamedItem("Domain").Value = Subjectconfig.DocumentElement.GetElementsByTagName("Domains")(0).ChildNodes(0).Attributes.GetNamedItem("Name").Value
            保存Config()
            ' With a root present, the saved file is backed up and reloaded from disk. Otherwise
            ' the last backup is loaded instead.
            If Not Subjectconfig.DocumentElement Is Nothing Then
                Try
                    FileCopy(My.Application.Info.DirectoryPath & My.Resources.相对地址_SubjectXML.Replace("$当前版本名称$", 当前版本名称), My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Subject.dll")
                Catch Ex As Exception
                End Try
                Subjectconfig.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_SubjectXML.Replace("$当前版本名称$", 当前版本名称))
            Else
                Subjectconfig.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Subject.dll")
            End If

            Try
                ' Each Search child becomes a menu entry with its Caption as text and its Url in
                ' Tag, which menu打开页面 opens when the entry is clicked.
                For Each e1 As System.Xml.XmlElement In Subjectconfig.DocumentElement("Search").ChildNodes
                    Dim oT As ToolStripDropDownItem = ToolStrip搜索.DropDownItems.Add(e1.GetAttribute("Caption"))
                    oT.Tag = e1.GetAttribute("Url")
                    AddHandler oT.Click, AddressOf menu打开页面
                Next
                菜单样式设置(ToolStrip搜索, False)
            Catch
            End Try

            ' A missing MusicHall or MovieHall element throws and leaves the remaining captions
            ' and buttons unchanged.
            Try
                音乐大厅Url = Subjectconfig.DocumentElement("MusicHall").GetAttribute("Url")
                音乐大厅Caption = Subjectconfig.DocumentElement("MusicHall").GetAttribute("Caption")
                电影院Url = Subjectconfig.DocumentElement("MovieHall").GetAttribute("Url")
                电影院Caption = Subjectconfig.DocumentElement("MovieHall").GetAttribute("Caption")
                ToolStrip音乐大厅.Text = 音乐大厅Caption
                ToolStrip音乐大厅.ToolTipText = 音乐大厅Caption
                ToolStripButton电影院.Text = 电影院Caption
                ToolStripButton电影院.ToolTipText = 电影院Caption
            Catch

            End Try

            Dim i, j As Integer
            Try
                Dim subject As Integer
                subject = Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes.Count()
                SubjectLinks = New InfoLinks
                ' Items are read back with DropDownItems(i), so this relies on the 专题 menu being
                ' empty before the loop starts.
                For i = 0 To subject - 1
                    专题SToolStripMenuItem.DropDownItems.Add(Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes(i).Attributes.GetNamedItem("Name").Value)
                    专题SToolStripMenuItem.DropDownItems(i).Tag = i
                    AddHandler 专题SToolStripMenuItem.DropDownItems(i).Click, AddressOf 专题_Click

                    Dim SubChildNodes As Integer
                    SubChildNodes = Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes(i).ChildNodes.Count
                    For j = 0 To SubChildNodes - 1
                        Try
                            SubjectLinks.Add(Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes(i).ChildNodes(j).Attributes.GetNamedItem("URL").Value, Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes(i).ChildNodes(j).Attributes.GetNamedItem("Caption").Value, "")
                            DirectCast(专题SToolStripMenuItem.DropDownItems(i), ToolStripMenuItem).DropDownItems.Add(Subjectconfig.DocumentElement.GetElementsByTagName("Subjects")(0).ChildNodes(i).ChildNodes(j).Attributes.GetNamedItem("Caption").Value)
                            ' The Tag is the link's position in SubjectLinks: groups of 3 and 2
                            ' links give Tags 0, 1, 2 and then 3, 4.
                            DirectCast(专题SToolStripMenuItem.DropDownItems(i), ToolStripMenuItem).DropDownItems(j).Tag = SubjectLinks.Count - 1
                            AddHandler DirectCast(专题SToolStripMenuItem.DropDownItems(i), ToolStripMenuItem).DropDownItems(j).Click, AddressOf 专题_Click
                        Catch ex As Exception

                        End Try
                    Next
                Next

                菜单样式设置(专题SToolStripMenuItem, False)

            Catch ex As Exception

            End Try

            Try
                Dim NewsLinks As InfoLinks
                MsgLinks = New InfoLinks
                MsgLinksInfoStore = New InfoLinks
                ' Each message goes into both MsgLinksInfoStore, which the message page lists, and
                ' MsgLinks, which also receives every RSS item.
                For Each Msg As System.Xml.XmlElement In Subjectconfig.DocumentElement.GetElementsByTagName("Messages")(0).ChildNodes
                    MsgLinksInfoStore.Add(Msg.Attributes.GetNamedItem("URL").Value, Msg.Attributes.GetNamedItem("Caption").Value, "")
                    MsgLinks.Add(Msg.Attributes.GetNamedItem("URL").Value, Msg.Attributes.GetNamedItem("Caption").Value, "")
                Next

                MsgLinksNews = New Collection(Of InfoLinks)
                If Not RssNews Is Nothing Then
                    For Each RRSS As Xml.XmlDocument In RssNews
                        Dim RssLinks As InfoLinks = New InfoLinks()
                        RssLinks.名称 = RRSS.DocumentElement.GetAttribute("订阅名称")
                        NewsLinks = RssLinks
                        ' Only children of the first channel whose names start with "item", in any
                        ' case, are taken. An item without a link or title is skipped.
                        For Each item As Xml.XmlElement In RRSS.DocumentElement.GetElementsByTagName("channel")(0).ChildNodes
                            Try
                                If item.Name.ToLower.StartsWith("item") Then
                                    NewsLinks.Add(item.GetElementsByTagName("link")(0).InnerText, item.GetElementsByTagName("title")(0).InnerText, "")
                                    MsgLinks.Add(item.GetElementsByTagName("link")(0).InnerText, item.GetElementsByTagName("title")(0).InnerText, "")
                                End If
                            Catch ex As Exception

                            End Try

                        Next
                        ' One named InfoLinks per feed is kept in MsgLinksNews, in the order the
                        ' feeds were loaded.
                        MsgLinksNews.Add(NewsLinks)
                    Next
                End If

                ' Is显示Form消息框 is False only while 新闻NToolStripMenuItem_Click runs, and True
                ' afterwards.
                Is显示Form消息框 = False
                新闻NToolStripMenuItem_Click(Me, New System.EventArgs)
                Is显示Form消息框 = True

            Catch ex As Exception
            End Try
            If 调试状态 = False Then
                Dim 服务登记Thread As New Thread(AddressOf 服务登记线程)
                服务登记Thread.Name = "服务登记线程"
                服务登记Thread.Start()
            End If

            Dim TimerCallBack As New TimerCallback(AddressOf Timer网络消息_Tick)

            ' A due time of 0 makes the first tick immediate, followed by one every 3000 ms. The
            ' callback runs on a thread-pool thread with Me as its state.
            Timer网络消息 = New Threading.Timer(TimerCallBack, Me, 0, 3000)


            Dim DownloadSitesConfig As New System.Xml.XmlDocument
            Dim DownloadSitesConfigserver As New System.Xml.XmlDocument
            ' If the server list cannot be loaded, this throws to the outer Catch and the banner
            ' check below is skipped.
            DownloadSitesConfigserver.Load("http://" & Me.官方域名 & "/AlriTia/AlriTiaConfig.asp?PageType=DownloadSites&ClientType=" & ClientType)

            DownloadSitesConfig.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\DownloadSitesConfig.dll")
            Dim BannerURL As String = DownloadSitesConfigserver.DocumentElement.GetAttribute("Banner")
            Dim BannerDownloadURL As String = DownloadSitesConfig.DocumentElement.GetAttribute("Banner")
            ' The old banner address is read before the server copy overwrites the local file, so
            ' the comparison sees the previous value.
            DownloadSitesConfigserver.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\DownloadSitesConfig.dll")
            ' A changed banner is downloaded when the new address is not empty, and the local
            ' banner file is deleted when it is empty. Failures in either case are ignored.
            If BannerURL <> BannerDownloadURL Then
                If BannerURL <> "" Then
                    Try
                        My.Computer.Network.DownloadFile(BannerURL, My.Application.Info.DirectoryPath & "\专题文件\" & 当前版本名称 & "\DownloadSitesBanner")
                    Catch ex As Exception
                    End Try

                Else
                    Try
                        File.Delete(My.Application.Info.DirectoryPath & "\专题文件\" & 当前版本名称 & "\DownloadSitesBanner")
                    Catch ex As Exception
                    End Try

                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both closed-page menus from the ClosedList element of the main config. URLs and
    ''' captions are kept in two parallel 1-based Collections, hence i - 1 for the XML children and
    ''' i for the collections.
    ''' </summary>
    Private Sub LoadURLClosedList()
        URLClosedAlready = New Collection
        CaptionClosedAlready = New Collection
        For i As Integer = 1 To XML.DocumentElement.GetElementsByTagName("ClosedList")(0).ChildNodes.Count
            URLClosedAlready.Add(XML.DocumentElement.GetElementsByTagName("ClosedList")(0).ChildNodes(i - 1).Attributes.GetNamedItem("URL").Value)
            CaptionClosedAlready.Add(XML.DocumentElement.GetElementsByTagName("ClosedList")(0).ChildNodes(i - 1).Attributes.GetNamedItem("Caption").Value)
        Next
        撤消关闭窗口ToolStripMenuItem.DropDownItems.Clear()
        Tool撤消关闭页面.DropDownItems.Clear()
        ' Both menus get identical entries: Tag holds the URL that menu重新打开页面 opens, and the
        ' tooltip shows the full caption.
        For i As Integer = 1 To URLClosedAlready.Count
            Try
                撤消关闭窗口ToolStripMenuItem.DropDownItems.Add(CaptionClosedAlready(i).ToString().Substring(0, 20) & "......", Nothing, AddressOf menu重新打开页面)
            Catch ex As Exception
                撤消关闭窗口ToolStripMenuItem.DropDownItems.Add(CaptionClosedAlready(i).ToString(), Nothing, AddressOf menu重新打开页面)
            End Try
            撤消关闭窗口ToolStripMenuItem.DropDownItems(i - 1).Tag = URLClosedAlready(i)
            撤消关闭窗口ToolStripMenuItem.DropDownItems(i - 1).ToolTipText = CaptionClosedAlready(i)
            菜单样式设置(撤消关闭窗口ToolStripMenuItem.DropDownItems(i - 1), True)
            ' Substring(0, 20) throws for captions under 20 characters, so those are shown whole.
            ' A 25-character caption shows its first 20 characters plus "......".
            Try
                Tool撤消关闭页面.DropDownItems.Add(CaptionClosedAlready(i).ToString().Substring(0, 20) & "......", Nothing, AddressOf menu重新打开页面)
            Catch ex As Exception
                Tool撤消关闭页面.DropDownItems.Add(CaptionClosedAlready(i).ToString(), Nothing, AddressOf menu重新打开页面)
            End Try
            Tool撤消关闭页面.DropDownItems(i - 1).Tag = URLClosedAlready(i)
            Tool撤消关闭页面.DropDownItems(i - 1).ToolTipText = CaptionClosedAlready(i)
            菜单样式设置(Tool撤消关闭页面.DropDownItems(i - 1), True)
        Next i
    End Sub

    Private Sub ShowUpdateMsg()
        ' LoadSubject runs on a thread of its own: the question and the download window belong on the main window's thread.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf ShowUpdateMsg))
            Exit Sub
        End If
        ' Only a Yes answer goes on to the download window.
        If Form信息框.Show(My.Resources.有新版本提示, 4) = DialogResult.Yes Then
            ' A cached window without a handle is replaced by a new instance before it is used.
            If Not Form下载升级包 Is Nothing Then
                If Form下载升级包.IsHandleCreated = False Then
                    Form下载升级包 = New Form下载升级包
                End If

            Else
                Form下载升级包 = New Form下载升级包
            End If
            ' The main form, update address and domain are set before Show, so the download window
            ' has them when it opens.
            Form下载升级包.主窗体 = Me

            Form下载升级包.UpdateURL = Me.UpdateURL
            Form下载升级包.官方域名 = 官方域名
            Form下载升级包.Show()
        End If

    End Sub

End Class
