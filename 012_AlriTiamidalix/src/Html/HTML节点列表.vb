' Holds HTML节点 items in a CollectionBase. Adding and removing are open only inside the assembly or
' to subclasses. Read access by index is open to everyone.
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Xml

Namespace Html
    Public Class HTML节点列表
        Inherits CollectionBase

        Protected Friend Function Add(ByVal 新节点 As HTML节点) As HTML节点
            Me.List.Add(新节点)
            Return 新节点
        End Function

        Protected Friend Sub RemoveAll()
            Dim 单个 As HTML节点
            ' Enumerating a copy lets each node be removed without invalidating the enumerator of
            ' the list being changed.
            For Each 单个 In New ArrayList(Me.List)
                Me.List.Remove(单个)
            Next
        End Sub

        Protected Friend Sub Remove(ByVal Item As HTML节点)
            Me.List.Remove(Item)
        End Sub

        Default Public ReadOnly Property Items(ByVal Index As Integer) As HTML节点
            Get
                Return CType(Me.List(Index), HTML节点)
            End Get
        End Property
    End Class


End Namespace
