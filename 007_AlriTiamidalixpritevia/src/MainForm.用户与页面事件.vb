' Handles the main window's user actions (login and logout, registration, error reporting, opening
' pages and removing toolbar buttons) and reacts to events raised by the multi-page control 多页面.
' Login, registration, error reporting and add-to-favorites all keep a dialog form in a field. The
' form is rebuilt when its handle has not been created, given 主窗体 = Me, and then shown. Page
' events update the address bar, progress bar, status icon and status text only when the event's
' page is 多页面.当前页面, so background tabs do not overwrite what the user sees. Several paths end by
' refreshing the list of open pages, except when the URL matches the UrlAboutReOpen resource. Most
' failures are swallowed by empty Catch blocks so that UI handlers keep running.
Option Explicit On

Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口

    Private r As Boolean

#Region "用户"
    '登录
    ''' <summary>
    ''' 登录
    ''' </summary>
    ''' <returns>登录或退出登录是否成功</returns>
    Private Function 登录() As Boolean Implements 扩展部件.浏览器部件接口类库.主窗体接口.登录
        ' An empty p当前用户 means nobody is logged in, so this call runs the login dialog. Otherwise
        ' the same call logs out and always returns True.
        If p当前用户 = "" Then
            If Form登录 IsNot Nothing Then
                ' A cached form whose handle has not been created is replaced with a fresh
                ' instance. One that already has a handle is reused.
                If Not Form登录.IsHandleCreated Then
                    Form登录 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form登录
                End If
            Else
                Form登录 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form登录
            End If
            Form登录.主窗体 = Me
            '连接网路
            If a聚星飞华Web服务 Is Nothing Then
                ' If creating the service fails, the field stays Nothing, and the later 访问登记 call
                ' throws inside its own Try and is ignored.
                Try
                    a聚星飞华Web服务 = New 扩展部件.浏览器部件接口类库.StarService.聚星飞华Web服务
                Catch ex As Exception

                End Try
            End If
            ' Only an OK result records the user name and updates the menus. Any other result
            ' returns False and leaves p当前用户 empty.
            If Form登录.ShowDialog() = Windows.Forms.DialogResult.OK Then
                p当前用户 = Form登录.txt用户名.Text

                '访问登记
                Try
                    Dim Info As String
                    ' The second host address is used when more than one exists, otherwise the
                    ' first, otherwise an empty string. For example, a list [a, b] sends b.
                    Dim addresslist As Net.IPAddress() = Net.Dns.GetHostEntry(Environment.MachineName).AddressList
                    Dim currentIP As String = ""
                    If addresslist.Length > 1 Then
                        currentIP = addresslist(1).ToString
                    ElseIf addresslist.Length > 0 Then
                        currentIP = addresslist(0).ToString
                    End If

                    Info = a聚星飞华Web服务.访问登记(My.Application.Info.ProductName, My.Computer.Name, currentIP, True, p当前用户)
                    Application.DoEvents()

                Catch ex As Exception
                End Try

                登录LToolStripMenuItem.Text = "退出登录(&L)"
                用户帐户UToolStripMenuItem.Text = "当前用户：" + p当前用户

                '更新即时通迅面板状态
                Form消息框.即时通迅面板.登录(Form登录.txt用户名.Text, Form登录.txt密码.Text)
                Return True
            Else
                Return False
            End If
        Else
            '退出登录
            p当前用户 = ""
            登录LToolStripMenuItem.Text = "登录(&L)"
            用户帐户UToolStripMenuItem.Text = "用户帐户(&R)"
            Form信息框.Show("退出登录成功。", 0)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Uses the same cached-form pattern as login. The result is True only when the registration
    ''' dialog closes with OK.
    ''' </summary>
    Private Function 注册() As Boolean Implements 扩展部件.浏览器部件接口类库.主窗体接口.注册
        If Form注册 IsNot Nothing Then
            If Not Form注册.IsHandleCreated Then
                Form注册 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form注册
            End If
        Else
            Form注册 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form注册
        End If
        Form注册.主窗体 = Me
        '连接网路
        If Form注册.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return True
        Else
            Return False
        End If

    End Function
#End Region

    ''' <summary>
    ''' Closes any open report form first; the Catch covers the case where the field is Nothing. It
    ''' then builds the report text from the note, the exception's ToString and the current page's
    ''' UrlGoing, if a page exists.
    ''' </summary>
    Private Sub 发送错误信息(ByVal ex As Exception, Optional ByVal 附言 As String = "") Implements 扩展部件.浏览器部件接口类库.主窗体接口.发送错误信息
        Try
            Form您还想要什么功能.Close()
        Catch ex2 As Exception
        End Try
        If Form您还想要什么功能 IsNot Nothing Then
            If Not Form您还想要什么功能.IsHandleCreated Then
                Form您还想要什么功能 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form您还想要什么功能
            End If
        Else
            Form您还想要什么功能 = New AlriTia.midalix.浏览器.扩展部件.网络扩展.Form您还想要什么功能
        End If
        Form您还想要什么功能.主窗体 = Me
        Form您还想要什么功能.txtContent.Text = "非常抱歉！pritevia出现了一个异常。" & vbCrLf & 附言 & vbCrLf & "以下内容将被发送到聚星飞华官方，用来诊断及进一步改善浏览器的功能。当然，我们也非常欢迎您在此处对故障发生时的现象做出补充，让我们共同促进pritevia的进步。" & vbCrLf & vbCrLf & "应用程序错误信息：" & vbCrLf & ex.ToString & vbCrLf & "当前页面：" & vbCrLf
        If 多页面 IsNot Nothing Then
            If 多页面.当前页面 IsNot Nothing Then
                Form您还想要什么功能.txtContent.Text &= 多页面.当前页面.UrlGoing
            End If
        End If

        ' ShowDialog throws on a form that is already visible, so the form is hidden before being
        ' shown modally.
        Form您还想要什么功能.Visible = False
        Try
            Form您还想要什么功能.ShowDialog()
            ' Runs after the dialog closes and empties the text so the reused form does not keep
            ' the last report.
            Form您还想要什么功能.txtContent.Text = ""
        Catch ex2 As Exception
        End Try
    End Sub

    '打开新页面
    Friend Sub 打开新页面(Optional ByVal Url As String = "", Optional ByVal IsSelected As Boolean = False, Optional ByVal Title As String = "")
        ' An empty title falls back to the URL, so the tab shows the address.
        If Title = "" Then
            Title = Url
        End If
        多页面.Add页面(Title, Url, IsSelected, False, False)
        '刷新正在打开的网页列表
        If Url.ToLower <> My.Resources.UrlAboutReOpen Then
            ' Only Url is lowercased before the comparison, so the reopen page is skipped only
            ' when the resource value itself is lowercase.
            RefreshLinksOpeningNow()
        End If
    End Sub

    ''' <summary>
    ''' The interface member only delegates, so code inside the assembly can call the Friend method
    ''' directly.
    ''' </summary>
    Private Sub 主窗体接口_打开新页面(Optional ByVal Url As String = "", Optional ByVal IsSelected As Boolean = False, Optional ByVal Title As String = "") Implements 扩展部件.浏览器部件接口类库.主窗体接口.打开新页面
        打开新页面(Url, IsSelected, Title)
    End Sub

    Friend Sub 删除自定义按钮(ByVal Caption As String, ByVal Url As String)
        For Each ts As ToolStripItem In 工具栏.Items
            ' A button matches when its text equals the first four characters of Caption and its
            ' Tag equals Url. For example, Caption "新闻中心频道" matches the text "新闻中心"; captions
            ' shorter than four characters are compared whole.
            If ts.Text = Strings.Left(Caption, 4) And ts.Tag = Url Then
                工具栏.Items.Remove(ts)
                ' Returning right after Remove deletes only the first match and stops enumerating
                ' a collection that was just changed.
                Return
            End If
        Next
    End Sub

    Private Sub 主窗体接口_删除自定义按钮(ByVal Caption As String, ByVal Url As String) Implements 扩展部件.浏览器部件接口类库.主窗体接口.删除自定义按钮
        删除自定义按钮(Caption, Url)
    End Sub

    '处理未捕获异常
    Private Sub 处理未捕获异常(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
        ' Exception objects that are not System.Exception are ignored. Any failure while reporting
        ' is swallowed so this handler never throws.
        Try
            If TypeOf e.ExceptionObject Is Exception Then
                发送错误信息(CType(e.ExceptionObject, Exception), "")
            End If
        Catch ex As Exception
        End Try
    End Sub

    '当输入框按回车键时打开页面和打开外部请求的页面
    Private Sub Navigate(ByVal Url As String)
        '非std页面格式使用在有应用程序的页面打开外部链接
        Dim IsStd As Boolean = TypeOf 多页面.当前页面 Is 应用程序页面窗体
        ' The loop does not stop early: IsStd ends True if the current page is an application page
        ' or Url starts with any registered application's Url.
        For Each app As AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件.应用程序信息 In 应用程序信息集合
            If Url.StartsWith(app.Url) Then
                IsStd = True
            End If
        Next

        '借用多页面navigate
        If Not IsStd Then
            ' A Web browser page navigates in place, and an empty Url means the text typed in the
            ' address bar. Any other page type is closed and replaced by a new selected tab.
            If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 当前页面 As Web浏览器页面窗体 = CType(多页面.当前页面, Web浏览器页面窗体)
                If Url = "" Then
                    当前页面.Url = AddressBar.Text
                Else
                    当前页面.Url = Url
                End If
            Else
                If 多页面.当前页面 IsNot Nothing Then
                    多页面.标签栏.Remove标签(Nothing, Nothing, 多页面.当前页面.所对应标签)
                    多页面.关闭页面(多页面.当前页面, True, True)
                End If
                打开新页面(Url, True)
            End If
        Else
            ' Addresses handled by an application never navigate in place: the current tab is
            ' removed and the address opens in a new selected tab.
            If 多页面.当前页面 IsNot Nothing Then
                多页面.标签栏.Remove标签(Nothing, Nothing, 多页面.当前页面.所对应标签)
                多页面.关闭页面(多页面.当前页面, True, True)
            End If
            打开新页面(Url, True)
        End If

        '从这里可看到关闭页面要先于监听事件，所以多页面控件放在前面处理。但关闭页面不应放在Remove标签前面。
        '刷新正在打开的网页列表
        If Url.ToLower <> My.Resources.UrlAboutReOpen Then
            RefreshLinksOpeningNow()
        End If
    End Sub

#Region "清除历史痕迹"
    '清除历史痕迹
    Private Sub 清除IE历史()
        ' Deletes only the files directly inside the special folder; subfolders are not visited. A
        ' file that cannot be deleted is skipped, and DoEvents between deletions keeps the window
        ' responsive. The cache and cookie methods below follow the same pattern.
        Try
            Dim dirpath As String = Environment.GetFolderPath(Environment.SpecialFolder.History)
            Dim di As New IO.DirectoryInfo(dirpath)
            For Each fi As IO.FileInfo In di.GetFiles
                Try
                    fi.Delete()
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 清除IE缓存()
        Try
            Dim dirpath As String = Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
            Dim di As New IO.DirectoryInfo(dirpath)
            For Each fi As IO.FileInfo In di.GetFiles
                Try
                    fi.Delete()
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Next
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 清除Cookie()
        Try
            Dim dirpath As String = Environment.GetFolderPath(Environment.SpecialFolder.Cookies)
            Dim di As New IO.DirectoryInfo(dirpath)
            For Each fi As IO.FileInfo In di.GetFiles
                Try
                    fi.Delete()
                Catch ex As Exception
                End Try
                Application.DoEvents()
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region


#Region "页面事件处理"


    '转为脚本错误状态
    Private Sub 转为脚本错误态(ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体)
        ' ErrorArgs is taken from any Web browser page that reports an error. The icon, tooltip
        ' and ScriptError flag change only when that page is the current one.
        If TypeOf 页面 Is AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体 Then
            Dim 页面2 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体 = CType(页面, AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体)
            ErrorArgs = 页面2.页面脚本错误事件参数
            If 多页面.当前页面 Is 页面 Then
                Try
                    ' The image is set inside its own Try, so a failure there still lets the
                    ' tooltip and flag be set.
                    ToolStatus.Image = My.Resources.warning_16
                Catch ex As Exception
                End Try
                ToolStatus.ToolTipText = My.Resources.脚本错误图标双击提示
                ScriptError = True
            End If
        End If
    End Sub

    '页面地址发生改变时更新互联网地址栏
    Private Sub 多页面_更新页面地址(ByVal Url As String) Handles 多页面.更新页面地址
        AddressBar.Text = Url
    End Sub

    '接收页面全屏设置
    Private Sub 多页面_设置全屏(ByVal 是否全屏 As Boolean) Handles 多页面.设置全屏
        ' Checked is set before the click handler is called directly, so the handler runs with the
        ' requested full-screen state.
        Try
            全屏NToolStripMenuItem.Checked = 是否全屏
            全屏NToolStripMenuItem_Click(Me, New System.EventArgs)
        Catch ex As Exception
        End Try
    End Sub


    '接到页面命令
    Private Sub 多页面_接到命令(ByVal sender As Object, ByVal e As System.EventArgs, ByVal Command As String) Handles 多页面.接到命令
        Select Case Command
            '打开用户设置
            Case "settings"
                pritevia选项OToolStripMenuItem_Click(Me, e)
            Case Else
                Try
                    If Command.StartsWith("userreg|") Then '注册
                        Dim arg() As String
                        ' The text after the eight-character "userreg|" prefix is split on "|" and
                        ' at least four fields are expected. For example, "userreg|a|b|c|d" gives
                        ' {a, b, c, d}; fewer fields throw and fall to the Catch below.
                        arg = Split(Command.Substring(8), "|")
                        Dim Ret As String
                        Ret = a聚星飞华Web服务.注册(arg(0), arg(1), arg(2), arg(3))
                        ' Success is recognised only by an exact match on the returned string. Any
                        ' other reply is shown to the user unchanged.
                        If Ret = "注册成功！" Then ' 注册成功
                            Try
                                ' Stores the new user name as GB2312 text next to the executable.
                                ' A write failure does not stop the success message.
                                IO.File.WriteAllText(My.Application.Info.DirectoryPath & "\UserState.ini", arg(0), System.Text.Encoding.GetEncoding("GB2312"))
                            Catch ex As Exception
                            End Try
                            Form信息框.Show(arg(0) & "注册成功，您现在可以登录了。", 0)
                        Else
                            Form信息框.Show(Ret, 0)
                        End If
                    End If
                Catch ex As Exception
                    ' Every exception in this branch, including a missing web service or too few
                    ' fields, shows as a network failure.
                    Form信息框.Show(ex.Message & vbCrLf & "网络异常，注册失败！", 0)
                End Try
        End Select
    End Sub

    '当前页面开始加载
    Private Sub 多页面_当前页面Navigated(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.Navigated
    End Sub

    '当前页面加载完成
    Private Sub 多页面_DocumentCompleted(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.DocumentCompleted
        ' Completion resets the bar to 0, while Navigated sets it to 100. Both apply only to the
        ' current page.
        If 多页面.当前页面 Is 页面 Then
            Tool进度.Value = 0
        End If
    End Sub

    '当前页面已加载
    Private Sub 多页面_Navigated(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.Navigated
        If 多页面.当前页面 Is 页面 Then
            AddressBar.Text = 页面.UrlGoing
            Tool进度.Value = 100
        End If
    End Sub

    '加载进度改变
    Private Sub 多页面_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.ProgressChanged
        If 多页面.当前页面 Is 页面 Then
            If e.MaximumProgress > 0 Then
                ' Progress becomes a percentage clamped to 0–100; for example, 30 of 120 gives 25,
                ' and negative values clamp to 0. A zero maximum is skipped to avoid dividing by
                ' zero.
                Tool进度.Value = CInt(Math.Min(100, Math.Max(0, e.CurrentProgress * 100 / e.MaximumProgress)))
            End If
        End If
    End Sub

    '当要求添加到日程时
    Private Sub 多页面_标签菜单_添加到日程(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.添加到日程EventArgs, ByVal 标签 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页标签控件) Handles 多页面.标签菜单_添加到日程

        添加到日程(e, 标签.所对应页面)
    End Sub

    '出现脚本错误
    Private Sub 多页面_脚本错误(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementErrorEventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.脚本错误
        转为脚本错误态(页面)
        ' Marking the error handled stops the WebBrowser control from showing its own script-error
        ' dialog.
        e.Handled = True
    End Sub

    '新窗口打开
    Private Sub 多页面_新窗口打开(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowser, ByVal Url As String, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.新窗口打开
        If Url.ToLower <> My.Resources.UrlAboutReOpen Then
            '刷新正在打开的网页列表
            RefreshLinksOpeningNow()
        End If
    End Sub

    Private Sub 多页面_页面切换(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件.多页面控件事件参数) Handles 多页面.页面切换
        '更新互联网地址栏
        Try
            AddressBar.Text = e.当前地址
        Catch ex As Exception
        End Try
        ' The status icon follows the newly selected page: the warning state if it has a script
        ' error, otherwise the globe icon with no tooltip.
        If 多页面.IsScriptError(e.页面) Then
            转为脚本错误态(e.页面)
        Else
            Try
                ToolStatus.Image = My.Resources.globe_16
                ToolStatus.ToolTipText = ""
            Catch ex As Exception
            End Try
        End If
        ' Assigned after the branch, so ScriptError always ends equal to the new page's error
        ' state, whichever branch ran.
        ScriptError = 多页面.IsScriptError(e.页面)
        '重置窗体区域
        重置窗体区域()
    End Sub

    '右键菜单：打开
    ''' <summary>
    ''' 右键菜单：打开
    ''' </summary>
    Private Sub 多页面_页面右键菜单_打开(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.右键菜单_打开EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_打开
        ' The two _NewProcess targets start another copy of this executable with the URL as one
        ' quoted argument, and the private target adds -p. Shell does not wait for it. Any other
        ' target only refreshes the open-page list.
        Dim Target As String = e.Target
        Select Case Target
            Case "_NewProcessNormal"
                Shell(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.Title & ".exe") & " " & 命令行参数(e.Url), AppWinStyle.MaximizedFocus, False, -1)
            Case "_NewProcessPrivate"
                '添加专用参数考虑隐私模式
                Shell(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.Title & ".exe") & " " & 命令行参数(e.Url) & " -p", AppWinStyle.MaximizedFocus, False, -1)
            Case Else
                '刷新正在打开的网页列表
                If e.Url.ToLower <> My.Resources.UrlAboutReOpen Then
                    RefreshLinksOpeningNow()
                End If
        End Select
    End Sub

    '将地址作为单个命令行参数传递
    Private Shared Function 命令行参数(ByVal 参数 As String) As String
        ' Nothing becomes "", and double quotes become %22 so they cannot close the quoted
        ' argument early.
        Dim s As String = If(参数, "").Replace("""", "%22")
        ' n counts trailing backslashes, which are doubled so the closing quote is not escaped.
        ' For example, x\ gives n = 1 and "x\\".
        Dim n As Integer = s.Length - s.TrimEnd("\"c).Length
        Return """" & s & New String("\"c, n) & """"
    End Function

    '右键菜单：内容存档
    Private Sub 多页面_页面右键菜单_内容存档(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_内容存档
        ' Archives from the current page, not the event's page. A Web browser page gets
        ' SelectedHtml, then a new Form添加内容 is shown and DoEvents lets it load before the editor
        ' receives Paste. Other page types fall back to the archive center menu handler.
        Try
            If 多页面.当前页面 IsNot Nothing Then
                If TypeOf 多页面.当前页面 Is AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体 Then
                    CType(多页面.当前页面, AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体).SelectedHtml()
                    Form添加内容 = New AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.Form添加内容
                    Form添加内容.Show()
                    Application.DoEvents()
                    Form添加内容.HtmlEditor.ExeCommand("Paste", False, Nothing)
                Else
                    内容存档中心CToolStripMenuItem_Click(sender, e)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    '右键菜单：添加到日程
    Private Sub 多页面_页面右键菜单_添加到日程(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.添加到日程EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_添加到日程
        添加到日程(e, 页面)
    End Sub

    '右键菜单：添加到收藏夹
    Private Sub 多页面_页面右键菜单_添加到收藏夹(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.添加到收藏夹EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_添加到收藏夹
        If Form收藏夹 IsNot Nothing Then
            If Not Form收藏夹.IsHandleCreated Then
                Form收藏夹 = New AlriTia.midalix.浏览器.扩展部件.收藏夹扩展.Form收藏夹
            End If
        Else
            Form收藏夹 = New AlriTia.midalix.浏览器.扩展部件.收藏夹扩展.Form收藏夹
        End If
        ' The favorites form is shown modelessly in add mode, prefilled with the link's URL and
        ' title.
        With Form收藏夹
            .主窗体 = Me
            .PanelTop.Visible = True
            .LinkList = False
            .Text = My.Resources.添加到收藏夹对话框标题
            .txt网址.Text = e.Url
            .txt描述.Text = e.Title
            .Show()
        End With
    End Sub

    '右键菜单：属性
    Private Sub 多页面_页面右键菜单_属性(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_属性
        属性ToolStripMenuItem_Click(sender, e)
    End Sub

    '右键菜单：翻译选定文字
    Private Sub 多页面_页面右键菜单_翻译选定文字(ByVal sender As Object, ByVal 文字 As String, ByVal 鼠标绝对位置 As System.Drawing.Point) Handles 多页面.页面右键菜单_翻译选定文字
        当前所查单词坐标 = 鼠标绝对位置
        ' Trims the selection, and empty text does nothing. Text containing a space, slash,
        ' hyphen, backslash, colon or semicolon opens a translation page in a new selected tab.
        ' The direction is chosen by the first character: "hello world" goes English to Chinese,
        ' while "你好 世界" goes Chinese to English.
        s当前所查单词 = 文字.TrimStart().TrimEnd()
        If s当前所查单词 = "" Then
            Return
        ElseIf s当前所查单词.Contains(" ") OrElse s当前所查单词.Contains("/") OrElse s当前所查单词.Contains("-") OrElse s当前所查单词.Contains("\") OrElse s当前所查单词.Contains(":") OrElse s当前所查单词.Contains(";") Then
            Select Case s当前所查单词.Chars(0)
                Case "A"c To "Z"c, "a"c To "z"c
                    打开新页面("http://translate.google.cn/?hl=zh-cn&tab=wT#en|zh-CN|" & s当前所查单词, True)
                Case Else
                    打开新页面("http://translate.google.cn/?hl=zh-cn&tab=wT#zh-CN|en|" & s当前所查单词, True)
            End Select
        Else
            ' A single word such as "hello" is handed off by posting a window message to MyHandle.
            ' Its position and text were stored in fields above, before the message is sent.
            PostMessage(CInt(MyHandle), 20102, 20102, 20102)
        End If
    End Sub

    '页面状态提示改变
    Private Sub 多页面_页面状态提示改变(ByVal Text As String, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面状态提示改变
        Try
            ' Only the current page's status text reaches the status bar.
            If 多页面.当前页面 Is 页面 Then
                ToolStatus.Text = Text
            End If
        Catch ex As Exception
        End Try
    End Sub

    '页面已关闭
    Private Sub 多页面_页面已关闭(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件.页面关闭事件参数) Handles 多页面.页面已关闭
        Try
            ' A closed page refreshes the open-page list unless its URL is the reopen page. Any
            ' failure, such as a missing URL, is ignored.
            If e.Url.ToLower <> My.Resources.UrlAboutReOpen Then
                '刷新正在打开的网页列表
                RefreshLinksOpeningNow()
            End If
        Catch ex As Exception
        End Try

    End Sub
#End Region


End Class
