' Declares the painting and geometry members every logic control exposes, plus a structure holding
' four margin values.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace 公共

    Friend Interface 控件

        ''' <summary>
        ''' The animation parameter may be omitted, in which case it is Nothing.
        ''' </summary>
        Sub 绘制外观(ByVal GDI_Plus_缓存参数 As System.Windows.Forms.PaintEventArgs, _
                     Optional ByVal 动画参数 As 逻辑控件.控件动画参数 = Nothing)

        ReadOnly Property Visible() As Boolean
        ReadOnly Property Left() As Integer
        ReadOnly Property Top() As Integer
        ReadOnly Property Width() As Integer
        ReadOnly Property Height() As Integer

    End Interface

    ''' <summary>
    ''' Margin sizes for the top, bottom, left and right sides, declared in that field order.
    ''' </summary>
    Friend Structure 边距
        Public 上 As Integer
        Public 下 As Integer
        Public 左 As Integer
        Public 右 As Integer
    End Structure

End Namespace
