''' <summary>
''' 放在窗体上的网页控件（如主窗体的消息框）：设置 Url 即转到该地址；新窗口交给宿主打开。
''' </summary>
Public Class Web浏览器页面控件

    ''' <summary>控件的序号，随事件交给宿主。</summary>
    Public Index As Integer

    Friend Event DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs, ByVal Index As Integer)
    Friend Event 新窗口即将打开(ByVal sender As Object, ByRef 新WebBrowser As WebBrowser, ByVal Url As String, ByVal Index As Integer)

    Private _Url As String = ""
    ''' <summary>
    ''' Setting a non-empty value navigates at once; "" is stored but triggers no navigation, so the
    ''' current page stays.
    ''' </summary>
    Public Property Url() As String
        Get
            Return _Url
        End Get
        Set(ByVal value As String)
            _Url = value
            If value <> "" Then
                Web浏览器.Navigate(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Matches WebBrowser's own default, so the designer writes the property only when it is turned
    ''' off.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)>
    Public Property 右键菜单有效() As Boolean
        Get
            Return Web浏览器.IsWebBrowserContextMenuEnabled
        End Get
        Set(ByVal value As Boolean)
            Web浏览器.IsWebBrowserContextMenuEnabled = value
        End Set
    End Property

    Public ReadOnly Property Document() As HtmlDocument
        Get
            Return Web浏览器.Document
        End Get
    End Property

    Private Sub Web浏览器_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles Web浏览器.DocumentCompleted
        ' Index goes along so a host with several of these controls can tell which one finished.
        RaiseEvent DocumentCompleted(Me, e, Index)
    End Sub

    Private Sub Web浏览器_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Web浏览器.NewWindow
        ' The browser never opens its own window; the target is taken from StatusText, the text
        ' last shown for the link, and 新WebBrowser is passed as Nothing.
        e.Cancel = True
        Dim 新WebBrowser As WebBrowser = Nothing
        RaiseEvent 新窗口即将打开(Me, 新WebBrowser, Web浏览器.StatusText, Index)
    End Sub

End Class
