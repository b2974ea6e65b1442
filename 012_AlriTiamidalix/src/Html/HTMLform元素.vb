Namespace Html
    ''' <summary>
    ''' form元素定义了交互部分，它用于接收用户的输入。
    ''' </summary>
    ''' <remarks>
    ''' 可使用下面的表单标签：
    ''' input 在表单内定义可见的表单字段，用户可以在其中输入信息.
    ''' button定义可点击的按钮.
    ''' select 定义提供选项列表的下拉列表.
    ''' option 定义下拉列表中的 option.
    ''' optgroup定义相关选项的组合.
    ''' textarea定义多行输入字段（文本域）.
    ''' datalist定义选项列表.
    ''' keygen定义表单的密钥对生成器字段.
    ''' output定义不同类型的输出，比如脚本的输出.
    ''' </remarks>
    Public Class HTMLform元素
        Inherits HTML元素

        ''' <summary>
        ''' Friend constructor with the tag "form". accept_charset uses an underscore because a
        ''' Visual Basic name cannot contain a hyphen. method, enctype and action are raw strings
        ''' with no default and no validation, and setting them raises no update event.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("form", 所属文档)
        End Sub

        ''' <summary>
        ''' 规定向何处发送表单数据。
        ''' </summary>
        Public Property action As String


        ''' <summary>
        ''' 规定应向何处发送表单数据。
        ''' </summary>
        Public Property data As String


        ''' <summary>
        ''' 已经不推荐使用，应使用 window.replace() 函数取代。
        ''' </summary>
        Public Property replace As String


        ''' <summary>
        ''' 规定接受到的表单 MIME 类型的列表，用于文件上传。
        ''' </summary>
        Public Property accept As String


        ''' <summary>
        ''' 规定用于表单提交的字符集列表。multiple属性。
        ''' </summary>
        Public Property accept_charset As String


        ''' <summary>
        ''' 规定表单数据在传输到服务器时将使用的编码方式。
        ''' </summary>
        Public Property enctype As String


        ''' <summary>
        ''' 规定用于发送表单数据的 HTTP 方法。
        ''' </summary>
        Public Property method As String


        ''' <summary>
        ''' 规定表单的名称。
        ''' </summary>
        Public Property name As String


        ''' <summary>
        ''' 规定 action 属性中地址的目标打开方式
        ''' </summary>
        Public Property target As String


    End Class
End Namespace
