Namespace Html
    ''' <summary>
    ''' body元素用于定义HTML文档的文档体。HTML文档的所有主体内容都应位于body元素内部，包括诸如段落、标题、表格、列表、链接、图像和其他元素等。
    ''' </summary>
    Public Class HTMLbody元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "body". The color and background attributes are stored
        ''' as raw strings, and nothing parses the colors or URLs.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("body", 所属文档)
        End Sub


        ''' <summary>
        ''' 规定文档的背景图像。
        ''' </summary>
        Public Property background As String

        ''' <summary>
        ''' 规定文档文本的颜色。
        ''' </summary>
        Public Property text As String

        ''' <summary>
        ''' 规定链接的颜色。
        ''' </summary>
        Public Property link As String

        ''' <summary>
        ''' 规定已访问链接的颜色。
        ''' </summary>
        Public Property vlink As String

        ''' <summary>
        ''' 规定鼠标点击时链接的颜色。
        ''' </summary>
        Public Property alink As String

    End Class
End Namespace
