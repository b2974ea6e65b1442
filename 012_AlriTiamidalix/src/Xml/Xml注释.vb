' Models a comment node named "!--" that holds its text without the comment delimiters. Unlike
' Xml文本, changing 内容 raises no document update event, and 副本 rebuilds the comment through the
' owning document.
Namespace Xml
    Public Class Xml注释
        Inherits Xml节点

        Private _内容 As String


        Sub New()
            Me._名称 = "!--"
        End Sub


        Protected Friend Sub New(内容 As String, 所属文档 As Xml文档)
            Me._名称 = "!--"
            Me._内容 = 内容
            Me._所属文档 = 所属文档
        End Sub


        Public Property 内容 As String
            Get
                Return Me._内容
            End Get
            Set(value As String)
                Me._内容 = value
            End Set
        End Property


        Public Overrides Function 副本() As Xml节点
            Return Me._所属文档.创建注释(Me._内容)
        End Function
    End Class
End Namespace
