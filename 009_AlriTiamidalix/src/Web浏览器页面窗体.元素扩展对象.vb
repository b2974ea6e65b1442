' Extends the partial page-form class with a nested wrapper, a menu-item data structure, a flag
' enum and a set of delegate types. The wrapper implements IHTMLElement and IHTMLAnchorElement by
' forwarding its members to one held MSHTML element. Anchor members reach that element by casting
' it to IHTMLAnchorElement on every call. The href getter instead walks down first children until
' it reaches an "a" tag. Most of the delegates add a 页面窗体 parameter after the usual sender and
' event arguments, so a listener shared by many pages can tell which page raised the event.
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports mshtml
Imports System.Windows.Forms

''' <summary>
''' 浏览器页面窗体
''' </summary>
Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体

    Partial Friend Class priteviaElement扩展对象
        Implements IHTMLElement
        Implements IHTMLAnchorElement

        ''' <summary>
        ''' The wrapped element that every member dereferences, so it must be set before any member
        ''' is used; while it is Nothing, every member except the href getter throws
        ''' NullReferenceException.
        ''' </summary>
        Private _element As IHTMLElement

#Region "IHTMLElement"

        ''' <summary>
        ''' Forwards straight through the IHTMLElement interface with no cast, so it works for any
        ''' wrapped element, whether or not it is an anchor.
        ''' </summary>
        Public Property title() As String Implements IHTMLElement.title
            Get
                Return _element.title
            End Get
            Set(ByVal value As String)
                _element.title = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the wrapped MSHTML element's own toString, so the text comes from the element
        ''' and not from this wrapper object.
        ''' </summary>
        Public Function toString() As String Implements IHTMLElement.toString
            Return _element.toString()
        End Function

#End Region

#Region "IHTMLAnchorElement"

        ''' <summary>
        ''' Each anchor member casts _element to IHTMLAnchorElement at the moment of the call, so
        ''' nothing is cached. If the wrapped element does not support that interface, the cast
        ''' throws InvalidCastException and the exception reaches the caller.
        ''' </summary>
        Public Property accessKey() As String Implements IHTMLAnchorElement.accessKey
            Get
                Return CType(_element, IHTMLAnchorElement).accessKey
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).accessKey = value
            End Set
        End Property

        ''' <summary>
        ''' blur and focus act on the wrapped element itself and change which element has keyboard
        ''' focus on the page.
        ''' </summary>
        Public Sub blur() Implements IHTMLAnchorElement.blur
            CType(_element, IHTMLAnchorElement).blur()
        End Sub

        Public Sub focus() Implements IHTMLAnchorElement.focus
            CType(_element, IHTMLAnchorElement).focus()
        End Sub

        ''' <summary>
        ''' The hash, host, hostname, pathname, port, protocol and search properties read and write
        ''' parts of the anchor's URL on the wrapped element directly.
        ''' </summary>
        Public Property hash() As String Implements IHTMLAnchorElement.hash
            Get
                Return CType(_element, IHTMLAnchorElement).hash
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).hash = value
            End Set
        End Property

        Public Property host() As String Implements IHTMLAnchorElement.host
            Get
                Return CType(_element, IHTMLAnchorElement).host
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).host = value
            End Set
        End Property

        Public Property hostname() As String Implements IHTMLAnchorElement.hostname
            Get
                Return CType(_element, IHTMLAnchorElement).hostname
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).hostname = value
            End Set
        End Property

        Public Property href() As String Implements IHTMLAnchorElement.href
            Get
                ' Unlike the other anchor members, this getter tolerates a wrapper around a
                ' non-anchor element. It searches the element's first-child chain for a link, and
                ' any failure during that search yields Nothing instead of an exception.
                Try
                    ' Starts from the wrapped element itself, so an element that is already an <a>
                    ' returns its own href without descending.
                    Dim 当前元素 As IHTMLElement = _element
                    ' ToLower makes the test case-insensitive, so "A" and "a" both stop the loop.
                    ' Only the first child is followed at each level. Example: for div > span > a,
                    ' the walk goes div, then span, then a. If the link sits in a second child, it
                    ' is not found; the walk instead reaches an element with no children and the
                    ' failure is caught below.
                    Do While 当前元素.tagName.ToLower <> "a"
                        当前元素 = 当前元素.children(0)
                    Loop
                    ' 当前元素 is typed as IHTMLElement, which has no href, so CObj makes this a
                    ' late-bound call resolved on the actual COM object at run time.
                    Return CObj(当前元素).href
                Catch ex As Exception
                    ' Covers a null _element, a missing child, a null tagName and a failed
                    ' late-bound lookup alike; callers cannot tell these cases apart.
                    Return Nothing
                End Try
            End Get
            Set(ByVal value As String)
                ' The setter does not descend like the getter; it writes to the wrapped element
                ' through the anchor cast, so a non-anchor wrapper throws here.
                CType(_element, IHTMLAnchorElement).href = value
            End Set
        End Property

        ''' <summary>
        ''' Methods, name, rel, rev, target and urn are plain string pass-throughs; a value written
        ''' here goes straight to the element, and no copy is kept in the wrapper.
        ''' </summary>
        Public Property Methods() As String Implements IHTMLAnchorElement.Methods
            Get
                Return CType(_element, IHTMLAnchorElement).Methods
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).Methods = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only on the interface, so the wrapper exposes only a getter.
        ''' </summary>
        Public ReadOnly Property mimeType() As String Implements IHTMLAnchorElement.mimeType
            Get
                Return CType(_element, IHTMLAnchorElement).mimeType
            End Get
        End Property

        Public Property name() As String Implements IHTMLAnchorElement.name
            Get
                Return CType(_element, IHTMLAnchorElement).name
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).name = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only like mimeType; the value is computed by the element and cannot be assigned
        ''' through the wrapper.
        ''' </summary>
        Public ReadOnly Property nameProp() As String Implements IHTMLAnchorElement.nameProp
            Get
                Return CType(_element, IHTMLAnchorElement).nameProp
            End Get
        End Property

        ''' <summary>
        ''' The onblur and onfocus handlers are typed Object, so whatever handler object the element
        ''' holds is passed through unchanged in both directions.
        ''' </summary>
        Public Property onblur() As Object Implements IHTMLAnchorElement.onblur
            Get
                Return CType(_element, IHTMLAnchorElement).onblur
            End Get
            Set(ByVal value As Object)
                CType(_element, IHTMLAnchorElement).onblur = value
            End Set
        End Property

        Public Property onfocus() As Object Implements IHTMLAnchorElement.onfocus
            Get
                Return CType(_element, IHTMLAnchorElement).onfocus
            End Get
            Set(ByVal value As Object)
                CType(_element, IHTMLAnchorElement).onfocus = value
            End Set
        End Property

        Public Property pathname() As String Implements IHTMLAnchorElement.pathname
            Get
                Return CType(_element, IHTMLAnchorElement).pathname
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).pathname = value
            End Set
        End Property

        Public Property port() As String Implements IHTMLAnchorElement.port
            Get
                Return CType(_element, IHTMLAnchorElement).port
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).port = value
            End Set
        End Property

        Public Property protocol() As String Implements IHTMLAnchorElement.protocol
            Get
                Return CType(_element, IHTMLAnchorElement).protocol
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).protocol = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only, forwarded unchanged from the element.
        ''' </summary>
        Public ReadOnly Property protocolLong() As String Implements IHTMLAnchorElement.protocolLong
            Get
                Return CType(_element, IHTMLAnchorElement).protocolLong
            End Get
        End Property

        Public Property rel() As String Implements IHTMLAnchorElement.rel
            Get
                Return CType(_element, IHTMLAnchorElement).rel
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).rel = value
            End Set
        End Property

        Public Property rev() As String Implements IHTMLAnchorElement.rev
            Get
                Return CType(_element, IHTMLAnchorElement).rev
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).rev = value
            End Set
        End Property

        Public Property search() As String Implements IHTMLAnchorElement.search
            Get
                Return CType(_element, IHTMLAnchorElement).search
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).search = value
            End Set
        End Property

        ''' <summary>
        ''' Typed Short to match the interface, so a value is limited to -32768 through 32767 before
        ''' it reaches the element.
        ''' </summary>
        Public Property tabIndex() As Short Implements IHTMLAnchorElement.tabIndex
            Get
                Return CType(_element, IHTMLAnchorElement).tabIndex
            End Get
            Set(ByVal value As Short)
                CType(_element, IHTMLAnchorElement).tabIndex = value
            End Set
        End Property

        Public Property target() As String Implements IHTMLAnchorElement.target
            Get
                Return CType(_element, IHTMLAnchorElement).target
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).target = value
            End Set
        End Property

        Public Property urn() As String Implements IHTMLAnchorElement.urn
            Get
                Return CType(_element, IHTMLAnchorElement).urn
            End Get
            Set(ByVal value As String)
                CType(_element, IHTMLAnchorElement).urn = value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Pairs a URL with a 64-bit Contexts value for one extension menu item; being a structure, it
    ''' is copied whenever it is assigned or passed by value.
    ''' </summary>
    Private Structure 扩展功能菜单项数据
        Public Url As String
        ''' <summary>
        ''' Int64 leaves room for a 64-bit value, for example a combination of bit flags; the code
        ''' here does not interpret it.
        ''' </summary>
        Public Contexts As Int64
    End Structure

    ''' <summary>
    ''' Each member is a distinct power of two, so several can be combined with Or and tested with
    ''' And. Example: a window opened by the user and allowed by the popup manager carries
    ''' NWMF_USERINITED Or NWMF_USERALLOWED = &amp;H2 Or &amp;H100 = &amp;H102. The members from
    ''' &amp;H1 to &amp;H100 describe how the window arose; those from &amp;H10000 upward describe
    ''' whether it goes in a window or a tab.
    ''' </summary>
    Private Enum NWMF As Integer
        ''' <summary>
        ''' Window is unloading
        ''' </summary>
        NWMF_UNLOADING = &H1
        ''' <summary>
        ''' This window was forced by the user.
        ''' If not set, the window was forced by the app
        ''' </summary>
        NWMF_USERINITED = &H2
        ''' <summary>
        ''' This is the first window that the user initiated
        ''' </summary>
        NWMF_USERFIRSTINITED = &H4
        ''' <summary>
        ''' This user overrides the blocking of window.open
        ''' </summary>
        NWMF_OVERRIDEKEY = &H8
        ''' <summary>
        ''' NewWindow manager called showHelp
        ''' </summary>
        NWMF_SHOWHELP = &H10
        ''' <summary>
        ''' HTML Dialog window
        ''' </summary>
        NWMF_HTMLDIALOG = &H20
        ''' <summary>
        ''' Window is created for a dialog component (alert, print...)
        ''' </summary>
        NWMF_FROMDIALOGCHILD = &H40
        ''' <summary>
        ''' Window is created for a sniffer download
        ''' </summary>
        NWMF_USERREQUESTED = &H80
        ''' <summary>
        ''' Window is allowed by the popup manager, and not blocked
        ''' </summary>
        NWMF_USERALLOWED = &H100
        ''' <summary>
        ''' Window is forced to go in a window
        ''' </summary>
        NWMF_FORCEWINDOW = &H10000
        ''' <summary>
        ''' Window is forced to go in a tab
        ''' </summary>
        NWMF_FORCETAB = &H20000
        ''' <summary>
        ''' Window is not forced but suggested to go in a window
        ''' </summary>
        NWMF_SUGGESTWINDOW = &H40000
        ''' <summary>
        ''' Window is not forced but suggested to go in a tab
        ''' </summary>
        NWMF_SUGGESTTAB = &H80000
        ''' <summary>
        ''' New tab should be inactive
        ''' </summary>
        NWMF_INACTIVETAB = &H100000
    End Enum

    ''' <summary>
    ''' Mirrors the signature of the WebBrowser control's DocumentCompleted event and adds the page
    ''' that raised it, so one handler can serve every page.
    ''' </summary>
    Friend Delegate Sub DocumentCompletedEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 鼠标指针指向文档正文时发生
    ''' </summary>
    Friend Delegate Sub DocumentMouseMoveEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    ''' <summary>
    ''' 当文件下载完成后发生
    ''' </summary>
    Friend Delegate Sub FileDownloadEventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' The navigated, navigating, progress and script-error delegates follow the same pattern: the
    ''' standard WebBrowser event arguments, followed by the originating page.
    ''' </summary>
    Friend Delegate Sub NavigatedEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' The navigating arguments are passed on as received, so a handler can use the same object to
    ''' inspect, and if needed cancel, the navigation before it proceeds.
    ''' </summary>
    Friend Delegate Sub NavigatingEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserNavigatingEventArgs, ByVal 页面 As 页面窗体)

    Friend Delegate Sub ProgressChangedEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserProgressChangedEventArgs, ByVal 页面 As 页面窗体)

    Friend Delegate Sub ScriptErrorEventHandler(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementErrorEventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' Carries only the new status text and the page, with no sender, so a handler identifies the
    ''' source only through 页面.
    ''' </summary>
    Friend Delegate Sub StatusTextChangedEventHandler(ByVal Text As String, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 发生在文档标题改变时
    ''' </summary>
    Friend Delegate Sub 文档标题改变EventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 新窗口即将打开时，将触发该事件，在这事件中，通过赋值新建一个WebBrowser控件到新WebBrowser以代替新窗口用于显示新页面；如果不打开，将Url赋值为空；是否在新标签中打开，通过不打开新标签设置；完成赋值准备工作后，再调用Web浏览器，详情参考WebBrowser控件的NewWindow事件。
    ''' </summary>
    Friend Delegate Sub 新窗口即将打开EventHandler(ByVal sender As Object, ByRef 新WebBrowser As System.Windows.Forms.WebBrowser, ByVal Url As String, ByVal 页面 As 页面窗体, ByVal 不打开新标签 As Boolean)

    ''' <summary>
    ''' 翻译选定文字
    ''' </summary>
    ''' <param name="文字">选定的文字</param>
    Friend Delegate Sub 翻译选定文字EventHandler(ByVal sender As Object, ByVal 文字 As String, ByVal 鼠标绝对位置 As System.Drawing.Point)

    ''' <summary>
    ''' 选择左上角的扩展功能，右键菜单打开网页时发生
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_打开EventHandler(ByVal sender As Object, ByVal e As 右键菜单_打开EventArgs, ByVal 页面 As 页面窗体)


    ''' <summary>
    ''' 右键菜单添加到收藏夹时发生
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_添加到收藏夹EventHandler(ByVal sender As Object, _
                      ByVal e As 添加到收藏夹EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 右键菜单添加工具栏按钮时发生
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_添加为工具栏自定义按钮EventHandler(ByVal sender As Object, _
                      ByVal e As 添加到收藏夹EventArgs, ByVal 页面 As 页面窗体)


    ''' <summary>
    ''' 目标另存
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_目标另存EventHandler(ByVal 下载地址 As String, _
                          ByVal 保存地址 As String, ByVal 新文件名 As String)

    ''' <summary>
    ''' 右键菜单添加到日程事件委托
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_添加到日程EventHandler(ByVal sender As Object, _
                      ByVal e As 添加到日程EventArgs, ByVal 页面 As 页面窗体)


    ''' <summary>
    ''' 内容存档
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_内容存档EventHandler(ByVal sender As Object, _
                                                ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 选择左上角的扩展功能，右键菜单对该网页发表评论时发生
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_对该网页发表评论EventHandler(ByVal sender As Object, ByVal e As System.EventArgs)

    ''' <summary>
    ''' 右键菜单中选择 全屏 菜单项触发
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_全屏EventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 右键菜单中选择“显示状态栏”菜单项触发
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_显示状态栏EventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

    ''' <summary>
    ''' 右键菜单中选择 属性 菜单项触发
    ''' </summary>
    Friend Delegate Sub Web页面右键菜单_属性EventHandler(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体)

End Class
