' Hosts a multi-page browser area made of a tab strip on this user control and one page form per
' tab, each page running its own message loop on its own thread. Add页面, 选择页面 and 关闭页面 drive the
' nested 页面数组 list. That list starts a worker thread per page, registers the page and relays the
' page's events up to this control, which re-raises them to its host. When a page thread needs
' work done on the control's thread, it stores a 线程间通信参数 under a random ID in a locked list and
' posts or sends a window message carrying that ID, and WndProc matches the ID and acts on it. A
' timer marks a page's thread as blocked when its status counter stops moving, and selecting such
' a page shows a prompt form over it. Page workers read shared start-up fields, so Add starts
' pages one at a time and pumps messages until each worker signals it is done with them.
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库
Imports System.Threading
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
''**********************************************************************************************************************************
'' 多页面控件
''**********************************************************************************************************************************

<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")>
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.MemberAccess)>
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.RestrictedMemberAccess)>
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.NoFlags)>
Partial Friend Class 多页面控件
    Implements 部件接口

    ''**********************************************************************************************************************************
    '' 窗体事件
    ''**********************************************************************************************************************************

    Friend WithEvents 页面集合 As New 页面数组(Me)

    '页面主窗体
    Dim _主窗体 As 主窗体接口
    ''' <summary>
    ''' Setting the main-window interface hands the same reference to the page list and to Modu, so
    ''' code in both can reach the host window.
    ''' </summary>
    Friend Property 主窗体() As 主窗体接口 Implements 部件接口.主窗体
        Get
            Return _主窗体
        End Get
        Set(ByVal value As 主窗体接口)
            _主窗体 = value
            页面集合.主窗体 = value
            Modu.主窗体 = value
        End Set
    End Property

    Friend 阻止弹出网址列表 As New System.Xml.XmlDocument
    Friend 隐私模式 As Boolean = False
    ''' <summary>
    ''' Plug-in entries. Add页面 opens a URL as a plug-in page when it begins with an entry's Url,
    ''' compared without regard to case, and the page threads load the entry's assembly from its 路径.
    ''' </summary>
    Friend 应用程序信息集合 As New ObjectModel.Collection(Of 应用程序信息)
    ''' <summary>
    ''' Pending cross-thread requests, each keyed by a random ID that travels in a window message's
    ''' LParam. Every access in this class takes a lock on this collection.
    ''' </summary>
    Private 线程间通信集合 As New ObjectModel.Collection(Of 线程间通信参数)
    ''' <summary>
    ''' These two colours are copied into each page when it is created and again by Refresh.
    ''' </summary>
    Friend 主背景色 As Color = Color.Transparent
    Friend 菜单辅色 As Color = Color.Transparent

    ''' <summary>
    ''' 鼠标移动
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Event MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
    ''' <summary>
    ''' Raised after a page is selected. It is posted to this control's thread and carries the
    ''' page's UrlGoing in 当前地址.
    ''' </summary>
    Friend Event 页面切换(sender As Object, e As 多页面控件事件参数)
    Friend Event 页面状态提示改变(Text As String, 页面 As 页面窗体)
    Friend Event 新页面打开(sender As Object, e As ComponentModel.CancelEventArgs, Url As String, 页面 As 页面窗体)
    Friend Event 新窗口打开(sender As Object, NewWebBrowser As WebBrowser, 另存目录 As String, 页面 As 页面窗体)
    Friend Event 标签菜单_添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 标签 As 页标签控件)
    Friend Event Navigated(sender As Object, e As WebBrowserNavigatedEventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_添加到收藏夹(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_内容存档(sender As Object, e As EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_属性(sender As Object, e As EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_打开(sender As Object, e As Web浏览器页面窗体.右键菜单_打开EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_显示状态栏(sender As Object, e As EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_全屏(sender As Object, e As EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_目标另存(下载地址 As String, 保存地址 As String, 新文件名 As String)
    Friend Event 页面右键菜单_添加为工具栏自定义按钮(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)
    Friend Event 页面右键菜单_翻译选定文字(sender As Object, 文字 As String, 鼠标绝对位置 As Point)
    Friend Event 页面右键菜单_对该网页发表评论(sender As Object, e As EventArgs)
    Friend Event ProgressChanged(sender As Object, e As WebBrowserProgressChangedEventArgs, 页面 As 页面窗体)
    Friend Event DocumentCompleted(sender As Object, e As EventArgs, 页面 As 页面窗体)
    Friend Event 脚本错误(sender As Object, e As System.Windows.Forms.HtmlElementErrorEventArgs, 页面 As 页面窗体)
    Friend Event 页面关闭(sender As Object, e As 页面关闭事件参数)
    Friend Event 页面已关闭(sender As Object, e As 页面关闭事件参数)
    Friend Event 更新页面地址(Url As String)
    Friend Event 页面KeyPress(sender As Object, e As PreviewKeyDownEventArgs)
    Friend Event 标签上鼠标离开(sender As Object, e As EventArgs)
    Friend Event 标签上鼠标移动(sender As Object, e As MouseEventArgs)
    Friend Event 标签栏功能按钮Click(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised by Add页面 instead of opening a page when the URL starts with command:, and it carries
    ''' the rest of the URL in lower case.
    ''' </summary>
    Friend Event 接到命令(sender As Object, e As EventArgs, Args As String)
    Friend Event 设置全屏(ByVal 是否全屏 As Boolean)


    ''' <summary>
    ''' 多页面控件事件参数
    ''' </summary>
    ''' <remarks></remarks>
    Partial Friend Class 多页面控件事件参数
        Inherits EventArgs

        Private p当前地址 As String

        Public Property 当前地址() As String
            Get
                Return p当前地址
            End Get
            Set(ByVal value As String)
                p当前地址 = value
            End Set
        End Property

    End Class

    Partial Friend Class 页面关闭事件参数
        Inherits EventArgs

        Public Sub New(_Url As String, _Title As String)
            Me.Url = _Url
            Me.Title = _Title
        End Sub

    End Class

    ''' <summary>
    ''' 向主窗口提交错误信息
    ''' </summary>
    ''' <param name="ex">异常对象实例</param>
    ''' <remarks></remarks>
    Friend Sub 向主窗口提交错误信息(ByVal ex As Exception)
        当前错误信息 = ex
        ' The exception is parked in a shared field and message 20100 is posted to the parent
        ' form, so this call returns before the message is handled. A second error posted before
        ' then replaces the stored exception.
        PostMessage(Me.ParentForm.Handle, 20100, 20100, 20100)
    End Sub


    ''' <summary>
    ''' 检测页面线程状态
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents Timer检测线程状态 As New Timers.Timer(653)
    ''' <summary>
    ''' Runs every 653 ms. A System.Timers.Timer raises Elapsed on a pool thread unless it is given
    ''' a synchronizing object. A page counts as blocked when its 当前状态 has not changed since the
    ''' last tick and its form is loaded.
    ''' </summary>
    Private Sub Timer检测线程状态_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles Timer检测线程状态.Elapsed

        Try
            For Each thread As 页面数组.线程对象 In 页面集合.线程集合
                With thread.线程状态
                    ' Example: a loaded page whose 当前状态 reads 7 on two ticks in a row is marked
                    ' blocked on the second tick, and once the counter moves to 8 the next tick
                    ' clears the mark. Any exception ends this tick's scan silently.
                    If .当前状态 = .旧状态 And .窗体已加载 = True Then
                        .阻塞 = True
                    Else
                        .阻塞 = False
                    End If
                    .旧状态 = .当前状态
                End With
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 检测是否有无响应的页面
    ''' </summary>
    ''' <returns>布尔</returns>
    ''' <remarks>如果返回真，表示有无响应的页面</remarks>
    Friend Function 是否存在无响应的页面() As Boolean
        Dim t = False
        ' Walks the thread list using the visible page count, from the last index down, and stops
        ' at the first blocked entry. With no pages it returns False.
        For i = 页面集合.Count - 1 To 0 Step -1
            If 页面集合.线程集合(i).线程状态.阻塞 Then
                t = True
                Exit For
            End If
        Next
        Return t
    End Function


#Region "多页面管理"

#Region "页面添加"

    ''' <summary>
    ''' 标签栏新增一个标签
    ''' </summary>
    ''' <param name="Title">标签标题</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 标签栏Add标签(ByVal Title As String) As 页标签控件
        Return 标签栏.Add标签(Title)
    End Function

    ''' <summary>
    ''' 多页面添加一个新页面并添加一个标签
    ''' </summary>
    ''' <param name="Title">页面标签标题</param>
    ''' <param name="附加数据">附加数据</param>
    ''' <param name="IsSelected">是否选择此页面</param>
    ''' <param name="隐藏">是否隐藏</param>
    ''' <returns>返回此页面的页面窗体实例</returns>
    ''' <remarks>默认参数：是否选择此页面=假；是否隐藏=假</remarks>
    Friend Function Add页面(Optional ByVal Title As String = "",
                      Optional ByVal 附加数据 As Object = Nothing,
                      Optional ByVal IsSelected As Boolean = False,
                      Optional ByVal 隐藏 As Boolean = False,
                      Optional ByVal 不显示新标签 As Boolean = False) As 页面窗体

        ' Returns the new page form, or Nothing for a command URL or a plug-in page that could not
        ' be made, or the existing download page when one is already open. Any exception inside is
        ' swallowed and leaves the return value as it stood.
        Dim t As 页面窗体 = Nothing
        Try
            Dim url As String = 附加数据

            Dim flag_一般页面 As Boolean = False
            If url <> "" Then
                ' Example: Command:Back raises 接到命令 with back and opens nothing. The bare text
                ' command: has no remainder, so it falls through and is opened as an ordinary URL.
                If url.ToLower.StartsWith("command:") Then
                    If url.Length > 8 Then
                        RaiseEvent 接到命令(Me, New System.EventArgs, url.Substring(8).ToLower)
                        Return Nothing
                    End If
                End If
            End If
            If url IsNot Nothing Then
                ' The download page is always opened hidden and selected. If a hidden page whose
                ' UrlGoing is about:download is already open, that page is selected and returned
                ' instead of opening a second one.
                If url.ToLower = "about:download" Then
                    隐藏 = True
                    IsSelected = True
                    For Each win As 页面窗体 In 页面集合._隐藏页面集
                        If win.UrlGoing.ToLower = "about:download" Then
                            选择页面(win, True)

                            Return win
                        End If
                    Next
                End If
            End If

            ' Captured before the new page exists, so the selection logic below can return to the
            ' page the user was on.
            Dim pWin = 当前页面

            ' In VB a Nothing string compares equal to an empty one, so a missing URL and an empty
            ' one both become about:blank, and 附加数据 is updated to match.
            If url = "" Then
                url = "about:blank"
                附加数据 = url
            End If
            ' flag_一般页面 becomes True when any plug-in entry's Url prefixes the URL. That routes
            ' the page to the plug-in path below and titles its tab with the entry's name.
            If 应用程序信息集合 IsNot Nothing Then
                For Each app As 应用程序信息 In 应用程序信息集合
                    ' Matched by prefix, ignoring case, as the page threads match it. When several
                    ' match, the last one sets Title.
                    If CStr(附加数据).ToLower.StartsWith(app.Url.ToLower) Then
                        flag_一般页面 = True
                        Title = app.名称
                    End If
                Next
            End If


            ''标签栏新增一个标签
            Dim newLabel As 页标签控件 = Nothing
            ' A tab is made only for a visible page that is not flagged 不显示新标签. Hidden pages and
            ' popup pages get none.
            If 隐藏 = False Then
                If 不显示新标签 = False Then
                    newLabel = 标签栏Add标签(Title)
                End If
            End If

            ''页面Web浏览器页面
            If flag_一般页面 = False Then  '判断是否为打开应用程序
                ' The tab is created before the page so its title shows at once. 页面集合.Add returns
                ' only after the page's worker thread has finished with the shared start-up
                ' fields.
                t = 页面集合.Add(enum页面类型.Web浏览器页面, 附加数据, Me, 隐藏, 不显示新标签)
            Else
                t = 页面集合.Add(enum页面类型.应用程序页面, 附加数据, Me, 隐藏, 不显示新标签)
                ' When the plug-in page could not be made, the tab added above is removed and the
                ' function returns Nothing.
                If t IsNot Nothing Then
                    t.已显示 = True
                Else
                    标签栏.Remove标签(Nothing, Nothing, newLabel)
                    Exit Function
                End If
            End If
            ' A visible page and its tab are linked both ways. Tab clicks and closes find the page
            ' through 所对应页面, and selection finds the tab through 所对应标签.
            If Not 隐藏 Then
                If newLabel IsNot Nothing Then
                    t.所对应标签 = newLabel
                    newLabel.所对应页面 = t
                Else
                    Application.DoEvents()
                End If
            End If

            ''必须等到有Handle
            While t.已显示 = False
                ' Plug-in pages were marked shown at creation above, so only web pages wait here.
                ' Pumping keeps this thread handling messages, including WndProc, until the page's
                ' 已显示 turns True.
                Application.DoEvents()
            End While

            ' When the caller did not ask for selection, the previously current page is selected
            ' again. If there was no such page, or it is about to close, the new page is selected
            ' instead.
            If Not IsSelected Then  '默认参数：是否选择此页面：假
                If pWin Is Nothing Then
                    选择页面(t)
                Else
                    If pWin.窗口即将关闭 = False Then
                        选择页面(pWin)
                    Else
                        选择页面(t)
                    End If
                End If
            Else
                ' A hidden page is selected through the hidden path. A visible page is selected
                ' here only when it is last in the list, so a new page at any other index is not
                ' selected by this branch.
                If 隐藏 Then
                    选择页面(t, True)
                ElseIf t.Index = 页面集合.Count - 1 Then
                    '未知原因所致，新加的页面不能自动显示
                    选择页面(t)
                End If
            End If


        Catch ex As Exception

        End Try
        Return t

    End Function

    ''' <summary>
    ''' 添加新页面（IPC附加消息）
    ''' </summary>
    ''' <param name="Args"></param>
    ''' <remarks></remarks>
    Friend Sub 添加新页面(ByRef Args() As Object,
                    Optional ByVal 附加消息Msg As IntPtr = Nothing,
                    Optional ByVal 附加消息WParam As IntPtr = Nothing,
                    Optional ByVal 附加消息LParam As IntPtr = Nothing)
        ' IDs fall between 0 and 9,999,999 and are not checked for uniqueness. WndProc acts on the
        ' first pending entry whose ID matches.
        Randomize()
        Dim ID As Integer = Int(Rnd() * 10000000)
        ' Args follows Add页面's parameter order: title, URL, IsSelected, 隐藏 and 不显示新标签. WndProc
        ' unpacks it in that order for message 20019.
        Dim p As New 线程间通信参数 With {.ID = ID, .Args = Args, .附加消息Msg = 附加消息Msg, .附加消息WParam = 附加消息WParam, .附加消息LParam = 附加消息LParam}
        SyncLock 线程间通信集合
            线程间通信集合.Add(p)
        End SyncLock
        ' Posting returns before the page exists, and WndProc later opens it on this control's
        ' thread. The extra message fields default to zero, and WndProc forwards them to the new
        ' page only when all three are non-zero.
        PostMessage(Me.Handle, WM_打开新页面, WM_打开新页面, ID)
    End Sub

    ''' <summary>
    ''' One pending request. The layout of Args is set by each sender: five Add页面 arguments for
    ''' opening a page, five values for a click-opened window, a handle and the ID for closing, and
    ''' a lone URL for an address update.
    ''' </summary>
    Private Class 线程间通信参数
        '参数ID
        Public ID As Integer
        '参数列表
        Public Args() As Object
        '附加消息Msg
        Public 附加消息Msg As IntPtr
        '附加消息WParam
        Public 附加消息WParam As IntPtr
        '附加消息LParam
        Public 附加消息LParam As IntPtr
    End Class

    ''' <summary>
    ''' Page threads add entries and this control's thread removes them, always under a lock on
    ''' 线程间通信集合, so WndProc walks a copy taken under the same lock.
    ''' </summary>
    Private Function 线程间通信参数快照() As 线程间通信参数()
        SyncLock 线程间通信集合
            Return 线程间通信集合.ToArray
        End SyncLock
    End Function

    ''' <summary>
    ''' 背景页面
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub 显示背景页面()
        Try
            ' A background form that was never created, or whose handle is gone, is replaced with
            ' a new one and positioned. A form that is still alive is only activated.
            If Modu.背景页面窗体 Is Nothing Then
                Modu.背景页面窗体 = New 背景页面窗体
            Else
                If Modu.背景页面窗体.IsHandleCreated = False Then
                    Modu.背景页面窗体 = New 背景页面窗体
                Else
                    With Modu.背景页面窗体
                        ' 主窗体发令激活 is True only for the duration of the Activate call made from
                        ' here.
                        .主窗体发令激活 = True
                        .Activate()
                        .主窗体发令激活 = False
                    End With
                    Exit Sub
                End If
            End If
            With Modu.背景页面窗体
                ' A new background form is placed over the page area, using the same 页位置 and 页尺寸
                ' as the prompt form.
                .Location = Me.页位置
                .Size = Me.页尺寸
                .多页面Parent = Me
                .Show()
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "关闭页面"

    ''' <summary>
    ''' 除移指定的页面
    ''' </summary>
    ''' <param name="页面">指定页面</param>
    ''' <remarks></remarks>
    Friend Sub Remove页面(ByVal 页面 As 页面窗体, Optional 是否发送关闭消息 As Boolean = True)
        ' The caller's flag fills Remove's 是否需要关闭标签 slot, while the close message itself is always
        ' requested. So the flag only chooses which WParam the page receives: False for 是否发送关闭消息
        ' posts WM_结束窗体时不关闭标签.
        Try
            页面集合.Remove(页面, 是否发送关闭消息, True)
        Catch ex As Exception
            ' Errors are matched by their message text. For a page whose handle is already closed,
            ' only its tab is removed. A thread that is already closed becomes a 页面已被除移 exception
            ' for the caller.
            If ex.Message = "页面句柄已被关闭！" Then
                关闭标签(页面.所对应标签)
            End If
            If ex.Message = "线程已被关闭！" Then
                Throw New Exception("页面已被除移！")
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 关闭标签
    ''' </summary>
    ''' <param name="标签"></param>
    ''' <remarks></remarks>
    Private Sub 关闭标签(ByVal 标签 As 页标签控件)
        标签栏.Remove标签(标签栏, New System.EventArgs, 标签)

        ' With no pages left, the background form is shown. Otherwise the page now at the closed
        ' tab's index is chosen, or the one before it when the closed tab was last. Example: three
        ' pages remain and the closed tab had index 3, so page 2 is selected.
        If 页面集合.Count = 0 Then
            显示背景页面()
        Else
            If 标签.Index = 页面集合.Count Then
                选择页面(页面集合(标签.Index - 1))
            Else
                选择页面(页面集合(标签.Index))
            End If
        End If
    End Sub

    ''' <summary>
    ''' 关闭提示页面
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub 关闭提示页面()

        Try
            ' Closing is attempted only when the prompt form reports that it is open, and any
            ' error is ignored.
            If 提示信息页面窗体.是否打开 Then
                With 提示信息页面窗体
                    .Close()
                End With
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' 关闭指定的页面
    ''' </summary>
    ''' <param name="页面">指定页面</param>
    ''' <remarks></remarks>
    Friend Sub 关闭页面(ByVal 页面 As 页面窗体, Optional ByVal 是否正常选择页面 As Boolean = True, Optional 是否发送关闭消息 As Boolean = True)
        ' The index is read before Remove renumbers the pages after this one.
        Dim i As Integer = 页面.Index
        Remove页面(页面, 是否发送关闭消息)

        If 是否正常选择页面 Then    '默认是
            ' No tabs left means there is no page to select, so the background form is shown.
            If 标签栏.标签集合.Count = 0 Then
                显示背景页面()
            Else
                ' For a page that was not first, the tab after its tab is chosen when one exists,
                ' and otherwise the tab at its own index. A page that was first hands selection to
                ' page 0. Example: with 5 tabs and the closed page's tab at index 2, tab 3's page
                ' is selected.
                If i > 0 Then
                    If 页面.所对应标签.Index < 标签栏.Count标签() - 1 Then
                        选择页面(标签栏(页面.所对应标签.Index + 1).所对应页面)
                    Else
                        选择页面(标签栏(页面.所对应标签.Index).所对应页面)
                    End If
                Else
                    选择页面(页面集合(0))
                End If
            End If
        Else
            选择页面(页面集合(0))
        End If
    End Sub

    ''' <summary>
    ''' 关闭所有页面
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub 关闭所有页面(Optional 是否添加新页面 As Boolean = True)
        隐藏所有页面()
        ' Tabs and pages are removed from the last index down, so a removal does not shift the
        ' indexes still to be visited. Each removal has its own Try, so one failure does not stop
        ' the rest.
        For i As Integer = Count页面() - 1 To 0 Step -1
            Try
                标签栏.Remove标签(标签栏, New System.EventArgs, 标签栏(i))
            Catch ex As Exception
            End Try
            Try
                Remove页面(页面集合(i))
            Catch ex As Exception
            End Try
        Next
        清除所有页面线程()
        ' The host's close-all button passes False, which leaves the control empty. The default
        ' opens one selected blank page.
        If 是否添加新页面 Then
            Add页面("", "about:blank", True, False, False)

        End If
    End Sub

    ''' <summary>
    ''' 清除所有页面线程
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 清除所有页面线程()
        ' Works from the last thread entry down. Each index is handled in its own Try, so one
        ' failure does not stop the loop.
        For i As Integer = 页面集合.线程集合.Count - 1 To 0 Step -1
            Try
                If 页面集合.线程集合(i) IsNot Nothing Then
                    ' A page whose thread is marked blocked is not sent Close. The page at the
                    ' same index is removed from the list either way.
                    If Not 页面集合.线程集合(i).线程状态.阻塞 Then
                        页面集合(i).Close()
                    End If
                    页面集合.RemoveAt(i)
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub

#End Region

#Region "页面选择、隐藏"

    ''' <summary>
    ''' 执行页面选择
    ''' </summary>
    ''' <param name="页面"></param>
    ''' <remarks></remarks>
    Private Sub 执行选择页面(ByVal 页面 As 页面窗体)
        ' Runs on its own thread, started by 选择页面. A page whose window was never created, or is
        ' gone, has its tab removed and is closed instead of shown.
        Dim e As New 多页面控件事件参数

        Try
            If 页面.IsHandleCreated = False Then
                标签栏.Remove标签(标签栏, Nothing, 页面.所对应标签)
                关闭页面(页面)
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

        Try
            ' Shown on the page's own thread.
            页面.BeginInvoke(New MethodInvoker(AddressOf 页面.Show))
        Catch ex As Exception
        End Try

        Try
            SetForegroundWindow(页面.Handle)
            Application.DoEvents()

            ' Only the visible list is cleared, so the chosen page ends up as the only visible
            ' page flagged 已选择. Hidden pages keep their flags.
            For Each win As 页面窗体 In 页面集合
                win.已选择 = False
            Next
            页面.已选择 = True

        Catch ex As Exception
        End Try

        Try
            e.当前地址 = 页面.UrlGoing
            e.页面 = 页面

            ' p当前页面 is the value 当前页面 returns. Add页面 and 页面集合_Navigated compare against it.
            p当前页面 = 页面

        Catch ex As Exception
        End Try

        Try
            ' The host's handlers set its own controls: raised on this control's thread.
            Me.BeginInvoke(New MethodInvoker(Sub() RaiseEvent 页面切换(Me, e)))
        Catch ex As Exception
        End Try
        Try

            SetForegroundWindow(页面.Handle)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 执行选择隐藏页面
    ''' </summary>
    ''' <param name="页面"></param>
    ''' <remarks></remarks>
    Private Sub 执行选择隐藏页面(ByVal 页面 As 页面窗体)
        ' The hidden-page counterpart. It shows the page only when it is not visible, clears 已选择
        ' across the hidden set only, and leaves no tab active in the strip.
        Dim e As New 多页面控件事件参数

        Try
            If 页面.Visible = False Then
                页面.BeginInvoke(New MethodInvoker(AddressOf 页面.Show))
            End If
        Catch ex As Exception
        End Try

        Try
            SetForegroundWindow(页面.Handle)
            Application.DoEvents()
            For Each win As 页面窗体 In 页面集合._隐藏页面集
                win.已选择 = False
            Next
            页面.已选择 = True
        Catch ex As Exception
        End Try

        Try

            e.当前地址 = 页面.UrlGoing
            e.页面 = 页面

            p当前页面 = 页面
        Catch ex As Exception
        End Try
        Try
            ' The host's handlers set its own controls: raised on this control's thread.
            Me.BeginInvoke(New MethodInvoker(Sub() RaiseEvent 页面切换(Me, e)))
        Catch ex As Exception
        End Try
        Try

            标签栏.PanelLine.Refresh()
        Catch ex As Exception
        End Try

        ' GetIndex gives -1 when no tab holds ActiveID. Otherwise that tab is deactivated before
        ' ActiveID is reset.
        Dim IndexB As Integer = 标签栏.GetIndex(标签栏.ActiveID)
        If IndexB <> -1 Then
            标签栏.标签集合(IndexB).DisActivate()
        End If

        标签栏.ActiveID = -65535

        Try
            SetForegroundWindow(页面.Handle)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' 选择页面
    ''' </summary>
    ''' <param name="页面"></param>
    ''' <remarks></remarks>
    Friend Sub 选择页面(ByVal 页面 As 页面窗体, Optional ByVal 隐藏 As Boolean = False)
        ' Any page selection hides the background form first.
        If Not Modu.背景页面窗体 Is Nothing Then
            Modu.背景页面窗体.Hide()

        End If
        Try
            If Not 隐藏 Then

                ' With no visible pages there is nothing to select, and Exit Try skips ahead to
                ' the blocked-page check below.
                If 页面集合.Count <= 0 Then
                    Exit Try
                End If
                标签栏.选择标签(页面.所对应标签)
                标签栏.IndexNow = (页面.所对应标签.Index)

                If 页面 IsNot Nothing Then

                    ' Each selection runs on a new thread, so this method returns before the page
                    ' is shown and before 页面切换 is raised.
                    t选择页面 = New Thread(AddressOf 执行选择页面)
                    t选择页面.Name = "执行选择页面线程"
                    t选择页面.Start(页面)
                Else
                    Exit Sub
                End If
            Else
                ' A hidden page is recorded in IndexNow as the negative of its index plus one.
                ' Hidden page 0 gives -1 and hidden page 2 gives -3, so any negative IndexNow
                ' means a hidden page is current.
                t选择页面 = New Thread(AddressOf 执行选择隐藏页面)
                t选择页面.Name = "执行选择隐藏页面线程"
                t选择页面.Start(页面)

                标签栏.IndexNow = -(页面.Index + 1)
            End If
        Catch ex As Exception
        End Try


        Try

            If 页面 IsNot Nothing Then
                ' A page whose thread the timer marked blocked is covered with the prompt form
                ' over the page area, and the method stops. Otherwise any open prompt form is
                ' closed.
                If 页面.所属线程.线程状态.阻塞 Then
                    With 提示信息页面窗体
                        .Location = Me.页位置
                        .Size = Me.页尺寸
                        .多页面Parent = Me
                        .Show()
                        Exit Sub
                    End With
                Else
                    Try
                        With 提示信息页面窗体
                            .Close()
                        End With
                    Catch ex As Exception

                    End Try
                End If
            Else


                ' Without a page, the prompt form is shown as well.
                With 提示信息页面窗体
                    .Location = Me.页位置
                    .Size = Me.页尺寸
                    .多页面Parent = Me
                    .Show()

                End With
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' 隐藏所有页面
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub 隐藏所有页面()

        ' Hiding is done from a new thread, so this returns at once and pages may still be visible
        ' when the caller continues.
        Dim t As New Thread(AddressOf 隐藏所有页面线程)
        t.Name = "隐藏所有页面线程"
        t.Start()

    End Sub

    Private Sub 隐藏所有页面线程()

        ' 已选择 is cleared directly from this worker thread. Each index has its own Try, so a closed
        ' page does not stop the loop.
        For j = 0 To Count页面() - 1
            Try

                ' Each page runs on its own thread: its Hide is handed to that thread.
                Me.Item页面(j).BeginInvoke(New MethodInvoker(AddressOf Me.Item页面(j).Hide))
                Me.Item页面(j).已选择 = False
            Catch ex As Exception
            End Try
        Next

        ' Hidden pages are handled the same way, and after them the background form if it is open.
        For j = 0 To 页面集合._隐藏页面集.Count - 1
            Try
                页面集合._隐藏页面集(j).BeginInvoke(New MethodInvoker(AddressOf 页面集合._隐藏页面集(j).Hide))
                页面集合._隐藏页面集(j).已选择 = False
            Catch ex As Exception
            End Try
        Next

        Try

            If Modu.背景页面窗体.是否打开 Then
                Modu.背景页面窗体.BeginInvoke(New MethodInvoker(AddressOf Modu.背景页面窗体.Hide))
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region

#End Region

#Region "IPC"

    ''' <summary>
    ''' IPC
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef m As Message)
        ' The base handler runs first. The Case numbers are compared with m.Msg and the named
        ' constants with WParam, because the senders post the same constant as both message and
        ' WParam, with the request ID as LParam.
        MyBase.WndProc(m)
        Select Case m.Msg
            ' Click-opened window. Args holds the URL, the no-new-tab flag, a slot for the new
            ' browser, the raising page and that page's sender.
            Case 20018
                If m.WParam = WM_点击后新页面打开 Then
                    ' Only the first entry with a matching ID is handled. It is removed once Add页面
                    ' has run, whether or not a page was made.
                    For Each p In 线程间通信参数快照()
                        If p.ID = m.LParam Then

                            Dim win As Web浏览器页面窗体 = Nothing
                            Try
                                ' Opens the URL untitled, unselected and not hidden, with Args(1)
                                ' as 不显示新标签. A failed Add页面 leaves win as Nothing.
                                win = Add页面("", p.Args(0), False, 0, p.Args(1))
                            Catch ex As Exception
                            End Try

                            If win IsNot Nothing Then
                                win.是否弹出窗口 = p.Args(1)
                                ' Args(2) is the slot the raising handler polls. Removing the
                                ' entry below also ends that poll when no page was made.
                                p.Args(2) = win.Web浏览器
                                ' The URL is passed in the 另存目录 position, Args(4) becomes the
                                ' event's sender, and the raising page in Args(3) is passed as 页面.
                                RaiseEvent 新窗口打开(p.Args(4), win.Web浏览器, p.Args(0), p.Args(3))
                            End If
                            SyncLock 线程间通信集合
                                线程间通信集合.Remove(p)
                            End SyncLock
                            Exit For

                        End If
                    Next
                End If
            Case 20019
                Try

                    ' Open request from 添加新页面. Args holds Add页面's five arguments in order.
                    If m.WParam = WM_打开新页面 Then
                        For Each p In 线程间通信参数快照()
                            If p.ID = m.LParam Then

                                Dim win = Add页面(p.Args(0), p.Args(1), p.Args(2), p.Args(3), p.Args(4))
                                ' The extra message is forwarded to the new page's window only
                                ' when all three values are non-zero. The zero defaults of 添加新页面
                                ' leave it unsent.
                                If p.附加消息Msg <> Nothing AndAlso p.附加消息WParam <> Nothing AndAlso p.附加消息LParam <> Nothing Then
                                    PostMessage(win.Handle, p.附加消息Msg, p.附加消息WParam, p.附加消息LParam)
                                End If
                                SyncLock 线程间通信集合
                                    线程间通信集合.Remove(p)
                                End SyncLock
                                Exit For
                            End If
                        Next
                    End If
                Catch ex As Exception
                End Try
            Case 20020
                ' Close request from a plug-in page. Args(0) is that page's window handle and is
                ' matched against the visible pages. A matching page without a tab is left open,
                ' and the entry is still removed.
                If m.WParam = WM_关闭指定页面 Then
                    For Each p In 线程间通信参数快照()
                        If p.ID = m.LParam Then
                            For Each Win As 页面窗体 In 页面集合
                                If Win.Handle = CType(p.Args(0), IntPtr) Then
                                    If Win.所对应标签 IsNot Nothing Then
                                        标签栏.Remove标签(标签栏, New System.EventArgs, Win.所对应标签)
                                        关闭页面(Win)
                                    End If
                                    Exit For
                                End If
                            Next
                            SyncLock 线程间通信集合
                                线程间通信集合.Remove(p)
                            End SyncLock
                            Exit For
                        End If

                    Next
                End If
            Case 20021
                ' Address update from a plug-in page. Every pending entry with the ID raises
                ' 更新页面地址 with its URL, and entries are not removed here.
                If m.WParam = WM_更新页面地址 Then
                    For Each p In 线程间通信参数快照()
                        If p.ID = m.LParam Then
                            RaiseEvent 更新页面地址(p.Args(0))
                        End If
                    Next
                End If
        End Select
    End Sub

#End Region

#Region "显示刷新"

    ''' <summary>
    ''' Copies the tab colours onto the strip, with the divider line taking the pressed tail colour.
    ''' It then pushes the two page colours to each visible page and repaints it. Hidden pages are
    ''' not updated.
    ''' </summary>
    Public Overrides Sub Refresh()
        MyBase.Refresh()
        With 标签栏
            .标签正常色渐变头色 = Me.标签正常色渐变头色
            .标签正常色渐变尾色 = Me.标签正常色渐变尾色
            .标签鼠标移动色渐变头色 = Me.标签鼠标移动色渐变头色
            .标签鼠标移动色渐变尾色 = Me.标签鼠标移动色渐变尾色
            .标签按下色渐变头色 = Me.标签按下色渐变头色
            .标签按下色渐变尾色 = Me.标签按下色渐变尾色
            .标签栏边框色 = Me.标签栏边框色
            .PanelLine.BackColor = Me.标签按下色渐变尾色
        End With
        标签栏.Refresh()

        For Each win As 页面窗体 In 页面集合
            win.主背景色 = 主背景色
            win.菜单辅色 = 菜单辅色

            win.Refresh()
        Next
    End Sub

    ''' <summary>
    ''' The status timer is stopped first, so no further tick scans the thread list during teardown.
    ''' Each child control is then disposed with its Site cleared, and failures are ignored per
    ''' control.
    ''' </summary>
    Private Sub 多页面控件_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Try
            Timer检测线程状态.Stop()
            Timer检测线程状态.Dispose()

            For Each ctl As Control In Me.Controls
                Try
                    ctl.Site = Nothing
                    ctl.Dispose()
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The status timer starts when the control loads, so blocked-page detection runs from that
    ''' point on.
    ''' </summary>
    Private Sub 多页面控件_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Timer检测线程状态.Start()
        提示信息页面窗体.多页面Parent = Me
    End Sub

    Private Sub 多页面控件_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' The control keeps its height equal to the tab strip's. Page forms run as separate
        ' windows on their own threads and are placed using 页位置 and 页尺寸.
        Me.Height = 标签栏.Height
    End Sub

#End Region

#Region "弹出窗口阻止程序"
    Dim _是否打开弹出窗口阻止程序 As Boolean = False
    Friend Property 是否打开弹出窗口阻止程序() As Boolean
        Get
            Return _是否打开弹出窗口阻止程序
        End Get
        Set(value As Boolean)
            ' The new value is pushed to the pages already in the visible list, and the page list
            ' keeps it for the pages it adds later. Hidden pages already open are not updated.
            _是否打开弹出窗口阻止程序 = value
            页面集合.是否打开弹出窗口阻止程序 = value
            For Each win As 页面窗体 In 页面集合
                win.是否打开弹出窗口阻止程序 = value
            Next
        End Set
    End Property
#End Region
    ''' <summary>
    ''' 标签快捷菜单打开状态
    ''' </summary>
    ''' <value></value>
    ''' <returns>返回标签快捷菜单打开状态</returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property 标签快捷菜单打开状态() As Boolean
        Get
            Return 标签栏.快捷菜单打开状态
        End Get
    End Property

#Region "标签栏设置"

    ''' <summary>
    ''' 标签栏方位
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(0)>
    Public Property 标签栏方位() As enum标签栏方位
        Get
            Return p标签栏方位
        End Get
        Set(ByVal value As enum标签栏方位)
            ' Docking follows the chosen side. The stored width is then reapplied, so it lands on
            ' Height for top and bottom and on Width for left and right.
            p标签栏方位 = value
            Select Case p标签栏方位
                Case enum标签栏方位.顶部
                    标签栏.Dock = DockStyle.Top
                Case enum标签栏方位.左侧
                    标签栏.Dock = DockStyle.Left
                Case enum标签栏方位.底部
                    标签栏.Dock = DockStyle.Bottom
                Case enum标签栏方位.右侧
                    标签栏.Dock = DockStyle.Right
            End Select
            标签栏宽度 = p标签栏宽度

        End Set
    End Property
    Private p标签栏方位 As enum标签栏方位 = enum标签栏方位.顶部

    ''' <summary>
    ''' 标签栏宽度
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.ComponentModel.DefaultValue(20)>
    Public Property 标签栏宽度() As Integer
        Get
            Return p标签栏宽度
        End Get
        Set(ByVal value As Integer)
            ' The same value is a height for a horizontal strip and a width for a vertical one.
            ' The side chosen in 标签栏方位 decides which.
            p标签栏宽度 = value

            Select Case p标签栏方位
                Case enum标签栏方位.顶部
                    标签栏.Height = value
                Case enum标签栏方位.左侧
                    标签栏.Width = value
                Case enum标签栏方位.底部
                    标签栏.Height = value
                Case enum标签栏方位.右侧
                    标签栏.Width = value
            End Select
        End Set
    End Property
    Private p标签栏宽度 As Integer = 23

    ''' <summary>
    ''' 标签栏显示
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property 标签栏显示() As Boolean
        Get
            Return 标签栏.Visible
        End Get
        Set(ByVal value As Boolean)
            标签栏.Visible = value
        End Set
    End Property


#End Region

#Region "获取属性"

    ''' <summary>
    ''' 获取页面数量
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Count页面() As Integer
        ' Counts only the visible list. Hidden pages are counted by Count隐藏页面.
        Return 页面集合.Count
    End Function
    ''' <summary>
    ''' 获取隐藏页面集合的数量
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function Count隐藏页面() As Integer
        Return 页面集合._隐藏页面集.Count
    End Function

    Default Friend Property Item页面(ByVal Index As Integer) As 页面窗体
        Get
            ' Indexes the visible list only. Hidden pages are reached through Item隐藏页面.
            Return 页面集合.Item(Index)
        End Get
        Set(ByVal value As 页面窗体)
            页面集合.Item(Index) = value
        End Set
    End Property
    Friend Property Item隐藏页面(ByVal Index As Integer) As 页面窗体
        Get
            Return 页面集合._隐藏页面集.Item(Index)
        End Get
        Set(ByVal value As 页面窗体)
            页面集合._隐藏页面集.Item(Index) = value
        End Set
    End Property

    Friend ReadOnly Property DocumentHtml(ByVal Index As Integer) As String
        Get
            ' Only web pages can give their HTML. Other page types get a fixed message string
            ' instead of an exception.
            If TypeOf (页面集合.Item(Index)) Is Web浏览器页面窗体 Then
                Return DirectCast(页面集合.Item(Index), Web浏览器页面窗体).DocumentHtml
            Else
                Return "此页面不是Web页面，不返回源文件！"
            End If
        End Get
    End Property

#End Region

#Region "页面恢复状态"
    Friend Function 页面恢复条件() As Boolean
        Dim b1 As Boolean
        ' b1 is True when the page at IndexNow has 已选择 equal to its Visible state. b2 is True when
        ' IndexNow is negative, meaning a hidden page is current. Example: IndexNow 2 with page 2
        ' selected but not visible makes both False, so False is returned.
        If Me.标签栏.IndexNow >= 0 Then
            b1 = Me.Item页面(Me.标签栏.IndexNow).已选择 = Me.Item页面(Me.标签栏.IndexNow).Visible
        End If
        Dim b2 As Boolean = 标签栏.IndexNow < 0
        Return b1 Or b2
    End Function
#End Region

#Region "脚本错误处理"

    Friend Function IsScriptError(ByVal 页面 As 页面窗体) As Boolean
        Try
            ' Only web pages report script errors. Any other page, and any exception, gives False.
            If TypeOf (页面) Is Web浏览器页面窗体 Then
                Dim win As Web浏览器页面窗体 = CType(页面, Web浏览器页面窗体)
                Return win.IsScriptError
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

#End Region

#Region "背景页面属性"
    Friend ReadOnly Property 背景页面() As 背景页面窗体
        Get
            Return Modu.背景页面窗体
        End Get
    End Property
#End Region

    Friend ReadOnly Property 当前页面() As 页面窗体
        Get
            Return p当前页面
        End Get
    End Property

#Region "页面集合事件"

    ''' <summary>
    ''' The handlers in this region re-raise the page list's events under this control's names. The
    ''' ones that do more carry their own notes.
    ''' </summary>
    Private Sub 页面集合_KeyPress(sender As Object, e As PreviewKeyDownEventArgs) Handles 页面集合.KeyPress
        RaiseEvent 页面KeyPress(sender, e)
    End Sub

    Private Sub 页面集合_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 页面集合.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    Private Sub 页面集合_ScriptError(sender As Object, e As HtmlElementErrorEventArgs, 页面 As 页面窗体) Handles 页面集合.ScriptError
        RaiseEvent 脚本错误(sender, e, 页面)
    End Sub

    Private Sub 页面集合_Web页面右键菜单_打开(sender As Object, e As Web浏览器页面窗体.右键菜单_打开EventArgs, 页面 As 页面窗体) Handles 页面集合.Web页面右键菜单_打开
        ' Unless the target starts with _NewProcess, the link is queued through 添加新页面 as a new,
        ' unselected, visible tab titled with its URL. The event is raised to the host in both
        ' cases.
        If Not e.Target.StartsWith("_NewProcess") Then
            Dim args() As Object = New Object() {e.Url, e.Url, False, False, False}
            Me.添加新页面(args)
        End If
        RaiseEvent 页面右键菜单_打开(sender, e, 页面)
    End Sub

    Private Sub 页面集合_页面DocumentCompleted(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.页面DocumentCompleted
        RaiseEvent DocumentCompleted(sender, e, 页面)
    End Sub

    ''' <summary>
    ''' 获取网站图标并显示在标签上
    ''' </summary>
    ''' <param name="f"></param>
    ''' <remarks></remarks>
    Private Sub 获取FavoriteIcon(ByVal f As FavorLink)
        Try
            ' Runs on a thread started by 页面集合_Navigated, and about: URLs are skipped. For other
            ' URLs the icon is fetched from the host root and saved under a random numeric name in
            ' 临时文件 beside the application. It is then set on the tab at the page index captured at
            ' navigation. Any failure leaves the tab icon as it was.
            If Not f.Url.ToLower.StartsWith("about:") Then
                Randomize()
                Dim fileName As String = Trim(Str(Int(Rnd() * 10000000))) & ".ico"
                My.Computer.Network.DownloadFile(GetUrlMain(f.Url) & "/favicon.ico", My.Application.Info.DirectoryPath & "\临时文件\" & fileName)
                Dim ico As New Icon(My.Application.Info.DirectoryPath & "\临时文件\" & fileName)
                标签栏(f.Index).Icon = ico.ToBitmap()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 获取网址的主机部分
    ''' </summary>
    ''' <param name="UrlFull"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetUrlMain(ByVal UrlFull As String) As String
        Try
            Dim pos As Integer = InStr(UrlFull, "://")
            Dim head As String = Mid(UrlFull, 1, pos + 2)
            Dim rest As String = Mid(UrlFull, pos + 3)
            Dim slash As Integer = InStr(rest, "/")
            If slash <> 0 Then
                Return head & Mid(rest, 1, slash - 1)
            End If
            Return UrlFull
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Private Sub 页面集合_Navigated(sender As Object, e As WebBrowserNavigatedEventArgs, 页面 As 页面窗体) Handles 页面集合.Navigated
        ' Only navigations of the current page fetch a tab icon and reach the host's Navigated
        ' handlers. Navigations of other pages stop here.
        If 当前页面 Is 页面 Then
            Dim t As New Thread(AddressOf 获取FavoriteIcon)
            Dim link As New FavorLink
            link.Index = 页面.Index
            link.Url = e.Url.ToString
            t.Start(link)
            RaiseEvent Navigated(sender, e, 页面)
        End If
    End Sub

    Private Sub 页面集合_ProgressChanged(sender As Object, e As WebBrowserProgressChangedEventArgs, 页面 As 页面窗体) Handles 页面集合.ProgressChanged
        RaiseEvent ProgressChanged(sender, e, 页面)
    End Sub

    Private Sub 页面集合_StatusTextChanged(Text As String, 页面 As 页面窗体) Handles 页面集合.StatusTextChanged
        RaiseEvent 页面状态提示改变(Text, 页面)
    End Sub

    Private Sub 页面集合_新页面打开(sender As Object, e As ComponentModel.CancelEventArgs, Url As String, 页面 As 页面窗体) Handles 页面集合.新页面打开

    End Sub

    Private Sub 页面集合_新窗口即将打开(sender As Object, ByRef 新WebBrowser As WebBrowser, Url As String, 页面 As 页面窗体, 不打开新标签 As Boolean) Handles 页面集合.新窗口即将打开
        Randomize()
        Dim ID As Integer = Int(Rnd() * 10000000)
        ' The Args layout that WndProc reads for message 20018: URL, no-new-tab flag, the slot for
        ' the new browser (starting with the value passed in), the raising page and its sender.
        Dim p As New 线程间通信参数 With {.ID = ID}
        p.Args = New Object() {Url, 不打开新标签, 新WebBrowser, 页面, sender}
        SyncLock 线程间通信集合
            线程间通信集合.Add(p)
        End SyncLock
        ' SendMessage blocks until WndProc has handled the request, unlike the posts used for the
        ' other requests.
        SendMessage(Me.Handle, WM_点击后新页面打开, WM_点击后新页面打开, ID)
        Try
            ' Waits until WndProc has stored the new page's browser in Args(2), or has removed
            ' the entry without a page. The ByRef parameter then returns it to the raising page.
            While p.Args(2) Is Nothing AndAlso 线程间通信参数快照().Contains(p)
                Application.DoEvents()
            End While
            新WebBrowser = p.Args(2)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 页面集合_文档标题改变事件(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.文档标题改变
        Try
            ' A non-web page fails the DirectCast, and the exception is swallowed, so its tab text
            ' stays unchanged.
            Dim win As Web浏览器页面窗体 = DirectCast(页面, Web浏览器页面窗体)
            页面.所对应标签.Text = win.Web浏览器.DocumentTitle
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 页面集合_添加到收藏夹(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体) Handles 页面集合.添加到收藏夹
        RaiseEvent 页面右键菜单_添加到收藏夹(sender, e, 页面)
    End Sub

    Private Sub 页面集合_添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 页面 As 页面窗体) Handles 页面集合.添加到日程
        RaiseEvent 页面右键菜单_添加到日程(sender, e, 页面)
    End Sub

    Private Sub 页面集合_内容存档(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.内容存档
        RaiseEvent 页面右键菜单_内容存档(sender, e, 页面)
    End Sub

    Private Sub 页面集合_属性(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.属性
        RaiseEvent 页面右键菜单_属性(sender, e, 页面)
    End Sub

    Private Sub 页面集合_显示状态栏(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.显示状态栏
        RaiseEvent 页面右键菜单_显示状态栏(sender, e, 页面)
    End Sub

    Private Sub 页面集合_全屏(sender As Object, e As EventArgs, 页面 As 页面窗体) Handles 页面集合.全屏
        RaiseEvent 页面右键菜单_全屏(sender, e, 页面)
    End Sub

    Private Sub 页面集合_应用程序页面打开新页面(Url As String, IsSelect As Boolean) Handles 页面集合.应用程序页面打开新页面
        ' A plug-in's open request becomes a queued new tab titled with its URL. It is selected as
        ' the plug-in asked, and it is visible with a tab.
        Dim args() As Object = New Object() {Url, Url, IsSelect, False, False}
        Me.添加新页面(args)
    End Sub

    Private Sub 页面集合_应用程序页面关闭本页面(页面 As 页面窗体) Handles 页面集合.应用程序页面关闭本页面
        Randomize()
        Dim ID As Integer = Int(Rnd() * 10000000)
        Dim p As New 线程间通信参数 With {.ID = ID}
        ' Args(0) is the page's window handle, which WndProc compares with each visible page for
        ' message 20020.
        p.Args = New Object() {页面.Handle, ID}
        SyncLock 线程间通信集合
            线程间通信集合.Add(p)
        End SyncLock
        ' Posted, so the plug-in's call returns before the page is closed.
        PostMessage(Me.Handle, WM_关闭指定页面, WM_关闭指定页面, ID)
    End Sub

    Private Sub 页面集合_应用程序页面更新页面地址(Url As String) Handles 页面集合.应用程序页面更新页面地址
        Randomize()
        Dim ID As Integer = Int(Rnd() * 10000000)
        Dim p As New 线程间通信参数 With {.ID = ID}
        ' A one-element String array. WndProc raises its only item as the new address.
        p.Args = New String() {Url}
        SyncLock 线程间通信集合
            线程间通信集合.Add(p)
        End SyncLock
        PostMessage(Me.Handle, WM_更新页面地址, WM_更新页面地址, ID)
    End Sub

    Private Sub 页面集合_Web页面右键菜单_目标另存(下载地址 As String, 保存地址 As String, 新文件名 As String) Handles 页面集合.Web页面右键菜单_目标另存
        RaiseEvent 页面右键菜单_目标另存(下载地址, 保存地址, 新文件名)
    End Sub

    Private Sub 页面集合_添加为工具栏自定义按钮(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体) Handles 页面集合.添加为工具栏自定义按钮
        RaiseEvent 页面右键菜单_添加为工具栏自定义按钮(sender, e, 页面)
    End Sub

    Private Sub 页面集合_页面已关闭(页面 As 页面窗体, ByVal 是否需要关闭标签 As Boolean, ByVal pUrl As String, ByVal pTitle As String) Handles 页面集合.页面已关闭
        ' Both events get separate argument objects with the same URL and title, and 页面关闭 is
        ' raised first, on this control's thread (the page closes on its own).
        Try
            Me.BeginInvoke(New MethodInvoker(Sub()
                                                 RaiseEvent 页面关闭(Me, New 页面关闭事件参数(pUrl, pTitle))
                                                 RaiseEvent 页面已关闭(Me, New 页面关闭事件参数(pUrl, pTitle))
                                             End Sub))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 页面集合_翻译选定文字(sender As Object, 文字 As String, 鼠标绝对位置 As Point) Handles 页面集合.翻译选定文字
        RaiseEvent 页面右键菜单_翻译选定文字(sender, 文字, 鼠标绝对位置)
    End Sub

    Private Sub 页面集合_Web页面右键菜单_对该网页发表评论(sender As Object, e As EventArgs) Handles 页面集合.Web页面右键菜单_对该网页发表评论
        RaiseEvent 页面右键菜单_对该网页发表评论(sender, e)
    End Sub

    Private Sub 页面集合_设置全屏(ByVal 是否全屏 As Boolean) Handles 页面集合.设置全屏
        RaiseEvent 设置全屏(是否全屏)
    End Sub

#End Region

#Region "标签栏事件"

    Private Sub 标签栏_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 标签栏.MouseMove
        RaiseEvent MouseMove(sender, e)
    End Sub

    ''' <summary>
    ''' Clicking a tab selects the page linked to it.
    ''' </summary>
    Private Sub 标签栏_标签Click(sender As Object, e As EventArgs, 标签 As 页标签控件) Handles 标签栏.标签Click
        选择页面(标签.所对应页面)
    End Sub

    Private Sub 标签栏_新增页面按钮Click(sender As Object, e As EventArgs) Handles 标签栏.新增页面按钮Click
        ' A URL of Nothing becomes about:blank in Add页面, and the new page is selected.
        Add页面("", Nothing, True, False, False)
    End Sub

    Private Sub 标签栏_功能按钮Click(sender As Object, e As EventArgs) Handles 标签栏.功能按钮Click
        RaiseEvent 标签栏功能按钮Click(sender, e)
    End Sub

    ''' <summary>
    ''' Closing from the tab closes the linked page with the default options, so a neighbouring page
    ''' is selected afterwards.
    ''' </summary>
    Private Sub 标签栏_标签关闭(sender As Object, e As EventArgs, 标签 As 页标签控件) Handles 标签栏.关闭Click
        关闭页面(标签.所对应页面)
    End Sub

    Private Sub 标签栏_关闭所有页面Click(sender As Object, e As EventArgs) Handles 标签栏.关闭所有页面Click
        ' After confirmation, every page is closed and no blank page is added.
        If MessageBox.Show("确定要关闭所有页面吗？", "pritevia - 提示", MessageBoxButtons.OKCancel) = DialogResult.OK Then
            关闭所有页面(False)
        End If
    End Sub

    Private Sub 标签栏_标签菜单_添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 标签 As 页标签控件) Handles 标签栏.标签菜单_添加到日程
        RaiseEvent 标签菜单_添加到日程(sender, e, 标签)
    End Sub

    Private Sub 标签栏_标签上鼠标移动(sender As Object, e As MouseEventArgs) Handles 标签栏.标签上鼠标移动
        RaiseEvent 标签上鼠标移动(sender, e)
        Try
            ' Closes the prompt form when the current page's thread is not blocked. A negative
            ' IndexNow, for a hidden page, makes the lookup throw, and the error is ignored.
            If Not 页面集合.线程集合(标签栏.IndexNow).线程状态.阻塞 Then
                Try
                    提示信息页面窗体.Close()
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 标签栏_标签上鼠标离开(sender As Object, e As EventArgs) Handles 标签栏.标签上鼠标离开
        RaiseEvent 标签上鼠标离开(sender, e)
    End Sub

#End Region

#Region "页面数组"

    Partial Friend Class 页面数组
        Inherits CollectionBase

        ''' <summary>
        ''' 页面数组 keeps visible pages in its CollectionBase list, hidden pages in _隐藏页面集 and thread
        ''' records in 线程集合. It starts each page's thread and re-raises its pages' events under
        ''' these names for the enclosing control.
        ''' </summary>
        Public Event MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Public Event 文档标题改变(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event 新页面打开(sender As Object, e As ComponentModel.CancelEventArgs, Url As String, 页面 As 页面窗体)
        Public Event 新窗口即将打开(sender As Object, ByRef 新WebBrowser As WebBrowser, Url As String, 页面 As 页面窗体, 不打开新标签 As Boolean)
        Public Event Web页面转向中(sender As Object, e As EventArgs, 页面 As 页面窗体)
        Public Event FileDownload(sender As Object, e As EventArgs, 页面 As 页面窗体)
        Public Event Navigated(sender As Object, e As System.Windows.Forms.WebBrowserNavigatedEventArgs, 页面 As 页面窗体)
        Public Event ProgressChanged(sender As Object, e As System.Windows.Forms.WebBrowserProgressChangedEventArgs, 页面 As 页面窗体)
        Public Event StatusTextChanged(Text As String, 页面 As 页面窗体)
        Public Event 添加到收藏夹(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)
        Public Event 添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 页面 As 页面窗体)
        Public Event 内容存档(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event 属性(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event 页面DocumentCompleted(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event ScriptError(sender As Object, e As System.Windows.Forms.HtmlElementErrorEventArgs, 页面 As 页面窗体)
        Public Event Web页面右键菜单_打开(sender As Object, e As Web浏览器页面窗体.右键菜单_打开EventArgs, 页面 As 页面窗体)
        Public Event Web页面右键菜单_目标另存(下载地址 As String, 保存地址 As String, 新文件名 As String)
        Public Event Web页面右键菜单_对该网页发表评论(sender As Object, e As System.EventArgs)
        Public Event 显示状态栏(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event 全屏(sender As Object, e As System.EventArgs, 页面 As 页面窗体)
        Public Event 添加为工具栏自定义按钮(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)
        Public Event KeyPress(sender As Object, e As PreviewKeyDownEventArgs)
        Public Event 页面已关闭(页面 As 页面窗体, ByVal 是否需要关闭标签 As Boolean, ByVal pUrl As String, ByVal pTitle As String)
        Public Event 应用程序页面关闭本页面(页面 As 页面窗体)
        Public Event 应用程序页面更新页面地址(Url As String)
        Public Event 翻译选定文字(sender As Object, 文字 As String, 鼠标绝对位置 As Point)
        Public Event 设置全屏(ByVal 是否全屏 As Boolean)


        ''' <summary>
        ''' The cross-thread check below is a Shared setting on Control, so turning it off here
        ''' affects every control in the process, not just this list's pages.
        ''' </summary>
        Public Sub New(ByVal 容器 As UserControl)
            Me.Container = 容器

            ''避免跨线程调用 UI 控件时引发异常
            Control.CheckForIllegalCrossThreadCalls = False
        End Sub
        Dim Container As UserControl
        ''' <summary>
        ''' Hidden pages. Their Index is their position in this collection, not in the visible list.
        ''' </summary>
        Friend _隐藏页面集 As New ObjectModel.Collection(Of 页面窗体)
        ''' <summary>
        ''' Incremented once per page started, so page IDs only grow.
        ''' </summary>
        Dim 最大ID As Integer = 0
        Friend 是否打开弹出窗口阻止程序 As Boolean = False
        ''' <summary>
        ''' Holds one record for each page added without 不显示新标签. Each record keeps the page's thread
        ''' and the status the timer inspects, and popup pages get none.
        ''' </summary>
        Friend 线程集合 As New ObjectModel.Collection(Of 线程对象)
        Private Class 线程参数
            Public 多页面 As 多页面控件
            Public 线程对象 As 线程对象
        End Class
        ''' <summary>
        ''' False while a page worker still needs the shared start-up fields. Each worker sets it
        ''' True once its form exists and its handlers are attached, and Add waits for that before
        ''' it returns or starts another page.
        ''' </summary>
        Dim 同步Web浏览器页面 As Boolean = True
        ''' <summary>
        ''' 添加Web页面线程
        ''' </summary>
        ''' <param name="Args">线程参数</param>
        ''' <remarks></remarks>
        <STAThread>
        Private Sub 添加Web页面线程(ByVal Args As 线程参数)
            ' The form is created on this worker thread, so its window and message loop belong to
            ' this thread.
            Args.线程对象.页面窗体 = New Web浏览器页面窗体
            aWeb浏览器页面 = DirectCast(Args.线程对象.页面窗体, Web浏览器页面窗体)
            aWeb浏览器页面.多页面Parent = Args.多页面
            aWeb浏览器页面.所属线程 = Args.线程对象
            ' The page is appended to the visible list. Its Index is its position there, and its
            ' ID is the next number after 最大ID.
            Me.List.Add(aWeb浏览器页面)
            最大ID += 1
            aWeb浏览器页面.ID = 最大ID
            aWeb浏览器页面.Index = Me.List.Count - 1


            ' p附加数据 is shared across the list, which is why Add keeps it at this page's value
            ' until the flag below turns True.
            aWeb浏览器页面.UrlGoing = p附加数据

            aWeb浏览器页面.主背景色 = Args.多页面.主背景色
            aWeb浏览器页面.菜单辅色 = Args.多页面.菜单辅色

            aWeb浏览器页面.是否打开弹出窗口阻止程序 = Me.是否打开弹出窗口阻止程序

            ' StartNavigateThread reads the shared Web页面WillGo and UrlWillGo, so navigation starts
            ' here, on this thread, before the handle is read and the handlers are attached.
            Web页面WillGo = aWeb浏览器页面
            StartNavigateThread()
            ' Reading Handle forces the window to be created on this thread. The value goes to the
            ' shared aHandle, which Add copies into the thread record.
            aHandle = aWeb浏览器页面.Handle

            ' Every page event is wired to a relay below that raises the list's own event. The
            ' same wiring is repeated in the hidden and popup variants.
            AddHandler aWeb浏览器页面.文档标题改变, New Web浏览器页面窗体.文档标题改变EventHandler(AddressOf DocumentTitleChanged)
            AddHandler aWeb浏览器页面.新窗口即将打开, New Web浏览器页面窗体.新窗口即将打开EventHandler(AddressOf NewWindowXOpen)
            AddHandler aWeb浏览器页面.Navigating, New Web浏览器页面窗体.NavigatingEventHandler(AddressOf Web页面Navigating)
            AddHandler aWeb浏览器页面.FileDownload, New Web浏览器页面窗体.FileDownloadEventHandler(AddressOf Web页面FileDownload)
            AddHandler aWeb浏览器页面.Navigated, New Web浏览器页面窗体.NavigatedEventHandler(AddressOf Web页面Navigated)
            AddHandler aWeb浏览器页面.ProgressChanged, New Web浏览器页面窗体.ProgressChangedEventHandler(AddressOf Web页面ProgressChanged)
            AddHandler aWeb浏览器页面.StatusTextChanged, New Web浏览器页面窗体.StatusTextChangedEventHandler(AddressOf Web页面StatusTextChanged)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到日程, New Web浏览器页面窗体.Web页面右键菜单_添加到日程EventHandler(AddressOf Web页面添加到日程)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到收藏夹, New Web浏览器页面窗体.Web页面右键菜单_添加到收藏夹EventHandler(AddressOf Web页面添加到收藏夹)
            AddHandler aWeb浏览器页面.Web页面右键菜单_内容存档, New Web浏览器页面窗体.Web页面右键菜单_内容存档EventHandler(AddressOf Web页面内容存档)
            AddHandler aWeb浏览器页面.Web页面右键菜单_属性, New Web浏览器页面窗体.Web页面右键菜单_属性EventHandler(AddressOf Web页面属性)
            AddHandler aWeb浏览器页面.DocumentCompleted, New Web浏览器页面窗体.DocumentCompletedEventHandler(AddressOf DocumentCompleted)
            AddHandler aWeb浏览器页面.ScriptError, New Web浏览器页面窗体.ScriptErrorEventHandler(AddressOf OnScriptError)
            AddHandler aWeb浏览器页面.Web页面右键菜单_打开, New Web浏览器页面窗体.Web页面右键菜单_打开EventHandler(AddressOf Web页面右键菜单打开按钮)
            AddHandler aWeb浏览器页面.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Web页面MouseMove)
            AddHandler aWeb浏览器页面.DocumentMouseMove, New Web浏览器页面窗体.DocumentMouseMoveEventHandler(AddressOf Web页面DocumentMouseMove)
            AddHandler aWeb浏览器页面.Web浏览器.PreviewKeyDown, New PreviewKeyDownEventHandler(AddressOf Web页面KeyPress)

            AddHandler aWeb浏览器页面.Web页面右键菜单_显示状态栏, New Web浏览器页面窗体.Web页面右键菜单_显示状态栏EventHandler(AddressOf Web页面显示状态栏)
            AddHandler aWeb浏览器页面.Web页面右键菜单_全屏, New Web浏览器页面窗体.Web页面右键菜单_全屏EventHandler(AddressOf Web页面全屏)

            AddHandler aWeb浏览器页面.Web页面右键菜单_目标另存, New Web浏览器页面窗体.Web页面右键菜单_目标另存EventHandler(AddressOf Web页面目标另存)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加为工具栏自定义按钮, New Web浏览器页面窗体.Web页面右键菜单_添加为工具栏自定义按钮EventHandler(AddressOf Web页面添加为工具栏自定义按钮)
            AddHandler aWeb浏览器页面.页面窗体关闭, New 页面窗体.页面窗体关闭EventHandler(AddressOf 页面已关闭事件)
            AddHandler aWeb浏览器页面.翻译选定文字, New Web浏览器页面窗体.翻译选定文字EventHandler(AddressOf Web页面翻译选定文字)
            AddHandler aWeb浏览器页面.Web页面右键菜单_对该网页发表评论, New Web浏览器页面窗体.Web页面右键菜单_对该网页发表评论EventHandler(AddressOf Web页面对该网页发表评论)
            ' The shared fields above (aWeb浏览器页面, p附加数据, aHandle) are done with, so Add may go on
            ' and start the next page.
            同步Web浏览器页面 = True

            Try
                ' Application.Run runs this thread's message loop with the form as its main form.
                ' It returns once the form closes, and the thread then ends.
                Application.Run(Args.线程对象.页面窗体)
            Catch ex As Exception

            End Try
        End Sub
        <STAThread()> _
        Private Sub 添加隐藏Web页面线程(ByVal Args As 线程参数)
            ' Same as 添加Web页面线程, except that the form is created with 是否隐藏 set to True, joins
            ' _隐藏页面集 and takes its Index from there.
            With Args.线程对象
                .页面窗体 = New Web浏览器页面窗体 With {.是否隐藏 = True}
            End With

            aWeb浏览器页面 = DirectCast(Args.线程对象.页面窗体, Web浏览器页面窗体)
            aWeb浏览器页面.多页面Parent = Args.多页面
            aWeb浏览器页面.所属线程 = Args.线程对象

            Me._隐藏页面集.Add(aWeb浏览器页面)
            最大ID += 1
            aWeb浏览器页面.ID = 最大ID
            aWeb浏览器页面.Index = Me._隐藏页面集.Count - 1

            aWeb浏览器页面.UrlGoing = p附加数据

            aWeb浏览器页面.主背景色 = Args.多页面.主背景色
            aWeb浏览器页面.菜单辅色 = Args.多页面.菜单辅色

            aWeb浏览器页面.是否打开弹出窗口阻止程序 = Me.是否打开弹出窗口阻止程序

            Web页面WillGo = aWeb浏览器页面
            StartNavigateThread()
            aHandle = aWeb浏览器页面.Handle

            AddHandler aWeb浏览器页面.文档标题改变, New Web浏览器页面窗体.文档标题改变EventHandler(AddressOf DocumentTitleChanged)
            AddHandler aWeb浏览器页面.新窗口即将打开, New Web浏览器页面窗体.新窗口即将打开EventHandler(AddressOf NewWindowXOpen)
            AddHandler aWeb浏览器页面.Navigating, New Web浏览器页面窗体.NavigatingEventHandler(AddressOf Web页面Navigating)
            AddHandler aWeb浏览器页面.FileDownload, New Web浏览器页面窗体.FileDownloadEventHandler(AddressOf Web页面FileDownload)
            AddHandler aWeb浏览器页面.Navigated, New Web浏览器页面窗体.NavigatedEventHandler(AddressOf Web页面Navigated)
            AddHandler aWeb浏览器页面.ProgressChanged, New Web浏览器页面窗体.ProgressChangedEventHandler(AddressOf Web页面ProgressChanged)
            AddHandler aWeb浏览器页面.StatusTextChanged, New Web浏览器页面窗体.StatusTextChangedEventHandler(AddressOf Web页面StatusTextChanged)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到日程, New Web浏览器页面窗体.Web页面右键菜单_添加到日程EventHandler(AddressOf Web页面添加到日程)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到收藏夹, New Web浏览器页面窗体.Web页面右键菜单_添加到收藏夹EventHandler(AddressOf Web页面添加到收藏夹)
            AddHandler aWeb浏览器页面.Web页面右键菜单_内容存档, New Web浏览器页面窗体.Web页面右键菜单_内容存档EventHandler(AddressOf Web页面内容存档)
            AddHandler aWeb浏览器页面.Web页面右键菜单_属性, New Web浏览器页面窗体.Web页面右键菜单_属性EventHandler(AddressOf Web页面属性)
            AddHandler aWeb浏览器页面.DocumentCompleted, New Web浏览器页面窗体.DocumentCompletedEventHandler(AddressOf DocumentCompleted)
            AddHandler aWeb浏览器页面.ScriptError, New Web浏览器页面窗体.ScriptErrorEventHandler(AddressOf OnScriptError)
            AddHandler aWeb浏览器页面.Web页面右键菜单_打开, New Web浏览器页面窗体.Web页面右键菜单_打开EventHandler(AddressOf Web页面右键菜单打开按钮)
            AddHandler aWeb浏览器页面.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Web页面MouseMove)
            AddHandler aWeb浏览器页面.DocumentMouseMove, New Web浏览器页面窗体.DocumentMouseMoveEventHandler(AddressOf Web页面DocumentMouseMove)
            AddHandler aWeb浏览器页面.Web浏览器.PreviewKeyDown, New PreviewKeyDownEventHandler(AddressOf Web页面KeyPress)

            AddHandler aWeb浏览器页面.Web页面右键菜单_显示状态栏, New Web浏览器页面窗体.Web页面右键菜单_显示状态栏EventHandler(AddressOf Web页面显示状态栏)
            AddHandler aWeb浏览器页面.Web页面右键菜单_全屏, New Web浏览器页面窗体.Web页面右键菜单_全屏EventHandler(AddressOf Web页面全屏)

            AddHandler aWeb浏览器页面.Web页面右键菜单_目标另存, New Web浏览器页面窗体.Web页面右键菜单_目标另存EventHandler(AddressOf Web页面目标另存)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加为工具栏自定义按钮, New Web浏览器页面窗体.Web页面右键菜单_添加为工具栏自定义按钮EventHandler(AddressOf Web页面添加为工具栏自定义按钮)
            AddHandler aWeb浏览器页面.页面窗体关闭, New 页面窗体.页面窗体关闭EventHandler(AddressOf 页面已关闭事件)
            AddHandler aWeb浏览器页面.翻译选定文字, New Web浏览器页面窗体.翻译选定文字EventHandler(AddressOf Web页面翻译选定文字)
            AddHandler aWeb浏览器页面.Web页面右键菜单_对该网页发表评论, New Web浏览器页面窗体.Web页面右键菜单_对该网页发表评论EventHandler(AddressOf Web页面对该网页发表评论)
            同步Web浏览器页面 = True
            Try
                Application.Run(Args.线程对象.页面窗体)
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Popup pages join neither list, and Add records no thread entry for them. Index is set to
        ''' the last hidden position, which is -1 when no hidden page exists.
        ''' </summary>
        Private Sub 添加弹出Web页面线程(ByVal Args As 线程参数)

            Args.线程对象.页面窗体 = New Web浏览器页面窗体
            aWeb浏览器页面 = DirectCast(Args.线程对象.页面窗体, Web浏览器页面窗体)
            aWeb浏览器页面.多页面Parent = Args.多页面
            aWeb浏览器页面.所属线程 = Args.线程对象

            最大ID += 1
            aWeb浏览器页面.ID = 最大ID
            aWeb浏览器页面.Index = Me._隐藏页面集.Count - 1

            aWeb浏览器页面.UrlGoing = p附加数据

            aWeb浏览器页面.主背景色 = Args.多页面.主背景色
            aWeb浏览器页面.菜单辅色 = Args.多页面.菜单辅色

            aWeb浏览器页面.是否打开弹出窗口阻止程序 = Me.是否打开弹出窗口阻止程序

            Web页面WillGo = aWeb浏览器页面
            StartNavigateThread()
            aHandle = aWeb浏览器页面.Handle

            AddHandler aWeb浏览器页面.文档标题改变, New Web浏览器页面窗体.文档标题改变EventHandler(AddressOf DocumentTitleChanged)
            AddHandler aWeb浏览器页面.新窗口即将打开, New Web浏览器页面窗体.新窗口即将打开EventHandler(AddressOf NewWindowXOpen)
            AddHandler aWeb浏览器页面.Navigating, New Web浏览器页面窗体.NavigatingEventHandler(AddressOf Web页面Navigating)
            AddHandler aWeb浏览器页面.FileDownload, New Web浏览器页面窗体.FileDownloadEventHandler(AddressOf Web页面FileDownload)
            AddHandler aWeb浏览器页面.Navigated, New Web浏览器页面窗体.NavigatedEventHandler(AddressOf Web页面Navigated)
            AddHandler aWeb浏览器页面.ProgressChanged, New Web浏览器页面窗体.ProgressChangedEventHandler(AddressOf Web页面ProgressChanged)
            AddHandler aWeb浏览器页面.StatusTextChanged, New Web浏览器页面窗体.StatusTextChangedEventHandler(AddressOf Web页面StatusTextChanged)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到日程, New Web浏览器页面窗体.Web页面右键菜单_添加到日程EventHandler(AddressOf Web页面添加到日程)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加到收藏夹, New Web浏览器页面窗体.Web页面右键菜单_添加到收藏夹EventHandler(AddressOf Web页面添加到收藏夹)
            AddHandler aWeb浏览器页面.Web页面右键菜单_内容存档, New Web浏览器页面窗体.Web页面右键菜单_内容存档EventHandler(AddressOf Web页面内容存档)
            AddHandler aWeb浏览器页面.Web页面右键菜单_属性, New Web浏览器页面窗体.Web页面右键菜单_属性EventHandler(AddressOf Web页面属性)
            AddHandler aWeb浏览器页面.DocumentCompleted, New Web浏览器页面窗体.DocumentCompletedEventHandler(AddressOf DocumentCompleted)
            AddHandler aWeb浏览器页面.ScriptError, New Web浏览器页面窗体.ScriptErrorEventHandler(AddressOf OnScriptError)
            AddHandler aWeb浏览器页面.Web页面右键菜单_打开, New Web浏览器页面窗体.Web页面右键菜单_打开EventHandler(AddressOf Web页面右键菜单打开按钮)
            AddHandler aWeb浏览器页面.MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf Web页面MouseMove)
            AddHandler aWeb浏览器页面.DocumentMouseMove, New Web浏览器页面窗体.DocumentMouseMoveEventHandler(AddressOf Web页面DocumentMouseMove)
            AddHandler aWeb浏览器页面.Web浏览器.PreviewKeyDown, New PreviewKeyDownEventHandler(AddressOf Web页面KeyPress)

            AddHandler aWeb浏览器页面.Web页面右键菜单_显示状态栏, New Web浏览器页面窗体.Web页面右键菜单_显示状态栏EventHandler(AddressOf Web页面显示状态栏)
            AddHandler aWeb浏览器页面.Web页面右键菜单_全屏, New Web浏览器页面窗体.Web页面右键菜单_全屏EventHandler(AddressOf Web页面全屏)

            AddHandler aWeb浏览器页面.Web页面右键菜单_目标另存, New Web浏览器页面窗体.Web页面右键菜单_目标另存EventHandler(AddressOf Web页面目标另存)
            AddHandler aWeb浏览器页面.Web页面右键菜单_添加为工具栏自定义按钮, New Web浏览器页面窗体.Web页面右键菜单_添加为工具栏自定义按钮EventHandler(AddressOf Web页面添加为工具栏自定义按钮)
            AddHandler aWeb浏览器页面.页面窗体关闭, New 页面窗体.页面窗体关闭EventHandler(AddressOf 页面已关闭事件)
            AddHandler aWeb浏览器页面.翻译选定文字, New Web浏览器页面窗体.翻译选定文字EventHandler(AddressOf Web页面翻译选定文字)
            AddHandler aWeb浏览器页面.Web页面右键菜单_对该网页发表评论, New Web浏览器页面窗体.Web页面右键菜单_对该网页发表评论EventHandler(AddressOf Web页面对该网页发表评论)
            同步Web浏览器页面 = True
            Try
                Application.Run(Args.线程对象.页面窗体)
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' 添加应用程序页面线程
        ''' </summary>
        ''' <param name="Args">线程参数</param>
        ''' <remarks></remarks>
        <STAThread()> _
        Private Sub 添加应用程序页面线程(ByVal Args As 线程参数)
            Try
                ' Builds a plug-in page on this thread. The entry's assembly supplies the control
                ' through a named factory method, the page joins the visible list, and a failure
                ' anywhere ends the thread after 应用程序页面添加失败.
                For Each app As 应用程序信息 In Args.多页面.应用程序信息集合
                    ' Visible and hidden plug-in pages match by URL prefix, ignoring case, as Add页面
                    ' does.
                    If p附加数据.ToLower.StartsWith(app.Url.ToLower) Then
                        Args.线程对象.页面窗体 = New 应用程序页面窗体

                        ' The assembly is loaded from the entry's 路径 and scanned for the first
                        ' type whose name ends in 聚星飞华应用接口.
                        Dim types As Type() = Reflection.Assembly.LoadFrom(app.路径).GetTypes()
                        Dim i As Integer
                        For i = 0 To types.Length - 1
                            If types(i).Name.EndsWith("聚星飞华应用接口") Then
                                Try
                                    ' 生成控件 is invoked with no instance, so it must be Shared. It
                                    ' receives the URL as its only argument, and its result is
                                    ' taken as a 聚星飞华控件接口基.
                                    Dim methodInfos As Reflection.MethodInfo = types(i).GetMethod("生成控件")
                                    Dim oo(0) As String
                                    oo(0) = p附加数据

                                    Dim control As 聚星飞华控件接口基 = methodInfos.Invoke(Nothing, oo)

                                    a应用程序页面 = DirectCast(Args.线程对象.页面窗体, 应用程序页面窗体)
                                    a应用程序页面.应用程序控件 = control
                                    a应用程序页面.多页面Parent = Args.多页面
                                    a应用程序页面.所属线程 = Args.线程对象
                                    Me.List.Add(a应用程序页面)

                                    最大ID += 1
                                    a应用程序页面.ID = 最大ID
                                    a应用程序页面.Index = Me.List.Count - 1

                                    a应用程序页面.UrlGoing = p附加数据

                                    a应用程序页面.主背景色 = Args.多页面.主背景色
                                    a应用程序页面.菜单辅色 = Args.多页面.菜单辅色
                                    a应用程序页面.是否打开弹出窗口阻止程序 = Me.是否打开弹出窗口阻止程序

                                    aHandle = a应用程序页面.Handle

                                    ' Every plug-in control gets its open-page event wired. A
                                    ' Version_1_0 control also has its login-status, login and
                                    ' full-screen requests answered by this list.
                                    If TypeOf (control) Is 聚星飞华控件接口Version_1_0 Then
                                        AddHandler CType(CType(control, 聚星飞华控件接口Version_1_0), 聚星飞华控件接口基).打开新页面, New 聚星飞华控件接口基.打开新页面EventHandler(AddressOf 应用程序页面_打开新页面)
                                        AddHandler CType(control, 聚星飞华控件接口Version_1_0).获取登录状态, New 聚星飞华控件接口Version_1_0.获取登录状态EventHandler(AddressOf 应用程序控件_获取登录状态)
                                        AddHandler CType(control, 聚星飞华控件接口Version_1_0).登录, New 聚星飞华控件接口Version_1_0.登录EventHandler(AddressOf 应用程序控件_弹出登录窗口)
                                        AddHandler CType(control, 聚星飞华控件接口Version_1_0).设置全屏, New 聚星飞华控件接口Version_1_0.设置全屏EventHandler(AddressOf 应用程序控件_设置全屏)

                                    Else
                                        AddHandler control.打开新页面, New 聚星飞华控件接口基.打开新页面EventHandler(AddressOf 应用程序页面_打开新页面)
                                    End If
                                    AddHandler a应用程序页面.关闭本页面, New 应用程序页面窗体.关闭本页面EventHandler(AddressOf 应用程序页面_关闭本页面)
                                    AddHandler a应用程序页面.页面窗体关闭, New 页面窗体.页面窗体关闭EventHandler(AddressOf 页面已关闭事件)


                                    AddHandler a应用程序页面.更新页面地址, New 应用程序页面窗体.更新页面地址EventHandler(AddressOf 应用程序页面_更新页面地址)
                                    同步Web浏览器页面 = True

                                Catch ex As Exception
                                    应用程序页面添加失败(Args)
                                    ' A failure while building the page is reported both through
                                    ' 应用程序页面添加失败 and to the main window, and the thread ends
                                    ' without running a message loop.
                                    Args.多页面.向主窗口提交错误信息(ex)
                                    Exit Sub
                                End Try
                                Try

                                    Application.Run(Args.线程对象.页面窗体)
                                Catch ex As Exception

                                End Try

                                Exit Sub
                            End If
                        Next
                        ' Only the first matching entry is tried. If its assembly has no suitable
                        ' type, the loop ends and the failure call below runs, whereas Add页面's
                        ' title loop lets the last match win.
                        Exit For
                    End If
                Next
                应用程序页面添加失败(Args)
            Catch ex As Exception
                应用程序页面添加失败(Args)
                Args.多页面.向主窗口提交错误信息(ex)
            End Try

        End Sub

        <STAThread()> _
        Private Sub 添加隐藏应用程序页面线程(ByVal Args As 线程参数)
            Try
                ' Hidden counterpart of 添加应用程序页面线程. The page joins _隐藏页面集, and since there is no
                ' inner Try, a failure while building the control goes straight to the outer
                ' Catch.
                For Each app As 应用程序信息 In Args.多页面.应用程序信息集合
                    If p附加数据.ToLower.StartsWith(app.Url.ToLower) Then

                        With Args.线程对象
                            .页面窗体 = New 应用程序页面窗体 With {.是否隐藏 = True}
                        End With

                        Dim types As Type() = Reflection.Assembly.LoadFrom(app.路径).GetTypes()

                        '遍历程序集中的所有类型
                        Dim i As Integer
                        For i = 0 To types.Length - 1
                            If types(i).Name.EndsWith("聚星飞华应用接口") Then
                                Dim methodInfos As Reflection.MethodInfo = types(i).GetMethod("生成控件")
                                Dim oo(0) As String
                                oo(0) = p附加数据
                                Dim control As 聚星飞华控件接口基 = methodInfos.Invoke(Nothing, oo)

                                a应用程序页面 = DirectCast(Args.线程对象.页面窗体, 应用程序页面窗体)
                                a应用程序页面.应用程序控件 = control
                                a应用程序页面.多页面Parent = Args.多页面
                                a应用程序页面.所属线程 = Args.线程对象
                                Me._隐藏页面集.Add(a应用程序页面)

                                最大ID += 1
                                a应用程序页面.ID = 最大ID
                                a应用程序页面.Index = Me._隐藏页面集.Count - 1

                                a应用程序页面.UrlGoing = p附加数据

                                a应用程序页面.主背景色 = Args.多页面.主背景色
                                a应用程序页面.菜单辅色 = Args.多页面.菜单辅色
                                a应用程序页面.是否打开弹出窗口阻止程序 = Me.是否打开弹出窗口阻止程序

                                aHandle = a应用程序页面.Handle

                                If TypeOf (control) Is 聚星飞华控件接口Version_1_0 Then
                                    AddHandler CType(CType(control, 聚星飞华控件接口Version_1_0), 聚星飞华控件接口基).打开新页面, New 聚星飞华控件接口基.打开新页面EventHandler(AddressOf 应用程序页面_打开新页面)
                                    AddHandler CType(control, 聚星飞华控件接口Version_1_0).获取登录状态, New 聚星飞华控件接口Version_1_0.获取登录状态EventHandler(AddressOf 应用程序控件_获取登录状态)
                                    AddHandler CType(control, 聚星飞华控件接口Version_1_0).登录, New 聚星飞华控件接口Version_1_0.登录EventHandler(AddressOf 应用程序控件_弹出登录窗口)
                                    AddHandler CType(control, 聚星飞华控件接口Version_1_0).设置全屏, New 聚星飞华控件接口Version_1_0.设置全屏EventHandler(AddressOf 应用程序控件_设置全屏)

                                Else
                                    AddHandler control.打开新页面, New 聚星飞华控件接口基.打开新页面EventHandler(AddressOf 应用程序页面_打开新页面)
                                End If
                                AddHandler a应用程序页面.关闭本页面, New 应用程序页面窗体.关闭本页面EventHandler(AddressOf 应用程序页面_关闭本页面)
                                AddHandler a应用程序页面.页面窗体关闭, New 页面窗体.页面窗体关闭EventHandler(AddressOf 页面已关闭事件)

                                AddHandler a应用程序页面.更新页面地址, New 应用程序页面窗体.更新页面地址EventHandler(AddressOf 应用程序页面_更新页面地址)
                                同步Web浏览器页面 = True
                                Try
                                    Application.Run(Args.线程对象.页面窗体)
                                Catch ex As Exception

                                End Try
                                Exit Sub
                            End If
                        Next
                        Exit For
                    End If
                Next
                应用程序页面添加失败(Args)
            Catch ex As Exception
                应用程序页面添加失败(Args)
                Args.多页面.向主窗口提交错误信息(ex)

            End Try

        End Sub


        ''' <summary>
        ''' 应用程序页面_打开新页面
        ''' </summary>
        ''' <param name="Url"></param>
        ''' <param name="IsSelect"></param>
        ''' <remarks></remarks>
        Private Sub 应用程序页面_打开新页面(ByVal Url As String, ByVal IsSelect As Boolean)
            ' Plug-in requests are re-raised as list events. The enclosing control turns them into
            ' queued window messages.
            RaiseEvent 应用程序页面打开新页面(Url, IsSelect)

        End Sub
        ''' <summary>
        ''' 应用程序页面_关闭本页面
        ''' </summary>
        ''' <param name="页面"></param>
        ''' <remarks></remarks>
        Private Sub 应用程序页面_关闭本页面(ByVal 页面 As 页面窗体)
            RaiseEvent 应用程序页面关闭本页面(页面)

        End Sub

        ''' <summary>
        ''' 应用程序页面_更新页面地址
        ''' </summary>
        ''' <param name="Url"></param>
        ''' <remarks></remarks>
        Private Sub 应用程序页面_更新页面地址(ByVal Url As String)
            RaiseEvent 应用程序页面更新页面地址(Url)

        End Sub

        ''' <summary>
        ''' 应用程序控件_获取登录状态
        ''' </summary>
        ''' <param name="是否已登录"></param>
        ''' <param name="当前登录的用户名"></param>
        ''' <remarks></remarks>
        Private Sub 应用程序控件_获取登录状态(ByRef 是否已登录 As Boolean, ByRef 当前登录的用户名 As String)
            ' Answers through the ByRef parameters: logged in means the main window's current user
            ' name is not empty. With no main window, both values stay as the plug-in passed them.
            If 主窗体 IsNot Nothing Then
                是否已登录 = (主窗体.当前用户 <> "")
                当前登录的用户名 = 主窗体.当前用户
            End If

        End Sub

        ''' <summary>
        ''' 应用程序控件_弹出登录窗口
        ''' </summary>
        ''' <param name="是否成功"></param>
        ''' <remarks></remarks>
        Private Sub 应用程序控件_弹出登录窗口(ByRef 是否成功 As Boolean)
            ' The main window's 登录 result is passed back through 是否成功. With no main window it is
            ' left unchanged.
            If 主窗体 IsNot Nothing Then
                是否成功 = 主窗体.登录()
            End If

        End Sub


        Private Sub 应用程序控件_设置全屏(ByVal 是否全屏 As Boolean)
            RaiseEvent 设置全屏(是否全屏)
        End Sub

        Public Event 应用程序页面打开新页面(Url As String, IsSelect As Boolean)

        ''' <summary>
        ''' Starts a page thread of the requested kind and returns its form. It returns Nothing when
        ''' a plug-in page could not be made or on any error. Calls run one at a time through
        ''' 同步Web浏览器页面 because the workers read shared fields.
        ''' </summary>
        Public Function Add(Optional ByVal 页面类型 As enum页面类型 = enum页面类型.Web浏览器页面,
                    Optional ByVal 附加数据 As Object = Nothing,
                    Optional ByVal 多页面 As 多页面控件 = Nothing,
                    Optional ByVal 隐藏 As Boolean = False, Optional ByVal 不显示新标签 As Boolean = False) As 页面窗体

            Dim ts As Thread = Nothing
            Dim t As 线程对象 = Nothing
            Try

                ' Nothing becomes about:blank here as well as in Add页面, so direct callers get the
                ' same default.
                If 附加数据 Is Nothing Then
                    附加数据 = "about:blank"

                End If

                ' An Add entered from the DoEvents wait of an earlier one waits until that page's
                ' worker is done with the shared fields.
                While 同步Web浏览器页面 = False
                    Application.DoEvents()
                End While
                Select Case 页面类型

                    Case enum页面类型.Web浏览器页面
                        ' UrlWillGo and p附加数据 carry the URL to the worker thread. The flag is
                        ' cleared before the thread starts, so the wait below cannot pass early.
                        UrlWillGo = 附加数据
                        p附加数据 = 附加数据
                        同步Web浏览器页面 = False

                        ' There are three web variants: a visible page with a tab, a hidden page,
                        ' and a popup page that joins no list. The popup variant is chosen
                        ' whenever 不显示新标签 is set, regardless of 隐藏.
                        If 不显示新标签 = False Then
                            If 隐藏 = False Then
                                ts = New Thread(AddressOf 添加Web页面线程)
                            Else
                                ts = New Thread(AddressOf 添加隐藏Web页面线程)

                            End If
                        Else
                            ts = New Thread(AddressOf 添加弹出Web页面线程)
                        End If

                        ' Page threads need a single-threaded apartment for the WebBrowser
                        ' control, so it is set before Start. The thread name shows the list count
                        ' and the URL, for example 3 - about:blank.
                        ts.TrySetApartmentState(ApartmentState.STA)
                        ts.Name = (Me.List.Count & " - ") & 附加数据

                        t = New 线程对象
                        t.线程 = ts
                        ts.Start(New 线程参数 With {.多页面 = 多页面, .线程对象 = t})
                        ' The worker thread reads the shared fields p附加数据 and UrlWillGo and sets
                        ' 同步Web浏览器页面 once it is done with the shared fields, so those fields must
                        ' keep this page's values until the flag turns True. DoEvents keeps the UI thread
                        ' pumping while it waits, so other handlers, including WndProc, can run
                        ' and re-enter Add meanwhile.
                        While 同步Web浏览器页面 = False
                            Application.DoEvents()
                        End While

                    Case enum页面类型.应用程序页面
                        UrlWillGo = 附加数据
                        p附加数据 = 附加数据
                        同步Web浏览器页面 = False
                        ' Plug-in pages have a visible and a hidden variant, and 不显示新标签 does not
                        ' change the choice here.
                        If 隐藏 = False Then
                            ts = New Thread(AddressOf 添加应用程序页面线程)
                        Else
                            ts = New Thread(AddressOf 添加隐藏应用程序页面线程)
                        End If
                        ts.TrySetApartmentState(ApartmentState.STA)
                        ts.Name = Me.List.Count & " - " & 附加数据

                        t = New 线程对象
                        t.线程 = ts
                        ts.Start(New 线程参数 With {.多页面 = 多页面, .线程对象 = t})

                        While 同步Web浏览器页面 = False
                            Application.DoEvents()
                        End While

                    ' For these kinds no thread starts and t stays Nothing, so reading t.页面窗体
                    ' below throws and the Catch returns Nothing.
                    Case enum页面类型.网页

                    Case enum页面类型.下载管理

                End Select
                ' A plug-in page that could not be made leaves 页面窗体 empty.
                If t.页面窗体 Is Nothing Then Return Nothing
                While t.页面窗体 Is Nothing
                    Application.DoEvents()
                End While
                If t.页面窗体 IsNot Nothing Then
                    ' Popup pages get no thread record, so the status timer never checks them.
                    If 不显示新标签 Then
                    Else
                        With t
                            ' 当前状态 1 against 旧状态 0 makes the first tick see movement. 窗体已加载 False
                            ' keeps the page from counting as blocked until that field turns True.
                            .线程状态 = New 线程状态 With {.当前状态 = 1, .旧状态 = 0, .阻塞 = False, .窗体已加载 = False}
                        End With
                        ' aHandle is a shared field written by whichever worker thread ran last: this
                        ' page's, unless an Add entered from the wait above has started another since.
                        ' Nothing reads 线程对象.Handle.
                        t.Handle = aHandle
                        Me.线程集合.Add(t)
                    End If

                Else
                    Application.DoEvents()
                End If
                Return t.页面窗体

            Catch ex As Exception
                Return Nothing
            End Try

        End Function
        ''' <summary>
        ''' Marks the page as closing, renumbers the later pages, and drops its thread record and
        ''' list entry. It then posts the close message to the page's own thread, with a WParam that
        ''' tells the page whether to close its tab as well. A page of Nothing is ignored.
        ''' </summary>
        Public Sub Remove(ByVal 页面 As 页面窗体, Optional ByVal 是否需要关闭标签 As Boolean = True, Optional ByVal 是否需要发关闭消息 As Boolean = True)
            If 页面 IsNot Nothing Then
                页面.窗口即将关闭 = True
                ' Example: with pages 0 to 3, removing page 1 changes the Index of pages 2 and 3
                ' to 1 and 2 before page 1 leaves the list. Hidden pages are not renumbered.
                For i As Integer = 页面.Index + 1 To Me.List.Count - 1
                    Try
                        If i > 0 Then
                            Dim win As 页面窗体 = Me.List(i)
                            win.Index -= 1
                        End If
                    Catch ex As Exception
                    End Try
                Next
                Try

                    '线程除移
                    If 页面.所属线程 IsNot Nothing Then
                        Me.线程集合.Remove(页面.所属线程)
                    End If

                    Try
                        Me.List.Remove(页面)
                    Catch ex As Exception
                    End Try
                    '页面窗体除移
                    If 是否需要发关闭消息 AndAlso 页面.IsHandleCreated Then

                        If 是否需要关闭标签 = False Then
                            PostMessage(页面.Handle, WM_结束当前窗体线程, WM_结束窗体时不关闭标签, 0)

                        Else
                            PostMessage(页面.Handle, WM_结束当前窗体线程, WM_结束窗体时关闭标签, 0)
                        End If
                    End If
                Catch ex As Exception
                End Try
            End If
        End Sub

        Public Function Count() As Integer
            Return Me.List.Count
        End Function

        Default Public Property Item(ByVal Index As Integer) As 页面窗体
            Get
                Return Me.List(Index)

            End Get
            Set(ByVal value As 页面窗体)
                Me.List(Index) = value
            End Set
        End Property

        Private Sub DocumentCompleted(sender As Object, e As EventArgs, 页面 As 页面窗体)

            RaiseEvent 页面DocumentCompleted(sender, e, 页面)
        End Sub
        Private Sub DocumentTitleChanged(sender As Object, e As EventArgs, 页面 As 页面窗体)

            RaiseEvent 文档标题改变(sender, e, 页面)
        End Sub
        Private Sub NewWindowOpen(sender As Object, e As ComponentModel.CancelEventArgs, Url As String, 页面 As 页面窗体)

        End Sub
        Private Sub NewWindowXOpen(sender As Object, ByRef 新WebBrowser As WebBrowser, Url As String, 页面 As 页面窗体, 不打开新标签 As Boolean)

            RaiseEvent 新窗口即将打开(sender, 新WebBrowser, Url, 页面, 不打开新标签)

        End Sub
        Private Sub 页面已关闭事件(页面 As 页面窗体, ByVal 是否需要关闭标签 As Boolean, ByVal pUrl As String, ByVal pTitle As String)

            RaiseEvent 页面已关闭(页面, 是否需要关闭标签, pUrl, pTitle)

        End Sub


        Private Sub Web页面添加为工具栏自定义按钮(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)

            RaiseEvent 添加为工具栏自定义按钮(sender, e, 页面)

        End Sub

        Private Sub Web页面目标另存(下载地址 As String, 保存地址 As String, 新文件名 As String)

            RaiseEvent Web页面右键菜单_目标另存(下载地址, 保存地址, 新文件名)

        End Sub
        Private Sub Web页面DocumentMouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        End Sub
        Private Sub Web页面MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

            RaiseEvent MouseMove(sender, e)
        End Sub

        Private Sub Web页面Navigating(ByVal sender As Object, ByVal e As System.EventArgs, 页面 As 页面窗体)

            RaiseEvent Web页面转向中(sender, e, 页面)
        End Sub
        Private Sub Web页面FileDownload(ByVal sender As Object, ByVal e As System.EventArgs, 页面 As 页面窗体)

            RaiseEvent FileDownload(sender, e, 页面)
        End Sub
        Private Sub Web页面Navigated(sender As Object, e As WebBrowserNavigatedEventArgs, 页面 As 页面窗体)

            RaiseEvent Navigated(sender, e, 页面)
        End Sub

        Private Sub Web页面ProgressChanged(sender As Object, e As System.Windows.Forms.WebBrowserProgressChangedEventArgs, 页面 As 页面窗体)

            RaiseEvent ProgressChanged(sender, e, 页面)
        End Sub
        Private Sub Web页面StatusTextChanged(Text As String, 页面 As 页面窗体)

            RaiseEvent StatusTextChanged(Text, 页面)
        End Sub

        Private Sub Web页面添加到收藏夹(sender As Object, e As Web浏览器页面窗体.添加到收藏夹EventArgs, 页面 As 页面窗体)

            RaiseEvent 添加到收藏夹(sender, e, 页面)
        End Sub
        Private Sub Web页面添加到日程(sender As Object, e As Web浏览器页面窗体.添加到日程EventArgs, 页面 As 页面窗体)

            RaiseEvent 添加到日程(sender, e, 页面)
        End Sub
        Private Sub Web页面内容存档(ByVal sender As Object, ByVal e As System.EventArgs, 页面 As 页面窗体)

            RaiseEvent 内容存档(sender, e, 页面)
        End Sub
        Private Sub Web页面属性(ByVal sender As Object, ByVal e As System.EventArgs, 页面 As 页面窗体)

            RaiseEvent 属性(sender, e, 页面)
        End Sub

        Private Sub Web页面右键菜单打开按钮(ByVal sender As Object, ByVal e As Web浏览器页面窗体.右键菜单_打开EventArgs, 页面 As 页面窗体)

            RaiseEvent Web页面右键菜单_打开(sender, e, 页面)
        End Sub

        Private Sub Web页面KeyPress(sender As Object, e As PreviewKeyDownEventArgs)

            RaiseEvent KeyPress(sender, e)
        End Sub

        Private Sub Web页面显示状态栏(sender As Object, e As EventArgs, 页面 As 页面窗体)

            RaiseEvent 显示状态栏(sender, e, 页面)
        End Sub
        Private Sub Web页面全屏(ByVal sender As Object, ByVal e As System.EventArgs, 页面 As 页面窗体)

            RaiseEvent 全屏(sender, e, 页面)
        End Sub

        Private Sub Web页面翻译选定文字(sender As Object, 文字 As String, 鼠标绝对位置 As Point)

            RaiseEvent 翻译选定文字(sender, 文字, 鼠标绝对位置)
        End Sub

        Private Sub Web页面对该网页发表评论(sender As Object, e As EventArgs)

            RaiseEvent Web页面右键菜单_对该网页发表评论(sender, e)
        End Sub

        Private Sub OnScriptError(sender As Object, e As HtmlElementErrorEventArgs, 页面 As 页面窗体)

            RaiseEvent ScriptError(sender, e, 页面)
        End Sub

        ''' <summary>
        ''' 页面开始转向
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub StartNavigateThread()
            ' An error in any step is skipped. The URL is recorded in UrlGoing first, and
            ' about:home, in any letter case, navigates to the home page instead of being set as
            ' the Url.
            On Error Resume Next
            Web页面WillGo.UrlGoing = UrlWillGo
            If LCase(UrlWillGo) = "about:home" Then
                Web页面WillGo.GoHome()
                Exit Sub
            End If
            Web页面WillGo.Url = UrlWillGo
        End Sub


        '线程状态
        Friend Class 线程状态
            ''' <summary>
            ''' On each tick the timer compares 当前状态 with 旧状态 and then copies it over. 阻塞 holds the
            ''' result and is read by page selection and by the prompt-form checks.
            ''' </summary>
            Friend 当前状态, 旧状态 As UInteger
            Friend 阻塞 As Boolean
            Friend 窗体已加载 As Boolean
        End Class

        '线程对象
        Friend Class 线程对象
            ''' <summary>
            ''' Ties a page form to the thread that runs it. Handle is copied from the shared
            ''' aHandle when the record is added to 线程集合.
            ''' </summary>
            Friend 页面窗体 As 页面窗体
            Friend 线程 As Thread
            Friend 线程状态 As 线程状态
            Friend Handle As IntPtr
        End Class

    End Class

#End Region


End Class
