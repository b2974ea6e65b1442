' Shows a web page inside an editor container. 转向 downloads the address into a temporary file,
' reads it, picks a document type and loads the source into a new HTML文档. As the document reports
' added nodes, _Html文档_文档已被更新 dispatches on the tag name and asks 编辑器 to create an element window
' for each handled tag under the control of the node's parent. Until a child element exists,
' painting shows a placeholder message. Resizing hands the window rectangle to the first child
' when that child is an Html元素控件.
Imports System.Drawing.Drawing2D
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.扩展函数
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.网页控件.元素控件
Imports AlriTia.midalix.浏览器.内核.扩展标记类库
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Html

Friend Class 页面窗口
    Inherits 窗口

    ''' <summary>
    ''' Declared WithEvents so that 文档已被更新 reaches the handler below; any assignment, whether in 转向
    ''' or through Html文档, moves the subscription to the new document.
    ''' </summary>
    Private WithEvents _Html文档 As HTML文档
    Private _容器控件 As 编辑器
    Private _背景色 As Color = Color.White
    ''' <summary>
    ''' Set by 转向 before loading; while it is False the update handler ignores every event, so an
    ''' HTML4 page builds no element windows here.
    ''' </summary>
    Friend 配置选项_启用HTML5 As Boolean = True

    Friend Sub New(容器 As 编辑器)
        MyBase.New(容器.Handle)
        _容器控件 = 容器
    End Sub
    ''' <summary>
    ''' 处理WM_PAINT消息
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        ' The placeholder is drawn only while there is no child element; after that, only the base
        ' OnPaint runs.
        If 子元素集.Count = 0 Then
            e.Graphics.Clear(_背景色)
            ' Centered on the window rectangle, offset by 50,20. For a 400x300 window, the point is
            ' (150,130), also on a partial repaint.
            Using 画刷 As New LinearGradientBrush(New Point(0, 0), New Point(100, 30), _
                                                                     Color.Red, Color.Blue)
                ' The divisions by 2 give non-integers that are rounded when converted for Point,
                ' so a width of 401 gives 200.5 - 50 = 150.5, which rounds to 150. The gradient
                ' spans (0,0) to (100,30) in window coordinates and repeats beyond that.
                e.Graphics.DrawString("pritevia内核" & vbNewLine & "   " & "正在打开页面！", _
                                 _容器控件.Font, 画刷, _
                                 New Point(窗口矩形.Width / 2 - 50, 窗口矩形.Height / 2 - 20))
            End Using
        End If
    End Sub
    ''' <summary>
    ''' 处理WM_SIZE消息
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        ' Only the first child follows the size, and only if it is an Html元素控件. It always receives
        ' the new rectangle, and it is also repainted unless it is both narrower and shorter than
        ' the window: a 300x200 child in a 400x300 window only gets the rectangle, while a
        ' 500-wide child is also repainted.
        If 子元素集.Count > 0 AndAlso TypeOf 子元素集(0) Is Html元素控件 Then
            If CType(子元素集(0), Html元素控件).宽 < 窗口矩形.Width Then
                If CType(子元素集(0), Html元素控件).高 < 窗口矩形.Height Then
                    CType(子元素集(0), Html元素控件).窗口矩形 = 窗口矩形
                Else
                    CType(子元素集(0), Html元素控件).窗口矩形 = 窗口矩形
                    CType(子元素集(0), Html元素控件).触发WM_PAINT()
                End If
            Else
                CType(子元素集(0), Html元素控件).窗口矩形 = 窗口矩形
                CType(子元素集(0), Html元素控件).触发WM_PAINT()
            End If
        End If
    End Sub
    Private Enum 文档类型
        HTML4
        HTML5
        XHTML1
        XHTML2
        XML
    End Enum
    ''' <summary>
    ''' Each step can throw; a failure in creating the folder, downloading or reading leaves 转向
    ''' before _Html文档 is replaced, so the previous document stays. Every call writes a new
    ''' Guid-named file, and the bytes are decoded as GB2312 whatever encoding the page declares.
    ''' </summary>
    Friend Sub 转向(Url As String)
        Dim 临时文件夹 As String = My.Application.Info.DirectoryPath & "\临时文件\Pages\"
        Dim 临时文件路径 As String = 临时文件夹 & Guid.NewGuid.ToString
        ' The page at Url (a local file or an http address) is fetched into the temporary file.
        My.Computer.FileSystem.CreateDirectory(临时文件夹)
        My.Computer.Network.DownloadFile(Url, 临时文件路径)
        Dim 文档源码 As String
        文档源码 = My.Computer.FileSystem.ReadAllText(临时文件路径, System.Text.Encoding.GetEncoding("GB2312"))
        Dim 文档类型 As 文档类型
        文档类型 = 获取文档类型(文档源码)
        Select Case 文档类型
            Case Is = 页面窗口.文档类型.HTML4
                配置选项_启用HTML5 = False
                _Html文档 = New HTML文档
                '如果将节点添加到子节点集，请忽略这行；否则请依照将节点添加到内容节点模板中的代码写法
                _Html文档.控件 = Me
                _Html文档.加载Html源码(文档源码)
            Case Is = 页面窗口.文档类型.HTML5
                配置选项_启用HTML5 = True
                _Html文档 = New HTML文档
                '如果将节点添加到子节点集，请忽略这行；否则请依照将节点添加到内容节点模板中的代码写法
                _Html文档.控件 = Me
                _Html文档.加载Html源码(文档源码)
            ' These cases change nothing, since _Html文档 and 配置选项_启用HTML5 keep their previous
            ' values; 获取文档类型 never returns these values anyway.
            Case Is = 页面窗口.文档类型.XHTML1

            Case Is = 页面窗口.文档类型.XHTML2

            Case Is = 页面窗口.文档类型.XML

        End Select
    End Sub

    ''' <summary>
    ''' 获取或设置窗口所代表的Html文档
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property Html文档 As HTML文档
        Get
            Return _Html文档
        End Get
        Set(value As HTML文档)
            _Html文档 = value
        End Set
    End Property

    Private Sub XHTML2处理html标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)

    End Sub
    Private Sub XHTML1处理html标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)

    End Sub
    ''' <summary>
    ''' Only the parent's own control is checked for being a 布局窗口基, and if it has a control of
    ''' another type nothing is added. Only when the parent has no control is the container node's
    ''' control used instead. The "#text" result is cast to 文本单元 and given the node's 内部代码, and the
    ''' text node's own 控件 is left unset.
    ''' </summary>
    Private Sub HTML5处理文本单元(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Dim e As 元素
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                If Not 被更新的节点.父节点.控件 Is Nothing Then
                    If TypeOf 被更新的节点.父节点.控件 Is 布局窗口基 Then
                        e = 编辑器.添加元素控件窗口(CType(被更新的节点.父节点.控件, 布局窗口基), "#text")
                        CType(e, 文本单元).文本 = 被更新的节点.内部代码
                    End If
                ElseIf Not 被更新的节点.父容器节点 Is Nothing Then
                    If Not 被更新的节点.父容器节点.控件 Is Nothing Then
                        e = 编辑器.添加元素控件窗口(被更新的节点.父容器节点.控件, "#text")
                        CType(e, 文本单元).文本 = 被更新的节点.内部代码
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The html element is the only one attached to this page window itself; every other tag hangs
    ''' under 父节点.控件, so it relies on the parent's added-node event having stored a control first.
    ''' </summary>
    Private Sub HTML5处理html标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加文档元素窗口(Me, "html")
        End Select
    End Sub

    ''' <summary>
    ''' The same pattern repeats for each tag below: 父节点.控件 is passed unchecked, so a tag whose
    ''' parent got no control here, such as a child of head, is given Nothing as its parent.
    ''' </summary>
    Private Sub HTML5处理body标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "body")
        End Select
    End Sub

    Private Sub HTML5处理area标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "area")
        End Select
    End Sub

    Private Sub HTML5处理div标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "div")
        End Select
    End Sub

    Private Sub HTML5处理form标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "form")
        End Select
    End Sub

    Private Sub HTML5处理img标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "img")
        End Select
    End Sub

    Private Sub HTML5处理input标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "input")
        End Select
    End Sub

    Private Sub HTML5处理map标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "map")
        End Select
    End Sub

    Private Sub HTML5处理p标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)
        Select Case 更新类型
            Case Is = HTML文档.文档更新类型.新添加的节点
                被更新的节点.控件 = 编辑器.添加元素控件窗口(被更新的节点.父节点.控件, "p")
        End Select
    End Sub
    Private Sub HTML4处理html标记(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型)

    End Sub
    ''' <summary>
    ''' Names are lower-cased first, so "DIV" and "div" take the same branch. Names with an empty
    ''' Case, such as head, script or title, and names not listed get no control. Only 新添加的节点 leads
    ''' to any change; the other update types do nothing here.
    ''' </summary>
    Private Sub _Html文档_文档已被更新(被更新的节点 As HTML节点, 更新类型 As HTML文档.文档更新类型) Handles _Html文档.文档已被更新
        If 配置选项_启用HTML5 Then
            Select Case 更新类型
                Case Is = HTML文档.文档更新类型.新添加的节点
                    Select Case 被更新的节点.名称.ToLower
                        Case Is = "area"
                            HTML5处理area标记(被更新的节点, 更新类型)
                        Case Is = "body"
                            HTML5处理body标记(被更新的节点, 更新类型)
                        Case Is = "html"
                            HTML5处理html标记(被更新的节点, 更新类型)
                        Case Is = "div"
                            HTML5处理div标记(被更新的节点, 更新类型)
                        Case Is = "form"
                            HTML5处理form标记(被更新的节点, 更新类型)
                        Case Is = "head"
                        Case Is = "img"
                            HTML5处理img标记(被更新的节点, 更新类型)
                        Case Is = "input"
                            HTML5处理input标记(被更新的节点, 更新类型)
                        Case Is = "base"
                        Case Is = "link"
                        Case Is = "map"
                            HTML5处理map标记(被更新的节点, 更新类型)
                        Case Is = "meta"
                        Case Is = "p"
                            HTML5处理p标记(被更新的节点, 更新类型)
                        Case Is = "script"
                        Case Is = "style"
                        Case Is = "title"
                        Case Is = "#text"
                            HTML5处理文本单元(被更新的节点, 更新类型)
                    End Select
                Case Is = HTML文档.文档更新类型.重构子节点
                Case Is = HTML文档.文档更新类型.重构父节点
                    Dim e As 元素
                    For Each e In CType(被更新的节点.父节点.控件, 布局窗口基)
                    Next
                Case Is = HTML文档.文档更新类型.删除的节点
                Case Is = HTML文档.文档更新类型.替换节点
                Case Is = HTML文档.文档更新类型.节点属性更新
                Case Is = HTML文档.文档更新类型.节点内部代码更新
                Case Is = HTML文档.文档更新类型.子节点集有序号更新
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 获取文档类型
    ''' </summary>
    ''' <param name="源码"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 获取文档类型(ByVal 源码 As String) As 文档类型
        ' Whatever the two scans return, the result is HTML5. i stays 0 because the start is
        ' passed by value, and only j and l receive end positions.
        Dim i, j, k, l As Integer
        i = 0
        Dim str1 As String = 获取Xml文档声明(源码, i, j)
        Dim str2 As String = 获取Html文档声明(源码, k, l)
        Return 文档类型.HTML5
    End Function

    ''' <summary>
    ''' Walks the source one char at a time. Each "&lt;" followed by "?" records its index as the
    ''' start and the walk continues; the first "&lt;" followed by anything else ends it, so a
    ''' source that opens with a doctype yields "". For "&lt;?xml version="1.0"?&gt;&lt;html&gt;",
    ''' the start is 0, the walk stops at index 21, and the 21-char declaration is returned. Sources
    ''' shorter than 7 chars return "".
    ''' </summary>
    Private Function 获取Xml文档声明(源码 As String, Optional 搜索起始位置 As Integer = 0, Optional ByRef 搜索结束位置 As Integer = -1) As String
        Dim isXmlHeaderBegin As Boolean = False
        Dim i As Integer
        If 源码.Length >= "<?xml?>".Length Then
            For i = 0 To 源码.Length - 1
                Select Case 源码.Substring(i, 1)
                    Case Is = "<"
                        ' Mid gives "" past the end of the source.
                        Select Case Mid(源码, i + 2, 1)
                            Case Is = "?"
                                isXmlHeaderBegin = True
                                搜索起始位置 = i
                            Case Else
                                Exit For
                        End Select
                End Select
            Next i
            ' InStr is 1-based, so starting at position 搜索起始位置+1 means starting at the recorded
            ' "<", and subtracting 1 turns its result into the 0-based index of ">". Because
            ' 搜索起始位置 is ByVal, only the end index reaches the caller.
            If isXmlHeaderBegin Then
                搜索结束位置 = InStr(搜索起始位置 + 1, 源码, ">") - 1
                Return 源码.Substring(搜索起始位置, 搜索结束位置 - 搜索起始位置 + 1)
            End If
            Return ""
        Else
            Return ""
        End If

    End Function

    ''' <summary>
    ''' Uses the same walk, but a start is a "&lt;" followed by "!" and not by "--", so a leading
    ''' comment or a leading &lt;?xml ...?&gt; ends the walk and gives "". For "&lt;!DOCTYPE
    ''' html&gt;&lt;html&gt;", the start is 0, the first "&gt;" is at index 14, and the 15-char
    ''' doctype is returned. Sources shorter than 10 chars return "".
    ''' </summary>
    Private Function 获取Html文档声明(源码 As String, Optional 搜索起始位置 As Integer = 0, Optional ByRef 搜索结束位置 As Integer = -1) As String
        Dim isHtmlHeaderBegin As Boolean = False
        Dim i As Integer
        If 源码.Length >= "<!DOCTYPE>".Length Then
            For i = 0 To 源码.Length - 1
                Select Case 源码.Substring(i, 1)
                    Case Is = "<"
                        ' Mid gives "" past the end of the source.
                        Select Case Mid(源码, i + 2, 1) = "!" AndAlso Mid(源码, i + 3, 2) <> "--"
                            Case Is = True
                                isHtmlHeaderBegin = True
                                搜索起始位置 = i
                            Case Else
                                Exit For
                        End Select
                End Select
            Next i
            If isHtmlHeaderBegin Then
                搜索结束位置 = InStr(搜索起始位置 + 1, 源码, ">") - 1
                Return 源码.Substring(搜索起始位置, 搜索结束位置 - 搜索起始位置 + 1)
            End If
            Return ""
        Else
            Return ""
        End If
    End Function
End Class
