' Models an XML element node. Its 副本 builds a deep copy: a new element of the same name made by
' the owning document, then a copy of each attribute and, recursively through each node's own 副本,
' of each child.
Namespace Xml
    ''' <summary>
    ''' Xml元素类
    ''' </summary>
    Public Class Xml元素
        Inherits Xml节点

        ''' <summary>
        ''' Xml元素的新实例
        ''' </summary>
        Sub New()

        End Sub

        Protected Friend Sub New(名称 As String, 所属文档 As Xml文档)
            Me._名称 = 名称
            Me._所属文档 = 所属文档
        End Sub

        ''' <summary>
        ''' 获取该节点的副本。
        ''' </summary>
        Public Overrides Function 副本() As Xml节点
            Dim 节点副本 As Xml元素 = 所属文档.创建元素(Me.名称)
            Dim 单个属性 As Xml属性
            For Each 单个属性 In Me.属性集
                节点副本.属性集.追加属性(单个属性.副本)
            Next
            Dim 单个子节点 As Xml节点
            For Each 单个子节点 In Me.子节点集
                节点副本.追加子节点(单个子节点.副本)
            Next
            Return 节点副本
        End Function

    End Class

End Namespace
