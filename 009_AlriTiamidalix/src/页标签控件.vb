' Draws one page tab of a tab bar and turns mouse and menu input on it into events for the owner.
' The tab keeps three gradient schemes (normal, hover, pressed) plus one current scheme, p色彩方案.
' Activate, DisActivate and the mouse enter and leave handlers swap the current scheme and repaint
' at once through 设置色彩方案. Painting draws on the 标签文字 panel rather than on the control itself: the
' gradient, an optional icon, the title kept in the panel's Tag, then a border outline. The Load
' handler builds the schemes, the default icon and the clipped corners, and repainting is skipped
' while the owning bar reports 挂起布局.
Imports System.Drawing.Drawing2D

Public Class 页标签控件

    ''' <summary>
    ''' Orientation decides whether 标签宽度 and 标签长度 drive Height or Width.
    ''' </summary>
    Dim p标签方向 As enum标签方向 = enum标签方向.横向
    ''' <summary>
    ''' Size of the tab across the bar (Height when horizontal). The default matches the
    ''' DefaultValue attribute on 标签宽度.
    ''' </summary>
    Dim p标签宽度 As Integer = 18
    ''' <summary>
    ''' Size of the tab along the bar (Width when horizontal). The default matches the DefaultValue
    ''' attribute on 标签长度.
    ''' </summary>
    Dim p标签长度 As Integer = 153
    Dim 渐变色彩方案Hot As 渐变色彩
    Dim 渐变色彩方案Normal As 渐变色彩
    Dim 渐变色彩方案MouseEnter As 渐变色彩
    Dim p色彩方案 As 渐变色彩
    ''' <summary>
    ''' Scheme that mouse leave restores. Activate and DisActivate overwrite it, so leaving after a
    ''' state change restores the new state rather than the old one.
    ''' </summary>
    Dim c鼠标进入前的色彩方案 As 渐变色彩
    Dim pIndex As Integer
    Dim pID As Integer
    Dim _显示关闭按钮 As Boolean = True
    Dim _显示图标 As Boolean = True
    Dim _能被按下 As Boolean = True
    Dim _文本是否居中 As Boolean = False
    Dim _Icon As Drawing.Image
    Friend 所属标签栏 As 标签栏控件
    Friend 尺寸 As 标签栏控件.标签尺寸
    Friend 标签正常色渐变头色 As Color = Drawing.Color.Tan
    Friend 标签正常色渐变尾色 As Color = Drawing.Color.White
    Friend 标签鼠标移动色渐变头色 As Color = Drawing.Color.LightGoldenrodYellow
    Friend 标签鼠标移动色渐变尾色 As Color = Drawing.Color.LightGoldenrodYellow
    Friend 标签按下色渐变头色 As Color = Drawing.Color.FromArgb(255, 255, 255, 128)
    Friend 标签按下色渐变尾色 As Color = Drawing.Color.LightSalmon
    Friend 标签栏边框色 As Color = Drawing.Color.Brown
    Public 所对应页面 As 页面窗体
    Public 快捷菜单打开状态 As Boolean = False
    Structure 渐变色彩
        Dim ColorA As Drawing.Color
        Dim ColorB As Drawing.Color
        Dim PointA As PointF
        Dim PointB As PointF
        Sub New(ByVal mColorA As Drawing.Color, ByVal mColorB As Drawing.Color, ByVal mPointA As PointF, ByVal mPointB As PointF)
            ColorA = mColorA
            ColorB = mColorB
            PointA = mPointA
            PointB = mPointB
        End Sub
        ''' <summary>
        ''' Compares all four fields, so a scheme counts as Hot or MouseEnter only while both its
        ''' colours and its end points match the stored one.
        ''' </summary>
        Public Shared Operator =(ByVal A As 渐变色彩, ByVal B As 渐变色彩) As Boolean
            If A.ColorA = B.ColorA Then
                If A.ColorB = B.ColorB Then
                    If A.PointA = B.PointA Then
                        If A.PointB = B.PointB Then
                            Return True
                        End If
                    End If
                End If
            End If
            Return False
        End Operator
        Public Shared Operator <>(ByVal A As 渐变色彩, ByVal B As 渐变色彩) As Boolean
            Return Not A = B
        End Operator
    End Structure
    Public Event 关闭所有页面(ByVal sender As Object, ByVal e As EventArgs)
    Public Event 激活(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Public Event 关闭(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Public Event 双击(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Public Event 鼠标按下(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event 鼠标移动(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event 鼠标离开(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' When set, the border path also draws the right-hand edge.
    ''' </summary>
    Public 是否最后一个 As Boolean = False
    <System.ComponentModel.DefaultValue(enum标签方向.横向)> _
    Public Property 标签方向() As enum标签方向
        Get
            Return p标签方向
        End Get
        Set(ByVal value As enum标签方向)
            p标签方向 = value
            ' Passing the stored sizes back through their setters re-applies them under the new
            ' orientation. For example, switching to 纵向 with 18 and 153 makes Width 18 and Height
            ' 153.
            Me.标签宽度 = p标签宽度
            Me.标签长度 = p标签长度
            Select Case p标签方向
                Case enum标签方向.横向
                    Me.cmdClose.Dock = DockStyle.Right
                Case enum标签方向.纵向
                    Me.cmdClose.Dock = DockStyle.Bottom
            End Select
        End Set
    End Property
    Public Enum enum标签方向
        横向 = 0
        纵向 = 1
    End Enum
    <System.ComponentModel.Localizable(True), System.ComponentModel.DefaultValue(18)> _
    <System.ComponentModel.RefreshProperties(System.ComponentModel.RefreshProperties.All)> _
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
    <System.ComponentModel.DefaultValue(153)> _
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
    Public Overrides Property Text() As String
        Get
            ' The title is kept in the panel's Tag and drawn by 页标签RePaint, not by the panel
            ' itself. Before a title is set it reads as "" (the window is created with it).
            Return If(CStr(标签文字.Tag), "")
        End Get
        Set(ByVal value As String)
            标签文字.Tag = value
            Refresh()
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
    ''' 按当前的标签色彩重建三种渐变方案（自上而下渐变），正在使用的方案换成新建的同种方案。
    ''' </summary>
    Private Sub 刷新色彩方案()
        ' Records which scheme is current before rebuilding. The rebuilt schemes take a new end
        ' point from Height, so the old value might no longer compare equal to any of them.
        Dim 原为Hot As Boolean = (p色彩方案 = 渐变色彩方案Hot)
        Dim 原为MouseEnter As Boolean = (p色彩方案 = 渐变色彩方案MouseEnter)
        Dim 头 As New PointF(0, 0)
        ' Gives a top-to-bottom gradient over the current height. With Height 18 it runs from
        ' (0,0) to (0,18).
        Dim 尾 As New PointF(0, Me.Height)
        渐变色彩方案Normal = New 渐变色彩(标签正常色渐变头色, 标签正常色渐变尾色, 头, 尾)
        渐变色彩方案MouseEnter = New 渐变色彩(标签鼠标移动色渐变头色, 标签鼠标移动色渐变尾色, 头, 尾)
        渐变色彩方案Hot = New 渐变色彩(标签按下色渐变头色, 标签按下色渐变尾色, 头, 尾)
        If 原为Hot Then
            p色彩方案 = 渐变色彩方案Hot
        ElseIf 原为MouseEnter Then
            p色彩方案 = 渐变色彩方案MouseEnter
        Else
            ' Any other current scheme falls back to Normal, including one set from outside or the
            ' zero-valued default.
            p色彩方案 = 渐变色彩方案Normal
        End If
    End Sub
    ''' <summary>
    ''' Repaints at once by calling the Paint handler directly. That handler ignores its sender and
    ''' e arguments, so passing Nothing is enough.
    ''' </summary>
    Public Sub 设置色彩方案(ByVal value As 渐变色彩)
        p色彩方案 = value
        页标签控件_Paint(Nothing, Nothing)
    End Sub
    WriteOnly Property 显示关闭按钮() As Boolean
        Set(ByVal value As Boolean)
            _显示关闭按钮 = value
        End Set
    End Property
    WriteOnly Property 能被按下() As Boolean
        Set(ByVal value As Boolean)
            _能被按下 = value
        End Set
    End Property
    WriteOnly Property 标签文字快捷菜单() As ContextMenuStrip
        Set(ByVal value As ContextMenuStrip)
            标签文字.ContextMenuStrip = value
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
    ''' Rebuilds the schemes from the colour fields and paints directly, instead of only
    ''' invalidating. The Text and Icon setters both go through here.
    ''' </summary>
    Public Overrides Sub Refresh()
        刷新色彩方案()
        页标签控件_Paint(Nothing, Nothing)
    End Sub
    WriteOnly Property 渐变色彩方案Hoter() As 渐变色彩
        Set(ByVal value As 渐变色彩)
            渐变色彩方案Hot = value
        End Set
    End Property
    ''' <summary>
    ''' A scheme set here, or through the Hoter and MouseEnterer setters, lasts only until the next
    ''' 刷新色彩方案, which rebuilds all three from the colour fields.
    ''' </summary>
    Public Property 渐变色彩方案Normaler() As 渐变色彩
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
    WriteOnly Property Icon() As Drawing.Image
        Set(ByVal value As Drawing.Image)
            _Icon = value
            Refresh()
        End Set
    End Property

#Region "处理事件"

    Private Sub 页标签控件_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        cmdClose.Dispose()
        标签文字.Dispose()
        ContextMenu标签.Dispose()
        关闭CToolStripMenuItem.Dispose()
        添加到日程ToolStripMenuItem.Dispose()
        For Each ctl As Control In Me.Controls
            ctl.Dispose()
        Next
    End Sub
    Private Sub 页标签控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Turns on double buffering when the tab loads.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        刷新色彩方案()
        ' After the build, the current scheme is forced to Normal whatever it was before.
        p色彩方案 = 渐变色彩方案Normal
        If _Icon Is Nothing Then
            ' A default icon is used only when none was assigned before Load.
            _Icon = My.Resources.书
        End If

        ' Cuts small wedges from the top-left and top-right corners of the client area. The cut
        ' uses the size at load time, and the control stays rectangular if this step throws.
        Try
            Dim r As New Region(Me.ClientRectangle)
            Dim regionToExclude As New GraphicsPath
            With regionToExclude
                .AddLine(0, 0, 0, 4)
                .AddArc(0, 0, 6, 6, 180, 90)
                .AddLine(4, 0, 0, 0)
            End With
            Dim res As New Region(regionToExclude)
            r.Exclude(regionToExclude)
            regionToExclude = New GraphicsPath
            With regionToExclude
                .AddLine(Me.Width, 0, Me.Width - 5, 0)
                .AddLine(Me.Width - 3, 0, Me.Width, 3)
                .AddLine(Me.Width, 4, Me.Width, 0)
            End With
            res = New Region(regionToExclude)
            r.Exclude(regionToExclude)
            Me.Region = r
        Catch ex As Exception

        End Try
    End Sub
    Private Sub 页标签控件_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' Keeps the close button one pixel in from the right edge after each resize.
            Me.cmdClose.Left = Me.Width - cmdClose.Width - 1
        Catch ex As Exception

        End Try

    End Sub
#End Region
    Private Sub 页标签RePaint()
        Dim GP As New GraphicsPath
        Dim g As Graphics
        Try
            ' If no Graphics can be got for the panel, the path is released and nothing is drawn.
            g = 标签文字.CreateGraphics
        Catch ex As Exception
            GP.Dispose()
            Exit Sub
        End Try

        ' Errors while filling or drawing text are swallowed, so the border below is still drawn.
        Try
            Using LB As New LinearGradientBrush(p色彩方案.PointA, p色彩方案.PointB, p色彩方案.ColorA, p色彩方案.ColorB)
                g.FillRectangle(LB, 标签文字.DisplayRectangle)
            End Using
            If _显示图标 Then
                ' The icon is 16x16 at x = 3, centred vertically less one pixel. With Height 18
                ' that gives y = CInt(2/2) - 1 = 0. The text then starts at x = Height - 4 = 14
                ' and y = 5.
                g.DrawImage(_Icon, 3, CInt((Me.Height - 16) / 2) - 1, 16, 16)
                g.DrawString(标签文字.Tag, 标签文字.Font, Drawing.Brushes.Black, Me.Height - 4, 5)
            Else
                If Not _文本是否居中 Then
                    g.DrawString(标签文字.Tag, 标签文字.Font, Drawing.Brushes.Black, 0, 0)
                Else
                    ' Centred text uses the measured size. For example, a display rectangle 153
                    ' wide holding text 53 wide puts x at 50.
                    Dim s As Size = TextRenderer.MeasureText(标签文字.Tag, 标签文字.Font)
                    g.DrawString(标签文字.Tag, 标签文字.Font, Drawing.Brushes.Black, (标签文字.DisplayRectangle.Width - s.Width) / 2, (标签文字.DisplayRectangle.Height - s.Height) / 2)
                End If
            End If

        Catch ex As Exception

        End Try
        Try
            With GP
                ' The outline goes up the left edge, round an 8x8 top-left arc, along the top, and
                ' down a slanted top-right corner. Only the last tab closes its right side, with a
                ' vertical line starting 7 pixels down.
                .AddLine(0, Me.Height, 0, 0)
                .AddArc(0, 0, 8, 8, 180, 90)
                .AddLine(0, 0, Me.Width - 8, 0)
                .AddLine(Me.Width - 4, 0, Me.Width - 1, 3)
                If 是否最后一个 Then
                    .AddLine(Me.Width - 1, 7, Me.Width - 1, Me.Height)
                End If
            End With
            Using borderPen As New Pen(标签栏边框色)
                g.DrawPath(borderPen, GP)
            End Using
        Catch ex As Exception

        End Try
        GP.Dispose()
        g.Dispose()
    End Sub
    ''' <summary>
    ''' With an owning bar, painting waits until its 挂起布局 is False. A tab with no bar always paints.
    ''' </summary>
    Private Sub 页标签控件_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If 所属标签栏 IsNot Nothing Then
            If 所属标签栏.挂起布局 = False Then
                页标签RePaint()
            End If
        Else
            页标签RePaint()
        End If
    End Sub
#Region "标签事件"

    Private Sub 标签文字_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.DoubleClick
        RaiseEvent 双击(Me, e, Me)
    End Sub
    Private Sub 标签文字_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.MouseEnter
        ' A pressed (Hot) tab keeps its look on hover. Otherwise the current scheme is remembered
        ' and the hover scheme shown.
        If Me.p色彩方案 <> Me.渐变色彩方案Hot Then
            Me.c鼠标进入前的色彩方案 = Me.p色彩方案
            设置色彩方案(渐变色彩方案MouseEnter)
        End If
    End Sub
    Private Sub 标签文字_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签文字.MouseLeave
        ' Restores the remembered scheme unless the tab is Hot, and raises 鼠标离开 in either case.
        If Me.p色彩方案 <> Me.渐变色彩方案Hot Then
            Me.设置色彩方案(c鼠标进入前的色彩方案)
        End If
        RaiseEvent 鼠标离开(Me, e)
    End Sub
#End Region
#Region "标签生命周期事件"
    ''' <summary>
    ''' Shows the close button only if 显示关闭按钮 allows it. After the 激活 handlers return, the
    ''' remembered scheme is put back to Hot even if a handler changed it. The current scheme is
    ''' left as the handlers leave it.
    ''' </summary>
    Public Sub Activate(Optional ByVal sender As Object = Nothing, Optional ByVal e As EventArgs = Nothing)
        Me.BorderStyle = Windows.Forms.BorderStyle.None
        If Me._显示关闭按钮 Then
            Me.cmdClose.Visible = True
        End If
        c鼠标进入前的色彩方案 = 渐变色彩方案Hot
        设置色彩方案(渐变色彩方案Hot)
        Dim tmp As 渐变色彩 = c鼠标进入前的色彩方案
        RaiseEvent 激活(sender, e, Me)
        c鼠标进入前的色彩方案 = tmp
    End Sub
    ''' <summary>
    ''' Hides the close button whatever 显示关闭按钮 says, and makes Normal both the shown and the
    ''' remembered scheme.
    ''' </summary>
    Public Sub DisActivate()
        Me.BorderStyle = Windows.Forms.BorderStyle.None
        Me.cmdClose.Visible = False
        c鼠标进入前的色彩方案 = 渐变色彩方案Normal
        设置色彩方案(渐变色彩方案Normal)
    End Sub
#End Region
#Region "页标签相应鼠标事件"

    ''' <summary>
    ''' Handles MouseDown, as does 标签文字_MouseDown. A left press activates the tab only when 能被按下 is
    ''' set; 鼠标按下 is raised for every button either way.
    ''' </summary>
    Private Sub 标签文字_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseDown
        If Me._能被按下 And e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Activate(sender, e)
        End If
    End Sub
    Private Sub 标签文字_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseDown
        RaiseEvent 鼠标按下(Me, e)
    End Sub
    Private Sub 标签文字_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签文字.MouseMove
        RaiseEvent 鼠标移动(Me, e)
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Forwards the original sender, which is the close button or, via the menu handler, the
        ' menu item.
        RaiseEvent 关闭(sender, e, Me)
    End Sub

#End Region
#Region "页标签菜单事件"

    Friend Event 标签菜单_添加到日程(ByVal sender As Object, ByVal e As Web浏览器页面窗体.添加到日程EventArgs, ByVal 标签 As 页标签控件)
    Private Sub 添加到日程ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 添加到日程ToolStripMenuItem.Click
        ' The Title and Url of this argument object are set only if the cast and page lookup below
        ' succeed.
        Dim fsae As New Web浏览器页面窗体.添加到日程EventArgs
        Try
            ' The title and URL come from the current page of the control that holds this tab's
            ' bar. If that cast fails, the event is still raised with fsae left unfilled.
            With CType(Me.所属标签栏.Parent, 多页面控件)
                fsae.Title = .当前页面.Title
                fsae.Url = .当前页面.UrlGoing
            End With
        Catch ex As Exception

        End Try
        RaiseEvent 标签菜单_添加到日程(sender, fsae, Me)
    End Sub
    Private Sub 关闭CToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 关闭CToolStripMenuItem.Click
        ' Reuses the close-button path, so 关闭 is raised with the menu item as sender.
        cmdClose_Click(sender, e)
    End Sub
    Private Sub 关闭所有页面ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 关闭所有页面ToolStripMenuItem.Click
        RaiseEvent 关闭所有页面(sender, e)
    End Sub
#End Region
#Region "快捷菜单应用工具"
    ''' <summary>
    ''' Clears the menu-open flag when the context menu closes; Opened sets it again, so outside
    ''' code can tell whether the menu is showing.
    ''' </summary>
    Private Sub ContextMenu标签_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ContextMenu标签.Closed
        快捷菜单打开状态 = False
    End Sub
    Private Sub ContextMenu标签_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenu标签.Opened
        快捷菜单打开状态 = True

    End Sub
#End Region
End Class
