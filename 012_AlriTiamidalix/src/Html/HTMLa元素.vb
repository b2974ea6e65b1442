Namespace Html
    ''' <summary>
    ''' a表示链接元素。
    ''' </summary>
    Public Class HTMLa元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend, so only this library creates it, and the tag name is fixed to "a". Every
        ''' attribute below is a plain auto-property holding the raw string. Values such as coords
        ''' or href are not parsed or checked, and setting one raises no document update event.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("a", 所属文档)
        End Sub

        ''' <summary>
        ''' 规定目标 URL 的字符集。
        ''' </summary>
        Public Property charset As String

        ''' <summary>
        ''' 定义链接区域的坐标。
        ''' </summary>
        Public Property coords As String

        ''' <summary>
        ''' 规定链接的目标 URL。
        ''' </summary>
        Public Property href As String

        ''' <summary>
        ''' 规定目标 URL 的语言。
        ''' </summary>
        Public Property hreflang As String

        ''' <summary>
        ''' 在HTML 4.01中：规定在何种媒体上显示被链接文档。HTML 5中：规定被链接文档是为何种媒体/设备优化的。
        ''' </summary>
        Public Property media As String


        ''' <summary>
        ''' 规定锚名称。
        ''' </summary>
        Public Property name As String


        ''' <summary>
        ''' 提供了一个页面，列出了一组URL，将自动通知这些URL（而无用户干预）在用户应用程序访问链接的URL对象。
        ''' </summary>
        Public Property ping As String


        ''' <summary>
        ''' 规定当前文档与被链接文档之间的关系。
        ''' </summary>
        Public Property rel As String


        ''' <summary>
        ''' 定义当前文档与被链接文档之间的关系。在 HTML 5 中不赞成使用，请使用 rel 属性来取代它。
        ''' </summary>
        Public Property rev As String


        ''' <summary>
        ''' 定义链接的形状。
        ''' </summary>
        Public Property shape As String


        ''' <summary>
        ''' 规定在何处打开链接文档。
        ''' </summary>
        Public Property target As String


        ''' <summary>
        ''' 规定目标 URL 的 MIME 类型。
        ''' </summary>
        Public Property type As String


    End Class
End Namespace
