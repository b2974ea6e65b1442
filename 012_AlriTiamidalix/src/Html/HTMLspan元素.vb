' Models the span element, adding no attributes; its constructor only hands the tag "span" to the
' base.
Namespace Html
    ''' <summary>
    ''' span元素是一种没有特定含义的被用来标记分隔行内的内容的行内容器。通常在文档中的一段文本中使用span元素包裹一个部分或文字,以应用format样式。
    ''' </summary>
    Public Class HTMLspan元素
        Inherits HTML元素

        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("span", 所属文档)
        End Sub
    End Class
End Namespace
