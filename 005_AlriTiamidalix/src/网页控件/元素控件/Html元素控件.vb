' Root page element control. It copies its parent page window's rectangle at construction and
' keeps its first Body child the same size as itself on every resize. It also paints through the
' shared drawing routine. While it has no children it clears to pink and writes an "html" label at
' its top-left corner, then the base routine draws.
Imports System.Drawing.Drawing2D

Namespace 网页控件.元素控件
Friend Class Html元素控件
    Inherits 布局窗口基

    Friend Sub New(ByVal 父窗口 As 页面窗口)
        MyBase.New(父窗口, True)
        Me.窗口矩形 = 父窗口.窗口矩形
    End Sub
    ''' <summary>
    ''' Only the first Body found in 子元素集 is resized, and both branches give it this control's full
    ''' rectangle.
    ''' </summary>
    Friend Overrides Sub OnSizeChanged(ByVal e As System.EventArgs)
        MyBase.OnSizeChanged(e)
        If Me.子元素集.Count > 0 Then
            Dim 子 As 窗口基
            For Each 子 In Me.子元素集
                If TypeOf 子 Is Body元素控件 Then
                    If CType(子, Body元素控件).宽 < 宽 AndAlso CType(子, Body元素控件).高 < 高 Then
                        CType(子, Body元素控件).窗口矩形 = 窗口矩形
                    Else
                        CType(子, Body元素控件).窗口矩形 = 窗口矩形
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
    ''' <summary>
    ''' Painting goes into 绘图缓存Graphics rather than e.Graphics and always requests a layout refresh.
    ''' </summary>
    Friend Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        绘制外观(Me.绘图缓存Graphics, True)
    End Sub
    Friend Overrides Sub 绘制外观(ByVal 父窗口Graphics As System.Drawing.Graphics, Optional ByVal 是否需要刷新布局 As Boolean = True)
        ' With no children, the whole surface is cleared, so the placeholder label is the only
        ' content drawn.
        If Me.子元素集.Count = 0 Then
            父窗口Graphics.Clear(Color.Pink)
            Using 字体 As New Font("宋体", 9), 画刷 As New LinearGradientBrush(New Point(0, 0), New Point(100, 30), Color.Red, Color.Blue)
                父窗口Graphics.DrawString("html", 字体, 画刷, New Point(左, 顶))
            End Using
        End If
        MyBase.绘制外观(父窗口Graphics, 是否需要刷新布局)
    End Sub
End Class
End Namespace
