Namespace Html
    ''' <summary>
    ''' 属性列表
    ''' </summary>
    Public Class HTML属性列表
        Inherits HTML节点列表

        Private _所属节点 As HTML节点

        Friend Sub New(所属节点 As HTML节点)
            Me._所属节点 = 所属节点
        End Sub

        ''' <summary>
        ''' 添加属性
        ''' </summary>
        Public Function 追加属性(新属性 As HTML属性) As HTML属性
            ' It appends without looking for an existing attribute of the same name, so duplicates
            ' are kept, and it returns the argument so calls can be chained.
            Me.Add(新属性)
            Return 新属性
        End Function

    End Class
End Namespace
