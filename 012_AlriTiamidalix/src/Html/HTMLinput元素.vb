Namespace Html
    ''' <summary>
    ''' input元素用于在表单内定义一个输入字段。
    ''' </summary>
    Public Class HTMLinput元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "input". value is declared Shadows, so it hides the base
        ''' class member of that name. Code that holds this object as HTML元素 uses the base member
        ''' and does not see this one. readonly and step are bracketed because ReadOnly and Step are
        ''' Visual Basic keywords. All attributes, including flags such as checked, disabled and
        ''' required, are stored as raw strings. They are not validated against type, and setting
        ''' them raises no update event.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("input", 所属文档)
        End Sub

        ''' <summary>
        ''' 当type="file" 时，规定可通过文件上传提交给服务器的文件类型。
        ''' </summary>
        Public Property accept As String

        ''' <summary>
        ''' 规定图像输入的对齐方式。
        ''' </summary>
        Public Property align As String

        ''' <summary>
        ''' 定义输入字段的替代文本。
        ''' </summary>
        Public Property alt As String

        ''' <summary>
        ''' 规定是否可自动完成input元素。
        ''' </summary>
        Public Property autocomplete As String

        ''' <summary>
        ''' 页面加载时，控件是否获得焦点。
        ''' </summary>
        Public Property autofocus As String

        ''' <summary>
        ''' type=radio 或 checkbox 时，规定当前元素是否已被选中。
        ''' </summary>
        Public Property checked As String

        ''' <summary>
        ''' 规定input元素是否可用。
        ''' </summary>
        Public Property disabled As String

        ''' <summary>
        ''' 指定该input属于一个或多个表单。
        ''' </summary>
        Public Property form As String

        ''' <summary>
        ''' 定义一个数字输入字段。
        ''' </summary>
        Public Property inputmode As String

        ''' <summary>
        ''' 规定输入字段的datalist。此函数根据form的元素框而变化。
        ''' </summary>
        Public Property list As String

        ''' <summary>
        ''' 规定允许input的最大值。
        ''' </summary>
        Public Property max As String

        ''' <summary>
        ''' 规定在input输入文本的最大长度。
        ''' </summary>
        Public Property maxlength As String

        ''' <summary>
        ''' 在input中的规定允许进入的最低价值。
        ''' </summary>
        Public Property min As String

        ''' <summary>
        ''' 允许input元素为表单数据提交命名。为name不区分大小写，如name =“weight”和name="Weight"被认为是一样的
        ''' </summary>
        Public Property name As String

        ''' <summary>
        ''' 规定检查input元素值的正则表达式。
        ''' </summary>
        Public Property pattern As String

        ''' <summary>
        ''' 规定能否在input改变字段值
        ''' </summary>
        Public Property [readonly] As String

        ''' <summary>
        ''' 不推荐使用，可使用onreadystatechange替代。
        ''' </summary>
        Public Property replace As String

        ''' <summary>
        ''' 规定在提交表单之前input是否必须被填写。
        ''' </summary>
        Public Property required As String

        ''' <summary>
        ''' 规定 input字段中的字符数。
        ''' </summary>
        Public Property size As String

        ''' <summary>
        ''' input可以是类型的图片，用此来指定图像的来源。
        ''' </summary>
        Public Property src As String

        ''' <summary>
        ''' 如果input是number类型，允许输入的方法。
        ''' </summary>
        Public Property [step] As String

        ''' <summary>
        ''' 规定input元素的类型。
        ''' </summary>
        Public Property type As String

        ''' <summary>
        ''' 当input是button、 checkbox、hidden、password、radio、reset、submit或text等类型时,value为预置的值
        ''' </summary>
        Public Shadows Property value As String

    End Class
End Namespace
