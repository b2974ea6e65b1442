' Handles mouse and script events from the embedded web browser control, decides what kind of
' element was clicked, and wraps the control's navigation, clipboard and dialog commands.
' Mouse-over stores the hovered element. Mouse-up reads that element and the current status text
' to set the ClickA, ClickImg, ClickArea, ClickObject and ClickText flags and the link and target,
' then picks which right-click menu items are shown. The same flags filter the extension submenu,
' which is rebuilt from the registry on hover and cleared when the menu closes. Setting Url
' normalises the string and maps special addresses to local files before navigating.
#Region " 导入命名空间 "
Imports System.Xml
Imports AlriTia.midalix.浏览器.公共.数据
Imports AlriTia.midalix.浏览器.设置
Imports AlriTia.midalix.浏览器.扩展部件
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件
Imports AlriTia.midalix.浏览器.公共
Imports AlriTia.midalix.浏览器.应用程序
Imports AlriTia.midalix.浏览器.公共.方法
Imports AlriTia.midalix.浏览器.公共.类
#End Region

Partial Public Class Web浏览器页面窗体
    Inherits 页面窗体

    ''' <summary>
    ''' Runs on each mouse-up in the document. It depends on TheMouseOver having stored 当前进入元素 and
    ''' on 当前StatusText holding the hovered link text. Its results are the Click flags, 实质Link and
    ''' 实质Target, and on a right click the visibility of every item in the page menu.
    ''' </summary>
    Private Sub TheMouseUp(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        ' The Static flag keeps its value across calls, so the body runs on the first, third,
        ' fifth and later calls. Every second call only resets the flag and returns early, leaving
        ' the flags, link and target from the previous handled call in place.
        Static 处理MouseUp事件标记 As Boolean = False

        当前鼠标参数 = e

        当前HtmlElementEventArgs = New priteviaElementEventArgs(e)

        ' Stays Nothing if the status text does not parse. In this method the parse result only
        ' matters through ClickA.
        Dim 目标Uri As Uri

        Try
            ' Alternates the flag. The early exit happens before 实质Link and 实质Target are cleared,
            ' so a skipped call keeps the earlier values.
            If 处理MouseUp事件标记 = True Then
                处理MouseUp事件标记 = False
                Exit Sub
            Else
                处理MouseUp事件标记 = True
            End If

            实质Link = ""
            实质Target = ""
        Catch ex As Exception

        End Try

        ' The first guess at ClickA is whether the status text parses as an absolute URI. Text
        ' like "Done" throws and makes ClickA False, while a full address makes it True even
        ' before the element's tag is checked.
        Try

            目标Uri = New Uri(当前StatusText)

            ClickA = True
        Catch ex As Exception
            目标Uri = Nothing
            ClickA = False
        End Try

        Try

            ' Climbs from a "b" element to its parent so that bold text inside a link resolves to
            ' the enclosing element. For example, a click on <a><b>x</b></a> ends on the "a"
            ' element.
            If 当前进入元素 IsNot Nothing AndAlso 当前进入元素.TagName <> "" Then

                While 当前进入元素.TagName.ToLower = "b"
                    If 当前进入元素.Parent IsNot Nothing Then
                        当前进入元素 = 当前进入元素.Parent
                    End If

                End While

            End If
        Catch ex As Exception
        End Try

        ' These flags are only ever set here. Apart from ClickA above, they are cleared first so
        ' they describe this click alone, and BodyRightClick_Closing clears them as well.
        ClickImg = False
        ClickArea = False
        ClickObject = False
        ClickText = False
        ' Any exception in this block, such as a Nothing hovered element or no document, skips the
        ' remaining checks. The flags that were cleared above then stay False.
        Try
            ' The img and a tests use the hovered element, while the area and object tests below
            ' use the document's active element.
            If 当前进入元素.TagName.ToLower = "img" Then
                ClickImg = True
            End If

            If 当前进入元素.TagName.ToLower = "a" Then
                ClickA = True
                ' Searches the link and its descendants for an img, so a link that wraps an image
                ' counts as both a link and an image. The found element itself is discarded.
                If 实质是否标记("img", 当前进入元素, Nothing) Then
                    ClickImg = True
                End If
            End If

            If Web浏览器.Document.ActiveElement.TagName.ToLower = "area" Then
                ClickArea = True
            End If
            If Web浏览器.Document.ActiveElement.TagName.ToLower = "object" Then
                ClickObject = True
            End If

            If 当前进入元素.TagName.ToLower = "input" Then
                ClickText = True
            End If

        Catch ex As Exception
        End Try

        Try
            ' A left click on a link or area stores the current time in 弹出窗口开放开始时刻.
            If ClickA Or ClickArea Then
                If e.MouseButtonsPressed = MouseButtons.Left Then
                    弹出窗口开放开始时刻 = Now
                End If

            End If
        Catch ex As Exception

        End Try
        Try
            ' The link always comes from the status text, and the target comes from the element's
            ' target attribute. When both a link and an area are flagged, the area block runs
            ' second, so its target wins.
            If ClickA Then
                Try
                    实质Link = 当前StatusText
                    实质Target = 当前进入元素.GetAttribute("target")
                Catch ex As Exception
                End Try
            End If
            If ClickArea Then
                Try
                    实质Link = 当前StatusText
                    实质Target = Web浏览器.Document.ActiveElement.GetAttribute("target")

                Catch ex As Exception
                End Try
            End If

        Catch ex As Exception
        End Try
        Try
            ' On a right click, the page-level item set is applied first. The cases below then
            ' override it in priority order: text input first (it returns early), then a link or
            ' area that holds an image, then a plain link or area, then an image alone, and
            ' otherwise the page set again.
            If e.MouseButtonsPressed = MouseButtons.Right Then

                打开OToolStripMenuItem.Visible = False
                ToolStrip在新进程中打开.Visible = False
                ToolStripSeparator1.Visible = False
                ToolStrip将选中文字作为链接打开.Visible = True
                翻译选定文字LToolStripMenuItem.Visible = True
                ToolStripMenuItem9.Visible = True
                目标另存为SToolStripMenuItem.Visible = False
                图片另存为SToolStripMenuItem.Visible = False
                ToolStripMenuItem6.Visible = False
                添加到收藏夹ToolStripMenuItem.Visible = True
                添加为工具栏自定义按钮ToolStripMenuItem.Visible = True

                添加到日程SToolStripMenuItem.Visible = True
                内容存档LToolStripMenuItem.Visible = True
                ToolStripMenuItem1.Visible = True
                ToolStrip保存当前所有链接以便下次访问.Visible = True
                创建快捷方式TToolStripMenuItem.Visible = True
                复制快捷方式CToolStripMenuItem.Visible = False
                刷新RToolStripMenuItem.Visible = True
                查看源文件VToolStripMenuItem.Visible = True
                ToolStripSeparator3.Visible = True
                撤消UToolStripMenuItem.Visible = False
                ToolStripMenuItem2.Visible = False
                剪切ToolStripMenuItem.Visible = False
                复制CToolStripMenuItem.Visible = True
                粘贴VToolStripMenuItem.Visible = False
                删除DToolStripMenuItem.Visible = False
                ToolStripMenuItem4.Visible = True
                编码ToolStripMenuItem.Visible = True
                打印ToolStripMenuItem.Visible = True
                显示状态栏BToolStripMenuItem.Visible = True
                全屏UToolStripMenuItem.Visible = True
                ToolStripMenuItem10.Visible = True
                ToolStripMenuItem5.Visible = True
                属性AToolStripMenuItem.Visible = True

                ' A click in an input element shows the editing commands (undo, cut, paste,
                ' delete) and hides the page commands such as favourites, shortcut, refresh,
                ' source, encoding and print. The Return stops the link and image cases from
                ' overriding this.
                If ClickText Then

                    打开OToolStripMenuItem.Visible = False
                    ToolStrip在新进程中打开.Visible = False
                    ToolStripSeparator1.Visible = False
                    ToolStrip将选中文字作为链接打开.Visible = True
                    翻译选定文字LToolStripMenuItem.Visible = True
                    ToolStripMenuItem9.Visible = True
                    目标另存为SToolStripMenuItem.Visible = False
                    图片另存为SToolStripMenuItem.Visible = False
                    ToolStripMenuItem6.Visible = False
                    添加到收藏夹ToolStripMenuItem.Visible = False
                    添加为工具栏自定义按钮ToolStripMenuItem.Visible = False
                    添加到日程SToolStripMenuItem.Visible = False
                    内容存档LToolStripMenuItem.Visible = False
                    ToolStripMenuItem1.Visible = False
                    ToolStrip保存当前所有链接以便下次访问.Visible = True
                    创建快捷方式TToolStripMenuItem.Visible = False
                    复制快捷方式CToolStripMenuItem.Visible = False
                    刷新RToolStripMenuItem.Visible = False
                    查看源文件VToolStripMenuItem.Visible = False
                    ToolStripSeparator3.Visible = True
                    撤消UToolStripMenuItem.Visible = True
                    ToolStripMenuItem2.Visible = True
                    剪切ToolStripMenuItem.Visible = True
                    复制CToolStripMenuItem.Visible = True
                    粘贴VToolStripMenuItem.Visible = True
                    删除DToolStripMenuItem.Visible = True
                    ToolStripMenuItem4.Visible = True
                    编码ToolStripMenuItem.Visible = False
                    打印ToolStripMenuItem.Visible = False
                    显示状态栏BToolStripMenuItem.Visible = True
                    全屏UToolStripMenuItem.Visible = True
                    ToolStripMenuItem10.Visible = True
                    ToolStripMenuItem5.Visible = True
                    属性AToolStripMenuItem.Visible = True
                    Return
                End If
                ' A link or area that contains an image shows both the open and save-target items
                ' and the save-image item. It hides the selected-text items, refresh, view source
                ' and properties.
                If (ClickA OrElse ClickArea) AndAlso ClickImg Then
                    打开OToolStripMenuItem.Visible = True
                    ToolStrip在新进程中打开.Visible = True
                    ToolStripSeparator1.Visible = True
                    ToolStrip将选中文字作为链接打开.Visible = False
                    翻译选定文字LToolStripMenuItem.Visible = False
                    ToolStripMenuItem9.Visible = False
                    目标另存为SToolStripMenuItem.Visible = True
                    图片另存为SToolStripMenuItem.Visible = True

                    ToolStripMenuItem6.Visible = True
                    添加到收藏夹ToolStripMenuItem.Visible = True
                    添加为工具栏自定义按钮ToolStripMenuItem.Visible = True
                    添加到日程SToolStripMenuItem.Visible = True
                    内容存档LToolStripMenuItem.Visible = True
                    ToolStripMenuItem1.Visible = True
                    ToolStrip保存当前所有链接以便下次访问.Visible = True
                    创建快捷方式TToolStripMenuItem.Visible = True
                    复制快捷方式CToolStripMenuItem.Visible = True
                    刷新RToolStripMenuItem.Visible = False
                    查看源文件VToolStripMenuItem.Visible = False
                    ToolStripSeparator3.Visible = True
                    撤消UToolStripMenuItem.Visible = False
                    ToolStripMenuItem2.Visible = False
                    剪切ToolStripMenuItem.Visible = True
                    复制CToolStripMenuItem.Visible = True
                    粘贴VToolStripMenuItem.Visible = True
                    删除DToolStripMenuItem.Visible = True
                    ToolStripMenuItem4.Visible = True
                    编码ToolStripMenuItem.Visible = True
                    打印ToolStripMenuItem.Visible = True
                    显示状态栏BToolStripMenuItem.Visible = True
                    全屏UToolStripMenuItem.Visible = True
                    ToolStripMenuItem10.Visible = True
                    ToolStripMenuItem5.Visible = False
                    属性AToolStripMenuItem.Visible = False
                Else
                    ' For a link or area without an image, this is the same as the case above
                    ' except that save-image is hidden, the selected-text items are shown, and
                    ' encoding and print are hidden.
                    If ClickA OrElse ClickArea Then
                        打开OToolStripMenuItem.Visible = True
                        ToolStrip在新进程中打开.Visible = True
                        ToolStripSeparator1.Visible = True
                        ToolStrip将选中文字作为链接打开.Visible = True
                        翻译选定文字LToolStripMenuItem.Visible = True
                        ToolStripMenuItem9.Visible = True
                        目标另存为SToolStripMenuItem.Visible = True
                        图片另存为SToolStripMenuItem.Visible = False
                        ToolStripMenuItem6.Visible = True
                        添加到收藏夹ToolStripMenuItem.Visible = True
                        添加为工具栏自定义按钮ToolStripMenuItem.Visible = True
                        添加到日程SToolStripMenuItem.Visible = True
                        内容存档LToolStripMenuItem.Visible = True
                        ToolStripMenuItem1.Visible = True
                        ToolStrip保存当前所有链接以便下次访问.Visible = True
                        创建快捷方式TToolStripMenuItem.Visible = True
                        复制快捷方式CToolStripMenuItem.Visible = True
                        刷新RToolStripMenuItem.Visible = False
                        查看源文件VToolStripMenuItem.Visible = False
                        ToolStripSeparator3.Visible = True
                        撤消UToolStripMenuItem.Visible = False
                        ToolStripMenuItem2.Visible = False
                        剪切ToolStripMenuItem.Visible = True
                        复制CToolStripMenuItem.Visible = True
                        粘贴VToolStripMenuItem.Visible = True
                        删除DToolStripMenuItem.Visible = True
                        ToolStripMenuItem4.Visible = True
                        编码ToolStripMenuItem.Visible = False
                        打印ToolStripMenuItem.Visible = False
                        显示状态栏BToolStripMenuItem.Visible = True
                        全屏UToolStripMenuItem.Visible = True
                        ToolStripMenuItem10.Visible = True
                        ToolStripMenuItem5.Visible = False
                        属性AToolStripMenuItem.Visible = False
                    ElseIf ClickImg Then
                        打开OToolStripMenuItem.Visible = False
                        ToolStrip在新进程中打开.Visible = False
                        ToolStripSeparator1.Visible = False
                        ToolStrip将选中文字作为链接打开.Visible = False
                        翻译选定文字LToolStripMenuItem.Visible = False
                        ToolStripMenuItem9.Visible = False
                        目标另存为SToolStripMenuItem.Visible = False
                        图片另存为SToolStripMenuItem.Visible = True
                        ToolStripMenuItem6.Visible = True
                        添加到收藏夹ToolStripMenuItem.Visible = True
                        添加为工具栏自定义按钮ToolStripMenuItem.Visible = True
                        添加到日程SToolStripMenuItem.Visible = False
                        内容存档LToolStripMenuItem.Visible = True
                        ToolStripMenuItem1.Visible = True
                        ToolStrip保存当前所有链接以便下次访问.Visible = True
                        创建快捷方式TToolStripMenuItem.Visible = False
                        复制快捷方式CToolStripMenuItem.Visible = False
                        刷新RToolStripMenuItem.Visible = False
                        查看源文件VToolStripMenuItem.Visible = False
                        ToolStripSeparator3.Visible = True
                        撤消UToolStripMenuItem.Visible = False
                        ToolStripMenuItem2.Visible = False
                        剪切ToolStripMenuItem.Visible = True
                        复制CToolStripMenuItem.Visible = True
                        粘贴VToolStripMenuItem.Visible = True
                        删除DToolStripMenuItem.Visible = True
                        ToolStripMenuItem4.Visible = True
                        编码ToolStripMenuItem.Visible = False
                        打印ToolStripMenuItem.Visible = False
                        显示状态栏BToolStripMenuItem.Visible = True
                        全屏UToolStripMenuItem.Visible = True
                        ToolStripMenuItem10.Visible = True
                        ToolStripMenuItem5.Visible = False
                        属性AToolStripMenuItem.Visible = False
                    Else
                        打开OToolStripMenuItem.Visible = False
                        ToolStrip在新进程中打开.Visible = False
                        ToolStripSeparator1.Visible = False
                        ToolStrip将选中文字作为链接打开.Visible = True
                        翻译选定文字LToolStripMenuItem.Visible = True
                        ToolStripMenuItem9.Visible = True
                        目标另存为SToolStripMenuItem.Visible = False
                        图片另存为SToolStripMenuItem.Visible = False
                        ToolStripMenuItem6.Visible = False
                        添加到收藏夹ToolStripMenuItem.Visible = True
                        添加为工具栏自定义按钮ToolStripMenuItem.Visible = True
                        添加到日程SToolStripMenuItem.Visible = True
                        内容存档LToolStripMenuItem.Visible = True
                        ToolStripMenuItem1.Visible = True
                        ToolStrip保存当前所有链接以便下次访问.Visible = True
                        创建快捷方式TToolStripMenuItem.Visible = True
                        复制快捷方式CToolStripMenuItem.Visible = False
                        刷新RToolStripMenuItem.Visible = True
                        查看源文件VToolStripMenuItem.Visible = True
                        ToolStripSeparator3.Visible = True
                        撤消UToolStripMenuItem.Visible = False
                        ToolStripMenuItem2.Visible = False
                        剪切ToolStripMenuItem.Visible = False
                        复制CToolStripMenuItem.Visible = True
                        粘贴VToolStripMenuItem.Visible = False
                        删除DToolStripMenuItem.Visible = False
                        ToolStripMenuItem4.Visible = True
                        编码ToolStripMenuItem.Visible = True
                        打印ToolStripMenuItem.Visible = True
                        显示状态栏BToolStripMenuItem.Visible = True
                        全屏UToolStripMenuItem.Visible = True
                        ToolStripMenuItem10.Visible = True
                        ToolStripMenuItem5.Visible = True
                        属性AToolStripMenuItem.Visible = True
                    End If
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' 元素本身或其下的某个元素是否为指定标记（如链接里是否有图片）；找到的元素由 找到的元素 带回。
    ''' </summary>
    Private Function 实质是否标记(ByVal 标记 As String, ByVal 元素 As HtmlElement, ByRef 找到的元素 As HtmlElement) As Boolean
        ' Depth-first, pre-order search with a case-insensitive tag comparison that stops at the
        ' first match. For "img" on <a><span><img></span></a>, the search checks a, then span,
        ' then img, and returns True with 找到的元素 set to the img. A Nothing element or a subtree
        ' with no match returns False and leaves 找到的元素 unchanged.
        If 元素 Is Nothing Then Return False
        If 元素.TagName.ToLower = 标记.ToLower Then
            找到的元素 = 元素
            Return True
        End If
        For Each 子元素 As HtmlElement In 元素.Children
            If 实质是否标记(标记, 子元素, 找到的元素) Then Return True
        Next
        Return False
    End Function

    Private Sub TheMouseDown(ByVal sender As Object, ByVal e As HtmlElementEventArgs)

    End Sub

    Private Sub TheMouseMove(ByVal sender As Object, ByVal e As HtmlElementEventArgs)

        ' Repackages the HTML event as a WinForms MouseEventArgs so listeners of DocumentMouseMove
        ' can use the standard mouse type. The click count and wheel delta are fixed at 0, and the
        ' buttons and position are copied from the HTML event.
        Dim 参数 As New MouseEventArgs(e.MouseButtonsPressed, 0, e.MousePosition.X, e.MousePosition.Y, 0)
        RaiseEvent DocumentMouseMove(sender, 参数)

        Return

    End Sub

    ''' <summary>
    ''' Records the element the pointer has just entered. TheMouseUp reads this value to decide what
    ''' was clicked, so the last mouse-over before a click determines the classification.
    ''' </summary>
    Private Sub TheMouseOver(ByVal sender As Object, ByVal e As HtmlElementEventArgs)
        当前进入元素 = e.ToElement
    End Sub

    ''' <summary>
    ''' Marks that a script error happened and keeps its arguments in 页面脚本错误事件参数. It then forwards
    ''' the error with this form as the third argument, so handlers can tell which page raised it.
    ''' </summary>
    Private Sub OnScriptError(ByVal sender As Object, ByVal e As HtmlElementErrorEventArgs)
        IsScriptError = True
        页面脚本错误事件参数 = e
        RaiseEvent ScriptError(sender, e, Me)
    End Sub
    ''' <summary>
    ''' Returns True when any child of the blocked-popup list's root has a Url attribute that occurs
    ''' anywhere inside the given url, ignoring case. For example, an entry of "ads" matches any url
    ''' containing "ADS" or "ads". Any exception while reading the list ends the search with False.
    ''' </summary>
    Private Function 存在阻止项(ByVal url As String) As Boolean
        Try
            For Each node As XmlElement In 多页面Parent.阻止弹出网址列表.DocumentElement.ChildNodes
                If url.ToLower.Contains(node.GetAttribute("Url").ToLower) Then
                    Return True
                End If
            Next
        Catch ex As Exception
        End Try
        Return False

    End Function
    ''' <summary>
    ''' Despite its name, this navigates on the calling thread. UrlGoing is set before navigating,
    ''' so it already holds the requested address while the load is under way. Errors from Navigate
    ''' are swallowed.
    ''' </summary>
    Private Sub StartNavigateThread()

        Try
            UrlGoing = UrlWillGo
            Select Case UrlWillGo
                Case "about:home"
                    Web浏览器.GoHome()
                ' "about:start" is mapped to a start page stored under the application's HTML
                ' folder.
                Case "about:start"
                    Web浏览器.Navigate(My.Application.Info.DirectoryPath + "\HTML\开始页\index_Start.htm")
                Case Else

                    ' The length check keeps Substring(0, 11) from throwing on short strings such
                    ' as "about:blank".
                    If UrlWillGo.Length >= 11 Then
                        If UrlWillGo.ToLower.Substring(0, 11) = "resource://" Then
                            Web浏览器.Navigate(Replace(UrlWillGo.ToLower, "resource://", My.Application.Info.DirectoryPath + "\Resource\"))
                        Else
                            Web浏览器.Navigate(UrlWillGo)
                        End If
                    Else
                        Web浏览器.Navigate(UrlWillGo)
                    End If

            End Select
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Turning the menu off clears the control's ContextMenu, but turning it back on only stores
    ''' the flag. The DefaultValue attribute is designer metadata and does not initialise _右键菜单有效.
    ''' </summary>
    <System.ComponentModel.DefaultValue(True)> Private Property 右键菜单有效() As Boolean
        Get
            Return _右键菜单有效
        End Get
        Set(ByVal value As Boolean)
            _右键菜单有效 = value
            If Not value Then
                Web浏览器.ContextMenu = Nothing

            End If

        End Set
    End Property

#Region " 属性 "
    Friend ReadOnly Property BrowserObject() As Object
        Get
            Return Web浏览器
        End Get
    End Property
    Friend ReadOnly Property 状态提示() As String
        Get
            Return 当前StatusText
        End Get
    End Property
    Friend Property Url() As String
        Get

            ' Returns an empty string rather than Nothing when nothing has been loaded yet.
            If Web浏览器.Url Is Nothing Then
                Return ""
            Else
                Return Web浏览器.Url.ToString
            End If
        End Get
        Set(ByVal value As String)
            UrlWillGo = Replace(value, "\", "/")
            StartNavigateThread()

        End Set
    End Property


    Friend ReadOnly Property Document() As HtmlDocument
        Get
            ' Any exception while reading the document yields Nothing, so callers must check for
            ' Nothing.
            Try
                Return Web浏览器.Document
            Catch ex As Exception
                Return Nothing
            End Try

        End Get
    End Property

    Friend ReadOnly Property DocumentHtml() As String
        Get
            Try
                ' Decodes the raw document stream using the encoding name the document reports. A
                ' missing document, a missing stream or an unknown encoding name all end in an
                ' empty string. The Using block disposes the reader along with the stream it
                ' wraps.
                Using 对象 As IO.StreamReader = New System.IO.StreamReader(Web浏览器.DocumentStream, System.Text.Encoding.GetEncoding(Web浏览器.Document.Encoding))
                    Return 对象.ReadToEnd()
                End Using
            Catch ex As Exception
                Return ""
            End Try


        End Get
    End Property

#End Region
#Region " 方法 "

    Friend Sub CopyAll()
        Try
            ' Order matters: select-all must run first, because SelectedHtml only copies whatever
            ' is currently selected.
            Web浏览器.Document.ExecCommand("SelectAll", False, Nothing)
            SelectedHtml()
        Catch ex As Exception
        End Try

    End Sub
    Friend Sub SelectedHtml()
        Try

            ' Copies the current selection to the clipboard through the document's edit command.
            ' With no selection, nothing new is copied, and failures are ignored.
            Web浏览器.Document.ExecCommand("Copy", False, Nothing)

        Catch ex As Exception
        End Try

    End Sub
    Friend ReadOnly Property IsOffline() As Boolean
        Get
            Return Web浏览器.IsOffline

        End Get
    End Property
    Friend Sub ShowSaveAsDialog()
        Try
            Web浏览器.ShowSaveAsDialog()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Unlike ShowSaveAsDialog, this wrapper and the ones after it have no Try block, so exceptions
    ''' from the control reach the caller.
    ''' </summary>
    Friend Sub ShowPageSetupDialog()
        Web浏览器.ShowPageSetupDialog()
    End Sub
    Friend Sub ShowPrintPreviewDialog()
        Web浏览器.ShowPrintPreviewDialog()
    End Sub
    Friend Sub ShowPrintDialog()
        Web浏览器.ShowPrintDialog()
    End Sub
    Friend Sub ShowPropertiesDialog()
        Web浏览器.ShowPropertiesDialog()
    End Sub
    Friend Sub 后退()
        Web浏览器.GoBack()
    End Sub

    Friend Sub 前进()
        Web浏览器.GoForward()
    End Sub
    Friend Sub 停止()
        Web浏览器.Stop()
    End Sub
    ''' <summary>
    ''' Uses the Completely option so the page is reloaded in full rather than only when its content
    ''' has expired.
    ''' </summary>
    Friend Sub 刷新()
        Web浏览器.Refresh(WebBrowserRefreshOption.Completely)
    End Sub
    Friend Sub GoHome()
        Web浏览器.GoHome()
        ' UrlGoing is set after GoHome here, but before navigation in StartNavigateThread.
        UrlGoing = "about:home"
    End Sub
#End Region

    ''' <summary>
    ''' Clearing the extension items when the menu closes makes the next hover rebuild them, so
    ''' their visibility matches the next click's flags. Resetting the flags stops a later menu from
    ''' seeing the previous click.
    ''' </summary>
    Private Sub BodyRightClick_Closing(ByVal sender As Object, ByVal e As ToolStripDropDownClosingEventArgs) Handles BodyRightClick.Closing

        扩展功能ToolStripMenuItem.DropDownItems.Clear()
        ClickA = False
        ClickArea = False
        ClickImg = False
        ClickText = False
        ClickObject = False
    End Sub

    Private Sub 扩展功能ToolStripMenuItem_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 扩展功能ToolStripMenuItem.MouseEnter
        Try
            ' The submenu is built only when it is empty, which happens once after each menu
            ' close. The style call at the end still runs on every hover.
            If 扩展功能ToolStripMenuItem.DropDownItems.Count = 0 Then

                ' Each subkey of the current user's menu-extension key becomes one menu item named
                ' after that subkey. The item's Tag carries the key's default value as Url and its
                ' Contexts value.
                Dim 扩展菜单项目Key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\MenuExt")
                Dim 扩展菜单项目 As String
                Dim Key As Microsoft.Win32.RegistryKey = Nothing
                Dim Contexts As String
                Dim Url As String
                Dim 菜单项 As ToolStripMenuItem
                For Each 扩展菜单项目 In 扩展菜单项目Key.GetSubKeyNames()
                    Try
                        ' Each subkey is opened and closed in its own Try block, so one unreadable
                        ' entry is skipped without stopping the rest.
                        Key = 扩展菜单项目Key.OpenSubKey(扩展菜单项目)
                        Contexts = Key.GetValue("Contexts")

                        Url = Key.GetValue("")

                        菜单项 = 扩展功能ToolStripMenuItem.DropDownItems.Add(扩展菜单项目, Nothing, AddressOf 扩展功能_Click)

                        菜单项.Tag = New 扩展功能菜单项数据 With {.Contexts = Contexts, .Url = Url}
                        ' Contexts is treated as a bit mask. Bit 1 shows the item in every case,
                        ' 16 adds text input, 32 adds links and areas, and 2 adds images. For
                        ' example, Contexts 34 (2 + 32) shows on a link or an image but not on a
                        ' plain page click.
                        If ClickText Then
                            菜单项.Visible = ((Contexts And 1) = 1) Or ((Contexts And 16) = 16)

                        ElseIf (ClickA OrElse ClickArea) AndAlso ClickImg Then
                            菜单项.Visible = ((Contexts And 1) = 1) Or Contexts And 2 Or ((Contexts And 32) = 32)
                        ElseIf (ClickA OrElse ClickArea) Then
                            菜单项.Visible = ((Contexts And 1) = 1) Or ((Contexts And 32) = 32)


                        ElseIf ClickImg Then
                            菜单项.Visible = ((Contexts And 1) = 1) Or ((Contexts And 2) = 2)

                        Else
                            菜单项.Visible = ((Contexts And 1) = 1)
                        End If
                    Catch ex As Exception
                    Finally
                        ' Closes the subkey whether the read succeeded or failed.
                        If Key IsNot Nothing Then Key.Close()
                    End Try
                Next
                扩展菜单项目Key.Close()
            End If
            菜单样式设置(扩展功能ToolStripMenuItem, False)

        Catch ex As Exception
        End Try
    End Sub

End Class
