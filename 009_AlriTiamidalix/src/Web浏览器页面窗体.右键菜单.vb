Option Explicit On
Option Infer Off
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports mshtml

Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体

#Region "字符编码"



    ''' <summary>
    ''' Runs only while 自动选择 is ticked, and mirrors the document's reported encoding in the check
    ''' marks, comparing in upper case. Example: "utf-8" becomes "UTF-8" and ticks the UTF-8 item.
    ''' An unlisted value such as "ISO-8859-1" ticks GB2312. The automatic item itself stays ticked.
    ''' </summary>
    Private Sub 自动选择字符编码()
        If 自动选择AToolStripMenuItem.Checked Then

            Dim codepage As String = Web浏览器.Document.Encoding.ToUpper
            Select Case codepage
                Case "GB2312"
                    简体中文GB2312ToolStripMenuItem.Checked = True
                    简体中文GB18030ToolStripMenuItem.Checked = False
                    简体中文HZToolStripMenuItem.Checked = False
                    繁体中文Big5ToolStripMenuItem.Checked = False
                    UnicodeUTF8ToolStripMenuItem.Checked = False


                Case "GB18030"
                    简体中文GB2312ToolStripMenuItem.Checked = False
                    简体中文GB18030ToolStripMenuItem.Checked = True
                    简体中文HZToolStripMenuItem.Checked = False
                    繁体中文Big5ToolStripMenuItem.Checked = False
                    UnicodeUTF8ToolStripMenuItem.Checked = False

                Case "HZ-GB-2312"
                    简体中文GB2312ToolStripMenuItem.Checked = False
                    简体中文GB18030ToolStripMenuItem.Checked = False
                    简体中文HZToolStripMenuItem.Checked = True
                    繁体中文Big5ToolStripMenuItem.Checked = False
                    UnicodeUTF8ToolStripMenuItem.Checked = False

                Case "BIG5"
                    简体中文GB2312ToolStripMenuItem.Checked = False
                    简体中文GB18030ToolStripMenuItem.Checked = False
                    简体中文HZToolStripMenuItem.Checked = False
                    繁体中文Big5ToolStripMenuItem.Checked = True
                    UnicodeUTF8ToolStripMenuItem.Checked = False

                Case "UTF-8"
                    简体中文GB2312ToolStripMenuItem.Checked = False
                    简体中文GB18030ToolStripMenuItem.Checked = False
                    简体中文HZToolStripMenuItem.Checked = False
                    繁体中文Big5ToolStripMenuItem.Checked = False
                    UnicodeUTF8ToolStripMenuItem.Checked = True

                ' Any encoding without its own menu item is shown as GB2312.
                Case Else
                    简体中文GB2312ToolStripMenuItem.Checked = True
                    简体中文GB18030ToolStripMenuItem.Checked = False
                    简体中文HZToolStripMenuItem.Checked = False
                    繁体中文Big5ToolStripMenuItem.Checked = False
                    UnicodeUTF8ToolStripMenuItem.Checked = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Ticks the automatic item before syncing the marks, since 自动选择字符编码 does nothing while it is
    ''' unticked, then refreshes the page.
    ''' </summary>
    Private Sub 自动选择AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 自动选择AToolStripMenuItem.Click
        自动选择AToolStripMenuItem.Checked = True
        自动选择字符编码()
        Web浏览器.Refresh(CType(7, WebBrowserRefreshOption))
    End Sub

#End Region
#Region "右键菜单"

    ''' <summary>
    ''' Unlike the other menu events, this one carries no reference to the form.
    ''' </summary>
    Private Sub 评论此网页ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 评论此网页ToolStripMenuItem.Click
        RaiseEvent Web页面右键菜单_对该网页发表评论(sender, e)
    End Sub
    ''' <summary>
    ''' Event arguments filled by the open handlers. Target holds "_blank", "_NewProcessNormal" or
    ''' "_NewProcessPrivate", and Url holds 实质Link.
    ''' </summary>
    Friend Class 右键菜单_打开EventArgs
        Inherits EventArgs
        Public Target As String
        Public Url As String
    End Class
    ''' <summary>
    ''' The title and URL pair used by both the favorites and the toolbar-button events.
    ''' </summary>
    Friend Class 添加到收藏夹EventArgs
        Inherits EventArgs
        Public Url As String
        Public Title As String

    End Class
    Friend Class 添加到日程EventArgs
        Inherits EventArgs
        Public Url As String
        Public Title As String
    End Class

    ''' <summary>
    ''' "-1" stands for no hovered item, so once the pointer leaves, every item is drawn with the
    ''' non-hover decorations.
    ''' </summary>
    Private Sub 菜单Item_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        MouseMoveMenuName = "-1"

    End Sub

    ''' <summary>
    ''' Records the hovered item's name for 画菜单背景. All separators share the name "Separator", and
    ''' items with the same Name count as hovered together.
    ''' </summary>
    Private Sub 菜单Item_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripSeparator Then
            MouseMoveMenuName = "Separator"

        Else
            MouseMoveMenuName = DirectCast(sender, ToolStripItem).Name

        End If
        ' Setting BackColor to Transparent and back changes the property twice, which invalidates
        ' the item so it repaints with the new hover state. If the colour is already Transparent,
        ' neither assignment changes anything.
        Dim c As Color = DirectCast(sender, ToolStripItem).BackColor
        DirectCast(sender, ToolStripItem).BackColor = Color.Transparent
        DirectCast(sender, ToolStripItem).BackColor = c

    End Sub

    ''' <summary>
    ''' Attaches the paint and hover handlers and the main background colour to every item in a
    ''' drop-down, recursing into nested drop-downs. With 包括自身 True the root item gets them as well.
    ''' The recursive call passes False because the loop has already handled that submenu item
    ''' itself. Each call adds handlers again, so styling the same menu twice paints it twice.
    ''' </summary>
    Private Sub 菜单样式设置(ByVal t As ToolStripItem, Optional ByVal 包括自身 As Boolean = False)
        If 包括自身 Then
            AddHandler t.Paint, AddressOf 画菜单背景
            AddHandler t.MouseEnter, AddressOf 菜单Item_MouseEnter
            AddHandler t.MouseLeave, AddressOf 菜单Item_MouseLeave
            t.BackColor = 主背景色
        End If
        ' Only drop-down items have children; a plain item passed in receives handlers only when
        ' 包括自身 is True.
        If TypeOf t Is ToolStripDropDownItem Then

            Dim submenu As ToolStripItem
            For Each submenu In DirectCast(t, ToolStripDropDownItem).DropDownItems

                AddHandler submenu.Paint, AddressOf 画菜单背景

                AddHandler submenu.MouseEnter, AddressOf 菜单Item_MouseEnter
                AddHandler submenu.MouseLeave, AddressOf 菜单Item_MouseLeave
                submenu.BackColor = 主背景色
                If TypeOf submenu Is ToolStripDropDownItem Then
                    菜单样式设置(submenu)
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws the menu's own decorations in each item's Paint event. A separator is cleared to 主背景色
    ''' and gets a margin strip in 菜单辅色, plus a one-pixel rule at half height starting at x 28.
    ''' Example: a 100×6 clip gives a rule at y 3, 76 pixels wide. Other items are decorated only
    ''' when they are not the hovered one.
    ''' </summary>
    Private Sub 画菜单背景(ByVal sender As Object, ByVal e As PaintEventArgs)

        Using bc As New SolidBrush(菜单辅色)

        If TypeOf sender Is ToolStripSeparator Then
            Using 底色刷 As New SolidBrush(主背景色)
                e.Graphics.FillRectangle(底色刷, e.ClipRectangle)
            End Using
            e.Graphics.FillRectangle(bc, New RectangleF(-9, 0, 31, 24))
            e.Graphics.FillRectangle(bc, New RectangleF(28, e.ClipRectangle.Height / 2, e.ClipRectangle.Width - 24, 1))
        Else

            ' The hovered item keeps its normal rendering, so the margin square and icon overlay
            ' appear only on items the pointer is not over.
            If DirectCast(sender, ToolStripItem).Name <> MouseMoveMenuName Then
                Try
                    ' A 24×24 square in 菜单辅色 forms the margin, and the item's image is redrawn on
                    ' top, scaled to 16×16 at (4, 4). Drawing errors are ignored.
                    e.Graphics.FillRectangle(bc, New RectangleF(0, 0, 24, 24))

                    If DirectCast(sender, ToolStripItem).Image IsNot Nothing Then

                        e.Graphics.DrawImage(DirectCast(sender, ToolStripItem).Image, 4, 4, 16, 16)
                    End If
                    If TypeOf sender Is ToolStripMenuItem Then
                        ' Only ToolStripMenuItem has Checked; the tick image from resources is
                        ' drawn over the icon at the same 16×16 position.
                        If DirectCast(sender, ToolStripMenuItem).Checked Then
                            e.Graphics.DrawImage(My.Resources.Resources.勾, 4, 4, 16, 16)
                        End If
                    End If


                Catch ex As Exception

                End Try
            End If
        End If
        End Using


    End Sub

#End Region

    ''' <summary>
    ''' A COM-visible wrapper that holds a window wrapper; the constants below are the class,
    ''' interface and events identifiers given to ComClass. COM creation goes through the public
    ''' parameterless constructor.
    ''' </summary>
    <ComClass(priteviaexternal扩展对象.ClassId, priteviaexternal扩展对象.InterfaceId, priteviaexternal扩展对象.EventsId)> _
    Public Class priteviaexternal扩展对象

        Public Const ClassId As String = "3d84419c-7028-4040-8e03-d288e7c9a578"
        Public Const InterfaceId As String = "097959bd-15ac-4a5c-a051-96217e87a6a2"
        Public Const EventsId As String = "ad2e7809-5c92-4128-9b81-5a12f7b16f2c"

        Private _window As priteviawindow扩展对象

        ''' <summary>
        ''' Leaves _window as Nothing, so the window property returns Nothing unless the HTMLWindow2
        ''' constructor was used.
        ''' </summary>
        Public Sub New()

        End Sub
        ''' <summary>
        ''' Builds a priteviawindow扩展对象 around the given window, which in turn wraps that window's
        ''' document.
        ''' </summary>
        Public Sub New(ByVal pWindow As mshtml.HTMLWindow2)
            MyClass.New()
            _window = New priteviawindow扩展对象(pWindow)
        End Sub

        Public ReadOnly Property window() As priteviawindow扩展对象
            Get
                Return _window
            End Get
        End Property

    End Class

#Region "priteviawindow扩展对象"
    <ComClass(priteviawindow扩展对象.ClassId, priteviawindow扩展对象.InterfaceId, priteviawindow扩展对象.EventsId)> _
    Partial Public Class priteviawindow扩展对象

        ''' <summary>
        ''' These identifiers are passed to the ComClass attribute for this wrapper and differ from
        ''' those of priteviaexternal扩展对象.
        ''' </summary>
        Public Const ClassId As String = "3d84419c-7028-4040-8e03-d288e7c9a579"
        Public Const InterfaceId As String = "097959bd-15ac-4a5c-a051-96217e87a6a3"
        Public Const EventsId As String = "ad2e7809-5c92-4128-9b81-5a12f7b16f2d"

        ''' <summary>
        ''' Creates only the event object; _Window and _Document stay Nothing, so the forwarding
        ''' members need the window constructor.
        ''' </summary>
        Public Sub New()
            _event = New priteviawindowevent扩展对象()
        End Sub


        ''' <summary>
        ''' MyClass.New runs first so that _event exists before the window and document are stored.
        ''' </summary>
        Public Sub New(ByVal oWindow As HTMLWindow2)
            MyClass.New()
            _Window = oWindow
            _Document = New priteviadocument扩展对象(_Window.document)

        End Sub

        ''' <summary>
        ''' Receives the calls that the rewrite in 扩展功能_Click makes from new ActiveXObject.
        ''' CreateObject with an empty Location creates the object locally; a server name requests
        ''' it from that machine.
        ''' </summary>
        Public Function getActiveXObject(ByVal ServernameDotTypename As String, Optional ByVal Location As String = "") As Object
            Return CreateObject(ServernameDotTypename, Location)
        End Function

        ''' <summary>
        ''' From here on, members forward to the same-named member of the wrapped window, so script
        ''' code written against the standard window object finds those names on this wrapper.
        ''' </summary>
        Public Sub alert(Optional ByVal message As String = "")
            _Window.alert(message)
        End Sub

        ''' <summary>
        ''' Returns the wrapped window's result of attaching the handler; pdisp is passed through
        ''' unchanged.
        ''' </summary>
        Public Function attachEvent(ByVal [event] As String, ByVal pdisp As Object) As Boolean
            Return _Window.attachEvent([event], pdisp)
        End Function

        Public Sub blur()
            _Window.blur()
        End Sub

        Public Sub clearInterval(ByVal timerID As Integer)
            _Window.clearInterval(timerID)
        End Sub

        Public Sub clearTimeout(ByVal timerID As Integer)
            _Window.clearTimeout(timerID)
        End Sub

        Public ReadOnly Property clientInformation() As mshtml.HTMLNavigator
            Get
                Return _Window.clientInformation
            End Get
        End Property

        Public ReadOnly Property clipboardData() As mshtml.IHTMLDataTransfer
            Get
                Return _Window.clipboardData
            End Get
        End Property

        Public Sub close()
            _Window.close()
        End Sub

        Public ReadOnly Property closed() As Boolean
            Get
                Return _Window.closed
            End Get
        End Property

        Public Function confirm(Optional ByVal message As String = "") As Boolean
            Return _Window.confirm(message)
        End Function

        Public Function createPopup(Optional ByRef varArgIn As Object = Nothing) As Object
            Return _Window.createPopup(varArgIn)
        End Function

        Public Property defaultStatus() As String
            Get
                Return _Window.defaultStatus
            End Get
            Set(ByVal value As String)
                _Window.defaultStatus = value
            End Set
        End Property

        Public Sub detachEvent(ByVal [event] As String, ByVal pdisp As Object)
            _Window.detachEvent([event], pdisp)
        End Sub


        ''' <summary>
        ''' Declared Friend, so code in this assembly can use it, but it is not part of the COM
        ''' interface that the ComClass attribute generates for script.
        ''' </summary>
        Friend ReadOnly Property document() As priteviadocument扩展对象
            Get
                Return _Document
            End Get
        End Property

        ''' <summary>
        ''' Every read copies the wrapper's current 当前HtmlElementEventArgs into the event object
        ''' first, so those arguments must be set before event is read. Like document, it is Friend.
        ''' </summary>
        Friend ReadOnly Property [event]() As priteviawindowevent扩展对象
            Get
                _event.当前HtmlElementEventArgs = 当前HtmlElementEventArgs
                Return _event
            End Get
        End Property

        ''' <summary>
        ''' Defaults to JScript when no language is given.
        ''' </summary>
        Public Function execScript(ByVal code As String, Optional ByVal language As String = "JScript") As Object
            Return _Window.execScript(code, language)
        End Function

        ''' <summary>
        ''' Returns a fixed string rather than the host's external object, so script reading
        ''' window.external gets text.
        ''' </summary>
        Public ReadOnly Property external() As Object
            Get
                Return "备用"
            End Get
        End Property

        Public Sub focus()
            _Window.focus()
        End Sub

        Public ReadOnly Property frameElement() As mshtml.IHTMLFrameBase
            Get
                Return _Window.frameElement
            End Get
        End Property

        Public ReadOnly Property frames() As mshtml.FramesCollection
            Get
                Return _Window.frames
            End Get
        End Property

        Public ReadOnly Property history() As mshtml.HTMLHistory
            Get
                Return _Window.history
            End Get
        End Property

        Public ReadOnly Property Image() As mshtml.HTMLImageElementFactory
            Get
                Return _Window.Image
            End Get
        End Property

        ''' <summary>
        ''' item and length forward frame access by index and the frame count of the wrapped window.
        ''' </summary>
        Public Function item(ByRef pvarIndex As Object) As Object
            Return _Window.item(pvarIndex)
        End Function

        Public ReadOnly Property length() As Integer
            Get
                Return _Window.length
            End Get
        End Property

        Public ReadOnly Property location() As mshtml.HTMLLocation
            Get
                Return _Window.location
            End Get
        End Property

        Public Sub moveBy(ByVal x As Integer, ByVal y As Integer)
            _Window.moveBy(x, y)
        End Sub

        Public Sub moveTo(ByVal x As Integer, ByVal y As Integer)
            _Window.moveTo(x, y)
        End Sub

        Public Property name() As String
            Get
                Return _Window.name
            End Get
            Set(ByVal value As String)
                _Window.name = value
            End Set
        End Property

        Public Sub navigate(ByVal url As String)
            _Window.navigate(url)
        End Sub

        Public ReadOnly Property navigator() As mshtml.HTMLNavigator
            Get
                Return _Window.navigator
            End Get
        End Property

        Public Property offscreenBuffering() As String
            Get
                Return _Window.offscreenBuffering
            End Get
            Set(ByVal value As String)
                _Window.offscreenBuffering = value
            End Set
        End Property

        Public Property onafterprint() As String
            Get
                Return _Window.onafterprint
            End Get
            Set(ByVal value As String)
                _Window.onafterprint = value
            End Set
        End Property

        Public Property onbeforeprint() As String
            Get
                Return _Window.onbeforeprint
            End Get
            Set(ByVal value As String)
                _Window.onbeforeprint = value
            End Set
        End Property

        Public Property onbeforeunload() As String
            Get
                Return _Window.onbeforeunload
            End Get
            Set(ByVal value As String)
                _Window.onbeforeunload = value
            End Set
        End Property

        Public Property onblur() As String
            Get
                Return _Window.onblur
            End Get
            Set(ByVal value As String)
                _Window.onblur = value
            End Set
        End Property

        Public Property onerror() As String
            Get
                Return _Window.onerror
            End Get
            Set(ByVal value As String)
                _Window.onerror = value
            End Set
        End Property

        Public Property onfocus() As String
            Get
                Return _Window.onfocus
            End Get
            Set(ByVal value As String)
                _Window.onfocus = value
            End Set
        End Property

        Public Property onhelp() As String
            Get
                Return _Window.onhelp
            End Get
            Set(ByVal value As String)
                _Window.onhelp = value
            End Set
        End Property

        Public Property onload() As String
            Get
                Return _Window.onload
            End Get
            Set(ByVal value As String)
                _Window.onload = value
            End Set
        End Property

        Public Property onresize() As String
            Get
                Return _Window.onresize
            End Get
            Set(ByVal value As String)
                _Window.onresize = value
            End Set
        End Property

        Public Property onscroll() As String
            Get
                Return _Window.onscroll
            End Get
            Set(ByVal value As String)
                _Window.onscroll = value
            End Set
        End Property

        Public Property onunload() As String
            Get
                Return _Window.onunload
            End Get
            Set(ByVal value As String)
                _Window.onunload = value
            End Set
        End Property

        ''' <summary>
        ''' Calls open through the wrapped window's own window property.
        ''' </summary>
        Public Function open(Optional ByVal url As String = "", Optional ByVal name As String = "", Optional ByVal features As String = "", Optional ByVal replace As Boolean = False) As IHTMLWindow2
            Return _Window.window.open(url, name, features, replace)
        End Function

        Public Property opener() As Control
            Get
                Return _Window.opener
            End Get
            Set(ByVal value As Control)
                _Window.opener = value
            End Set
        End Property

        Public ReadOnly Property [Option]() As mshtml.HTMLOptionElementFactory
            Get
                Return _Window.Option
            End Get
        End Property

        Public ReadOnly Property parent() As mshtml.IHTMLWindow2
            Get
                Return _Window.parent
            End Get
        End Property

        Public Sub [print]()
            _Window.print()
        End Sub

        ''' <summary>
        ''' The default text passed to the prompt is the string "undefined" when none is given.
        ''' </summary>
        Public Function prompt(Optional ByVal message As String = "", Optional ByVal defstr As String = "undefined") As Object
            Return _Window.prompt(message, defstr)
        End Function

        Public Sub resizeBy(ByVal x As Integer, ByVal y As Integer)
            _Window.resizeBy(x, y)
        End Sub

        Public Sub resizeTo(ByVal x As Integer, ByVal y As Integer)
            _Window.resizeTo(x, y)
        End Sub

        Public ReadOnly Property screen() As mshtml.IHTMLScreen
            Get
                Return _Window.screen
            End Get
        End Property

        Public ReadOnly Property screenLeft() As Integer
            Get
                Return _Window.screenLeft
            End Get
        End Property

        Public ReadOnly Property screenTop() As Integer
            Get
                Return _Window.screenTop
            End Get
        End Property

        Public Sub scroll(ByVal x As Integer, ByVal y As Integer)
            _Window.scroll(x, y)
        End Sub

        Public Sub scrollBy(ByVal x As Integer, ByVal y As Integer)
            _Window.scrollBy(x, y)
        End Sub

        Public Sub scrollTo(ByVal x As Integer, ByVal y As Integer)
            _Window.scrollTo(x, y)
        End Sub

        Public ReadOnly Property self() As mshtml.IHTMLWindow2
            Get
                Return _Window.self
            End Get
        End Property

        ''' <summary>
        ''' setInterval and setTimeout pass the expression and language by reference and return the
        ''' window's timer ID, which clearInterval and clearTimeout take back.
        ''' </summary>
        Public Function setInterval(ByRef expression As Object, ByVal msec As Integer, Optional ByRef language As Object = Nothing) As Integer
            Return _Window.setInterval(expression, msec, language)
        End Function

        Public Function setTimeout(ByRef expression As Object, ByVal msec As Integer, Optional ByRef language As Object = Nothing) As Integer
            Return _Window.setTimeout(expression, msec, language)
        End Function

        Public Sub showHelp(ByVal helpURL As String, Optional ByVal helpArg As Object = Nothing, Optional ByVal features As String = "")
            _Window.showHelp(helpURL, helpArg, features)
        End Sub

        Public Function showModalDialog(ByVal dialog As String, Optional ByRef varArgIn As Object = Nothing, Optional ByRef varOptions As Object = Nothing) As Object
            Return _Window.showModalDialog(dialog, varArgIn, varOptions)
        End Function

        Public Function showModelessDialog(Optional ByVal url As String = "", Optional ByRef varArgIn As Object = Nothing, Optional ByRef options As Object = Nothing) As mshtml.IHTMLWindow2
            Return _Window.showModelessDialog(url, varArgIn, options)
        End Function

        Public Property status() As String
            Get
                Return _Window.status
            End Get
            Set(ByVal value As String)
                _Window.status = value
            End Set
        End Property

        Public ReadOnly Property top() As mshtml.IHTMLWindow2
            Get
                Return _Window.top
            End Get
        End Property

        ''' <summary>
        ''' Returns the underlying window itself, not this wrapper, so window.window in script
        ''' leaves the wrapper.
        ''' </summary>
        Public ReadOnly Property window() As mshtml.IHTMLWindow2
            Get
                Return _Window.window
            End Get
        End Property



        ''' <summary>
        ''' Set only by the HTMLWindow2 constructor; every forwarding member reads it.
        ''' </summary>
        Friend _Window As HTMLWindow2
        Friend _Document As priteviadocument扩展对象
        Friend _event As priteviawindowevent扩展对象
        ''' <summary>
        ''' 扩展功能_Click fills this field before reading event, and the event getter copies it on each
        ''' read.
        ''' </summary>
        Friend 当前HtmlElementEventArgs As priteviaElementEventArgs

    End Class

#End Region


End Class
