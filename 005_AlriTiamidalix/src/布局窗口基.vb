''' <summary>
''' 元素控件的基类：加入父窗口的流布局（父窗口的子元素集），子元素自上而下排在本窗口内。
''' 直接放在页面窗口上的（html元素控件）是页面窗口的子窗口，它下面的元素都由它画出。
''' </summary>
Friend Class 布局窗口基
    Inherits 窗口基
    Implements 元素

    Friend _父窗口 As 窗口基

    Friend Sub New(父窗口 As 窗口基, Optional 加入流布局 As Boolean = True)
        _父窗口 = 父窗口
        ' When 加入流布局 is False, the element stays out of the parent's 子元素集, so the parent's layout
        ' and painting skip it.
        If 加入流布局 Then 父窗口.子元素集.Add(Me)
        ' Only an element placed directly on a 窗口 gets its own hosting window. Deeper elements
        ' stay windowless and are drawn by an ancestor.
        If TypeOf 父窗口 Is 窗口 Then 创建窗口(父窗口.Handle)
    End Sub

    Private ReadOnly Property 元素宽 As Integer Implements 元素.宽
        Get
            Return 宽
        End Get
    End Property

    ''' <summary>
    ''' 把子元素依次排在本窗口左边、上一个子元素之下（各自先排好自己的子元素），本窗口放不下时加高。
    ''' </summary>
    Friend Sub 刷新布局()
        ' Example: with 顶 = 10 and children 20 and 30 high, the children go at 10 and 30, and 下一个顶
        ' ends at 60. If 高 is below 50 it becomes 50. It is never reduced.
        Dim 下一个顶 As Integer = 顶
        For Each 子 As 窗口基 In 子元素集
            子.窗口矩形 = New Rectangle(左, 下一个顶, 子.宽, 子.高)
            If TypeOf 子 Is 布局窗口基 Then CType(子, 布局窗口基).刷新布局()
            下一个顶 += 子.高
        Next
        If 下一个顶 - 顶 > 高 Then 高 = 下一个顶 - 顶
    End Sub

    ''' <summary>
    ''' 需要时先刷新布局，再让各子元素画在同一个 Graphics 上。
    ''' </summary>
    Friend Overridable Sub 绘制外观(父窗口Graphics As Graphics, Optional 是否需要刷新布局 As Boolean = True) Implements 元素.绘制外观
        If 是否需要刷新布局 Then 刷新布局()
        ' Each child is cast to 元素 here, so every entry in 子元素集 must implement 元素.
        For Each 子 As 元素 In 子元素集
            子.绘制外观(父窗口Graphics, 是否需要刷新布局)
        Next
    End Sub

    Public Function GetEnumerator() As IEnumerator
        Return 子元素集.GetEnumerator
    End Function
End Class
