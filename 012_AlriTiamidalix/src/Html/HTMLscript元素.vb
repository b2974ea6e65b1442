Namespace Html
    ''' <summary>
    ''' script元素放置关于html文档的可操作代码。
    ''' </summary>
    Public Class HTMLscript元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "script". async and defer are strings rather than
        ''' booleans. Nothing in this class loads src or runs code.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("script", 所属文档)
        End Sub


        ''' <summary>
        ''' 如果async属性，该脚本是异步执行的（相对于脚本 HTML5 ）。
        ''' </summary>
        Public Property async As String


        ''' <summary>
        ''' 表示代码的类型
        ''' </summary>
        Public Property type As String


        ''' <summary>
        ''' 表示代码字符集
        ''' </summary>
        Public Property charset As String


        ''' <summary>
        ''' 说明无论页面是否对代码作出响应，都将立刻执行（相对于脚本）。在HTML5中该属性可以在script元素内部使用。
        ''' </summary>
        Public Property defer As String


        ''' <summary>
        ''' 表示当前脚本的语言名称,不推荐使用
        ''' </summary>
        Public Property language As String


        ''' <summary>
        ''' 表示当前脚本的源代码文件
        ''' </summary>
        Public Property src As String


    End Class
End Namespace
