Imports Xunit
Imports System.Collections.ObjectModel

Public Class 遍历树测试

    Private Class 节点
        Public 名称 As String
        Public 子节点 As New Collection(Of 节点)
        Sub New(ByVal 名称 As String, ParamArray ByVal 子节点() As 节点)
            Me.名称 = 名称
            For Each n In 子节点
                Me.子节点.Add(n)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' The traversal gets everything through events: node names, children and a filter. Each
    ''' reported node is recorded as its full path, then "&lt;", then its parent's name.
    ''' </summary>
    Private Shared Function 遍历(ByVal 根 As 节点, ByVal 包含根节点 As Boolean) As List(Of String)
        Dim 结果 As New List(Of String)
        Dim 树 As New 遍历树(Of 节点)(根)
        AddHandler 树.获取节点名称, Sub(s, e) e.节点名称 = e.当前节点.名称
        AddHandler 树.获取子节点事件, Sub(s, e) e.当前节点的子节点 = e.当前节点.子节点
        ' A node whose name starts with "x" fails the filter.
        AddHandler 树.获取筛选条件事件, Sub(s, e) e.筛选条件 = Not e.Item.名称.StartsWith("x")
        AddHandler 树.有节点被选中, Sub(s, e) 结果.Add(e.完整路径 & "<" & If(e.父节点 Is Nothing, "", e.父节点.名称))
        树.启动遍历(包含根节点)
        Return 结果
    End Function

    <Fact>
    Public Sub 深度优先_跳过不合条件的整棵子树()
        Dim 根 As New 节点("C:", New 节点("a", New 节点("b"), New 节点("x", New 节点("c"))), New 节点("d"))
        ' The traversal is depth first and joins names with "\". It skips x together with its
        ' child c. The root has no parent, so its entry ends in "<". Passing False drops only the
        ' root's own entry; the paths still begin at "C:".
        Assert.Equal({"C:<", "C:\a<C:", "C:\a\b<a", "C:\d<C:"}, 遍历(根, True))
        Assert.Equal({"C:\a<C:", "C:\a\b<a", "C:\d<C:"}, 遍历(根, False))
    End Sub

End Class
