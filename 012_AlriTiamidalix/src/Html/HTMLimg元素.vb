Namespace Html
    ''' <summary>
    ''' img元素向Web页面嵌入一幅图像。
    ''' </summary>
    Public Class HTMLimg元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "img". width, height, border, hspace and vspace are
        ''' strings rather than numbers, so values such as "100" or "50%" pass through unchanged.
        ''' ismap is a flag in HTML but is also a string. Setting any attribute raises no document
        ''' update event.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("img", 所属文档)
        End Sub

        ''' <summary>
        ''' 定义有关图像的短的描述或替换内容。假如无法显示图像，或者用户使用屏幕阅读器，那么就会读取 alt 属性的内容。所以要确保它有可读的内容，才能帮助访问者准确知晓元素的内容。详细内容可参考：alt 属性——更好的访问体验。
        ''' </summary>
        Public Property alt As String


        ''' <summary>
        ''' 定义图像的 URL。
        ''' </summary>
        Public Property src As String


        ''' <summary>
        ''' 定义表格单元格内容的水平对齐方式。该属性已被废止，XHTML 1.0 不支持。请使用样式代替，例如：在table元素里使用 float:center
        ''' </summary>
        Public Property align As String


        ''' <summary>
        ''' 定义图像周围的边框厚度。该属性已被废止，XHTML 1.0 不支持。请使用border属性。
        ''' </summary>
        Public Property border As String


        ''' <summary>
        ''' 定义图像的高度。
        ''' </summary>
        Public Property height As String


        ''' <summary>
        ''' 定义图像的左侧和右侧的空白。该属性已被废止，XHTML 1.0 不支持。请使用 CSS 代替。
        ''' </summary>
        Public Property hspace As String


        ''' <summary>
        ''' 定义图像是服务器端的图像映射（image-map）。在HTML文档中该图像必须位于 a 元素中。详细内容参见：图像映射（image-map）教程。
        ''' </summary>
        Public Property ismap As String


        ''' <summary>
        ''' 对媒介独立的长图像的描述。
        ''' </summary>
        Public Property longdesc As String


        ''' <summary>
        ''' 定义图像是客户端的图像映射（image-map）。
        ''' </summary>
        Public Property usemap As String


        ''' <summary>
        ''' 定义图像顶部和底部的空白。该属性已被废止，XHTML 1.0 不支持。应用style代替，例如：使用img{vertical-align:top}
        ''' </summary>
        Public Property vspace As String


        ''' <summary>
        ''' 定义图像的宽度。
        ''' </summary>
        Public Property width As String

    End Class
End Namespace
