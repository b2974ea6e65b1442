' Draws a flat button and reacts to hover. OnPaint fills the control's area with BackColor at the
' opacity held in the animation parameters and centers the text over it. OnMouseEnter and
' OnMouseLeave switch that opacity between 鼠标进入不透明度 and 不透明度, change the parent's cursor, and ask
' the parent to repaint this control. The Font setter and OnLoad rebuild the GDI font handle used
' for measuring the text.
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 水晶控件
''' <summary>
''' 表示一个按钮逻辑控件
''' </summary>
''' <remarks></remarks>
Friend Class 按钮逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.公共.逻辑控件
    ''' <summary>
    ''' Holds the parent's cursor as it was when the mouse entered.
    ''' </summary>
    Private p临时Cursor As Cursor
    Private p文本Size As Size
    Private pFontHandle As IntPtr
    Private pForeColorBrush As Brush = New SolidBrush(MyBase.ForeColor)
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
        ' The clip rectangle's top-left is this control's origin on the shared surface, and
        ' drawing is clipped to the parent's area.
        GDI_Plus_绘制对象.SetClip(Me.父控件.ClipRectangle)
        Dim 渐变画刷 As Brush = Nothing
        ' Both gradient ends share one color, so this is a solid fill. If 动画参数 is Nothing, the
        ' exception from reading it is caught and nothing is drawn.
        Try
            渐变画刷 = New Drawing2D.LinearGradientBrush(New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0), New Point(GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0 + Me.Height), Color.FromArgb(动画参数.临时不透明度, BackColor.R, BackColor.G, BackColor.B), Color.FromArgb(动画参数.临时不透明度, BackColor.R, BackColor.G, BackColor.B))
            GDI_Plus_绘制对象.FillRectangle(渐变画刷, GDI_Plus_剪裁矩形.Left + 0, GDI_Plus_剪裁矩形.Top + 0, Me.Width - 1, Me.Height - 1)
            Me.p文本Size = 测量文本GDI32版(Me.Text, Me.pFontHandle, Me.Handle)
            ' Text is centered inside Width-4 by Height-4. For example, Width 80, Height 24 and a
            ' 40 by 12 text give an offset of ((80-4-40)/2, (24-4-12)/2) = (18, 4).
            GDI_Plus_绘制对象.DrawString(Me.Text, Me.Font, Me.pForeColorBrush, New Point(GDI_Plus_剪裁矩形.Left + (Me.Width - 4 - Me.p文本Size.Width) / 2.0, GDI_Plus_剪裁矩形.Top + (Me.Height - 4 - Me.p文本Size.Height) / 2.0))
        Catch ex As Exception

        Finally
            If 渐变画刷 IsNot Nothing Then 渐变画刷.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' 在控件鼠标进入的时候发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseEnter(ByVal e As MouseEventArgs)
        ' Create the parameters on first use so the opacity always has an object to go into.
        If Me.当前动画参数 IsNot Nothing Then
            Me.当前动画参数.临时不透明度 = Me.鼠标进入不透明度
        Else
            Me.当前动画参数 = New 控件动画参数
            Me.当前动画参数.临时不透明度 = Me.鼠标进入不透明度
        End If
        ' Remember the parent's cursor, then show the hand cursor over the button.
        Me.p临时Cursor = Me.父控件.Cursor
        Me.父控件.Cursor = Cursors.Hand
        MyBase.OnMouseEnter(e)
        Me.父控件.Refresh(Me)
    End Sub
    ''' <summary>
    ''' 在控件鼠标离开的时候发生
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Friend Overrides Sub OnMouseLeave(ByVal e As MouseEventArgs)
        If Me.当前动画参数 IsNot Nothing Then
            Me.当前动画参数.临时不透明度 = Me.不透明度
        Else
            Me.当前动画参数 = New 控件动画参数
            Me.当前动画参数.临时不透明度 = Me.不透明度
        End If
        ' Leaving sets the parent's cursor to the default one.
        Me.父控件.Cursor = Cursors.Default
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
        ' Delete any handle made by the Font setter before creating one for the loaded font.
        If Me.pFontHandle <> IntPtr.Zero Then DeleteObject(Me.pFontHandle)
        Me.pFontHandle = Me.Font.ToHfont
    End Sub
End Class
End Namespace
