Namespace Html
    ''' <summary>
    ''' HTML元素类，各个HTMLxx元素类的基类；没有专门类的标记也用它表示。
    ''' </summary>
    Public Class HTML元素
        Inherits HTML节点

        Friend Sub New(名称 As String, 所属文档 As HTML文档)
            MyBase.New(所属文档)
            Me._名称 = 名称
        End Sub

        ''' <summary>
        ''' 获取该节点的副本（连同属性与子节点）。
        ''' </summary>
        Friend Overrides Function 副本() As HTML节点
            ' The copy is built through the owning document's 创建元素, so copying a div gives an
            ' HTMLdiv元素 again, in the same document.
            Dim 节点副本 As HTML元素 = 所属文档.创建元素(Me.名称)
            For Each 单个属性 As HTML属性 In Me.属性集
                节点副本.属性集.追加属性(CType(单个属性.副本, HTML属性))
            Next
            ' Each child copies itself through its own 副本, so the whole subtree is duplicated
            ' rather than shared.
            For Each 单个子节点 As HTML节点 In Me.子节点集
                节点副本.追加子节点(单个子节点.副本)
            Next
            Return 节点副本
        End Function

    End Class
End Namespace
