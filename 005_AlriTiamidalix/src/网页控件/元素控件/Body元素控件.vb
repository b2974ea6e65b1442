' A body element takes its parent's whole rectangle and paints a pink background with a gradient
' two-line label near its centre.
Namespace 网页控件.元素控件
Friend Class Body元素控件
    Inherits 流布局窗口

    Friend Sub New(ByVal 父窗口 As 布局窗口基)
        MyBase.New(父窗口, True)
        Me.窗口矩形 = 父窗口.窗口矩形
    End Sub
    Friend Overrides Sub 绘制外观(ByVal 父窗口Graphics As System.Drawing.Graphics, Optional ByVal 是否需要刷新布局 As Boolean = True)
        Try
            父窗口Graphics.FillRectangle(Brushes.Pink, Me.窗口矩形)
            Using 字体 As New Font("宋体", 9), 画刷 As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(100, 30), Color.Red, Color.Blue)
                父窗口Graphics.DrawString("pritevia内核" & vbCrLf & "   这是body元素", 字体, 画刷, New Point(宽 / 2 - 50, 高 / 2 - 20))
            End Using
        Catch ex As Exception
        End Try
        MyBase.绘制外观(父窗口Graphics, 是否需要刷新布局)
    End Sub
End Class
End Namespace
