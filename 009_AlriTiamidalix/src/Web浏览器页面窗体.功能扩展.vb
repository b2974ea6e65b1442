Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D
Imports System.Data.OleDb
Imports Microsoft
Imports AlriTia.midalix.浏览器
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展

Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体

#Region "功能扩展"

    ''' <summary>
    ''' Runs a downloaded extension script against the current page. The clicked item's Tag supplies
    ''' the script URL. The file is fetched into the 临时文件 folder and split into a language and code.
    ''' The code is rewritten so that ActiveX creation and menuArguments go through a
    ''' priteviawindow扩展对象. A script control then runs it, with that wrapper as its global object.
    ''' Exceptions inside either Try block are discarded, so a failed download, an unknown language
    ''' or a script error ends the handler with no message.
    ''' </summary>
    Private Sub 扩展功能_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim 当前菜单项 As System.Windows.Forms.ToolStripMenuItem = sender
        Dim 临时数据 = 当前菜单项.Tag
        ' This is a late-bound conversion from the Tag. A Tag of any other type throws here,
        ' outside the Try blocks, so that exception reaches the caller.
        Dim 扩展功能 As 扩展功能菜单项数据 = 临时数据

        Dim sc = New MSScriptControl.ScriptControlClass

        Dim 脚本运行环境 As String
        Dim 脚本主体 As String

        Try
            If 扩展功能.Url.ToLower.StartsWith("res://") Then
                MessageBox.Show("非常感谢您使用pritevia！此功能将在以后的版本中提供。", "友情提示")
                Exit Sub
            End If
        Catch ex As Exception
        End Try

        Try

            ' The wrapper is built from the document's DOM window, so nothing runs while the
            ' browser has no document.
            If Web浏览器.Document IsNot Nothing Then
                Randomize()
                ' Int(Rnd() * 1000000) gives 0 to 999999, producing a name such as
                ' extendscript482913.dat under the application directory. Randomize first reseeds
                ' from the timer so successive clicks differ.
                Dim 文件名 = My.Application.Info.DirectoryPath & "\临时文件\extendscript" & Int(Rnd() * 1000000) & ".dat"
                ' DownloadFile is synchronous, so the form does not respond until the transfer
                ' finishes or fails.
                My.Computer.Network.DownloadFile(扩展功能.Url, 文件名)
                ' After reading, the body is rewritten case-insensitively. "new ActiveXObject" and
                ' "new window.ActiveXObject" become "getActiveXObject", and
                ' "external.menuArguments" or a bare "menuArguments" become "window". Example: new
                ' ActiveXObject("A.B") becomes getActiveXObject("A.B"), and menuArguments.location
                ' becomes window.location. Both then resolve on the wrapper added to the script
                ' control below.
                Dim 文本 As String = File.ReadAllText(文件名)
                脚本运行环境 = 获取脚本语言(文本)
                脚本主体 = 获取脚本内容(文本)

                脚本主体 = System.Text.RegularExpressions.Regex.Replace(脚本主体, "new (window\.)?activexobject", "getActiveXObject", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                脚本主体 = System.Text.RegularExpressions.Regex.Replace(脚本主体, "(external\.)?menuarguments", "window", System.Text.RegularExpressions.RegexOptions.IgnoreCase)

                ' The constructor also wraps the window's document and creates the event object
                ' that the script reaches through this wrapper.
                Dim win As priteviawindow扩展对象 = New priteviawindow扩展对象(Web浏览器.Document.Window.DomWindow)
                ' The wrapper takes the form's current event arguments, and srcElement is pointed
                ' at the element in 当前进入元素. Script code reading the event therefore sees that
                ' element as its source.
                win.当前HtmlElementEventArgs = 当前HtmlElementEventArgs
                win.当前HtmlElementEventArgs.srcElement = 当前进入元素.DomElement

                ' EventType follows the element's tag: A gives menuextanchor, IMG and AREA give
                ' menuextimage, and anything else gives menuextunknown. Each write goes through
                ' win.event, whose getter first copies win.当前HtmlElementEventArgs into the event
                ' object, so the type lands on the arguments set just above. If 当前进入元素 is Nothing,
                ' TagName throws and the script never runs.
                Select Case 当前进入元素.TagName.ToLower
                    Case "a"
                        win.event.当前HtmlElementEventArgs.EventType = "menuextanchor"
                    Case "img"
                        win.event.当前HtmlElementEventArgs.EventType = "menuextimage"
                    Case "area"
                        win.event.当前HtmlElementEventArgs.EventType = "menuextimage"
                    Case Else
                        win.event.当前HtmlElementEventArgs.EventType = "menuextunknown"
                End Select

                Dim window = win


                ' Language is set before AddObject and AddCode because both act on the engine for
                ' that language. Passing True to AddObject exposes the wrapper's members as
                ' globals, which is what lets the rewritten getActiveXObject and window references
                ' resolve. AddCode then runs the script's top-level statements at once.
                sc.Language = 脚本运行环境
                sc.AddObject("window", window, True)
                sc.AddCode(脚本主体)

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 扩展脚本（HTML 文件）中 script 标记的 language，JavaScript 换成脚本控件认得的 JScript；没有写明时为 JScript。
    ''' </summary>
    Private Function 获取脚本语言(ByVal 文本 As String) As String
        ' Only the first script tag with a language attribute counts. \b keeps the match on the
        ' attribute name, the quote is optional, and the value is letters, digits, underscores and
        ' dots. Example: <SCRIPT LANGUAGE=JavaScript1.2> captures JavaScript1.2, whose lower-cased
        ' form starts with javascript, so JScript is returned. language="VBScript" is returned
        ' unchanged.
        Dim m = System.Text.RegularExpressions.Regex.Match(文本, "<script[^>]*\blanguage\s*=\s*[""']?([\w.]+)", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        If Not m.Success OrElse m.Groups(1).Value.ToLower.StartsWith("javascript") Then
            Return "JScript"
        End If
        Return m.Groups(1).Value
    End Function

    ''' <summary>
    ''' 扩展脚本中各 script 标记里的代码，依次连起来。
    ''' </summary>
    Private Function 获取脚本内容(ByVal 文本 As String) As String
        Dim 内容 As New System.Text.StringBuilder
        ' Singleline lets a body span lines, and the lazy .*? stops at the first closing tag, so
        ' each block is captured on its own. Example: two blocks holding f() and g() give f() and
        ' g() on separate lines. Text with no script tags gives an empty string.
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(文本, "<script[^>]*>(.*?)</script>", System.Text.RegularExpressions.RegexOptions.IgnoreCase Or System.Text.RegularExpressions.RegexOptions.Singleline)
            内容.AppendLine(m.Groups(1).Value)
        Next
        Return 内容.ToString
    End Function

#End Region

    ''' <summary>
    ''' Builds the same title and URL pair as the favorites handler but raises the toolbar-button
    ''' event. When the focused element is a link or image-map area, its visible text and 实质Link are
    ''' used. Otherwise the page itself is described by Title and UrlGoing.
    ''' </summary>
    Private Sub 添加为工具栏自定义按钮ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加为工具栏自定义按钮ToolStripMenuItem.Click
        Dim 添加到收藏夹Event As New 添加到收藏夹EventArgs
        If Web浏览器.Document.ActiveElement.TagName.ToLower = "a" OrElse Web浏览器.Document.ActiveElement.TagName.ToLower = "area" Then
            添加到收藏夹Event.Title = Web浏览器.Document.ActiveElement.InnerText
            添加到收藏夹Event.Url = 实质Link
        Else
            If Title = "" Then
                添加到收藏夹Event.Title = UrlGoing
            Else
                添加到收藏夹Event.Title = Title
            End If
            添加到收藏夹Event.Url = UrlGoing
        End If
        ' The form is passed as the third argument so a subscriber can tell which page the request
        ' came from.
        RaiseEvent Web页面右键菜单_添加为工具栏自定义按钮(sender, 添加到收藏夹Event, Me)
    End Sub

    Private Sub 显示状态栏BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示状态栏BToolStripMenuItem.Click
        RaiseEvent Web页面右键菜单_显示状态栏(sender, e, Me)
    End Sub

    Private Sub 全屏UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全屏UToolStripMenuItem.Click
        RaiseEvent Web页面右键菜单_全屏(sender, e, Me)
    End Sub

    ''' <summary>
    ''' Clipboard errors are swallowed, including the exception Clipboard.SetText raises for an
    ''' empty or Nothing string, so copying no link does nothing.
    ''' </summary>
    Private Sub 复制快捷方式CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制快捷方式CToolStripMenuItem.Click
        Try
            My.Computer.Clipboard.SetText(实质Link)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same selection rule as the toolbar-button handler. A link or area gives its text
    ''' with 实质Link; otherwise the page title, or its URL when the title is empty, is paired with
    ''' UrlGoing.
    ''' </summary>
    Private Sub 添加到收藏夹ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加到收藏夹ToolStripMenuItem.Click
        Dim 添加到收藏夹Event As New 添加到收藏夹EventArgs
        If Web浏览器.Document.ActiveElement.TagName.ToLower = "a" OrElse Web浏览器.Document.ActiveElement.TagName.ToLower = "area" Then
            添加到收藏夹Event.Title = Web浏览器.Document.ActiveElement.InnerText
            添加到收藏夹Event.Url = 实质Link
        Else
            If Title = "" Then
                添加到收藏夹Event.Title = UrlGoing
            Else
                添加到收藏夹Event.Title = Title
            End If
            添加到收藏夹Event.Url = UrlGoing
        End If
        RaiseEvent Web页面右键菜单_添加到收藏夹(sender, 添加到收藏夹Event, Me)
    End Sub

    ''' <summary>
    ''' Mirrors the favorites handler but fills 添加到日程EventArgs and raises the schedule event
    ''' instead.
    ''' </summary>
    Private Sub 添加到日程SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加到日程SToolStripMenuItem.Click
        Dim 添加到日程Event As New 添加到日程EventArgs
        If Web浏览器.Document.ActiveElement.TagName.ToLower = "a" OrElse Web浏览器.Document.ActiveElement.TagName.ToLower = "area" Then
            添加到日程Event.Title = Web浏览器.Document.ActiveElement.InnerText
            添加到日程Event.Url = 实质Link
        Else
            If Me.Title = "" Then
                添加到日程Event.Title = UrlGoing
            Else
                添加到日程Event.Title = Title
            End If
            添加到日程Event.Url = UrlGoing
        End If
        RaiseEvent Web页面右键菜单_添加到日程(sender, 添加到日程Event, Me)
    End Sub

    Private Sub 创建快捷方式TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 创建快捷方式TToolStripMenuItem.Click
        ' Nothing is written unless the user confirms with OK.
        If MessageBox.Show("要将创建的快捷方式放置在桌面上吗？", "midalix", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            Dim 文件 As System.IO.StreamWriter
            Dim 目标文件 As String

            ' Removes the nine characters Windows forbids in file names. Example: a title "News:
            ' A/B?" becomes "News AB". An existing shortcut with the same name is overwritten by
            ' CreateText.
            Dim 过滤后的Title = Title.Replace("\", "").Replace("/", "").Replace("*", "").Replace(">", "").Replace("<", "").Replace(":", "").Replace("|", "").Replace("?", "").Replace("""", "")
            目标文件 = My.Computer.FileSystem.SpecialDirectories.Desktop & "\" & 过滤后的Title & " 的快捷方式.url"
            ' The file body is the minimal INI-style shortcut format: an [InternetShortcut]
            ' section and a URL= line holding UrlGoing. Failures go to the main window through
            ' 向主窗口提交错误信息 rather than a local message.
            Try

                文件 = File.CreateText(目标文件)
                文件.Write("[InternetShortcut]" & vbNewLine & "URL=" & UrlGoing)
                文件.Close()
            Catch ex As Exception
                多页面Parent.向主窗口提交错误信息(ex)
            End Try
        End If
    End Sub

    Private Sub ToolStrip保存当前所有链接以便下次访问_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip保存当前所有链接以便下次访问.Click
        ' After the user confirms, writes the address of every open page into an XML file on the
        ' desktop.
        If MessageBox.Show("要将创建的连接列表放置在桌面上吗？", "midalix", MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            Dim 文件 As String
            Dim 文档 As Xml.XmlDocument = New Xml.XmlDocument
            Dim i As Integer
            Try

                文档.AppendChild(文档.CreateElement("Links"))
                ' Pages are indexed from 0 to Count页面()-1, and each adds <Link Url="..."/> under
                ' the root. Two pages give <Links><Link Url="a"/><Link Url="b"/></Links>, and zero
                ' pages give an empty <Links/>. The saved file name ends in a number from 0 to
                ' 999999 with the .lto extension.
                For i = 0 To 多页面Parent.Count页面() - 1
                    文档("Links").AppendChild(文档.CreateElement("Link")).Attributes.Append(文档.CreateAttribute("Url")).Value = 多页面Parent(i).UrlGoing
                    ' DoEvents lets the form repaint during a long loop, but it also lets other
                    ' queued events run before the file is saved.
                    Application.DoEvents()
                Next
                文档.Save(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) & "\已保存的连接列表" & Int(Rnd() * 1000000).ToString & ".lto")
            Catch ex As Exception
                多页面Parent.向主窗口提交错误信息(ex)
            End Try
        End If
    End Sub

#Region "刷新刷新刷新"


    ''' <summary>
    ''' Reloads the page completely instead of relying on cached content.
    ''' </summary>
    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Web浏览器.Refresh(Windows.Forms.WebBrowserRefreshOption.Completely)
    End Sub

#End Region

    ''' <summary>
    ''' Writes the page HTML to a text file in the temp folder and opens it in Notepad. The file is
    ''' named after the title, with unsuitable characters handled by 字符处理类. Any failure, including
    ''' Notepad not starting, is discarded silently.
    ''' </summary>
    Private Sub 查看源文件VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看源文件VToolStripMenuItem.Click
        Try
            Dim 文件 As System.IO.StreamWriter
            Dim 目标文件 As String

            目标文件 = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & 字符处理类.文件名不合适字符处理(Title & ".txt")
            文件 = File.CreateText(目标文件)
            文件.Write(DocumentHtml)
            文件.Close()
            ' Shell starts Notepad and returns at once; the temp file stays in place afterwards.
            Shell("notepad.exe " & 目标文件, AppWinStyle.NormalFocus)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub 打印ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印ToolStripMenuItem.Click
        ' Passing True shows the print dialog instead of printing directly.
        Web浏览器.Document.ExecCommand("Print", True, Nothing)
    End Sub

    Private Sub 属性AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性AToolStripMenuItem.Click
        RaiseEvent Web页面右键菜单_属性(sender, e, Me)
    End Sub

    ''' <summary>
    ''' Copies the selection through the clipboard to check that something is selected. The
    ''' clipboard is cleared first so that an empty result means no selection rather than leftover
    ''' content. Its previous content is lost either way.
    ''' </summary>
    Private Sub 内容存档LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 内容存档LToolStripMenuItem.Click
        Try
            '文本到内容存档
            Dim 存档内容 As String
            Clipboard.Clear()
            Web浏览器.Document.ExecCommand("Copy", False, Nothing)
            存档内容 = Clipboard.GetText(TextDataFormat.UnicodeText)
            If 存档内容 = "" Then '弹出提示
                MessageBox.Show("您还没有选中任何文字！")
            Else
            End If
        Catch ex As Exception

        End Try
        ' This is raised outside the Try, so subscribers get the event even when nothing was
        ' selected or the copy failed.
        RaiseEvent Web页面右键菜单_内容存档(sender, e, Me)
    End Sub

    Private Sub ToolStrip将选中文字作为链接打开_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip将选中文字作为链接打开.Click
        Try
            Dim 存档内容 As String
            Clipboard.Clear()
            Web浏览器.Document.ExecCommand("Copy", False, Nothing)
            存档内容 = Clipboard.GetText(TextDataFormat.UnicodeText)
            If 存档内容 <> "" Then
                If 存档内容.ToLower.StartsWith("http://") Then
                    多页面Parent.添加新页面(New Object() {"", 存档内容, False, False, False})
                Else
                    多页面Parent.添加新页面(New Object() {"", "http://www.baidu.com/s?wd=" & 存档内容, False, False, False})
                End If
            Else
                MessageBox.Show("您还没有选中任何文字！")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When nothing is selected but the focused element is a link, its text is translated instead.
    ''' The mouse position is read in screen coordinates at click time, so the subscriber can place
    ''' its result near the pointer.
    ''' </summary>
    Private Sub 翻译选定文字LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 翻译选定文字LToolStripMenuItem.Click
        Try
            Dim 存档内容 As String
            Clipboard.Clear()
            Web浏览器.Document.ExecCommand("Copy", False, Nothing)
            存档内容 = Clipboard.GetText(TextDataFormat.UnicodeText)

            If 存档内容 = "" AndAlso Web浏览器.Document.ActiveElement.TagName.ToLower = "a" Then
                存档内容 = Web浏览器.Document.ActiveElement.InnerText
            End If

            If 存档内容 <> "" Then
                RaiseEvent 翻译选定文字(Me, 存档内容, Control.MousePosition)
            Else
                MessageBox.Show("您还没有选中任何文字！")
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The three open handlers differ only in Target: "_blank" here, and "_NewProcessNormal" and
    ''' "_NewProcessPrivate" below. The subscriber decides what each value means.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        Dim 右键打开Event As New 右键菜单_打开EventArgs
        右键打开Event.Target = "_blank"
        右键打开Event.Url = 实质Link
        RaiseEvent Web页面右键菜单_打开(sender, 右键打开Event, Me)
    End Sub

    Private Sub 正常模式NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 正常模式NToolStripMenuItem.Click
        Dim 右键打开Event As New 右键菜单_打开EventArgs
        右键打开Event.Target = "_NewProcessNormal"
        右键打开Event.Url = 实质Link
        RaiseEvent Web页面右键菜单_打开(sender, 右键打开Event, Me)
    End Sub

    Private Sub 隐私模式PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 隐私模式PToolStripMenuItem.Click
        Dim 右键打开Event As New 右键菜单_打开EventArgs
        右键打开Event.Target = "_NewProcessPrivate"
        右键打开Event.Url = 实质Link
        RaiseEvent Web页面右键菜单_打开(sender, 右键打开Event, Me)
    End Sub


    ''' <summary>
    ''' Hands the link to the download page through three files under 临时文件: the URL, the page cookie
    ''' and its domain. Each file is overwritten on every call. The domain write has its own Try, so
    ''' a failure there still opens about:download.
    ''' </summary>
    Private Sub 目标另存为SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 目标另存为SToolStripMenuItem.Click
        Try
            下载地址 = 实质Link
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载地址.txt", 下载地址, False)
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载Cookie.txt", Web浏览器.Document.Cookie, False)
            Try
                My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载Domain.txt", Web浏览器.Document.Domain, False)
            Catch ex As Exception

            End Try
            多页面Parent.添加新页面(New Object() {"", "about:download", True, True, False}, 20091, 20092, 20093)
        Catch ex As Exception

        End Try
    End Sub

    Private Function GetExt(ByVal Url As String) As String
        Dim l As Integer = Url.Length
        For i = l - 1 To 0 Step -1
            If Url.Substring(i, 1) = "." Then
                Try
                    Return Url.Substring(i + 1)
                Catch ex As Exception

                End Try
            End If
        Next
        Return ""
    End Function

    Private Function GetName(ByVal Url As String) As String
        Dim l As Integer = Url.Length
        For i = l - 1 To 0 Step -1
            If Url.Substring(i, 1) = "/" OrElse Url.Substring(i, 1) = "\" Then
                Try
                    Return Url.Substring(i + 1)
                Catch ex As Exception

                End Try
            End If
        Next
        Return Url
    End Function

    ''' <summary>
    ''' Follows the same hand-off as the link save, but the address is the src attribute of 当前进入元素.
    ''' It therefore names an image only when that element has such an attribute.
    ''' </summary>
    Private Sub 图片另存为SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 图片另存为SToolStripMenuItem.Click
        Try
            下载地址 = 当前进入元素.GetAttribute("src")
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载地址.txt", 下载地址, False)
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载Cookie.txt", Web浏览器.Document.Cookie, False)

            Try
                My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\临时文件\下载Domain.txt", Web浏览器.Document.Domain, False)
            Catch ex As Exception

            End Try
            多页面Parent.添加新页面(New Object() {"", "about:download", True, True, False}, 20091, 20092, 20093)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 撤消UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 撤消UToolStripMenuItem.Click
        ' The editing commands act on the page's current selection or focused editable field.
        Web浏览器.Document.ExecCommand("Undo", False, Nothing)
    End Sub

    Private Sub 剪切ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪切ToolStripMenuItem.Click
        Web浏览器.Document.ExecCommand("Cut", False, Nothing)
    End Sub

    Private Sub 粘贴VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴VToolStripMenuItem.Click
        Web浏览器.Document.ExecCommand("Paste", False, Nothing)
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        Web浏览器.Document.ExecCommand("Delete", False, Nothing)
    End Sub

    Private Sub 复制CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制CToolStripMenuItem.Click
        Web浏览器.Document.ExecCommand("Copy", False, Nothing)
    End Sub

    ''' <summary>
    ''' Each encoding handler ticks its own item and clears the others, including 自动选择, so picking
    ''' an encoding turns automatic selection off. It then sets Document.Encoding and refreshes so
    ''' the page is shown in that encoding.
    ''' </summary>
    Private Sub 简体中文GB2312ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 简体中文GB2312ToolStripMenuItem.Click
        Try
            自动选择AToolStripMenuItem.Checked = False
            简体中文GB2312ToolStripMenuItem.Checked = True
            简体中文GB18030ToolStripMenuItem.Checked = False
            简体中文HZToolStripMenuItem.Checked = False
            繁体中文Big5ToolStripMenuItem.Checked = False
            UnicodeUTF8ToolStripMenuItem.Checked = False
            Web浏览器.Document.Encoding = "GB2312"
            Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 简体中文GB18030ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 简体中文GB18030ToolStripMenuItem.Click
        Try
            自动选择AToolStripMenuItem.Checked = False
            简体中文GB2312ToolStripMenuItem.Checked = False
            简体中文GB18030ToolStripMenuItem.Checked = True
            简体中文HZToolStripMenuItem.Checked = False
            繁体中文Big5ToolStripMenuItem.Checked = False
            UnicodeUTF8ToolStripMenuItem.Checked = False
            Web浏览器.Document.Encoding = "GB18030"
            Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 简体中文HZToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 简体中文HZToolStripMenuItem.Click
        Try
            自动选择AToolStripMenuItem.Checked = False
            简体中文GB2312ToolStripMenuItem.Checked = False
            简体中文GB18030ToolStripMenuItem.Checked = False
            简体中文HZToolStripMenuItem.Checked = True
            繁体中文Big5ToolStripMenuItem.Checked = False
            UnicodeUTF8ToolStripMenuItem.Checked = False
            ' The HZ item uses the name hz-gb-2312, which 自动选择字符编码 matches after upper-casing, so
            ' manual and automatic ticks agree.
            Web浏览器.Document.Encoding = "hz-gb-2312"
            Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 繁体中文Big5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 繁体中文Big5ToolStripMenuItem.Click
        Try
            自动选择AToolStripMenuItem.Checked = False
            简体中文GB2312ToolStripMenuItem.Checked = False
            简体中文GB18030ToolStripMenuItem.Checked = False
            简体中文HZToolStripMenuItem.Checked = False
            繁体中文Big5ToolStripMenuItem.Checked = True
            UnicodeUTF8ToolStripMenuItem.Checked = False
            Web浏览器.Document.Encoding = "Big5"
            Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
        Catch ex As Exception

        End Try
    End Sub

    Private Sub UnicodeUTF8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnicodeUTF8ToolStripMenuItem.Click
        Try
            自动选择AToolStripMenuItem.Checked = False
            简体中文GB2312ToolStripMenuItem.Checked = False
            简体中文GB18030ToolStripMenuItem.Checked = False
            简体中文HZToolStripMenuItem.Checked = False
            繁体中文Big5ToolStripMenuItem.Checked = False
            UnicodeUTF8ToolStripMenuItem.Checked = True
            ' The UTF-8 handler follows the same pattern; every encoding item is cleared except
            ' this one.
            Web浏览器.Document.Encoding = "UTF-8"
            Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
        Catch ex As Exception

        End Try
    End Sub

End Class
