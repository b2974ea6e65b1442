' A map element starts as a 10-pixel strip across its parent's width and paints red after
' refreshing its layout.
Namespace 网页控件.元素控件
Friend Class Map元素控件
    Inherits 流布局窗口

    Friend Sub New(ByVal 父窗口 As 布局窗口基)
        MyBase.New(父窗口, True)
        Me.窗口矩形 = New Rectangle(0, 0, 父窗口.宽, 10)
    End Sub
    Friend Overrides Sub 绘制外观(ByVal 父窗口Graphics As System.Drawing.Graphics, Optional ByVal 是否需要刷新布局 As Boolean = True)
        Try
            ' A zero parent width converts to False, so the width is copied only from a parent
            ' that implements 元素 and has a nonzero width.
            If TypeOf Me._父窗口 Is 元素 AndAlso CType(Me._父窗口, 元素).宽 Then
                宽 = CType(Me._父窗口, 元素).宽
            End If
            刷新布局()
            父窗口Graphics.FillRectangle(Brushes.Red, Me.窗口矩形)
        Catch ex As Exception
        End Try
        MyBase.绘制外观(父窗口Graphics, 是否需要刷新布局)
    End Sub
End Class
End Namespace
