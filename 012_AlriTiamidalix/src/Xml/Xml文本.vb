' Models a text node named "#text" that holds its string in 值. Setting 值 raises the document's
' update event with 文本值改变 whenever the node has an owning document. A node built with the
' parameterless constructor has no document and raises none.
Namespace Xml
    Public Class Xml文本
        Inherits Xml节点

        Private _值 As String

        Sub New()
            Me._名称 = "#text"
        End Sub

        Protected Friend Sub New(文本内容 As String, 所属文档 As Xml文档)
            Me._名称 = "#text"
            Me._所属文档 = 所属文档
            Me._值 = 文本内容
        End Sub

        Public Overrides Function 副本() As Xml节点
            Return 所属文档.创建文本(Me.内部代码)
        End Function

        Public Overridable Property 值 As String
            Get
                Return Me._值
            End Get
            Set(value As String)
                Dim 之前的文本 As String = Me._值
                Me._值 = value
                If Not Me._所属文档 Is Nothing Then
                    Me._所属文档.触发文档已被更新事件(Me, Xml文档.文档更新类型.文本值改变)
                End If
            End Set
        End Property

    End Class


End Namespace
