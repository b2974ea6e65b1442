Namespace Html
    ''' <summary>
    ''' area元素可在图像地图（image-map)内定义具有特殊形状的区域。通常位于map元素内。area元素的主要目的是描述图像地图的形状和链接属性。而img元素则用于显示图像。
    ''' </summary>
    Public Class HTMLarea元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag fixed to "area". Every attribute is a plain
        ''' auto-property holding the raw string. coords is meant to follow shape, but nothing here
        ''' checks that. nohref is a flag in HTML but is kept as a string too. Setting any of these
        ''' raises no document update event.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("area", 所属文档)
        End Sub

        ''' <summary>
        ''' 定义图像映射中区域的替代文本。假如无法显示图像，或者用户使用屏幕阅读器，那么就会读取 alt 属性的内容。所以要确保它有可读的内容，才能帮助访问者准确知晓您的区域信息。
        ''' </summary>
        Public Property alt As String

        ''' <summary>
        ''' 规定可单击区域的坐标。这些坐标将根据 shape 属性的值而变化。
        ''' </summary>
        Public Property coords As String


        ''' <summary>
        ''' 如果链接是一个超文本链接，而您打算使用地理映像，那么 href 指向图像地图所指向的地址。为地图的一个区域设置超链接，并定义链接文档。Href 的值指向一个文件，该文件在单击区域时显示。
        ''' </summary>
        Public Property href As String


        ''' <summary>
        ''' 规定目标 URL 中文本的语言代码（hreflang 与 href 端连在一起，须放在 href 的后面）。
        ''' </summary>
        Public Property hreflang As String


        ''' <summary>
        ''' 当在area元素中定义了一个区域时，，但没有 href 属性，那么该区域将会被忽略（单击该区域时不会出现任何事件），这样可以允许重叠的可单击区域。该属性已不赞成使用，并且不推荐使用：请使用没有 href 属性的area元素。
        ''' </summary>
        Public Property nohref As String


        ''' <summary>
        ''' 规定目标URL将在何种媒介上显示。
        ''' </summary>
        Public Property media As String


        ''' <summary>
        ''' 当follow被选择时，用URL列表告知浏览器在相应时客户端应该通知的url，将提示目标资源的信息，以便正确的链接到页面所指向的资源上。
        ''' </summary>
        Public Property ping As String


        ''' <summary>
        ''' 定义self文档的关系（见最后注意事项）
        ''' </summary>
        Public Property rel As String


        ''' <summary>
        '''  属性定义了的图像映射中可单击区域的形状。该属性已不赞成使用，并且不推荐使用：请使用无 href 属性的area元素
        ''' </summary>
        Public Property shape As String


        ''' <summary>
        ''' 规定目标 URL 被载入到何处。窗口滚动
        ''' </summary>
        Public Property target As String


        ''' <summary>
        ''' 规定目标 URL 的 MIME 类型。
        ''' </summary>
        Public Property type As String


    End Class
End Namespace
