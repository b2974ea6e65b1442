' Walks a tree of any node type depth-first, asking the owner through events for each node's
' children, its name and whether it passes the filter. Each accepted node is reported through
' 有节点被选中 with a backslash-joined path and its parent. A rejected node is neither reported nor
' descended into. All walk state lives in two local stacks inside 启动遍历, so repeated calls start
' fresh from the root.
Imports System.Collections.ObjectModel

''' <summary>
''' 遍历树的类，实例化时必须提供树的根（或起始）节点
''' </summary>
''' <typeparam name="T">树的节点的任意类型（可以是对象，也可以是字符串）</typeparam>
Public Class 遍历树(Of T)

    ''' <summary>
    ''' Starting node for every call to 启动遍历; it is always the first segment of each reported path.
    ''' </summary>
    Private _根节点 As T

#Region "事件参数"
    ''' <summary>
    ''' 每遍历到一个树节点都会发生的事件参数
    ''' </summary>
    Public Class 遍历树获取节点名称事件参数 : Inherits EventArgs
        ''' <summary>
        ''' 实例化事件参数，传入引发事件的树节点
        ''' </summary>
        Sub New(ByVal 当前节点 As T)
            _当前节点 = 当前节点
        End Sub
        ''' <summary>
        ''' 传入：实例化时传进来的树节点
        ''' </summary>
        Public ReadOnly Property 当前节点 As T
            Get
                Return _当前节点
            End Get
        End Property
        Private _当前节点 As T
        ''' <summary>
        ''' 返回：传进来的树节点的字符串名称
        ''' </summary>
        Public Property 节点名称 As String
            Get
                Return _节点名称
            End Get
            Set(ByVal value As String)
                _节点名称 = value
            End Set
        End Property
        Private _节点名称 As String
    End Class
    ''' <summary>
    ''' 通过返回自身（Me）的节点集合给框架代码的事件参数
    ''' </summary>
    Public Class 遍历树获取子节点事件参数 : Inherits EventArgs
        ''' <summary>
        ''' 实例化事件参数的时候，传入要获取子节点的节点
        ''' </summary>
        ''' <param name="要获取子节点的节点">自身</param>
        Sub New(ByVal 要获取子节点的节点 As T)
            _当前节点 = 要获取子节点的节点
        End Sub
        ''' <summary>
        ''' 返回：自身
        ''' </summary>
        Public ReadOnly Property 当前节点 As T
            Get
                Return _当前节点
            End Get
        End Property
        Private _当前节点 As T
        ''' <summary>
        ''' 赋值：自身的子节点集合
        ''' </summary>
        Public Property 当前节点的子节点 As Collection(Of T)
            Get
                Return _当前节点的子节点
            End Get
            Set(ByVal value As Collection(Of T))
                _当前节点的子节点 = value
            End Set
        End Property
        Private _当前节点的子节点 As Collection(Of T)
    End Class
    ''' <summary>
    ''' 请求外部代码返回是否满足筛选条件的事件参数
    ''' </summary>
    Public Class 遍历树筛选条件事件参数 : Inherits EventArgs
        ''' <summary>
        ''' 实例化事件参数的时候，传入要验证的节点
        ''' </summary>
        ''' <param name="Item">要验证的节点</param>
        Sub New(ByVal Item As T)
            _Item = Item
        End Sub
        ''' <summary>
        ''' 返回：实例化时传入的节点
        ''' </summary>
        Public ReadOnly Property Item As T
            Get
                Return _Item
            End Get
        End Property
        Private _Item As T
        ''' <summary>
        ''' 赋值：节点是否符合条件
        ''' </summary>
        Public Property 筛选条件 As Boolean
            Get
                Return _筛选条件
            End Get
            Set(ByVal value As Boolean)
                _筛选条件 = value
            End Set
        End Property
        Private _筛选条件 As Boolean
    End Class
    ''' <summary>
    ''' 当有节点被选中时触发的事件参数
    ''' </summary>
    Public Class 遍历树选中节点事件参数 : Inherits EventArgs
        ''' <summary>
        ''' 实例化的时候传入：选中的节点, 完整路径, 父节点
        ''' </summary>
        Sub New(ByVal 选中节点 As T, ByVal 完整路径 As String, ByVal 父节点 As T)
            _被选中的节点 = 选中节点
            _完整路径 = 完整路径
            _父节点 = 父节点
        End Sub
        ''' <summary>
        ''' 返回：选中的节点
        ''' </summary>
        Public ReadOnly Property 被选中的节点 As T
            Get
                Return _被选中的节点
            End Get
        End Property
        Private _被选中的节点 As T
        ''' <summary>
        ''' 返回：被选中节点的完整路径
        ''' </summary>
        Public ReadOnly Property 完整路径 As String
            Get
                Return _完整路径
            End Get
        End Property
        Private _完整路径 As String
        ''' <summary>
        ''' 返回：选中节点的父节点
        ''' </summary>
        Public ReadOnly Property 父节点 As T
            Get
                Return _父节点
            End Get
        End Property
        Private _父节点 As T
    End Class
#End Region

    Public Event 获取节点名称(ByVal sender As Object, ByVal e As 遍历树获取节点名称事件参数)
    ''' <summary>
    ''' The handler must assign 当前节点的子节点, using an empty collection for a leaf, because the walk
    ''' reads its Count without a check.
    ''' </summary>
    Public Event 获取子节点事件(ByVal sender As Object, ByVal e As 遍历树获取子节点事件参数)
    ''' <summary>
    ''' If no handler sets 筛选条件, its default of False rejects every node, so nothing is reported.
    ''' </summary>
    Public Event 获取筛选条件事件(ByVal sender As Object, ByVal e As 遍历树筛选条件事件参数)
    Public Event 有节点被选中(ByVal sender As Object, ByVal e As 遍历树选中节点事件参数)

    Sub New(ByVal 根节点 As T)
        _根节点 = 根节点
    End Sub

    ''' <summary>
    ''' Returns Nothing when no handler sets the name; that value then becomes a path segment.
    ''' </summary>
    Private Function 节点名称(ByVal 当前节点 As T) As String
        Dim e As New 遍历树获取节点名称事件参数(当前节点)
        RaiseEvent 获取节点名称(Me, e)
        Return e.节点名称
    End Function
    Private Function 获取子节点(ByVal 当前节点 As T) As Collection(Of T)
        Dim e As New 遍历树获取子节点事件参数(当前节点)
        RaiseEvent 获取子节点事件(Me, e)
        Return e.当前节点的子节点
    End Function
    Private Function 筛选条件是否成立(ByVal Item As T) As Boolean
        Dim e As New 遍历树筛选条件事件参数(Item)
        RaiseEvent 获取筛选条件事件(Me, e)
        Return e.筛选条件
    End Function

    ''' <summary>
    ''' 触发该方法，开始遍历树（深度遍历）
    ''' </summary>
    ''' <param name="遍历包含根节点">是否遍历根节点？</param>
    Public Sub 启动遍历(Optional ByVal 遍历包含根节点 As Boolean = True)
        ' stk holds the path from the root to the current node. stk2 holds, for each entry, the
        ' index at which its parent's scan resumes once that entry is popped.
        Dim stk As New Stack(Of T)
        Dim stk2 As New Stack(Of Integer)
        Dim i As Integer
        Dim 起始位置 As Integer
        Dim 子节点集合 As Collection(Of T)
        Dim t2 As T
        Dim 文件夹的文件节点 As String
        Dim t4 As T

        Dim 节点选中事件参数 As 遍历树选中节点事件参数
        Dim 父节点 As T = Nothing

        ' The root is reported with its own name as the path and a default parent.
        If 遍历包含根节点 AndAlso 筛选条件是否成立(_根节点) Then
            节点选中事件参数 = New 遍历树选中节点事件参数(_根节点, 节点名称(_根节点), 父节点)
            RaiseEvent 有节点被选中(Me, 节点选中事件参数)
        End If

        stk.Push(_根节点)
        stk2.Push(0)

TagentName:
        ' Each pass asks again for the top node's children and scans from 起始位置. The handler
        ' therefore runs again for a parent after each child finishes, and a collection that
        ' changes between calls shifts the indices.
        While stk.Count > 0
            子节点集合 = 获取子节点(stk.Peek())
            父节点 = stk.Peek
            If 子节点集合.Count <> 0 Then
                For i = 起始位置 To 子节点集合.Count - 1
                    t2 = 子节点集合(i)
                    If 筛选条件是否成立(t2) Then
                        stk.Push(t2)
                        ' Storing i + 1 makes the parent's scan resume at the next sibling.
                        ' Suppose the root's children are A, B and C, and A is accepted at i = 0.
                        ' Then 1 is pushed, and once A's subtree is done, the pop sets 起始位置 = 1,
                        ' so B is tried next.
                        stk2.Push(i + 1)
                        文件夹的文件节点 = ""
                        ' A Stack enumerates from the newest entry down, so each name is
                        ' prepended. For the path root, A, A1 the string grows "A1", then "A\A1",
                        ' then "root\A\A1".
                        For Each t4 In stk
                            If 文件夹的文件节点 = "" Then
                                文件夹的文件节点 = 节点名称(t4)
                            Else
                                文件夹的文件节点 = 节点名称(t4) & "\" & 文件夹的文件节点
                            End If
                        Next

                        节点选中事件参数 = New 遍历树选中节点事件参数(t2, 文件夹的文件节点, 父节点)
                        RaiseEvent 有节点被选中(Me, 节点选中事件参数)
                        起始位置 = 0
                        ' Jumping back restarts the While, so the new child's subtree is explored
                        ' before its remaining siblings.
                        GoTo TagentName
                    End If
                Next
            End If
            ' No accepted child remains from 起始位置 on, so this level is finished. Popping returns
            ' the resume index for the parent's scan; popping the root ends the walk.
            stk.Pop()
            起始位置 = stk2.Pop
        End While

    End Sub

End Class
