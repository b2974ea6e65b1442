' Draws text two ways and measures it one way. The GDI+ path reads the private native handles out
' of a Graphics, Font and Brush by reflection, then hands them straight to the flat-API
' GdipDrawString. The layout rectangle goes with them, copied into gpRectF. The GDI32 paths each
' get the window's device context with GetWindowDC, select a font into it, draw or measure, and
' release the context before returning. No DC is kept between calls.
Imports System.Reflection
Imports System.Runtime.InteropServices

Namespace 公共
Module 绘制文本
    '----------------------------------------------------------------
    '***** DrawText Declarations *****
    '----------------------------------------------------------------

    Private Structure gpRectF
        ''' <summary>
        ''' The field order X, Y, Width, Height must stay as it is, because the structure is passed
        ''' ByRef to GdipDrawString as a GDI+ RectF, which is four Singles in that order.
        ''' </summary>
        Friend X As Single
        Friend Y As Single
        Friend Width As Single
        Friend Height As Single

        Friend Sub New(ByVal x As Single, ByVal y As Single, _
          ByVal width As Single, ByVal height As Single)
            Me.X = x
            Me.Y = y
            Me.Width = width
            Me.Height = height
        End Sub

        Friend Sub New(ByVal rect As RectangleF)
            X = rect.X
            Y = rect.Y
            Width = rect.Width
            Height = rect.Height
        End Sub

        Friend ReadOnly Property SizeF() As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
        End Property

        Friend Function ToRectangleF() As RectangleF
            Return New RectangleF(X, Y, Width, Height)
        End Function
    End Structure

    ''' <summary>
    ''' Unicode marshals 文本 as UTF-16, so the length argument counts chars and 文本.Length matches it.
    ''' </summary>
    Private Declare Unicode Function GdipDrawString Lib "gdiplus.dll" _
      (ByVal graphics As IntPtr, ByVal textString As String, _
       ByVal length As Integer, ByVal font As IntPtr, _
       ByRef layoutRect As gpRectF, ByVal stringFormat As IntPtr, _
       ByVal brush As IntPtr) As Integer


    ''' <summary>
    ''' Draws 文本 inside Rect through GDI+ directly instead of through Graphics.DrawString. Each
    ''' private field is looked up by name; if a name is not found, GetField returns Nothing and the
    ''' GetValue call on it throws a NullReferenceException.
    ''' </summary>
    Friend Sub 绘制文本GDIplus版(ByVal g As Graphics, _
                               ByVal 文本 As String, _
                               ByVal 字体 As Font, _
                               ByVal 笔刷 As Brush, _
                               ByVal 字串格式 As StringFormat, _
                               ByVal Rect As RectangleF)
        Dim fGraphics As FieldInfo = _
        GetType(Graphics).GetField( _
          "nativeGraphics", _
          BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim brushPointer As IntPtr
        Dim graphicsPointer As IntPtr = _
          CType(fGraphics.GetValue(g), IntPtr)

        ' Get native font.
        Dim fFont As FieldInfo = _
          GetType(Font).GetField("nativeFont", _
            BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim fntPointer As IntPtr = _
          CType(fFont.GetValue(字体), IntPtr)

        ' Get native brush.
        Dim fBrush As FieldInfo = _
          GetType(Brush).GetField("nativeBrush", _
            BindingFlags.Instance Or BindingFlags.NonPublic)
        brushPointer = CType(fBrush.GetValue(笔刷), IntPtr)
        ' Rect is copied into a local gpRectF because the native call takes the rectangle by
        ' reference.
        Dim gpRect As New gpRectF(Rect)

        ' The format pointer handed to GDI+ is IntPtr.Zero whatever 字串格式 holds; the HandleRef only
        ' names 字串格式 as the owner for the duration of the call.
        GdipDrawString(graphicsPointer, 文本, 文本.Length, _
          fntPointer, gpRect, New HandleRef(字串格式, IntPtr.Zero), _
          brushPointer)
    End Sub


    '----------------------------------------------------------------
    '***** DrawText Declarations *****
    '----------------------------------------------------------------
    ''' <summary>
    ''' ExtTextOut option flags; ETO_OPAQUE fills the rectangle with the DC background color before
    ''' drawing.
    ''' </summary>
    Private Enum ETO As Integer
        ETO_GRAYED = &H1
        ETO_OPAQUE = &H2
        ETO_CLIPPED = &H4
    End Enum
    Private Structure RECT
        Public Left As Long
        Public Top As Long
        Public Right As Long
        Public Bottom As Long

        ' Used to construct the structure
        Public Sub New(ByVal r As Rectangle)
            ' Right and Bottom are taken from the Rectangle's exclusive edges, X+Width and
            ' Y+Height.
            Me.Top = r.Top
            Me.Left = r.Left
            Me.Bottom = r.Bottom
            Me.Right = r.Right
        End Sub
    End Structure
    ' GetWindowDC, SelectObject, ReleaseDC, ExtTextOut and GetTextExtentPoint32 come from the WinApi stand-ins.
    ''' <summary>
    ''' Draws opaque text at the rectangle's top-left on the window DC, using a GDI font handle
    ''' created from the Font.
    ''' </summary>
    Private Sub 绘制文本GDI32版(ByVal vText As String, _
                   ByRef vFont As Font, _
                   ByVal WindowHandle As IntPtr, _
                   ByVal Rect As Rectangle)
        Dim hDC As Integer
        Dim vhFont As Font = vFont
        Dim vszText As String = vText
        Dim vnCount As Integer
        ' vnCount is the byte length of the text in the system default ANSI code page, not
        ' vText.Length; the two are equal for plain ASCII text, but other characters can take more
        ' than one byte each.
        vnCount = System.Text.Encoding.Default.GetBytes(vszText).Length
        hDC = GetWindowDC(WindowHandle.ToInt32)
        ' ToHfont creates a new GDI font handle from the managed Font on every call, and that
        ' handle is selected into the window DC before drawing.
        SelectObject(hDC, vhFont.ToHfont.ToInt32)
        ExtTextOut(hDC, Rect.X, Rect.Y, _
           ETO.ETO_OPAQUE, New RECT(Rect), vszText, vnCount, 0)
        ReleaseDC(WindowHandle.ToInt32, hDC)
    End Sub
    ''' <summary>
    ''' Measures vText with the GDI font handle hFont selected into the window's DC;
    ''' GetTextExtentPoint32 writes the width and height of the text into s. hFont is only read,
    ''' even though it is passed ByRef. The count uses the same default-code-page bytes as the
    ''' drawing routine.
    ''' </summary>
    Friend Function 测量文本GDI32版(ByVal vText As String, ByRef hFont As Integer, ByVal WindowHandle As IntPtr) As Size
        Dim hDC As Integer
        Dim vhFont As Integer = hFont
        Dim vszText As String = vText
        Dim vnCount As Integer
        vnCount = System.Text.Encoding.Default.GetBytes(vszText).Length
        hDC = GetWindowDC(WindowHandle.ToInt32)
        SelectObject(hDC, vhFont)
        Dim s As New Size
        GetTextExtentPoint32(hDC, vszText, vnCount, s)
        ReleaseDC(WindowHandle.ToInt32, hDC)
        Return s
    End Function
End Module
End Namespace
