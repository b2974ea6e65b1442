''' <summary>
''' Contract for drawn page elements: a paint routine that takes the parent's Graphics, plus a
''' read-only width.
''' </summary>
Interface 元素
    Sub 绘制外观(ByVal 父窗口Graphics As Graphics, Optional ByVal 是否需要刷新布局 As Boolean = True)
    ReadOnly Property 宽 As Integer
End Interface
