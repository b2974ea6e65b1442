' Draws a scrollable logical panel and routes mouse input to the logical child controls it holds.
' OnPaint fills the background, measures how far the children reach down, and sizes the vertical
' scrollbar from that. It then draws the children shifted by the scroll offset and draws the
' scrollbar unshifted on top. The mouse handlers use the same shifted rectangles for hit tests, so
' input lands on what was last drawn. OnLoad must create the scrollbar before painting or wheel
' handling, because both read it without a null check.
Imports AlriTia.midalix.水晶界面类库.公共

Namespace 水晶控件
    Partial Friend Class Panel逻辑控件 : Inherits 逻辑控件 : Implements 容器

        Friend WithEvents 竖滚动条 As 竖滚动条逻辑控件

        ''' <summary>
        ''' Vertical scroll offset in pixels: zero, or negative when the content is scrolled down.
        ''' It is recomputed on each paint and added to every child's Top except the scrollbar's,
        ''' both when drawing and in hit tests.
        ''' </summary>
        Private Top偏移 As Integer

        ''' <summary>
        ''' Lowest bottom edge among the non-scrollbar children, relative to the panel, recomputed
        ''' on each paint.
        ''' </summary>
        Private BottomMax As Integer

        ''' <summary>
        ''' Absolute rectangle the panel was last painted in, taken from the paint arguments. Hit
        ''' tests and ClipRectangle use it, so input before the first paint is tested against an
        ''' empty rectangle.
        ''' </summary>
        Private 绝对位置 As Rectangle

        ''' <summary>
        ''' Pointer position saved by OnMouseDown, because OnClick receives plain EventArgs with no
        ''' location.
        ''' </summary>
        Private 当前点击位置 As Point

        Friend Overrides Property Cursor As Windows.Forms.Cursor Implements 容器.Cursor
            Get
                Return MyBase.Cursor
            End Get
            Set(value As Windows.Forms.Cursor)
                MyBase.Cursor = value
            End Set
        End Property

        Friend Overrides Property Handle As IntPtr
            Get
                Return MyBase.Handle
            End Get
            Set(value As IntPtr)

            End Set
        End Property

        ''' <summary>
        ''' Children clip against this, so a child is cut to the area this panel last painted.
        ''' </summary>
        Friend ReadOnly Property ClipRectangle As Rectangle Implements 容器.ClipRectangle
            Get
                Return 绝对位置
            End Get
        End Property

        ''' <summary>
        ''' Records which child, if any, asked for the current refresh: set to Nothing for a
        ''' whole-panel refresh.
        ''' </summary>
        Private Property 当前刷新控件 As 公共.控件 Implements 容器.当前刷新控件
        Friend Property 背景笔刷 As Brush

        ''' <summary>
        ''' When True, the scrollbar is still sized and still scrolls the content, but it is not
        ''' drawn.
        ''' </summary>
        Friend Property 竖滚动条不可见 As Boolean = False

        Friend Property 内边距 As 边距

        Friend Property 子控件集 As New Collections.ObjectModel.Collection(Of 公共.控件)

        ''' <summary>
        ''' Any exception during painting is caught and dropped, so a failed step leaves the rest of
        ''' this frame unpainted.
        ''' </summary>
        Friend Overrides Sub OnPaint(Byval GDI_Plus_缓存参数 As System.Windows.Forms.PaintEventArgs, Optional 动画参数 As 控件动画参数 = Nothing)
            MyBase.OnPaint(GDI_Plus_缓存参数, 动画参数)

            Try

                Dim 缓存区 As Graphics
                With GDI_Plus_缓存参数
                    缓存区 = .Graphics
                    绝对位置 = .ClipRectangle
                End With
                缓存区.SetClip(父控件.ClipRectangle)

                If 背景图片 Is Nothing Then
                    If 背景笔刷 Is Nothing Then
                        ' Both gradient stops use the same colour, so the fill is a solid
                        ' BackColor whose alpha comes from the animation's temporary opacity.
                        Using 背景笔刷 As Brush = New System.Drawing.Drawing2D.LinearGradientBrush(New Point(绝对位置.Left + 0, 绝对位置.Top + 0), _
                                                                                                 New Point(绝对位置.Left + 0, 绝对位置.Top + 0 + Me.Height), _
                                                                                                 Color.FromArgb(动画参数.临时不透明度, Me.BackColor.R, Me.BackColor.G, Me.BackColor.B), _
                                                                                                 Color.FromArgb(动画参数.临时不透明度, Me.BackColor.R, Me.BackColor.G, Me.BackColor.B))
                        缓存区.FillRectangle(背景笔刷, 绝对位置.Left + 0, 绝对位置.Top + 0, Me.Width - 1, Me.Height - 1)
                        End Using
                    Else
                        缓存区.FillRectangle(Me.背景笔刷, 绝对位置.Left + 0, 绝对位置.Top + 0, Me.Width - 1, Me.Height - 1)
                    End If

                ElseIf Not 背景图片 Is Nothing Then
                    缓存区.DrawImage(背景图片, 绝对位置)
                End If

                ' Child bottoms are measured from the panel's top, so the result can be compared
                ' directly with Height.
                BottomMax = 0
                For Each 子控件 As 逻辑控件 In 子控件集
                    If 子控件 IsNot Me.竖滚动条 Then BottomMax = Math.Max(BottomMax, 子控件.Top + 子控件.Height)
                Next 子控件
                If BottomMax > Me.Height Then
                    Me.竖滚动条.Visible = True
                    ' The formula reduces to Int(10·r²), where r = BottomMax / Height. Because r >
                    ' 1 here, Abs has no effect. For BottomMax 300 and Height 100, r is 3:
                    ' 10^(log10 3 + 1) = 30, and 30 × 3 gives MaxValue 90.
                    Me.竖滚动条.MaxValue = Int(10 ^ (Math.Abs(Math.Log10(BottomMax / Me.Height)) + 1) * BottomMax / Me.Height)
                    ' Gives about ten large steps across the range; in the example, 90 / 10 = 9.
                    Me.竖滚动条.大步长 = Math.Max(1, Me.竖滚动条.MaxValue / 10)
                Else
                    Me.竖滚动条.Visible = False
                    ' Resetting Value to 0 makes Top偏移 zero, so content that fits is never left
                    ' scrolled.
                    Me.竖滚动条.Value = 0
                End If
                ' Maps Value linearly onto the hidden height, and the result is rounded into an
                ' Integer. With BottomMax 300, Height 100 and Value 45 of 90, the offset is -(200
                ' × 45 / 90) = -100. At Value = MaxValue it is -200, which puts the content's
                ' bottom at the panel's bottom.
                Top偏移 = (-(BottomMax - Me.Height) * 竖滚动条.Value) / 竖滚动条.MaxValue

                For Each 子控件 As 逻辑控件 In 子控件集
                    If 子控件 IsNot Me.竖滚动条 Then
                        ' Only the origin moves by Top偏移. The child then adds its own Left and Top
                        ' in 显示逻辑控件外观.
                        Me.显示逻辑控件外观(子控件, 缓存区, New Rectangle(绝对位置.Left, 绝对位置.Top + Top偏移, 绝对位置.Width, 绝对位置.Height), 子控件.当前动画参数)
                    End If
                Next 子控件

                If Not Me.竖滚动条不可见 Then
                    ' Drawn last and without the offset, so the scrollbar stays fixed and paints
                    ' over the children.
                    Me.显示逻辑控件外观(Me.竖滚动条, 缓存区, 绝对位置, Me.竖滚动条.当前动画参数)
                End If

            Catch ex As Exception

            End Try
        End Sub

        Friend Overrides Sub Refresh() Implements 容器.Refresh
            当前刷新控件 = Nothing
            MyBase.Refresh()
        End Sub

        Friend Overloads Sub Refresh(ByVal 刷新控件 As 公共.控件) Implements 容器.Refresh
            当前刷新控件 = 刷新控件
            MyBase.Refresh()
        End Sub

        ''' <summary>
        ''' Turns a child's relative position into an absolute rectangle and passes it as the
        ''' child's ClipRectangle. A nested Panel逻辑控件 therefore receives its own absolute bounds
        ''' through OnPaint. Hidden children are skipped, and their exceptions are swallowed.
        ''' </summary>
        Friend Overloads Sub 显示逻辑控件外观(ByVal 子控件 As 公共.控件, _
                                              Byval 真实Graphics As Graphics, ByVal 绝对位置 As Rectangle, Optional 动画参数 As 控件动画参数 = Nothing) Implements 容器.显示逻辑控件外观
            Try

                If 子控件.Visible Then
                    子控件.绘制外观(New System.Windows.Forms.PaintEventArgs(真实Graphics, _
                                                                      New Rectangle(绝对位置.Left + 子控件.Left, 绝对位置.Top + 子控件.Top, 子控件.Width, 子控件.Height)), 动画参数)
                End If
            Catch ex As Exception

            End Try
        End Sub

        Friend Overloads Function 创建COM逻辑控件(ByVal ClassId As String) As COM逻辑控件 Implements 容器.创建COM逻辑控件

        End Function

        Friend Overloads Function 创建CLR逻辑控件(ByVal 程序集 As String, ByVal 类名 As String) As CLR逻辑控件 Implements 容器.创建CLR逻辑控件

        End Function

        ''' <summary>
        ''' Relies on OnMouseDown having stored 当前点击位置 first. Every child whose shifted rectangle
        ''' contains that point gets the click, so overlapping children all receive it.
        ''' </summary>
        Friend Overrides Sub OnClick(ByVal e As System.EventArgs)
            MyBase.OnClick(e)

            For Each 子控件 As 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(当前点击位置, _
                                        New Rectangle(绝对位置.Left + 子控件.Left, _
                                                      绝对位置.Top + 子控件.Top + Me.Top偏移 * IIf(子控件 Is Me.竖滚动条, 0, 1), _
                                                      子控件.Width, _
                                                      子控件.Height)) Then
                    子控件.OnClick(e)
                End If
            Next 子控件
        End Sub

        Friend Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseDown(e)
            Me.当前点击位置 = e.Location

            For Each 子控件 As 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(e.Location, _
                                        New Rectangle(绝对位置.Left + 子控件.Left, _
                                                      绝对位置.Top + 子控件.Top + Me.Top偏移 * IIf(子控件 Is Me.竖滚动条, 0, 1), _
                                                      子控件.Width, _
                                                      子控件.Height)) Then
                    子控件.OnMouseDown(e)
                End If
            Next 子控件
        End Sub
        Friend Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseUp(e)

            For Each 子控件 As 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(e.Location, _
                                        New Rectangle(绝对位置.Left + 子控件.Left, _
                                                      绝对位置.Top + 子控件.Top + Me.Top偏移 * IIf(子控件 Is Me.竖滚动条, 0, 1), _
                                                      子控件.Width, _
                                                      子控件.Height)) Then
                    子控件.OnMouseUp(e)
                End If
                ' Runs for every scrollbar child, whether or not it is under the pointer, so a
                ' drag released outside the bar still ends.
                If TypeOf 子控件 Is 竖滚动条逻辑控件 Then
                    CType(子控件, 竖滚动条逻辑控件).鼠标在条域上被按下 = False
                End If
            Next 子控件
        End Sub
        Friend Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseMove(e)

            For Each 子控件 As 逻辑控件 In 子控件集
                If 绘制图形.点在矩形内部(e.Location, _
                                        New Rectangle(绝对位置.Left + 子控件.Left, _
                                                      绝对位置.Top + 子控件.Top + Me.Top偏移 * IIf(子控件 Is Me.竖滚动条, 0, 1), _
                                                      子控件.Width, _
                                                      子控件.Height)) Then
                    ' The two flags make enter and leave fire once per crossing rather than on
                    ' every move. The panel cursor follows the child being entered or left, and
                    ' the last child handled in collection order decides the final cursor.
                    If 子控件.鼠标首次进入 Then
                        Me.Cursor = 子控件.Cursor
                        子控件.OnMouseEnter(e)
                        子控件.鼠标首次进入 = False
                    End If
                    子控件.鼠标首次离开 = True
                    ' The scrollbar is excluded here because it receives every move just after
                    ' this loop.
                    If Not 子控件 Is Me.竖滚动条 Then 子控件.OnMouseMove(e) ' 因为当条触电大小鼠标缩小时, 产生的MouseMove会让竖滚动条条翻动一下, 所以此处过滤一下.
                Else
                    If 子控件.鼠标首次离开 Then
                        Me.Cursor = Windows.Forms.Cursors.Default
                        子控件.OnMouseLeave(e)
                        子控件.鼠标首次离开 = False
                    End If
                    子控件.鼠标首次进入 = True
                End If
            Next 子控件

            Try
                竖滚动条.OnMouseMove(e)  ' 因为当条触电大小鼠标缩小时, 产生的MouseMove会让竖滚动条条翻动一下, 所以此处要过滤一下.这也是因为系统机制所致.
            Catch ex As NullReferenceException
                ' 因为是在鼠标已经离开时, 让鼠标继续移动条, 这样就经常产生 NullReferenceException, 所以不予处理, 这个异常是正常的, 且不影响移动.
            End Try
        End Sub

        ''' <summary>
        ''' Set when a child under the pointer is itself a Panel逻辑控件 with a visible scrollbar, which
        ''' means that inner panel scrolls instead of this one.
        ''' </summary>
        Dim 子控件过滤处理完毕 As Boolean

        Friend Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseWheel(e)

            ' The wheel is ignored entirely, children included, while this panel's own content
            ' fits.
            If Me.竖滚动条.Visible Then
                子控件过滤处理完毕 = False
                For Each 子控件 As 逻辑控件 In 子控件集
                    If 绘制图形.点在矩形内部(e.Location, New Rectangle(绝对位置.Left + 子控件.Left, _
                                                                  绝对位置.Top + 子控件.Top + Me.Top偏移 * IIf(子控件 Is Me.竖滚动条, 0, 1), _
                                                                  子控件.Width, 子控件.Height)) Then
                        子控件过滤处理完毕 = False
                        If Not TypeOf 子控件 Is 竖滚动条逻辑控件 Then
                            子控件.OnMouseWheel(e)
                            If TypeOf 子控件 Is Panel逻辑控件 AndAlso CType(子控件, Panel逻辑控件).竖滚动条.Visible Then
                                子控件过滤处理完毕 = True
                            End If
                        End If
                    End If
                Next
                If Not 子控件过滤处理完毕 Then 竖滚动条.OnMouseWheel(e)
            End If
        End Sub
        ''' <summary>
        ''' Creates and configures the scrollbar between 闭锁布局 and 开放布局(False). It is placed once
        ''' along the right edge at full height, using the size the panel has at load time. It
        ''' starts hidden; OnPaint shows it once the content overflows.
        ''' </summary>
        Friend Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)
            竖滚动条 = 创建竖滚动条逻辑控件()
            With 竖滚动条
                .闭锁布局()
                .Visible = False
                .Width = 18
                .Height = Me.Height
                .Left = Me.Width - .Width
                .Top = 0
                .BackColor = Color.DeepPink
                .Name = "竖滚动条"
                ' The bar is mostly transparent until hovered, then fully opaque.
                .不透明度 = 40 : .鼠标进入不透明度 = 100
                .MaxValue = 100
                .Value = 0
                ' 100 / 10 gives a large step of 10 until the first overflowing paint recalculates
                ' the range.
                .大步长 = Math.Max(1, .MaxValue / 10)
                .开放布局(False)
            End With
        End Sub

    End Class
End Namespace
