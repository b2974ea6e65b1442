' Paints a solid fill of BackColor, using the current animation frame's temporary opacity as
' alpha. The fill is clipped to the area the parent last painted, and the control's absolute
' bounds arrive as the paint arguments' ClipRectangle.
Imports AlriTia.midalix.水晶界面类库.公共

Namespace 水晶控件
    Friend Class Picture逻辑控件 : Inherits 逻辑控件

        Friend Overrides Sub OnPaint(Byval GDI_Plus_缓存参数 As System.Windows.Forms.PaintEventArgs, Optional 动画参数 As 控件动画参数 = Nothing)
            MyBase.OnPaint(GDI_Plus_缓存参数, 动画参数)

            Dim 缓存区 As Graphics = GDI_Plus_缓存参数.Graphics
            Dim 绝对位置 As Rectangle = GDI_Plus_缓存参数.ClipRectangle
            缓存区.SetClip(父控件.ClipRectangle)

            Try
                ' Both gradient stops are the same colour, so the result is flat. Any exception,
                ' for example from missing animation arguments, is swallowed and nothing is drawn.
                Using 背景笔刷 As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(绝对位置.Left + 0, 绝对位置.Top + 0), _
                                                                                         New Point(绝对位置.Left + 0, 绝对位置.Top + 0 + Me.Height), _
                                                                                         Color.FromArgb(动画参数.临时不透明度, Me.BackColor.R, Me.BackColor.G, Me.BackColor.B), _
                                                                                         Color.FromArgb(动画参数.临时不透明度, Me.BackColor.R, Me.BackColor.G, Me.BackColor.B))
                缓存区.FillRectangle(背景笔刷, 绝对位置.Left + 0, 绝对位置.Top + 0, Me.Width - 1, Me.Height - 1)
                End Using

            Catch ex As Exception

            End Try
        End Sub

    End Class
End Namespace
