' Draws an input element as a fixed 100 by 20 lime box at the parent's origin, then lets the base
' flow layout draw.
Namespace 网页控件.元素控件
Friend Class Input元素控件
    Inherits 流布局窗口

    Friend Sub New(ByVal 父窗口 As 布局窗口基)
        MyBase.New(父窗口, True)
        Me.窗口矩形 = New Rectangle(0, 0, 100, 20)
    End Sub
    ''' <summary>
    ''' Fill failures are swallowed so that the base drawing still happens.
    ''' </summary>
    Friend Overrides Sub 绘制外观(ByVal 父窗口Graphics As System.Drawing.Graphics, Optional ByVal 是否需要刷新布局 As Boolean = True)
        Try
            父窗口Graphics.FillRectangle(Brushes.Lime, Me.窗口矩形)
        Catch ex As Exception
        End Try
        MyBase.绘制外观(父窗口Graphics, 是否需要刷新布局)
    End Sub
End Class
End Namespace
