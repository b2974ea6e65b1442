' Walks a tree of any node type depth-first, in preorder and without recursion, asking the caller
' through events for each node's name, its children and whether it passes the filter. The caller
' builds the walker with a root, handles those three events and 有节点被选中, then calls 启动遍历. A node
' stack and a parallel stack of resume indexes replace the call stack. Each selected node is
' reported with its backslash path from the root and with its parent's data, whose attached object
' the handler may set. A module adds a helper that takes the extension from a URL.
Option Explicit On
Namespace 公共
    ''' <summary>
    ''' 遍历树
    ''' </summary>
    ''' <typeparam name="T">节点的类型</typeparam>
    ''' <typeparam name="附加类型">节点的附加类型</typeparam>
    ''' <remarks></remarks>
    Public NotInheritable Class 遍历树(Of T, 附加类型)
        ''' <summary>
        ''' 获取树指定节点的名称时触发
        ''' </summary>
        Public Event 获取节点名称(ByVal sender As Object, ByVal e As 遍历树获取节点名称事件参数)
        ''' <summary>
        ''' 获取树指定节点的子节点时触发
        ''' </summary>
        Public Event 获取子节点事件(ByVal sender As Object, ByVal e As 遍历树获取子节点事件参数)
        ''' <summary>
        ''' 检查指定节点是否符合筛选条件时触发
        ''' </summary>
        Public Event 获取筛选条件事件(ByVal sender As Object, ByVal e As 遍历树筛选条件事件参数)
        ''' <summary>
        ''' 有节点被选中时触发
        ''' </summary>
        Public Event 有节点被选中(ByVal sender As Object, ByVal e As 遍历树选中节点事件参数)
        ''' <summary>
        ''' 创建一个 “遍历树(Of 树类型)” 对象
        ''' </summary>
        ''' <param name="根节点"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal 根节点 As [T])
            ' The root is kept for 启动遍历, which may be called more than once; each call starts
            ' afresh from this node.
            _根节点 = 根节点
        End Sub
        ''' <summary>
        ''' 获取指定节点的名称
        ''' </summary>
        ''' <param name="当前节点"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function 节点名称(ByVal 当前节点 As [T]) As String
            ' Handlers set 节点名称 on the shared args. If none does, the result is Nothing, which &
            ' treats as an empty string when building paths.
            Dim e As New 遍历树获取节点名称事件参数(当前节点)
            RaiseEvent 获取节点名称(Me, e)
            Return e.节点名称
        End Function
        ''' <summary>
        ''' 获取指定节点的子节点
        ''' </summary>
        ''' <param name="当前节点"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function 获取子节点(ByVal 当前节点 As [T]) As System.Collections.ObjectModel.Collection(Of [T])
            ' A handler must assign a collection, empty for a leaf; if it is left Nothing,
            ' iNext.Count in 启动遍历 throws.
            Dim e As New 遍历树获取子节点事件参数(当前节点)
            RaiseEvent 获取子节点事件(Me, e)
            Return e.当前节点的子节点
        End Function
        ''' <summary>
        ''' 检查指定节点是否符合条件
        ''' </summary>
        ''' <param name="Item"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function 筛选条件是否成立(ByVal Item As [T]) As Boolean
            ' 筛选条件 starts False, so without a handler that sets it no node passes. A node that
            ' fails is skipped together with its whole subtree.
            Dim e As New 遍历树筛选条件事件参数(Item)
            RaiseEvent 获取筛选条件事件(Me, e)
            Return e.筛选条件
        End Function
        ''' <summary>
        ''' 开始遍历整个树
        ''' </summary>
        Public Sub 启动遍历(Optional ByVal 遍历包含根节点 As Boolean = True)
            ' iCount is the child index at which to resume in the parent on top of the stack; it
            ' is 0 when a node is first entered.
            Dim iCount As Int32
            ' iStack holds the chain from the root at the bottom to the current node at the top.
            ' For each entry, iIndexCounter holds where to resume in its parent's children once
            ' that entry is popped. The two stacks are always pushed and popped together.
            Dim iStack As New Stack(Of 遍历树选中节点事件参数.节点数据)
            Dim iIndexCounter As New Stack(Of Int32)
            Dim iNext As System.Collections.ObjectModel.Collection(Of [T])
            Dim iNextItem As [T]
            Dim A As Int32

            Dim 节点完整路径 As String

            Dim 当前节点数据 As 遍历树选中节点事件参数.节点数据

            Dim e遍历树选中节点事件参数 As 遍历树选中节点事件参数
            Dim iNull节点 As [T]
            iNull节点 = Nothing
            ' The root's parent data is this object with a Nothing node and a Nothing attachment,
            ' not Nothing itself.
            Dim 节点数据 As New 遍历树选中节点事件参数.节点数据(iNull节点, Nothing)
            '遍历树包含根节点
            If 遍历包含根节点 Then
                ' When the root is included but fails the filter, nothing is pushed, so the stack
                ' stays empty and the walk ends without visiting any child.
                If 筛选条件是否成立(_根节点) Then
                    e遍历树选中节点事件参数 = New 遍历树选中节点事件参数(New 遍历树选中节点事件参数.节点数据(_根节点, Nothing), 节点名称(_根节点), 节点数据)
                    RaiseEvent 有节点被选中(Me, e遍历树选中节点事件参数)
                    iStack.Push(e遍历树选中节点事件参数.被选中的节点数据)
                    iIndexCounter.Push(0)
                End If
            Else
                ' An excluded root is still pushed, without a filter check or an event, so its
                ' children are walked and its name still starts every path.
                iStack.Push(New 遍历树选中节点事件参数.节点数据(_根节点, Nothing))
                iIndexCounter.Push(0)
            End If
            GoTo checkLayer
nextLayer:
            ' Children are asked for again each time the walk returns to a parent, so the handler
            ' must return them in the same order every time; otherwise the resume index points at
            ' the wrong child.
            iNext = 获取子节点(iStack.Peek().节点)

            '取回父节点.父节点数据
            节点数据 = iStack.Peek()

            If iNext.Count <> 0 Then
                ' Worked example: root R has children a and b, and a has child c. With the root
                ' included, events come as R, R\a, R\a\c, R\b. After c is popped, iCount becomes 1
                ' and a's loop finds no more children; after a is popped, iCount becomes 1 and R
                ' resumes at b.
                For A = iCount To iNext.Count - 1
                    iNextItem = iNext.Item(A)
                    If 筛选条件是否成立(iNextItem) Then
                        节点完整路径 = 节点名称(iNextItem)

                        ' Stack enumeration runs from top to bottom, so prepending each name
                        ' yields root\...\parent\child.
                        For Each 当前节点数据 In iStack
                            节点完整路径 = 节点名称(当前节点数据.节点) & "\" & 节点完整路径
                        Next

                        e遍历树选中节点事件参数 = New 遍历树选中节点事件参数(New 遍历树选中节点事件参数.节点数据(iNextItem, Nothing), 节点完整路径, 节点数据)
                        RaiseEvent 有节点被选中(Me, e遍历树选中节点事件参数)
                        ' The pushed object is the one handed to the handler, so an attached
                        ' object set there becomes the 父节点数据 seen by this node's children.
                        iStack.Push(e遍历树选中节点事件参数.被选中的节点数据)
                        ' A + 1 is where the parent's loop resumes once this subtree is done, and
                        ' iCount resets so the new node starts at its first child.
                        iIndexCounter.Push(A + 1)
                        iCount = 0
                        GoTo nextLayer
                    End If
                Next
            End If

            ' All children of the top node are done, so it is popped, and the index saved when it
            ' was pushed becomes the parent's resume point.
            iStack.Pop()

            iCount = iIndexCounter.Pop()
checkLayer:
            ' The walk ends when the stack is empty, which happens right after the root is popped.
            If iStack.Count > 0 Then GoTo nextLayer
        End Sub
        ''' <summary>
        ''' 获取树指定节点的名称时触发
        ''' </summary>
        ''' <remarks></remarks>
        Public Class 遍历树获取节点名称事件参数
            Inherits EventArgs
            ''' <summary>
            ''' 节点名称
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public Property 节点名称() As String
                Get
                    Return _节点名称
                End Get
                Set(ByVal Value As String)
                    _节点名称 = Value
                End Set
            End Property
            Private _节点名称 As String
            ''' <summary>
            ''' 当前节点
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property 当前节点() As [T]
                Get
                    Return _当前节点
                End Get
            End Property
            Private _当前节点 As [T]
            ''' <summary>
            ''' 创建 获取节点名称事件参数 对象
            ''' </summary>
            ''' <param name="当前节点">需要获取名称的节点</param>
            ''' <remarks></remarks>
            Public Sub New(ByVal 当前节点 As [T])

                _当前节点 = 当前节点
            End Sub
        End Class

        ''' <summary>
        ''' 获取树指定节点的子节点时触发
        ''' </summary>
        ''' <remarks></remarks>
        Public Class 遍历树获取子节点事件参数
            Inherits EventArgs
            ''' <summary>
            ''' 指定节点的子节点
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public Property 当前节点的子节点() As System.Collections.ObjectModel.Collection(Of [T])
                Get
                    Return _当前节点的子节点
                End Get
                Set(ByVal Value As System.Collections.ObjectModel.Collection(Of [T]))
                    _当前节点的子节点 = Value
                End Set
            End Property
            Private _当前节点的子节点 As System.Collections.ObjectModel.Collection(Of [T])
            ''' <summary>
            ''' 子节点的父节点
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property 当前节点() As [T]
                Get
                    Return _当前节点
                End Get
            End Property
            Private _当前节点 As [T]
            ''' <summary>
            ''' 创建获取子节点事件参数对象
            ''' </summary>
            ''' <param name="要获取子节点的节点">一个 " 树类型 " 对象, 继承自该节点的对象都将是子节点</param>
            ''' <remarks></remarks>
            Public Sub New(ByVal 要获取子节点的节点 As [T])
                _当前节点 = 要获取子节点的节点
            End Sub
        End Class
        ''' <summary>
        ''' 检查指定节点是否符合筛选条件时
        ''' </summary>
        ''' <remarks></remarks>
        Public Class 遍历树筛选条件事件参数
            Inherits EventArgs
            ''' <summary>
            ''' 需要检查是否符合筛选条件的节点
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property Item() As [T]
                Get
                    Return _Item
                End Get
            End Property
            Private _Item As [T]
            ''' <summary>
            ''' 检查指定节点是否符合筛选条件的结果, 该语条件在此处完全取决于使用者.
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public Property 筛选条件() As Boolean
                Get
                    Return _筛选条件
                End Get
                Set(ByVal Value As Boolean)
                    _筛选条件 = Value
                End Set
            End Property
            Private _筛选条件 As Boolean
            ''' <summary>
            ''' 创建筛选条件事件参数对象
            ''' </summary>
            ''' <param name="Item">需要检查的节点</param>
            ''' <remarks></remarks>
            Public Sub New(ByVal Item As [T])
                _Item = Item
            End Sub
        End Class
        ''' <summary>
        ''' 有节点被选中时所用的事件参数类型
        ''' </summary>
        ''' <remarks></remarks>
        Public Class 遍历树选中节点事件参数
            Inherits EventArgs
            ''' <summary>
            ''' 获取当前被遍历到的节点的数据信息
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property 被选中的节点数据() As 节点数据
                Get
                    Return _被选中的节点数据
                End Get
            End Property
            Private _被选中的节点数据 As 节点数据
            ''' <summary>
            ''' 获取被选中节点的完整路径
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property 完整路径() As String
                Get
                    Return _完整路径
                End Get
            End Property
            Private _完整路径 As String
            ''' <summary>
            ''' 获取被选中节点父节点的数据信息
            ''' </summary>
            ''' <value></value>
            ''' <returns></returns>
            ''' <remarks></remarks>
            Public ReadOnly Property 父节点数据() As 节点数据
                Get
                    Return _父节点数据
                End Get
            End Property
            Private _父节点数据 As 节点数据
            ''' <summary>
            ''' The parent data passed in is the object pushed for the parent, so all of its
            ''' children's events share that one object.
            ''' </summary>
            Public Sub New(ByVal 选中节点数据 As 节点数据, ByVal 完整路径 As String, ByVal 父节点数据 As 节点数据)
                _被选中的节点数据 = 选中节点数据
                _完整路径 = 完整路径
                _父节点数据 = 父节点数据
            End Sub
            ''' <summary>
            ''' 具体被遍历到的节点的数据
            ''' </summary>
            ''' <remarks></remarks>
            Public Class 节点数据
                ''' <summary>
                ''' 节点 and 节点的附加对象 are public fields, so handlers can change them on the object they
                ''' receive.
                ''' </summary>
                Public 节点 As [T]
                Public 节点的附加对象 As 附加类型
                Public Sub New()

                End Sub
                ''' <summary>
                ''' The ByRef parameters are only read, so the callers' variables are left
                ''' unchanged.
                ''' </summary>
                Public Sub New(ByRef _节点 As [T], ByRef _节点的附加对象 As 附加类型)
                    节点 = _节点
                    节点的附加对象 = _节点的附加对象
                End Sub
            End Class

        End Class
        Private _根节点 As [T]
    End Class
    Public Module 公共方法
        ''' <summary>
        ''' 获取指定 URL 中包含的文件扩展名字符串. - 参数 Url 必须是一个 URL.
        ''' </summary>
        ''' <param name="Url">需要获取扩展名的 URL 网址</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function 获取文件扩展名(ByVal Url As String) As String
            ' Returns the text after the last dot of the last path segment, ignoring any query or
            ' fragment, so "page.html" gives "html". The result is empty when that segment is
            ' empty, ends in a dot or has no dot. A Nothing Url fails here.
            Dim q As Int32 = Url.IndexOfAny(New Char() {"?"c, "#"c})
            ' Only the part before the first ? or # is searched, so a dot in a query such as
            ' ?f=a.b does not count.
            If q >= 0 Then Url = Url.Substring(0, q)
            Dim u As Int32 = Url.Length
            If u > 0 AndAlso Not Url.Substring(u - 1, 1) = "." Then
                For i As Int32 = u - 1 To 0 Step -1
                    If Url.Substring(i, 1) = "/" Then Exit For
                    If Url.Substring(i, 1) = "." Then
                        Return Url.Substring(i + 1)
                    End If
                Next
            End If
            Return ""
        End Function
    End Module
End Namespace
