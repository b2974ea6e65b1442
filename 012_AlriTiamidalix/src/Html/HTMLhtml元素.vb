Namespace Html
    ''' <summary>
    ''' html元素被用做整体HTML文档的根元素.
    ''' </summary>
    Public Class HTMLhtml元素
        Inherits HTML元素

        ''' <summary>
        ''' Friend constructor with the tag "html". version, xmlns and manifest are stored as raw
        ''' strings without checks.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("html", 所属文档)
        End Sub

        ''' <summary>
        ''' 在 HTML 4.01 中规定 HTML 文档的版本，在 HTML 5 中已经不赞成使用。
        ''' </summary>
        Public Property version As String


        ''' <summary>
        ''' 规定标签中创建的所有属性的命名空间。
        ''' </summary>
        Public Property xmlns As String


        ''' <summary>
        ''' 规定应当用于文档中 HTML 内容的缓存信息。
        ''' </summary>
        Public Property manifest As String

    End Class
End Namespace
