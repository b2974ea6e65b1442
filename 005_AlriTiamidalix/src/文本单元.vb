''' <summary>
''' 流布局窗口中的一段文本：大小是文本以其字体量出的大小，画在父窗口的 Graphics 上。
''' </summary>
Friend Class 文本单元
    Inherits 窗口基
    Implements 元素

    Private _字体 As Font
    Private _文本 As String = ""

    ''' <summary>
    ''' The text unit has an empty rectangle until 文本 is set.
    ''' </summary>
    Friend Sub New(字体 As Font, 所属流布局窗口 As 流布局窗口)
        _字体 = 字体
        所属流布局窗口.子元素集.Add(Me)
    End Sub

    Friend Property 文本 As String
        Get
            Return _文本
        End Get
        Set(value As String)
            ' The measured size replaces the width and height but keeps the location. The parent's
            ' 刷新布局 then stacks the unit by this measured height.
            _文本 = value
            窗口矩形 = New Rectangle(窗口矩形.Location, TextRenderer.MeasureText(_文本, _字体))
        End Set
    End Property

    Private ReadOnly Property 元素宽 As Integer Implements 元素.宽
        Get
            Return 宽
        End Get
    End Property

    Friend Sub 绘制外观(父窗口Graphics As Graphics, Optional 是否需要刷新布局 As Boolean = True) Implements 元素.绘制外观
        ' The text is drawn at the unit's own location in the parent's Graphics. 是否需要刷新布局 is not
        ' used, since a text unit has no children.
        TextRenderer.DrawText(父窗口Graphics, _文本, _字体, 窗口矩形.Location, Color.Black)
    End Sub
End Class
