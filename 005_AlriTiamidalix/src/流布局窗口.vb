' Keeps a flow layout window's start position and view size as plain settable values, and stores
' the parent window's handle for GDI text measurement. A shared helper trims a string to the
' longest left part that fits a width.
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.扩展函数

Friend Class 流布局窗口
    Inherits 布局窗口基
    Private _视界 As Size
    Private _起始位置 As Point
    Friend 所属窗口句柄 As IntPtr

    Friend Sub New(父窗口 As 布局窗口基, Optional 加入流布局 As Boolean = True)
        MyBase.New(父窗口, 加入流布局)
        所属窗口句柄 = 父窗口.Handle
    End Sub

    Friend Property 起始位置 As Point
        Get
            Return _起始位置
        End Get
        Set(value As Point)
            _起始位置 = value
        End Set
    End Property
    Friend Property 视界 As Size
        Get
            Return _视界
        End Get
        Set(value As Size)
            _视界 = value
        End Set
    End Property

    ''' <summary>
    ''' Measures the prefixes of length 1, 2, 3 and so on, and returns the last one before the first
    ''' prefix wider than Width. With prefix widths 8, 16, 25 and Width "20", it returns the
    ''' two-char prefix; an empty s returns "".
    ''' </summary>
    Private Shared Function 从左边截取不大于指定宽的字串(s As String, ByVal Width As String, _
                                                hFont As Integer, ByVal 所属窗口句柄 As IntPtr) As String
        Dim i As Integer
        Dim m As String
        从左边截取不大于指定宽的字串 = ""
        For i = 1 To s.Length
            m = s.Substring(0, i)
            If 公共.绘制文本.测量文本GDI32版(m, hFont, 所属窗口句柄).Width > Width Then
                Return 从左边截取不大于指定宽的字串
            Else
                从左边截取不大于指定宽的字串 = m
            End If
        Next i
        Return 从左边截取不大于指定宽的字串
    End Function
End Class
