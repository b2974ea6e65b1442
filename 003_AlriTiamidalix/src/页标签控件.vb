' Draws and drives one tab of a tab strip. A gradient background, an optional icon, the caption
' text and an outline are painted onto the child 标签文字, and clicks, hovers and double-clicks on
' that child become the tab's own events. Three gradient schemes (normal, Hot, hover) are built
' from the colour fields, and p色彩方案 holds the one currently drawn. Activate and DisActivate switch
' between Hot and normal, while mouse enter and leave swap in the hover scheme and restore the
' saved one unless the tab is Hot. Load must run first, since it builds the schemes, selects
' normal and sets the icon and clipped corners.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Public Class 页标签控件
    ''' <summary>
    ''' A two-colour linear gradient from PointA to PointB; equality compares all four fields by
    ''' value, which is how the hover code tells whether the tab is showing the Hot scheme.
    ''' </summary>
    Public Structure 渐变色彩
        Public ColorA As Color
        Public ColorB As Color
        Public PointA As PointF
        Public PointB As PointF
        Sub New(ByVal mColorA As Color, ByVal mColorB As Color, _
        ByVal mPointA As PointF, ByVal mPointB As PointF)
            Me.ColorA = mColorA
            Me.ColorB = mColorB
            Me.PointA = mPointA
            Me.PointB = mPointB
        End Sub
        Public Shared Operator =(ByVal A As 渐变色彩, ByVal B As 渐变色彩) As Boolean
            If A.ColorA = B.ColorA AndAlso A.ColorB = B.ColorB AndAlso _
            A.PointA = B.PointA AndAlso A.PointB = B.PointB Then
                Return True
            End If
            Return False
        End Operator
        Public Shared Operator <>(ByVal A As 渐变色彩, ByVal B As 渐变色彩) As Boolean
            If A = B Then Return False Else Return True
        End Operator
    End Structure

    ''' <summary>
    ''' 横向 is the first member, value 0, matching the DefaultValue(0) on 标签方向.
    ''' </summary>
    Public Enum enum标签方向
        横向
        纵向
    End Enum
    Dim p标签方向 As enum标签方向 = enum标签方向.横向
    ''' <summary>
    ''' 标签宽度 is the tab's thickness and 标签长度 its length; which of Width and Height each drives
    ''' depends on p标签方向, so the defaults give an 18 by 153 horizontal tab.
    ''' </summary>
    Dim p标签宽度 As Integer = 18
    Dim p标签长度 As Integer = 153

    Dim 渐变色彩方案Hot As 渐变色彩
    Dim 渐变色彩方案Normal As 渐变色彩
    Dim 渐变色彩方案MouseEnter As 渐变色彩
    Dim p色彩方案 As 渐变色彩
    ''' <summary>
    ''' The scheme to return to when the mouse leaves; it is set on hover entry and reset by
    ''' Activate and DisActivate.
    ''' </summary>
    Dim c鼠标进入前的色彩方案 As 渐变色彩
    Dim pIndex As Integer
    Dim pID As Integer

    Dim _显示图标 As Boolean = True
    Dim _能被按下 As Boolean = True
    Dim _文本是否居中 As Boolean = False
    Dim _Icon As Image
    Friend 标签正常色渐变头色 As Color = Color.Tan
    Friend 标签正常色渐变尾色 As Color = Color.White
    Friend 标签鼠标移动色渐变头色 As Color = Color.LightGoldenrodYellow
    Friend 标签鼠标移动色渐变尾色 As Color = Color.LightGoldenrodYellow
    Friend 标签按下色渐变头色 As Color = Color.FromArgb(255, 255, 255, 128)
    Friend 标签按下色渐变尾色 As Color = Color.LightSalmon
    Friend 标签栏边框色 As Color = Color.Brown
    ''' <summary>
    ''' Set by the context menu's Opened and Closed handlers so other code can tell whether the menu
    ''' is showing.
    ''' </summary>
    Public 快捷菜单打开状态 As Boolean = False
    ''' <summary>
    ''' 标签被激活时触发的事件
    ''' </summary>
    Public Event 激活(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    ''' <summary>
    ''' 关闭按钮被按下时触发的事件
    ''' </summary>
    Public Event 关闭(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Public Event 双击(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Public Event 鼠标按下(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event 鼠标移动(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event 鼠标离开(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' When true, the painted outline includes a right edge; otherwise the right side is left open.
    ''' </summary>
    Public 是否最后一个 As Boolean = False

    <DefaultValue(0)> _
    Public Property 标签方向() As enum标签方向
        Get
            Return p标签方向
        End Get
        Set(ByVal value As enum标签方向)
            ' Reapplies both sizes so Width and Height swap to the new direction; switching a
            ' default tab to 纵向 makes it 18 wide and 153 tall.
            p标签方向 = value
            Me.标签宽度 = p标签宽度
            Me.标签长度 = p标签长度
        End Set
    End Property

    <DefaultValue(18), Localizable(True), RefreshProperties(RefreshProperties.All)> _
    Public Property 标签宽度() As Integer
        Get
            Return p标签宽度
        End Get
        Set(ByVal value As Integer)
            p标签宽度 = value
            Select Case p标签方向
                Case enum标签方向.横向
                    Me.Height = value
                Case enum标签方向.纵向
                    Me.Width = value
            End Select
        End Set
    End Property
    <DefaultValue(153)> _
    Public Property 标签长度() As Integer
        Get
            Return p标签长度
        End Get
        Set(ByVal value As Integer)
            p标签长度 = value
            Select Case p标签方向
                Case enum标签方向.横向
                    Me.Width = value
                Case enum标签方向.纵向
                    Me.Height = value
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The caption is kept in 标签文字.Tag and drawn from there by 页标签RePaint; CStr of an unset Tag
    ''' reads back as an empty string.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return CStr(Me.标签文字.Tag)
        End Get
        Set(ByVal value As String)
            Me.标签文字.Tag = value
            Me.Refresh()
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Return pIndex
        End Get
        Set(ByVal value As Integer)
            pIndex = value
        End Set
    End Property
    Public Property ID() As Integer
        Get
            Return pID
        End Get
        Set(ByVal value As Integer)
            pID = value
        End Set
    End Property

    ''' <summary>
    ''' Makes value the drawn scheme and repaints at once; the Paint handler ignores its arguments,
    ''' so passing Nothing is enough.
    ''' </summary>
    Public Sub 设置色彩方案(ByVal value As 渐变色彩)
        p色彩方案 = value
        页标签控件_Paint(Nothing, Nothing)
    End Sub

    WriteOnly Property 能被按下() As Boolean
        Set(ByVal value As Boolean)
            _能被按下 = value
        End Set
    End Property

    WriteOnly Property 标签文字快捷菜单() As ContextMenuStrip
        Set(ByVal value As ContextMenuStrip)
            Me.标签文字.ContextMenuStrip = value
        End Set
    End Property

    WriteOnly Property 显示图标() As Boolean
        Set(ByVal value As Boolean)
            _显示图标 = value
        End Set
    End Property
    WriteOnly Property 文本是否居中() As Boolean
        Set(ByVal value As Boolean)
            _文本是否居中 = value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the three schemes from the colour fields and the current Height, then repaints;
    ''' p色彩方案 is not reassigned here, so the drawn gradient changes only when 设置色彩方案, Activate or
    ''' DisActivate next runs.
    ''' </summary>
    Public Overrides Sub Refresh()
        刷新色彩方案()
        Me.页标签控件_Paint(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' 由各色彩字段重建正常、按下（Hot）、鼠标进入三种渐变方案，自上而下铺满标签高度
    ''' </summary>
    Private Sub 刷新色彩方案()
        渐变色彩方案Normal = New 渐变色彩(标签正常色渐变头色, 标签正常色渐变尾色, New PointF(0, 0), New PointF(0, Me.Height))
        渐变色彩方案Hot = New 渐变色彩(标签按下色渐变头色, 标签按下色渐变尾色, New PointF(0, 0), New PointF(0, Me.Height))
        渐变色彩方案MouseEnter = New 渐变色彩(标签鼠标移动色渐变头色, 标签鼠标移动色渐变尾色, New PointF(0, 0), New PointF(0, Me.Height))
    End Sub

    WriteOnly Property 渐变色彩方案Hoter() As 渐变色彩
        Set(ByVal value As 渐变色彩)
            渐变色彩方案Hot = value
        End Set
    End Property

    Property 渐变色彩方案Normaler() As 渐变色彩
        Get
            Return 渐变色彩方案Normal
        End Get
        Set(ByVal value As 渐变色彩)
            渐变色彩方案Normal = value
        End Set
    End Property

    WriteOnly Property 渐变色彩方案MouseEnterer() As 渐变色彩
        Set(ByVal value As 渐变色彩)
            渐变色彩方案MouseEnter = value
        End Set
    End Property

    WriteOnly Property Icon() As Image
        Set(ByVal value As Image)
            _Icon = value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Disposes the caption child and then the controls in Controls when the tab itself is
    ''' disposed.
    ''' </summary>
    Private Sub 页标签控件_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        标签文字.Dispose()
        For Each c As Control In Controls
            c.Dispose()
        Next
    End Sub

    Private Sub 页标签控件_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        刷新色彩方案()
        ' The tab starts in the normal scheme, whose gradient runs from y 0 to the Height known at
        ' load.
        p色彩方案 = 渐变色彩方案Normal
        If _Icon Is Nothing Then
            _Icon = My.Resources.书.ToBitmap
        End If
        '实现区域效果
        Try
            ' Cuts the two top corners out of the client rectangle: on the left the area outside
            ' the quarter arc of a 6 by 6 box, on the right the small triangle from (Width-5,0) to
            ' (Width,3). The region uses the width at load time, and an exception leaves the
            ' region unchanged because it is assigned only at the end.
            Dim r As New Region(Me.ClientRectangle)
            Dim p As New GraphicsPath
            p.AddLine(0, 0, 0, 4) '添加左边线
            p.AddArc(0, 0, 6, 6, 180, 90) '添加弧
            p.AddLine(4, 0, 0, 0)
            Dim reg As New Region(p) '从图形路径创建区域
            r.Exclude(p) '用图像区域的反区域剪切获得剩下的区域
            p = New GraphicsPath
            p.AddLine(Me.Width, 0, Me.Width - 5, 0) '添加上边线
            p.AddLine(Me.Width - 3, 0, Me.Width, 3) '添加弧线
            p.AddLine(Me.Width, 4, Me.Width, 0) '添加右边线
            reg = New Region(p)
            r.Exclude(p)

            Me.Region = r '将控件边缘设置为所剩的不规则区域
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Paints onto 标签文字 through CreateGraphics rather than a Paint event's Graphics, which is why
    ''' callers can invoke it with no event arguments; if no Graphics can be created the paint is
    ''' skipped.
    ''' </summary>
    Private Sub 页标签RePaint()
        Dim gp As New GraphicsPath
        Dim autoGP As LinearGradientBrush = Nothing
        Dim CTRLGraphics As Graphics
        Try
            CTRLGraphics = 标签文字.CreateGraphics
        Catch ex As Exception
            Exit Sub
        End Try
        Try
            ' Fills the caption area with the current scheme's gradient; errors in this block are
            ' swallowed so the outline is still attempted.
            autoGP = New LinearGradientBrush(p色彩方案.PointA, _
                p色彩方案.PointB, p色彩方案.ColorA, p色彩方案.ColorB)
            CTRLGraphics.FillRectangle(autoGP, 标签文字.DisplayRectangle)
            If _显示图标 Then
                ' The 16 by 16 icon sits at x 3, centred vertically less one pixel: with Height
                ' 18, CInt((18-16)/2)-1 gives 0. The caption then starts at x Height-4, so 14 for
                ' an 18-high tab, and y 5.
                CTRLGraphics.DrawImage(_Icon, 3, CInt((Me.Height - 16) / 2) - 1, _
                    16, 16)
                CTRLGraphics.DrawString(CStr(标签文字.Tag), 标签文字.Font, Brushes.Black, Me.Height - 4, 5)
            Else
                If Not _文本是否居中 Then
                    CTRLGraphics.DrawString(CStr(标签文字.Tag), 标签文字.Font, Brushes.Black, 0, 0)
                Else
                    ' Centred text uses the size measured by TextRenderer; for a 153-wide area and
                    ' 53-wide text the x offset is (153-53)/2 = 50.
                    Dim strSize As Size = TextRenderer.MeasureText(CStr(标签文字.Tag), 标签文字.Font)
                    CTRLGraphics.DrawString(CStr(标签文字.Tag), 标签文字.Font, Brushes.Black, (标签文字.DisplayRectangle.Width - strSize.Width) / 2, (标签文字.DisplayRectangle.Height - strSize.Height) / 2)

                End If
            End If
        Catch ex As Exception
        End Try
        If autoGP IsNot Nothing Then autoGP.Dispose()
        Try
            With gp
                ' The outline runs up the left edge, rounds the top-left corner with an 8 by 8
                ' arc, goes along the top and down the cut corner to (Width-1,3); the right edge
                ' from y 7 down is added only for the last tab.
                .AddLine(0, Me.Height, 0, 0)
                .AddArc(0, 0, 8, 8, 180, 90)
                .AddLine(0, 0, Me.Width - 8, 0)
                .AddLine(Me.Width - 4, 0, Me.Width - 1, 3)
                If 是否最后一个 Then .AddLine(Me.Width - 1, 7, Me.Width - 1, Me.Height)
            End With
            Using borderPen As New Pen(标签栏边框色)
                CTRLGraphics.DrawPath(borderPen, gp)
            End Using
        Catch ex As Exception
        End Try
        gp.Dispose()
        CTRLGraphics.Dispose()
    End Sub

    ''' <summary>
    ''' Ignores e and delegates to 页标签RePaint, so it is also called directly with Nothing arguments.
    ''' </summary>
    Private Sub 页标签控件_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        页标签RePaint()
    End Sub

    Private Sub 标签文字_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.DoubleClick
        RaiseEvent 双击(Me, e, Me)
    End Sub

    Private Sub 标签文字_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.MouseEnter
        ' Hover colours apply only when the tab is not showing Hot, so an active tab keeps its
        ' pressed look; the current scheme is saved for MouseLeave to restore.
        If p色彩方案 <> 渐变色彩方案Hot Then
            c鼠标进入前的色彩方案 = p色彩方案
            设置色彩方案(渐变色彩方案MouseEnter)
        End If
    End Sub

    Private Sub 标签文字_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.MouseLeave
        ' Restores the scheme saved on entry unless the tab is Hot; 鼠标离开 is raised either way.
        If p色彩方案 <> 渐变色彩方案Hot Then
            设置色彩方案(c鼠标进入前的色彩方案)
        End If
        RaiseEvent 鼠标离开(Me, e)
    End Sub

    ''' <summary>
    ''' Sets and paints the Hot scheme before raising 激活 and stores Hot as the pre-hover scheme;
    ''' once the handlers return, that saved scheme is put back to Hot whatever they set it to.
    ''' </summary>
    Sub Activate(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing)
        Me.BorderStyle = BorderStyle.None
        '临时修改掉颜色方案
        Dim tmp As 页标签控件.渐变色彩
        c鼠标进入前的色彩方案 = 渐变色彩方案Hot
        设置色彩方案(渐变色彩方案Hot)
        tmp = c鼠标进入前的色彩方案
        RaiseEvent 激活(sender, e, Me)
        '设置回来
        c鼠标进入前的色彩方案 = tmp
    End Sub

    ''' <summary>
    ''' Returns the tab to the normal scheme and makes normal the scheme restored after a hover.
    ''' </summary>
    Sub DisActivate()
        Me.BorderStyle = BorderStyle.None
        c鼠标进入前的色彩方案 = 渐变色彩方案Normal
        设置色彩方案(渐变色彩方案Normal)
    End Sub

    ''' <summary>
    ''' Wired to MouseDown like 标签文字_MouseDown, so one press can both activate the tab and raise
    ''' 鼠标按下; only the left button activates, and only while 能被按下 is true.
    ''' </summary>
    Private Sub 标签文字_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseDown
        If _能被按下 And e.Button = Windows.Forms.MouseButtons.Left Then Activate(sender, e)
    End Sub

    Private Sub 标签文字_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseDown
        RaiseEvent 鼠标按下(Me, e)
    End Sub

    Private Sub 标签文字_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseMove
        RaiseEvent 鼠标移动(Me, e)
    End Sub

    ''' <summary>
    ''' The sender passed to 关闭 is whatever raised the click, while the tab itself goes in the third
    ''' argument.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs)
        '响应关闭按钮的点击,引发标签关闭事件
        RaiseEvent 关闭(sender, e, Me)
    End Sub

    ''' <summary>
    ''' Forwards the menu command to the close path so both raise the same 关闭 event.
    ''' </summary>
    Private Sub 关闭CToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '响应MDI子窗体控制菜单关闭命令
        Call cmdClose_Click(sender, e)
    End Sub

    Private Sub ContextMenu标签_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs)
        快捷菜单打开状态 = False
    End Sub

    Private Sub ContextMenu标签_Opened(ByVal sender As Object, ByVal e As System.EventArgs)
        快捷菜单打开状态 = True
    End Sub
End Class
