Namespace Html
    ''' <summary>
    ''' p元素定义段落。浏览器默认会在段落之前添加空白行，如果不需要空白行，可以使用CSS margin 或 padding
    ''' </summary>
    Public Class HTMLp元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "p". align is stored as given, with no validation.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("p", 所属文档)
        End Sub


        ''' <summary>
        ''' 规定段落中的文本对齐方式。该属性被废弃，根据 W3C，不推荐使用该属性，应该使用样式属性。
        ''' </summary>
        Public Property align As String

    End Class
End Namespace
