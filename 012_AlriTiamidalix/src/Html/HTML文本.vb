Namespace Html
    ''' <summary>
    ''' HTML文档中的文本内容，名称为"#text"。
    ''' </summary>
    Public Class HTML文本
        Inherits HTML节点

        Friend Sub New(文本内容 As String, 所属文档 As HTML文档)
            MyBase.New(所属文档)
            ' Every text node has the same fixed name, so its content lives only in 值.
            Me._名称 = "#text"
            Me.值 = 文本内容
        End Sub

        Public Property 值 As String

        Friend Overrides Function 副本() As HTML节点
            ' The owning document makes the copy, with the same text.
            Return 所属文档.创建文本(Me.值)
        End Function

    End Class
End Namespace
