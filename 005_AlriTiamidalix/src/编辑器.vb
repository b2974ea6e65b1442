' Hosts a 页面窗口 that is sized to this control's client area, and maps HTML tag names to element
' controls. The constructor creates the 页面窗口 only after InitializeComponent, and every later
' resize copies the current client rectangle into it. Navigation goes through 转向, which records
' the URL as the title before handing it to the page window. Both shared factories lower-case a
' tag name and build a control bound to the given parent. Names without a builder yield Nothing,
' so callers must check the result.
Imports System.ComponentModel
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.网页控件.元素控件
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.网页控件

Public Class 编辑器

    ''' <summary>
    ''' Created in New and Nothing until then, which is why the SizeChanged handler returns early
    ''' when it is unset.
    ''' </summary>
    Friend 页面窗口 As 页面窗口
    ''' <summary>
    ''' Assigned only in 转向, so it holds the last URL navigated to and is read back through 标题.
    ''' </summary>
    Friend _标题 As String
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        页面窗口 = New 页面窗口(Me)
        页面窗口.窗口矩形 = Me.ClientRectangle
    End Sub
    Private Sub 编辑器_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Mono raises SizeChanged while New creates the handle, before 页面窗口 is assigned.
        If 页面窗口 Is Nothing Then Return
        ' Whichever way the size changed, the page window takes the current client rectangle, so
        ' it never keeps a stale size.
        If 页面窗口.窗口矩形.Width < Me.ClientRectangle.Width AndAlso 页面窗口.窗口矩形.Height < Me.ClientRectangle.Height Then
            页面窗口.窗口矩形 = Me.ClientRectangle
        Else
            页面窗口.窗口矩形 = Me.ClientRectangle
        End If
    End Sub
    Friend ReadOnly Property 标题() As String
        Get
            Return _标题
        End Get
    End Property
    ''' <summary>
    ''' The title is stored before the page window navigates, so it holds the new URL even if that
    ''' navigation throws.
    ''' </summary>
    Public Overridable Sub 转向(ByVal Url As String)
        _标题 = Url
        页面窗口.转向(Url)
    End Sub

    ''' <summary>
    ''' Each builder below only constructs its control against the given parent and returns it.
    ''' </summary>
    Private Shared Function 添加Html元素控件(ByVal 父元素控件 As 页面窗口) As Html元素控件
        Return New Html元素控件(父元素控件)
    End Function
    Private Shared Function 添加Body元素控件(ByVal 父元素控件 As 布局窗口基) As Body元素控件
        Return New Body元素控件(父元素控件)
    End Function
    Private Shared Function 添加Area元素控件(ByVal 父元素控件 As 布局窗口基) As Area元素控件
        Return New Area元素控件(父元素控件)
    End Function
    Private Shared Function 添加Div元素控件(ByVal 父元素控件 As 布局窗口基) As Div元素控件
        Return New Div元素控件(父元素控件)
    End Function
    Private Shared Function 添加Form元素控件(ByVal 父元素控件 As 布局窗口基) As Form元素控件
        Return New Form元素控件(父元素控件)
    End Function
    Private Shared Function 添加Img元素控件(ByVal 父元素控件 As 布局窗口基) As Img元素控件
        Return New Img元素控件(父元素控件)
    End Function
    Private Shared Function 添加Input元素控件(ByVal 父元素控件 As 布局窗口基) As Input元素控件
        Return New Input元素控件(父元素控件)
    End Function
    Private Shared Function 添加Map元素控件(ByVal 父元素控件 As 布局窗口基) As Map元素控件
        Return New Map元素控件(父元素控件)
    End Function
    Private Shared Function 添加P元素控件(ByVal 父元素控件 As 布局窗口基) As P元素控件
        Return New P元素控件(父元素控件)
    End Function
    Private Shared Function 添加文本单元(ByVal 父元素控件 As 布局窗口基) As 文本单元
        ' Text runs always use a 12-point 宋体 font, and DirectCast throws InvalidCastException when
        ' the parent is not a 流布局窗口.
        Return New 文本单元(New Font("宋体", 12), DirectCast(父元素控件, 流布局窗口))
    End Function
    ''' <summary>
    ''' Only "html", in any letter case, builds a control; every other name returns Nothing. A
    ''' Nothing name throws in ToLower.
    ''' </summary>
    Friend Shared Function 添加文档元素窗口(ByVal 父窗口 As 页面窗口, Optional ByVal 标记名称 As String = "html") As Html元素控件
        Select Case 标记名称.ToLower
            Case "html"
                Return 添加Html元素控件(父窗口)
            Case Else
        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' The name is lower-cased first, so "DIV" and "div" both give a Div元素控件. Listed tags without a
    ''' Return, such as "span" or "table", fall out of the Select like unknown names and return
    ''' Nothing, as does any name that reaches Case Else.
    ''' </summary>
    Friend Shared Function 添加元素控件窗口(ByVal 父控件 As 布局窗口基, ByVal 标记名称 As String) As 元素
        Select Case 标记名称.ToLower
            Case "#text" : Return 添加文本单元(父控件)
            Case "body" : Return 添加Body元素控件(父控件)
            Case "a"
            Case "abbr"
            Case "address"
            Case "area" : Return 添加Area元素控件(父控件)
            Case "artical"
            Case "aside"
            Case "audio"
            Case "b"
            Case "bdo"
            Case "blockquote"
            Case "br"
            Case "button"
            Case "canvas"
            Case "caption"
            Case "center"
            Case "cite"
            Case "code"
            Case "col"
            Case "colgroup"
            Case "command"
            Case "datagrid"
            Case "datalist"
            Case "datatemplate"
            Case "dd"
            Case "del"
            Case "details"
            Case "dialog"
            Case "div" : Return 添加Div元素控件(父控件)
            Case "dfn"
            Case "dl"
            Case "dt"
            Case "em"
            Case "embed"
            Case "event-source"
            Case "fieldset"
            Case "figure"
            Case "font"
            Case "footer"
            Case "form" : Return 添加Form元素控件(父控件)
            Case "frame"
            Case "frameset"
            ' All six heading levels share one empty case, so each of them returns Nothing.
            Case "h1", "h2", "h3", "h4", "h5", "h6"
            Case "header"
            Case "hr"
            Case "i"
            Case "iframe"
            Case "img" : Return 添加Img元素控件(父控件)
            Case "input" : Return 添加Input元素控件(父控件)
            Case "ins"
            Case "kbd"
            Case "label"
            Case "legend"
            Case "li"
            Case "m"
            Case "map" : Return 添加Map元素控件(父控件)
            Case "menu"
            Case "meter"
            Case "nav"
            Case "nest"
            Case "noframes"
            Case "noscript"
            Case "object"
            Case "ol"
            Case "optgroup"
            Case "option"
            Case "output"
            Case "p" : Return 添加P元素控件(父控件)
            Case "param"
            Case "pre"
            Case "progress"
            Case "q"
            Case "rule"
            Case "s"
            Case "samp"
            Case "section"
            Case "select"
            Case "source"
            Case "span"
            Case "strong"
            Case "sub"
            Case "sup"
            Case "table"
            Case "tbody"
            Case "td"
            Case "textarea"
            Case "tfoot"
            Case "th"
            Case "thead"
            Case "time"
            Case "tr"
            Case "u"
            Case "ul"
            Case "var"
            Case "video"
            Case Else
        End Select
        Return Nothing
    End Function
End Class
