' Draws a classic-style push button with ButtonRenderer inside the parent's clip region, and
' changes opacity and cursor on mouse enter and leave. It keeps a GDI font handle from
' Font.ToHfont and a brush for ForeColor. Each is released before it is replaced when its property
' is set, and the font handle is rebuilt on load.
Imports System.Windows.Forms.VisualStyles
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Text
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 经典风格控件
    Friend Class 经典Button逻辑控件
        Inherits 逻辑控件
        '非设计属性
        Private p临时Cursor As Cursor
        Private p文本Size As Size
        ''' <summary>
        ''' A value of IntPtr.Zero means no handle is held yet, so DeleteObject is skipped.
        ''' </summary>
        Private pFontHandle As IntPtr
        Private pForeColorBrush As Brush = New Drawing.Pen(ForeColor).Brush
        '公共函数
        Friend Overrides Property Font As System.Drawing.Font
            Get
                Return MyBase.Font
            End Get
            Set(ByVal Value As System.Drawing.Font)
                MyBase.Font = Value
                If pFontHandle <> IntPtr.Zero Then DeleteObject(pFontHandle)
                pFontHandle = Font.ToHfont
            End Set
        End Property
        Friend Overrides Property ForeColor As System.Drawing.Color
            Get
                Return MyBase.ForeColor
            End Get
            Set(ByVal value As System.Drawing.Color)
                MyBase.ForeColor = value
                If pForeColorBrush IsNot Nothing Then pForeColorBrush.Dispose()
                pForeColorBrush = New SolidBrush(ForeColor)
            End Set
        End Property
        ''' <summary>
        ''' Draws over the event's clip rectangle, limited to the parent's clip rectangle, always in
        ''' the Normal state. Any exception from the renderer is swallowed, so a failed draw does
        ''' not leave the paint handler.
        ''' </summary>
        Friend Overrides Sub OnPaint(ByVal GDI_Plus_缓存参数 As System.Windows.Forms.PaintEventArgs, Optional ByVal 动画参数 As 控件动画参数 = Nothing)
            MyBase.OnPaint(GDI_Plus_缓存参数, 动画参数)
            With GDI_Plus_缓存参数
                Dim Rect As Rectangle = .ClipRectangle
                Dim Graphics As Graphics = .Graphics
                Graphics.SetClip(父控件.ClipRectangle)
                Try
                    ButtonRenderer.DrawButton(Graphics, Rect, Text, Font, False, PushButtonState.Normal)
                Catch ex As Exception
                End Try
            End With
        End Sub
        ''' <summary>
        ''' Sets the temporary opacity to 鼠标进入不透明度, creating the animation parameters when none
        ''' exist. It also remembers the parent's cursor and repaints this control after the base
        ''' handler.
        ''' </summary>
        Friend Overrides Sub OnMouseEnter(ByVal e As System.Windows.Forms.MouseEventArgs)
            If 当前动画参数 IsNot Nothing Then
                当前动画参数.临时不透明度 = 鼠标进入不透明度
            Else
                当前动画参数 = New 控件动画参数 With {.临时不透明度 = 鼠标进入不透明度}
            End If
            p临时Cursor = 父控件.Cursor
            父控件.Cursor = Cursors.Default
            MyBase.OnMouseEnter(e)
            父控件.Refresh(Me)
        End Sub
        ''' <summary>
        ''' Temporary opacity returns to 不透明度, and the parent's cursor is set to Default.
        ''' </summary>
        Friend Overrides Sub OnMouseLeave(ByVal e As System.Windows.Forms.MouseEventArgs)
            If 当前动画参数 IsNot Nothing Then
                当前动画参数.临时不透明度 = 不透明度
            Else
                当前动画参数 = New 控件动画参数 With {.临时不透明度 = 不透明度}
            End If
            父控件.Cursor = Cursors.Default
            MyBase.OnMouseLeave(e)
            父控件.Refresh(Me)
        End Sub
        Friend Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)
            If pFontHandle <> IntPtr.Zero Then DeleteObject(pFontHandle)
            pFontHandle = Font.ToHfont
        End Sub
    End Class
End Namespace
