' Draws a text label. Each paint fills the control's area with BackColor at the opacity from the
' animation parameters passed to OnPaint, then centers the text, measured through a cached GDI
' font handle. This class overrides no mouse handlers, so it never changes that opacity itself.
Imports AlriTia.midalix.水晶界面类库.公共.绘制文本
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 水晶控件
''' <summary>
''' 表示一个标签逻辑控件
''' </summary>
''' <remarks></remarks>
Friend Class 标签逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.公共.逻辑控件
    Private p文本Size As Size
    Private pFontHandle As IntPtr
    ''' <summary>
    ''' Text brush. Setting ForeColor disposes it and replaces it with a new one.
    ''' </summary>
    Private pForeColorBrush As Brush = New Pen(MyBase.ForeColor).Brush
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
            ' Keep a single GDI handle by freeing the old one before creating one for the new
            ' font.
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
        ' Limit drawing to the parent's clip area. The clip rectangle's top-left is this label's
        ' origin.
        GDI_Plus_绘制对象.SetClip(Me.父控件.ClipRectangle)
        Dim 渐变画刷 As Brush = Nothing
        ' Equal gradient ends make a solid fill. A Nothing 动画参数 throws inside Try, so the fill and
        ' text are skipped.
        Try
            渐变画刷 = New Drawing2D.LinearGradientBrush(New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0), New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0 + Me.Height), Color.FromArgb(动画参数.临时不透明度, BackColor.R, BackColor.G, BackColor.B), Color.FromArgb(动画参数.临时不透明度, BackColor.R, BackColor.G, BackColor.B))
            GDI_Plus_绘制对象.FillRectangle(渐变画刷, GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0, Me.Width - 1, Me.Height - 1)
            Me.p文本Size = 测量文本GDI32版(Me.Text, Me.pFontHandle, Me.Handle)
            ' Text is centered in Width-4 by Height-4. For example, Width 100, Height 20 and 60 by
            ' 12 text give an offset of (18, 2).
            GDI_Plus_绘制对象.DrawString(Me.Text, Me.Font, Me.pForeColorBrush, New Point(GDI_Plus_剪裁矩形.Left + (Me.Width - 4 - Me.p文本Size.Width) / 2.0, GDI_Plus_剪裁矩形.Top + (Me.Height - 4 - Me.p文本Size.Height) / 2.0))
        Catch ex As Exception

        Finally
            If 渐变画刷 IsNot Nothing Then 渐变画刷.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' 在控件第一次被加载的时候发生
    ''' </summary>
    ''' <param name="e">
    ''' 事件参数
    ''' </param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)
        ' Creates a handle only if none exists, keeping any handle the Font setter already made.
        If Me.pFontHandle = IntPtr.Zero Then Me.pFontHandle = Me.Font.ToHfont
    End Sub
End Class
End Namespace
