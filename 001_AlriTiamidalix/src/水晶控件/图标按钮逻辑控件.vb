' Draws and animates an icon button on a surface shared with its parent. OnPaint fills a rounded
' gradient background, then draws the icon and the text in one of two layouts chosen by 样式. The
' gradient colors live in the 当前动画参数 object, which OnPaint casts to 图标按钮逻辑控件动画参数. OnMouseEnter,
' OnMouseLeave and OnLoad swap that color pair and ask the parent to repaint this control. The
' Font and ForeColor setters keep a GDI font handle and a text brush in step with the current
' values, and every paint reuses both.
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 水晶控件
Friend Class 图标按钮逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.公共.逻辑控件

    Private p文本Size As Size
    ''' <summary>
    ''' GDI font handle used for text measurement. It stays zero until Font is set or OnLoad runs,
    ''' and each of those deletes the old handle before making a new one.
    ''' </summary>
    Private pFontHandle As IntPtr
    Private pForeColorBrush As Brush = New Pen(MyBase.ForeColor).Brush
    ''' <summary>
    ''' 图标按钮的样式
    ''' </summary>
    ''' <remarks></remarks>
    Friend Enum 图标按钮样式
        ''' <summary>
        ''' 菜单按钮,图标和文本在左侧排列
        ''' </summary>
        ''' <remarks></remarks>
        菜单按钮
        ''' <summary>
        ''' 工具栏按钮,图标和文本在上下排列
        ''' </summary>
        ''' <remarks></remarks>
        工具栏按钮
    End Enum
    ''' <summary>
    ''' 获取或设置图标按钮的样式
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 样式 As 图标按钮样式 = 图标按钮样式.菜单按钮
    ''' <summary>
    ''' 获取或设置鼠标是否悬停在当前控件上
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property IsHover As Boolean = False
    ''' <summary>
    ''' 获取或设置控件的图标
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property Icon As Image = My.Resources.图标按钮默认图标
    ''' <summary>
    ''' 获取或设置控件正常状态时渐变顶色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 正常渐变顶色 As Color = Color.Transparent
    ''' <summary>
    ''' 获取或设置控件正常状态时渐变底色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 正常渐变底色 As Color = Color.Transparent
    ''' <summary>
    ''' 获取或设置控件鼠标移动状态时渐变顶色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 鼠标移动渐变顶色 As Color = Color.FromArgb(180, BackColor.R, BackColor.G, BackColor.B)
    ''' <summary>
    ''' 获取或设置控件鼠标移动状态时渐变底色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property 鼠标移动渐变底色 As Color = Color.FromArgb(180, BackColor.R, BackColor.G, BackColor.B)
    ''' <summary>
    ''' 表示控件的按钮动画参数
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class 图标按钮逻辑控件动画参数
        Inherits AlriTia.midalix.水晶界面类库.公共.逻辑控件.控件动画参数
        ''' <summary>
        ''' Top and bottom gradient colors that OnPaint reads. OnMouseEnter writes the hover pair;
        ''' OnMouseLeave and OnLoad write the normal pair.
        ''' </summary>
        Public 渐变顶色 As Color
        Public 渐变底色 As Color
    End Class
    ''' <summary>
    ''' OnPaint 把传来的动画参数当作 图标按钮逻辑控件动画参数；第一次绘制时传来的是 OnLoad 之前的参数，所以一开始就用这个类型。
    ''' </summary>
    Friend Sub New()
        Me.当前动画参数 = New 图标按钮逻辑控件动画参数
    End Sub
    ''' <summary>
    ''' 获取或设置控件文本的字体
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Overrides Property Font As Font
        Get
            Return MyBase.Font
        End Get
        Set(ByVal value As Font)
            MyBase.Font = value
            ' Free the previous GDI handle first so the control holds only one, then rebuild it
            ' from the new font for 测量文本GDI32版.
            If Me.pFontHandle <> IntPtr.Zero Then DeleteObject(Me.pFontHandle)
            Me.pFontHandle = MyBase.Font.ToHfont
        End Set
    End Property
    ''' <summary>
    ''' 获取或设置控件文本顶色
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Overrides Property ForeColor As Color
        Get
            Return MyBase.ForeColor
        End Get
        Set(ByVal value As Color)
            MyBase.ForeColor = value
            ' Dispose the old brush before replacing it. OnPaint draws text with this cached brush
            ' instead of making one per paint.
            If Me.pForeColorBrush IsNot Nothing Then Me.pForeColorBrush.Dispose()
            Me.pForeColorBrush = New SolidBrush(MyBase.ForeColor)
        End Set
    End Property
    ''' <summary>
    ''' 在控件需要重绘自己时发生
    ''' </summary>
    ''' <param name="GDI_Plus_缓存参数">
    ''' GDI+绘制对象
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnPaint(ByVal GDI_Plus_缓存参数 As PaintEventArgs, Optional ByVal 动画参数 As 控件动画参数 = Nothing)
        MyBase.OnPaint(GDI_Plus_缓存参数, 动画参数)
        Dim GDI_Plus_绘制对象 As Graphics = GDI_Plus_缓存参数.Graphics
        Dim GDI_Plus_剪裁矩形 As Rectangle = GDI_Plus_缓存参数.ClipRectangle
        Dim 渐变画刷 As Brush = Nothing
        Dim 圆角路径 As Drawing2D.GraphicsPath = Nothing
        Dim 当前动画参数 = CType(动画参数, 图标按钮逻辑控件动画参数)
        Try
            ' The clip rectangle's top-left acts as this control's origin on the shared surface,
            ' and drawing is limited to the parent's clip area. If setting the clip or smoothing
            ' fails, the error is ignored and painting continues.
            GDI_Plus_绘制对象.SetClip(Me.父控件.ClipRectangle)
            GDI_Plus_绘制对象.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Catch ex As Exception

        End Try
        ' The gradient runs straight down from 渐变顶色 at the top edge to 渐变底色 one Height below. Any
        ' exception while drawing is swallowed, and Finally disposes the brush and path made
        ' during this paint.
        Try
            渐变画刷 = New Drawing2D.LinearGradientBrush(New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0), New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0 + Me.Height), 当前动画参数.渐变顶色, 当前动画参数.渐变底色)
            Me.p文本Size = 测量文本GDI32版(Me.Text, Me.pFontHandle, Me.Handle)
            ' Both layouts fill a rounded rectangle with corner radius Height/5 that spans Width-1
            ' by Height-1.
            Select Case Me.样式
                Case 图标按钮样式.菜单按钮
                    圆角路径 = 画圆角矩形(Me.Height / 5.0, New Rectangle(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0, Me.Width - 1, Me.Height - 1))
                    GDI_Plus_绘制对象.FillPath(渐变画刷, 圆角路径)
                    ' Menu layout: the icon is scaled into a Height by Height square at the left,
                    ' and the text starts at x = Height, vertically centered. For example, Height
                    ' 30 and a text height of 14 give a text top of (30-14)/2 = 8.
                    GDI_Plus_绘制对象.DrawImage(Me.Icon, New Rectangle(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0, Me.Height, Me.Height))
                    GDI_Plus_绘制对象.DrawString(Me.Text, Me.Font, Me.pForeColorBrush, New Point(GDI_Plus_剪裁矩形.Left + Me.Height, GDI_Plus_剪裁矩形.Top + (Me.Height - Me.p文本Size.Height) / 2.0))
                Case 图标按钮样式.工具栏按钮
                    圆角路径 = 画圆角矩形(Me.Height / 5.0, New Rectangle(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0, Me.Width - 1, Me.Height - 1))
                    GDI_Plus_绘制对象.FillPath(渐变画刷, 圆角路径)
                    ' Toolbar layout: the icon sits above the text, and the pair is centered
                    ' inside Width-4 by Height-4 using the image's own size, with the icon drawn
                    ' at 32 by 32. For example, a 60 by 60 control, a 32 by 32 icon and 40 by 14
                    ' text put the icon at (12, 5) and the text at (8, 37).
                    GDI_Plus_绘制对象.DrawImage(Me.Icon, New Rectangle(GDI_Plus_剪裁矩形.Left + (Me.Width - 4 - Me.Icon.Width) / 2.0, GDI_Plus_剪裁矩形.Top + (Me.Height - 4 - (Me.Icon.Height + Me.p文本Size.Height)) / 2.0, 32, 32))
                    GDI_Plus_绘制对象.DrawString(Me.Text, Me.Font, Me.pForeColorBrush, New Point(GDI_Plus_剪裁矩形.Left + (Me.Width - 4 - Me.p文本Size.Width) / 2.0, GDI_Plus_剪裁矩形.Top + (Me.Height - 4 - (Me.Icon.Height + Me.p文本Size.Height)) / 2.0 + Me.Icon.Height))
            End Select
        Catch ex As Exception
        Finally
            If 渐变画刷 IsNot Nothing Then 渐变画刷.Dispose()
            If 圆角路径 IsNot Nothing Then 圆角路径.Dispose()

        End Try
    End Sub
    ''' <summary>
    ''' 在控件鼠标进入的时候发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseEnter(ByVal e As MouseEventArgs)
        ' IsHover lets OnMouseMove tell whether the hover colors are already applied.
        Me.IsHover = True
        With CType(Me.当前动画参数, 图标按钮逻辑控件动画参数)
            .渐变顶色 = Me.鼠标移动渐变顶色
            .渐变底色 = Me.鼠标移动渐变底色
        End With
        MyBase.OnMouseEnter(e)
        ' Repaint only this control through the parent so the new colors show.
        Me.父控件.Refresh(Me)
    End Sub
    ''' <summary>
    ''' 在控件鼠标移动时发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' A move that arrives with no earlier enter still switches on the hover look.
        If Me.IsHover = False Then
            Me.OnMouseEnter(e)
        End If
    End Sub
    ''' <summary>
    ''' 在控件鼠标离开的时候发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseLeave(ByVal e As MouseEventArgs)
        Me.IsHover = False
        With CType(Me.当前动画参数, 图标按钮逻辑控件动画参数)
            .渐变顶色 = Me.正常渐变顶色
            .渐变底色 = Me.正常渐变底色
        End With
        MyBase.OnMouseLeave(e)
        Me.父控件.Refresh(Me)
    End Sub
    ''' <summary>
    ''' 控件在第一次被加载时发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Replace the animation object with one holding the normal colors, so the first paint
        ' after loading shows the resting look.
        Me.当前动画参数 = New 图标按钮逻辑控件动画参数 With {.渐变顶色 = Me.正常渐变顶色, .渐变底色 = Me.正常渐变底色}
        ' The Font setter may already have made a handle, so delete it before creating the one for
        ' the loaded font.
        If Me.pFontHandle <> IntPtr.Zero Then DeleteObject(Me.pFontHandle)
        Me.pFontHandle = Me.Font.ToHfont
    End Sub
End Class
End Namespace
