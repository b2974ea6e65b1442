Namespace Html
    ''' <summary>
    ''' div元素可用作严格的组织工具，并且不使用任何格式与其关联。
    ''' </summary>
    Public Class HTMLdiv元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "div". align is stored as a raw, unvalidated string.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("div", 所属文档)
        End Sub


        ''' <summary>
        ''' div 元素允许在文档中对 块级元素 进行组织。块级元素是一个独立于元素的容器元素，所以可以通过 align 属性对齐它行中的任何内容。
        ''' </summary>
        Public Property align As String


    End Class
End Namespace
