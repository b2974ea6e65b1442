' Shows a word, its pronunciation and its meaning in a small rounded popup that can be dragged and
' that closes itself once the pointer leaves it. Any size change in the three text controls
' re-runs 刷新布局, which sizes the form and then forces a repaint; Paint clips the window to a
' rounded outline and draws a black border. The show-all button asks the host window to open a
' search page for the word. 主窗体 must be set before a button is clicked or the form is disposed,
' because both paths cast it to Form.
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

Partial Friend Class Form显示词意
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    Dim 移动中 As Boolean = False

    Const 圆角直径 As Single = 30

    Dim g As Graphics

    ''' <summary>
    ''' Applied in Load only when it differs from (0,0); otherwise the form keeps its default
    ''' location.
    ''' </summary>
    Public 显示位置 As New Point

    Public Sub New()
        InitializeComponent()
        ' The three text controls forward their mouse events to the form's handlers, so a drag can
        ' start anywhere on the popup.
        AddHandler Me.MouseDown, AddressOf Form显示词意_MouseDown
    End Sub

    Private Sub Form显示词意_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Width = 120
        Me.Height = 90

        Me.BackColor = Color.LightYellow
        Me.g = Me.CreateGraphics()

        cmdShowAll.Left = 15
        cmdShowAll.Top = 10
        cmdClose.Top = cmdShowAll.Top

        刷新布局()

        ' (0,0) means "not set", so the popup cannot be placed exactly at the screen origin this
        ' way.
        If 显示位置.X <> 0 OrElse 显示位置.Y <> 0 Then '显示位置<>(0,0)---> 显示位置
            Me.Location = 显示位置
        End If
    End Sub

    Dim 移动之前的位置 As Point

    ''' <summary>
    ''' 按下鼠标时开始拖动，记下按下点（在发出事件的控件的坐标里）。
    ''' </summary>
    Private Sub Form显示词意_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        移动中 = True
        移动之前的位置 = e.Location
    End Sub

    ''' <summary>
    ''' 鼠标离开当前窗体时触发该事件
    ''' </summary>
    Private Sub Form显示词意_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
        On Error Resume Next

        ' MouseLeave also fires when the pointer moves onto a child control, so the screen pointer
        ' position is tested against the form bounds shrunk by 2 pixels; the popup closes only
        ' when the pointer is really outside them.
        If MousePosition.X - 2 > Me.Left AndAlso _
                MousePosition.X + 2 < Me.Right AndAlso _
                MousePosition.Y - 2 > Me.Top AndAlso _
                MousePosition.Y + 2 < Me.Bottom Then
            Exit Sub
        End If

        Me.Close()
    End Sub

    Private Sub Form显示词意_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If 移动中 Then
            ' The form shifts by the pointer's offset from the grab point, keeping that point
            ' under the cursor; grabbed at (20,5) with the pointer now at (26,9), the form moves
            ' by (6,4).
            Me.Location = New Point(Me.Left + e.X - 移动之前的位置.X, Me.Top + e.Y - 移动之前的位置.Y)
        End If
    End Sub

    Private Sub Form显示词意_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        移动中 = False
    End Sub


    ''' <summary>
    ''' 调整窗体的大小，让它具有圆角
    ''' </summary>
    Private Sub Form显示词意_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim gjx As New Drawing2D.GraphicsPath
        Dim ltyb As Single = 2.0
        Dim huabT As New Pen(Color.Black, 4)

        On Error Resume Next
        ' Each corner is an arc of diameter 30, and the straight edges start 15 in, half the
        ' diameter, so each line joins the end of an arc.
        gjx.AddArc(0, 0, 圆角直径, 圆角直径, 180, 90)
        gjx.AddLine(15, 0, Me.Width - 15, 0)
        gjx.AddArc(Me.Width - 圆角直径, 0, 圆角直径, 圆角直径, 270, 90)
        gjx.AddLine(Me.Width, 15, Me.Width, Me.Height - 15)
        gjx.AddArc(Me.Width - 圆角直径, Me.Height - 圆角直径, 圆角直径, 圆角直径, 0, 90)
        gjx.AddLine(Me.Width - 15, Me.Height, 15, Me.Height)
        gjx.AddArc(0, Me.Height - 圆角直径, 圆角直径, 圆角直径, 90, 90)
        gjx.AddLine(0, Me.Height - 15, 0, 15)
        ' The old Region is disposed only after the new one is assigned, so the form never holds a
        ' disposed region.
        Dim 旧区域 As Region = Me.Region
        Me.Region = New Region(gjx)
        If 旧区域 IsNot Nothing Then 旧区域.Dispose()

        ' A fresh Graphics is created on every paint instead of using e.Graphics, and the previous
        ' one is disposed first.
        If g IsNot Nothing Then g.Dispose()
        g = Me.CreateGraphics()
        g.Clear(Color.LightYellow)

        ' The 4-wide pen is inset by ltyb (2), half its width, so the whole stroke lies inside the
        ' clipped region.
        g.DrawLine(huabT, ltyb, Me.Height - 15, ltyb, 15)
        g.DrawArc(huabT, ltyb, ltyb, 圆角直径, 圆角直径, 180, 90)
        g.DrawLine(huabT, 15, ltyb, Me.Width - 15, ltyb)
        g.DrawArc(huabT, Me.Width - 圆角直径 - ltyb, ltyb, 圆角直径, 圆角直径, 270, 90)
        g.DrawLine(huabT, Me.Width - ltyb, 15, Me.Width - ltyb, Me.Height - 15)
        g.DrawArc(huabT, Me.Width - 圆角直径 - ltyb, Me.Height - 圆角直径 - ltyb, 圆角直径, 圆角直径, 0, 90)
        g.DrawLine(huabT, Me.Width - 15, Me.Height - ltyb, 15, Me.Height - ltyb)
        g.DrawArc(huabT, ltyb, Me.Height - 圆角直径 - ltyb, 圆角直径, 圆角直径, 90, 90)
        huabT.Dispose()
        gjx.Dispose()
    End Sub

    ''' <summary>
    ''' 释放之前，设置主窗体的焦点
    ''' </summary>
    Private Sub Form显示词意_Disposed(sender As Object, e As System.EventArgs) Handles MyBase.Disposed
        ' Returns focus to the host window whenever the popup goes away, whether it closed through
        ' a button or through MouseLeave.
        DirectCast(Me.主窗体, Form).Focus()
    End Sub

    Private Sub cmdShowAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdShowAll.Click
        ' A minimized host is maximized first so that the newly opened page can be seen.
        If DirectCast(主窗体, Form).WindowState = FormWindowState.Minimized Then
            DirectCast(主窗体, Form).WindowState = FormWindowState.Maximized
        End If
        主窗体.打开新页面("http://dict.youdao.com/search?q=" & Uri.EscapeDataString(单词.Text) & "&ue=utf8&keyfrom=dict.index", True, "")
        Me.Close()
    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub 单词_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 单词.MouseDown
        Form显示词意_MouseDown(sender, e)
    End Sub

    Private Sub 单词_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 单词.MouseMove
        Form显示词意_MouseMove(sender, e)
    End Sub

    Private Sub 单词_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 单词.MouseUp
        Form显示词意_MouseUp(sender, e)
    End Sub

    Private Sub 音标_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 音标.MouseDown
        Form显示词意_MouseDown(sender, e)
    End Sub

    Private Sub 音标_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 音标.MouseMove
        Form显示词意_MouseMove(sender, e)
    End Sub

    Private Sub 音标_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 音标.MouseUp
        Form显示词意_MouseUp(sender, e)
    End Sub

    Private Sub 词意_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 词意.MouseDown
        Form显示词意_MouseDown(sender, e)
    End Sub

    Private Sub 词意_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 词意.MouseMove
        Form显示词意_MouseMove(sender, e)
    End Sub

    Private Sub 词意_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles 词意.MouseUp
        Form显示词意_MouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Stacks the three controls at left 15, each 10 below the one above, starting under the button
    ''' row; the form becomes the widest right edge plus 10 wide (a right edge of 200 gives 210),
    ''' and cmdClose sits 15 from its right edge.
    ''' </summary>
    Sub 刷新布局()
        单词.Left = 15
        音标.Left = 15
        词意.Left = 15

        单词.Top = cmdShowAll.Bottom + 10
        音标.Top = 单词.Bottom + 10
        词意.Top = 音标.Bottom + 10

        Me.Width = Math.Max(单词.Right, Math.Max(音标.Right, 词意.Right)) + 10
        Me.Height = 词意.Bottom + 10

        cmdClose.Left = Me.Width - cmdClose.Width - 15

        ' Refresh raises Paint, which rebuilds the rounded region for the new size.
        Me.Refresh()
    End Sub

    Private Sub 单词_SizeChanged(sender As Object, e As System.EventArgs) Handles 单词.SizeChanged
        刷新布局()
    End Sub

    Private Sub 音标_SizeChanged(sender As Object, e As System.EventArgs) Handles 音标.SizeChanged
        刷新布局()
    End Sub

    Private Sub 词意_SizeChanged(sender As Object, e As System.EventArgs) Handles 词意.SizeChanged
        刷新布局()
    End Sub

End Class
