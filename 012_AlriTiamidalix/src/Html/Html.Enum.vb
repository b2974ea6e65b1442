Namespace Html
    ''' <summary>
    ''' Values are numbered explicitly so stored integers keep their meaning. Xml节点类型 uses the same
    ''' numbering.
    ''' </summary>
    Public Enum HTML节点类型 As Int32
        ''' <summary>
        ''' HTML元素的属性
        ''' </summary>
        ''' <remarks></remarks>
        属性 = 0
        ''' <summary>
        ''' HTML文档的注释
        ''' </summary>
        ''' <remarks></remarks>
        注释 = 1
        ''' <summary>
        ''' 整个HTML文档
        ''' </summary>
        ''' <remarks></remarks>
        文档 = 2
        ''' <summary>
        ''' HTML文档的元素
        ''' </summary>
        ''' <remarks></remarks>
        元素 = 3
        ''' <summary>
        ''' HTML文档中的文本内容
        ''' </summary>
        ''' <remarks></remarks>
        文本 = 4
    End Enum
End Namespace
