''' <summary>
''' Web浏览器页面窗体 自身与其 Web浏览器 的事件处理，以及主窗体发来的页面命令。
''' </summary>
Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体

    ''' <summary>
    ''' 链接左键点击后这么多秒之内打开的新窗口算作用户打开的，弹出窗口阻止程序放行。
    ''' </summary>
    Private Const 弹出窗口开放秒数 As Integer = 2

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base form handles every message first; only the four page-command numbers from the
        ' form's other part then trigger navigation.
        MyBase.WndProc(m)
        Select Case m.Msg
            Case WM_后退页面
                后退()
            Case WM_前进页面
                前进()
            Case WM_停止页面
                停止()
            Case WM_刷新页面
                刷新()
        End Select
    End Sub

    Private Sub Web浏览器页面窗体_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        For Each 菜单项 As ToolStripItem In BodyRightClick.Items
            菜单样式设置(菜单项, True)
        Next
        已显示 = True
    End Sub

    ''' <summary>
    ''' The timer and browser are released here, and any exception is swallowed so closing cannot
    ''' fail.
    ''' </summary>
    Private Sub Web浏览器页面窗体_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If 弹出窗口辅助计时器 IsNot Nothing Then
                弹出窗口辅助计时器.Dispose()
            End If
            Web浏览器.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Web浏览器_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles Web浏览器.DocumentCompleted
        ' Set for every completion, frames included, and cleared again by Navigating.
        IsDocumentCompleted = True
        ' 框架各自完成时也会来到这里，只在最上层文档完成时挂接一次文档事件。
        If Not 最上层文档元素加载完毕 AndAlso Web浏览器.Document IsNot Nothing AndAlso e.Url = Web浏览器.Url Then
            最上层文档元素加载完毕 = True
            Try
                ' Handlers attach once per navigation: Navigating resets 最上层文档元素加载完毕, so the next
                ' top-level completion hooks the new document.
                With Web浏览器.Document
                    AddHandler .MouseUp, AddressOf TheMouseUp
                    AddHandler .MouseDown, AddressOf TheMouseDown
                    AddHandler .MouseMove, AddressOf TheMouseMove
                    AddHandler .MouseOver, AddressOf TheMouseOver
                    AddHandler .Window.Error, AddressOf OnScriptError
                End With
                自动选择字符编码()
                ' Wrapping the DOM window and setting ObjectForScripting lets page script reach
                ' External through window.external.
                External = New priteviaexternal扩展对象(Web浏览器.Document.Window.DomWindow)
                Web浏览器.ObjectForScripting = External
            Catch ex As Exception
            End Try
        End If
        RaiseEvent DocumentCompleted(Me, e, Me)
    End Sub

    Private Sub Web浏览器_DocumentTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Web浏览器.DocumentTitleChanged
        ' Title is updated before the event so handlers read the new value.
        Title = Web浏览器.DocumentTitle
        RaiseEvent 文档标题改变(Me, e, Me)
    End Sub

    Private Sub Web浏览器_FileDownload(ByVal sender As Object, ByVal e As System.EventArgs) Handles Web浏览器.FileDownload
        RaiseEvent FileDownload(Me, e, Me)
    End Sub

    Private Sub Web浏览器_Navigating(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs) Handles Web浏览器.Navigating
        ' Resetting these flags makes the error and completion state belong to the new navigation
        ' only.
        IsScriptError = False
        IsDocumentCompleted = False
        最上层文档元素加载完毕 = False
        RaiseEvent Navigating(Me, e, Me)
    End Sub

    Private Sub Web浏览器_Navigated(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles Web浏览器.Navigated
        ' 地址栏读的是 UrlGoing。
        UrlGoing = e.Url.ToString
        RaiseEvent Navigated(Me, e, Me)
    End Sub

    Private Sub Web浏览器_ProgressChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs) Handles Web浏览器.ProgressChanged
        RaiseEvent ProgressChanged(Me, e, Me)
    End Sub

    Private Sub Web浏览器_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Web浏览器.StatusTextChanged
        当前StatusText = Web浏览器.StatusText
        RaiseEvent StatusTextChanged(当前StatusText, Me)
    End Sub

    ''' <summary>
    ''' 新窗口一律不由浏览器自己打开：放行的交给多页面控件在新标签中打开，其余的被阻止。
    ''' </summary>
    Private Sub Web浏览器_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Web浏览器.NewWindow
        e.Cancel = True
        ' The URL is whatever the status bar last showed, usually the link under the pointer.
        Dim url As String = 当前StatusText
        If 是否打开弹出窗口阻止程序 Then
            ' With the blocker on, a window 1.5 seconds after 弹出窗口开放开始时刻 passes (1.5 ≤ 2) unless
            ' listed; at 3 seconds it is dropped, and while the start time is unassigned it is
            ' DateTime.MinValue, so every window is dropped.
            If 存在阻止项(url) OrElse (Now - 弹出窗口开放开始时刻).TotalSeconds > 弹出窗口开放秒数 Then
                Exit Sub
            End If
        End If
        Dim 新WebBrowser As WebBrowser = Nothing
        RaiseEvent 新窗口即将打开(Me, 新WebBrowser, url, Me, False)
    End Sub

End Class
