Namespace Html
    ''' <summary>
    ''' HTML文档的注释，名称为"!--"。
    ''' </summary>
    Public Class HTML注释
        Inherits HTML节点

        Friend Sub New(内容 As String, 所属文档 As HTML文档)
            MyBase.New(所属文档)
            ' Every comment node has the fixed name "!--", and its text, without the delimiters,
            ' lives in 内容.
            Me._名称 = "!--"
            Me.内容 = 内容
        End Sub

        Public Property 内容 As String

        Friend Overrides Function 副本() As HTML节点
            ' The owning document makes the copy, with the same text.
            Return 所属文档.创建注释(Me.内容)
        End Function

    End Class
End Namespace
