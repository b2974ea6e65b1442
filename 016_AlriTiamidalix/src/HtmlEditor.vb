''' <summary>
''' 网页编辑控件：笔记存档的“添加内容”窗口用它编辑要存档的内容。
''' 编辑在 RichTextBox 上进行（这里的 WebBrowser 没有引擎，不能进入编辑模式），内容以 HTML 文档交出。
''' </summary>
Public Class HtmlEditor
    Inherits RichTextBox

    ''' <summary>
    ''' 执行编辑命令，命令名与网页文档的 execCommand 相同；处理了该命令时返回 True。
    ''' </summary>
    Public Function ExeCommand(ByVal 命令 As String, ByVal 显示界面 As Boolean, ByVal 值 As Object) As Boolean
        Select Case 命令
            Case "Paste"
                Me.Paste()
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' 所编辑内容的 HTML 文档：文字按 HTML 编码，换行成为 &lt;br&gt;。
    ''' </summary>
    Public ReadOnly Property DocumentText As String
        Get
            Return "<html><body>" & Net.WebUtility.HtmlEncode(Me.Text).Replace(vbCrLf, vbLf).Replace(vbLf, "<br>" & vbLf) & "</body></html>"
        End Get
    End Property
End Class
