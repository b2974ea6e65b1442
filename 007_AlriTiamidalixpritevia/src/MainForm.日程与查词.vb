' Wires the main form's schedule, word-lookup, content-archive, tray-balloon, news/chat and
' open-page features to their forms and controllers. A schedule item that comes due raises an
' event that shows a balloon, and clicking that balloon brings up the reminder window. A lookup
' cuts a word out of text with GetSingleWord and Is分隔符, then 查词 fills the shared definition form
' from the EnglishChinese web service. A timer callback cycles captions from MsgLinks through
' Tool消息 using the fields u and x. RefreshLinksOpeningNow mirrors the open pages into
' LinksOpeningNow and this process's Links node in XML.
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports AlriTia.midalix.浏览器.扩展部件.即时通讯扩展
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Imports AlriTia.midalix.浏览器.扩展部件.笔记存档扩展
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展
Imports System.IO
Imports System.Text
Imports System.Xml
Imports AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.内存结构类
Imports System.Security.Permissions
Imports AlriTia.midalix.浏览器.扩展部件.网络扩展
Imports AlriTia.midalix.浏览器.扩展部件.词典扩展
Imports System.Threading.Timer
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.日程扩展
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展.内存结构

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口

    ' 单词解释窗体

    ' 进程号（用于管理）

    ' 正在打开的超链接（消息）

    ' 正在打开的超链接（标签）

    ' 鼠标是否在状态栏上

    ' 是否被关闭了

    Private Sub 添加到日程(ByVal e As 扩展部件.多页面扩展.Web浏览器页面窗体.添加到日程EventArgs, ByVal 页面 As 页面窗体)
        ' Passes the page's title and address to the schedule controller's add dialog, with this
        ' form as its owner.
        p日程表.显示Form添加日程(Me, e.Title, e.Url)
    End Sub
    Private Sub Tool日程_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool日程.Click
        p日程表.显示Form日程管理(Me)
    End Sub
    ''' <summary>
    ''' Reuses the toolbar handler, so the menu item and the button open the same schedule
    ''' management form.
    ''' </summary>
    Private Sub 日程SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 日程SToolStripMenuItem.Click
        Call Tool日程_Click(sender, e)
    End Sub
    Private Sub p日程表_气球被单击(ByVal sender As Object, ByVal e As System.EventArgs) Handles p日程表.气球被单击
        ' The main window is activated and pending window messages are processed before the
        ' reminder window is shown, so the reminder window opens over an active main form.
        Me.Activate()
        Application.DoEvents()
        p日程表.显示提醒窗口()
    End Sub
    Private Sub p日程表_气球已关闭(ByVal sender As Object, ByVal e As System.EventArgs) Handles p日程表.气球已关闭
        ' Any exception from Focus is swallowed, so a failed focus never breaks the balloon-closed
        ' event.
        Try
            Me.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub p日程表_日程时间已到(ByVal sender As Object, ByVal e As 日程控制器.日程事件参数) Handles p日程表.日程时间已到
        ' Only the due item's text is shown in the balloon; clicking the balloon is handled by
        ' p日程表_气球被单击.
        p日程表.显示气球(e.日程项.文字内容)
    End Sub

    Private Sub 屏幕取词EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 屏幕取词EToolStripMenuItem.Click
        MessageBox.Show("方法一：先选中网页上要查的词，再按‘Ctrl+S’键即可。" + vbCrLf + "方法二：先选中网页上要查的词，再点鼠标右键，选择‘翻译选中的文字’即可。", "提示")

    End Sub
    Private Sub Tool屏幕取词_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool屏幕取词.ButtonClick
        ' The main part of the split button opens the same drop-down as its arrow.
        Tool屏幕取词.ShowDropDown()
    End Sub

    Private Sub Tool屏幕取词_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool屏幕取词.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    Private Sub Tool屏幕取词_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool屏幕取词.MouseMove
        ' The 鼠标在状态栏上 flag is shared by the Tool屏幕取词, Tool内容收藏 and Tool消息 items. MouseMove sets it
        ' and MouseLeave clears it.
        Try
            鼠标在状态栏上 = True
            Me.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 英汉词典EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 英汉词典EToolStripMenuItem.Click
        打开新页面("http://dict.youdao.com/", True, "")
    End Sub

    Private Sub 手工查词LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 手工查词LToolStripMenuItem.Click
        打开新页面("http://dict.youdao.com/", True, "")
    End Sub

    ''' <summary>
    ''' A word boundary is a space or one of the listed ASCII punctuation marks. Letters, digits,
    ''' quotes, apostrophes, tabs, line breaks and all non-ASCII characters, ChrW(160) included, are
    ''' not separators and stay inside the word.
    ''' </summary>
    Private Shared Function Is分隔符(ByVal c As String) As Boolean
        If c = " " Or c = "." Or c = "," Or c = ";" Or c = ":" Or c = "?" Or c = "/" Or c = "\" Or _
           c = "[" Or c = "]" Or c = "{" Or c = "}" Or c = "|" Or c = "-" Or c = "=" Or c = "+" Or _
           c = "_" Or c = "~" Or c = "`" Or c = "!" Or c = "@" Or c = "#" Or c = "$" Or c = "%" Or _
           c = "^" Or c = "&" Or c = "*" Or c = "(" Or c = ")" Or c = "<" Or c = ">" Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Place is a 1-based character position, as Mid uses. For "hello world" with Place 8, the left
    ''' scan stops at the space at 6 (First = 6) and the right scan finds nothing (Last = 12), so
    ''' Mid(Whole, 7, 5) gives "world". If Place falls on a separator, First and Last are equal, Mid
    ''' gets a length of -1 and throws, and the Catch returns "". A Place of 0 or less also returns
    ''' "".
    ''' </summary>
    Private Shared Function GetSingleWord(ByVal Whole As String, ByVal Place As Integer) As String
        Dim i As Integer
        Dim First As Integer
        Dim Last As Integer
        Dim str = Place

        Try
            If str > 0 Then
                For i = str To 1 Step -1
                    If (Is分隔符(Mid(Whole, i, 1))) Then
                        First = i
                        Exit For
                    End If
                Next i
                ' A For loop leaves i at 0 only when it runs out without Exit For. First is then
                ' 0, so the word starts at the first character.
                If i = 0 Then
                    First = 0
                End If

                For i = str To Whole.Length
                    If (Is分隔符(Mid(Whole, i, 1))) Then
                        Last = i
                        Exit For
                    End If
                Next i
                ' Likewise, i is Length + 1 only when no separator follows, so the word runs to
                ' the end of the text.
                If i = Whole.Length + 1 Then
                    Last = Whole.Length + 1
                End If

                ' The word is the text strictly between the two separators. Non-breaking spaces
                ' are stripped because Is分隔符 does not treat them as boundaries.
                Return Mid(Whole, First + 1, Last - First - 1).Replace(ChrW(160), "")
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' 查词并在屏幕坐标 x, y 处显示词意卡片。位置大于 0 时只查文字中该位置上的单词。
    ''' </summary>
    Private Sub QueryWord(ByVal x As Integer, ByVal y As Integer, ByVal 单词 As String, ByVal 位置 As Integer)
        ' With a position, only the word under it is looked up. An empty result returns before any
        ' form is created or shown.
        If 位置 > 0 Then 单词 = GetSingleWord(单词, 位置)
        If 单词 = "" Then Return
        ' A single definition form is held in Modu and is recreated only when it is missing or has
        ' been disposed.
        If 扩展部件.词典扩展.Modu.Form显示词意 Is Nothing OrElse 扩展部件.词典扩展.Modu.Form显示词意.IsDisposed Then
            扩展部件.词典扩展.Modu.Form显示词意 = New 扩展部件.词典扩展.Form显示词意
        End If
        With 扩展部件.词典扩展.Modu.Form显示词意
            .主窗体 = Me
            .显示位置 = New Point(x, y)
            查词(单词)
            .Show()
        End With
    End Sub

    Private Sub 查词(ByVal Word As String)
        Try

            ' Calls the web service and reads only the first row of its "Trans" table, using the
            ' WordKey, Pron, Translation and Mp3 columns. Any failure, such as a network error or
            ' a missing table, is swallowed.
            Dim n As New cn.com.webxml.fy.EnglishChinese
            Dim ds As DataSet = n.Translator(Word)
            Dim xd As DataTable = ds.Tables("Trans")
            Dim 单词 As String = ""
            Dim 音标 As String = ""
            Dim 词意 As String = ""
            Dim 发音 As String = ""

            With 扩展部件.词典扩展.Modu.Form显示词意
                If xd.Rows.Count > 0 Then
                    单词 = xd.Rows(0).Item("WordKey").ToString
                    .单词.Text = 单词

                    ' A non-empty pronunciation is shown inside brackets after ascEncode; an empty
                    ' one is shown as "---".
                    If xd.Rows(0).Item("Pron").ToString <> "" Then
                        音标 = "[" + ascEncode(xd.Rows(0).Item("Pron").ToString) + "]"
                        .音标.Text = "发音：" + 音标
                    Else
                        音标 = "---"
                        .音标.Text = "发音：" + 音标
                    End If

                    Dim strTemp As String = xd.Rows(0).Item("Translation").ToString
                    ' These four replies are treated as no result and shown as 未找到. A real
                    ' translation has each full-width semicolon turned into a line break, one
                    ' meaning per line.
                    If strTemp <> "Not Found" AndAlso strTemp <> "WordKey Empty" AndAlso strTemp <> "Error" AndAlso strTemp <> "Not Data" Then
                        词意 = strTemp.Replace("；", vbCrLf)
                        .词意.Text = "词意：" + 词意
                    Else
                        词意 = "未找到"
                        .词意.Text = "词意：" + 词意
                    End If

                    ' The sound address is the Mp3 value appended to a fixed base address, and it
                    ' stays empty when that column is empty.
                    Dim mp3 As String = xd.Rows(0).Item("Mp3").ToString
                    If mp3 <> "" Then
                        发音 = "http://fy.webxml.com.cn/sound/" + mp3
                    Else
                        发音 = ""
                    End If

                End If

            End With

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Printable ASCII characters (codes 32 to 126) are kept as they are. Every other UTF-16 unit
    ''' becomes a decimal character reference, so "ə" (code 601) turns into "&amp;#601;".
    ''' </summary>
    Private Shared Function ascEncode(ByVal str As String) As String
        If str = String.Empty Then Return String.Empty
        Dim builder As New StringBuilder
        Dim charArray() As Char = str.ToCharArray
        '遍历所有字符
        For i As Integer = 0 To charArray.Length - 1
            Dim asc As Integer = AscW(charArray(i))
            If asc > 31 And asc < 127 Then
                builder.Append(charArray(i).ToString)
            Else
                builder.Append("&#" + asc.ToString + ";")
            End If
        Next
        Return builder.ToString
    End Function


    ''' <summary>
    ''' Archives the current page through the same handler as the page's context menu.
    ''' </summary>
    Private Sub 内容存档LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容存档LToolStripMenuItem.Click
        多页面_页面右键菜单_内容存档(sender, e, 多页面.当前页面)
    End Sub


    Private Sub 内容存档中心CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容存档中心CToolStripMenuItem.Click
        ' The shared archive form is reused only if its handle exists. It is recreated when the
        ' reference is Nothing or the form has no handle, for example after it was closed.
        If 扩展部件.笔记存档扩展.Modu.Form资源存档中心 IsNot Nothing Then
            If 扩展部件.笔记存档扩展.Modu.Form资源存档中心.IsHandleCreated = False Then
                扩展部件.笔记存档扩展.Modu.Form资源存档中心 = New 扩展部件.笔记存档扩展.Form资源存档中心
            End If
        Else
            扩展部件.笔记存档扩展.Modu.Form资源存档中心 = New 扩展部件.笔记存档扩展.Form资源存档中心
        End If
        扩展部件.笔记存档扩展.Modu.Form资源存档中心.主窗体 = Me
        扩展部件.笔记存档扩展.Modu.Form资源存档中心.Show()
        扩展部件.笔记存档扩展.Modu.Form资源存档中心.Activate()
    End Sub

    ''' <summary>
    ''' Each click builds a new add-content form and replaces the shared reference. Exceptions are
    ''' ignored.
    ''' </summary>
    Private Sub Tool内容收藏_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool内容收藏.ButtonClick
        Try

            扩展部件.笔记存档扩展.Modu.Form添加内容 = New 扩展部件.笔记存档扩展.Form添加内容
            扩展部件.笔记存档扩展.Modu.Form添加内容.Show()
            扩展部件.笔记存档扩展.Modu.Form添加内容.Activate()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Tool内容收藏_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool内容收藏.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    Private Sub Tool内容收藏_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool内容收藏.MouseMove
        Try
            鼠标在状态栏上 = True
            Me.Focus()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar button and the menu item open the same archive center.
    ''' </summary>
    Private Sub Tool存档_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool存档.Click
        内容存档中心CToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub Notify_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify.BalloonTipClicked
        ' Clicking the balloon is handled the same as closing it: the tray icon is hidden and the
        ' form is focused.
        Call Notify_BalloonTipClosed(sender, e)
    End Sub

    Private Sub Notify_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify.BalloonTipClosed
        Try
            Notify.Visible = False
            Me.Focus()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Notify_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify.Click
        ' Asks for the balloon to stay up for 5000 ms.
        Notify.ShowBalloonTip(5000)
    End Sub

    Private Sub 新闻NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新闻NToolStripMenuItem.Click
        ' This handler can be called from another thread, so the work is re-posted to the UI
        ' thread through Invoke, and that call does all of it.
        If Me.InvokeRequired = True Then
            Me.Invoke(New 新闻Click(AddressOf Me.新闻NToolStripMenuItem_Click), sender, e)
            Exit Sub
        Else
            新闻NToolStripMenuItem.Checked = True
            ' The news page and the chat panel are mutually exclusive: selecting news hides chat,
            ' and 聊天ToolStripMenuItem_Click does the reverse.
            Form消息框.网络消息页面.Visible = 新闻NToolStripMenuItem.Checked
            聊天ToolStripMenuItem.Checked = False
            Form消息框.即时通迅面板.Visible = 聊天ToolStripMenuItem.Checked

            ' 其它的消息放这里
            Dim buf() As Byte = Nothing
            Dim fs As New FileStream(My.Application.Info.DirectoryPath + "\HTML\来自网络的消息\index.html", FileMode.Open)
            ' The buffer is sized to the whole template file and filled by a single Read.
            ReDim Preserve buf(fs.Length - 1)
            fs.Read(buf, 0, fs.Length)
            fs.Close()
            Dim str As String = ""
            Dim strTemp As String

            ' Each InfoLinks group becomes one table row with a heading and a list of links.
            ' Names, addresses and captions are HTML-encoded, so any markup in them appears as
            ' text.
            For Each il As InfoLinks In MsgLinksNews
                strTemp = ""
                For Each sl As InfoLink In il
                    strTemp &= vbCrLf & "<li><A href=""" & System.Net.WebUtility.HtmlEncode(sl.Url) & """ target=_blank>" & System.Net.WebUtility.HtmlEncode(sl.Caption) & "</A></li>"
                Next
                str &= "<tr><td><div id=""" & System.Net.WebUtility.HtmlEncode(il.名称) & """><h1 style=""background-color: #CC0000""><span>" & System.Net.WebUtility.HtmlEncode(il.名称) & "</span></h1><ul>" & strTemp & "</ul></div></td></tr>"
            Next

            ' The template is decoded as GB2312, its $OtherNews$ placeholder is replaced, and the
            ' result is written to a separate index_News.html in the same encoding. The template
            ' itself is left unchanged for the next build.
            File.WriteAllText(My.Application.Info.DirectoryPath + "\HTML\来自网络的消息\index_News.html", Encoding.GetEncoding("GB2312").GetString(buf).Replace("$OtherNews$", str), Encoding.GetEncoding("GB2312"))
            Form消息框.网络消息页面.Url = My.Application.Info.DirectoryPath + "\HTML\来自网络的消息\index_News.html"
        End If

        ' The message box is shown only when Is显示Form消息框 is set.
        If Is显示Form消息框 = True Then
            Form消息框.Visible = True
            Form消息框.Activate()
        End If

    End Sub

    Private Sub 聊天ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 聊天ToolStripMenuItem.Click
        ' Same thread marshalling as the news handler. Here only the panels are switched and no
        ' page is rebuilt.
        If Me.InvokeRequired = True Then
            Me.Invoke(New 聊天Click(AddressOf Me.聊天ToolStripMenuItem_Click), sender, e)
            Exit Sub
        Else
            聊天ToolStripMenuItem.Checked = True
            Form消息框.即时通迅面板.Visible = 聊天ToolStripMenuItem.Checked
            新闻NToolStripMenuItem.Checked = False
            Form消息框.网络消息页面.Visible = 新闻NToolStripMenuItem.Checked
        End If

        If Is显示Form消息框 = True Then
            Form消息框.Visible = True
            Form消息框.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Stays 0 until the first tick that finds messages. That tick enables the message and
    ''' word-lookup controls once and sets u to 1 for good.
    ''' </summary>
    Private u As Integer

    ''' <summary>
    ''' The signature matches a System.Threading.Timer callback. Every control access is wrapped so
    ''' that any exception is swallowed.
    ''' </summary>
    Private Sub Timer网络消息_Tick(ByVal state As Object)
        Try
            ' While MsgLinks is empty, u stays 0 and the index below throws into the Catch, so
            ' nothing is shown.
            If CLng(MsgLinks.Count) <> 0 Then
                If u = 0 Then
                    Try
                        ToolLabel消息.Enabled = True
                        Tool消息.Enabled = True
                        Tool屏幕取词.Enabled = True
                        ToolStatus.Text = My.Resources.状态栏提示_完成
                    Catch ex As Exception
                    End Try
                End If
                u = 1
            End If

            ' n is refreshed each tick so the wrap-around uses the current number of messages.
            n = MsgLinks.Count
            ' Worked example: with Count = 5, successive ticks show items 0, 1, 2, 3, 4 and then
            ' start again at 0, because x resets once it reaches Count.
            Tool消息.Text = MsgLinks(x).Caption
            x = x + 1
            If x >= n Then
                x = 0
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Index of the next MsgLinks caption to show on Tool消息, advanced by Timer网络消息_Tick.
    ''' </summary>
    Private x As Integer

    Private Sub Tool消息_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool消息.Click
        ' The news page is rebuilt only when news is not already selected, then the message box is
        ' shown.
        If 新闻NToolStripMenuItem.Checked = False Then Call 新闻NToolStripMenuItem_Click(sender, e)
        Call 显示消息框()
    End Sub

    Private Sub Tool消息_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tool消息.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    Private Sub RefreshLinksOpeningNow()
        ' In private mode nothing about open pages is recorded.
        If 多页面.隐私模式 = True Then Exit Sub
        Try
            Dim Node As XmlNode
            Dim IntTimes As Integer
            Dim i As Integer
            Dim Times As Integer ' 计数器，避免死循环

            Times = 0

            LinksOpeningNow = New InfoLinks
            With XML.DocumentElement.GetElementsByTagName("LinksNow")(0)
                ' A new Links element is inserted under the first LinksNow element and marked with
                ' this ProcessNum and IsClosedNormal = "False".
                .InsertBefore(XML.CreateElement("Links"), GetLinksByProcessNum(ProcessNum, XML))
                Node = GetLinksByProcessNum(ProcessNum, XML)
                Node.Attributes.SetNamedItem(XML.CreateAttribute("ProcessNum"))
                Node.Attributes.GetNamedItem("ProcessNum").Value = Trim(Str(ProcessNum))
                Node.Attributes.SetNamedItem(XML.CreateAttribute("IsClosedNormal"))
                Node.Attributes.GetNamedItem("IsClosedNormal").Value = "False"

                Try
                    ' Any exception from removing the following sibling, such as when there is
                    ' none, is ignored.
                    .RemoveChild(GetLinksByProcessNum(ProcessNum, XML).NextSibling)
                Catch ex As Exception
                End Try


                For i = 1 To 多页面.Count页面
                    If TypeOf 多页面.Item页面(i - 1) Is Web浏览器页面窗体 Then
                        With CType(多页面.Item页面(i - 1), Web浏览器页面窗体)
                            ' WebBrowser对象还没OK的话
                            While .IsDocumentCompleted = False
                                Times = Times + 1

                                Application.DoEvents()
                                If Times >= 20 Then
                                    Exit While
                                End If
                            End While

                            Try
                                Node = GetLinksByProcessNum(ProcessNum, XML)
                                With Node
                                    ' A page whose address is already listed under this process is
                                    ' skipped through contin2, so two tabs on the same address
                                    ' give one Link.
                                    For IntTimes = 1 To .ChildNodes.Count
                                        If .ChildNodes(IntTimes - 1).Attributes.GetNamedItem("URL").Value = CType(Me.多页面.Item页面(i - 1), 页面窗体).UrlGoing Then
                                            GoTo contin2
                                        End If
                                    Next
                                    ' Pages whose address is about:blank are neither added to
                                    ' LinksOpeningNow nor written.
                                    If CType(Me.多页面.Item页面(i - 1), 页面窗体).UrlGoing.ToLower <> "about:blank" Then
                                        ' The caption falls back to the address when the page has
                                        ' no title.
                                        If CType(Me.多页面.Item页面(i - 1), 页面窗体).Title <> "" Then
                                            LinksOpeningNow.Add(CType(Me.多页面.Item页面(i - 1), 页面窗体).UrlGoing, CType(Me.多页面.Item页面(i - 1), 页面窗体).Title, "")
                                        Else
                                            LinksOpeningNow.Add(CType(Me.多页面.Item页面(i - 1), 页面窗体).UrlGoing, CType(Me.多页面.Item页面(i - 1), 页面窗体).UrlGoing, "")
                                        End If

                                        ' The new Link element copies the item just added to
                                        ' LinksOpeningNow, which keeps the list and the XML in
                                        ' step.
                                        .AppendChild(XML.CreateElement("Link"))
                                        With .ChildNodes(.ChildNodes.Count - 1)
                                            .Attributes.SetNamedItem(XML.CreateAttribute("URL"))
                                            .Attributes.SetNamedItem(XML.CreateAttribute("Caption"))
                                            .Attributes.GetNamedItem("URL").Value = LinksOpeningNow.Item(LinksOpeningNow.Count - 1).Url
                                            .Attributes.GetNamedItem("Caption").Value = LinksOpeningNow.Item(LinksOpeningNow.Count - 1).Caption
                                        End With
                                    End If
                                End With

                            Catch ex As Exception
                            End Try
                            ' Browser pages are fully handled above, so the generic branch below
                            ' is skipped for them.
                            Continue For
                        End With
                    End If

                    ' Other page types get the same duplicate check and recording, but without the
                    ' document wait or the about:blank filter.
                    Node = GetLinksByProcessNum(ProcessNum, XML)
                    With Node
                        For IntTimes = 1 To .ChildNodes.Count
                            If .ChildNodes(IntTimes - 1).Attributes.GetNamedItem("URL").Value = 多页面.Item页面(i - 1).UrlGoing Then
                                GoTo contin2
                            End If
                        Next
                        If 多页面.Item页面(i - 1).Title <> "" Then
                            LinksOpeningNow.Add(多页面.Item页面(i - 1).UrlGoing, 多页面.Item页面(i - 1).Title, "")
                        Else
                            LinksOpeningNow.Add(多页面.Item页面(i - 1).UrlGoing, 多页面.Item页面(i - 1).UrlGoing, "")
                        End If

                        .AppendChild(XML.CreateElement("Link"))
                        With .ChildNodes(.ChildNodes.Count - 1)
                            .Attributes.SetNamedItem(XML.CreateAttribute("URL"))
                            .Attributes.SetNamedItem(XML.CreateAttribute("Caption"))
                            .Attributes.GetNamedItem("URL").Value = LinksOpeningNow.Item(LinksOpeningNow.Count - 1).Url
                            .Attributes.GetNamedItem("Caption").Value = LinksOpeningNow.Item(LinksOpeningNow.Count - 1).Caption
                        End With
                    End With
' Target of the duplicate-address jumps: it moves on to the next page without recording anything.
contin2:
                Next
            End With
            保存Config()
        Catch ex As Exception
        End Try
    End Sub


End Class
