''' <summary>
''' A page window that places itself in screen coordinates over the page area of its 多页面控件 and is
''' linked to a tab, an index into the control's thread collection and a thread object. Custom
''' window messages and two System.Timers timers decide how it closes. A message can close it with
''' or without its tab, or can start a silent delayed close. When the popup blocker flag is set, the
''' state timer advances this page's thread state and schedules the delayed close for shown popups
''' that have no tab.
''' </summary>
Public Class 页面窗体
    Public 所对应标签 As 页标签控件
    Public ID As Integer
    Public Index As Integer
    Public UrlGoing As String
    Public Title As String
    Public 已显示 As Boolean = False
    Public 已选择 As Boolean = False
    Public Event 页面窗体关闭(ByVal 页面 As 页面窗体, ByVal 是否需要关闭标签 As Boolean, ByVal pUrl As String, ByVal pTitle As String)
    Friend 是否隐藏 As Boolean = False
    Friend 主窗体发令激活 As Boolean = False
    Private _是否关闭标签 As Boolean = True
    Public 主背景色 As Drawing.Color = Drawing.Color.Transparent
    Public 菜单辅色 As Drawing.Color = Drawing.Color.Transparent

    Friend 多页面Parent As 多页面控件
    Friend 所属线程 As 多页面控件.页面数组.线程对象
    Private Const WM_NCACTIVATE As Integer = &H86
    Private Const WM_结束当前窗体线程 As Integer = 20100
    Private Const WM_结束窗体时关闭标签 As Integer = 20101
    Private Const WM_结束窗体时不关闭标签 As Integer = 20102

    Friend 是否弹出窗口 As Boolean = False
    Friend 窗口即将关闭 As Boolean = False
    Friend 窗口进入关闭延时 As Boolean = False
    Private WithEvents Timer状态更改器 As New System.Timers.Timer(197) With {.Enabled = False}
    Friend WithEvents Timer终结延时器 As New System.Timers.Timer With {.Enabled = False}
    Friend 是否打开弹出窗口阻止程序 As Boolean = False
    Friend 继续开放终结延时 As Boolean = False
    Friend HasShown As Boolean = False

    Private Sub Timer状态更改器_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer状态更改器.Elapsed
        ' A shown popup with no tab is closed after the delay, and because _是否关闭标签 is cleared
        ' first, that close raises no close event.
        If HasShown AndAlso 是否弹出窗口 AndAlso 所对应标签 Is Nothing Then
            _是否关闭标签 = False
            窗口进入关闭延时 = True
            Timer终结延时器.Start()
        End If

        Try
            ' Replaces this Index's thread state with the current state plus one, keeps the old
            ' state, and marks it unblocked and loaded; a missing parent or an out-of-range index
            ' is swallowed.
            Dim c As UInt32 = Me.多页面Parent.页面集合.线程集合(Index).线程状态.当前状态
            Dim o As UInt32 = Me.多页面Parent.页面集合.线程集合(Index).线程状态.旧状态
            Me.多页面Parent.页面集合.线程集合(Index).线程状态 = New 多页面控件.页面数组.线程状态 With {.当前状态 = c + 1&, .旧状态 = o, .阻塞 = False, .窗体已加载 = True}
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer终结延时器_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer终结延时器.Elapsed
        Try
            ' Elapsed from a System.Timers timer runs off the UI thread, so Close is marshalled
            ' through BeginInvoke.
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        Catch ex As Exception

        End Try
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        Try
            ' WParam 1 signals activation. The flag stays set while this form activates itself, so
            ' the nested activation and the Activated handler do nothing. This form is raised
            ' first, then the parent form with its Tag True during the call, then this form again
            ' so it ends above the parent.
            If m.Msg = WM_NCACTIVATE And m.WParam = 1 Then
                If 主窗体发令激活 = False Then
                    主窗体发令激活 = True

                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False

                    主窗体发令激活 = False
                    Try
                        Dim p As Form = Me.多页面Parent.ParentForm
                        p.Tag = True
                        p.TopMost = True
                        p.Activate()
                        p.TopMost = False
                        p.Tag = False
                        p = Nothing
                    Catch ex As Exception

                    End Try
                    主窗体发令激活 = True

                    Me.TopMost = True
                    Me.Activate()
                    Me.TopMost = False

                    主窗体发令激活 = False
                End If
            End If
            If m.Msg = WM_结束当前窗体线程 Then
                ' WParam 20102 keeps the tab and 20101 closes it; any other WParam keeps the
                ' current choice.
                If m.WParam = WM_结束窗体时不关闭标签 Then
                    _是否关闭标签 = False
                ElseIf m.WParam = WM_结束窗体时关闭标签 Then
                    _是否关闭标签 = True
                End If
                Me.Close()
            End If
            ' Starts a silent delayed close at once if the form has already been shown; otherwise
            ' the start is deferred to Shown, which starts it only when the popup blocker flag is
            ' set.
            If m.Msg = WM_结束窗体时关闭标签 Then
                _是否关闭标签 = False
                窗口进入关闭延时 = True
                If HasShown Then
                    Timer终结延时器.Start()
                Else
                    继续开放终结延时 = True
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 页面窗体_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' On an activation not started by the code above, while another page is current, the
            ' parent's current page and this form's 是否隐藏 are handed to 选择页面.
            If 主窗体发令激活 = False AndAlso Not Me.多页面Parent.当前页面 Is Nothing AndAlso Not Me.多页面Parent.当前页面 Is Me Then
                Me.多页面Parent.选择页面(Me.多页面Parent.当前页面, Me.是否隐藏)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 页面窗体_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        If 是否打开弹出窗口阻止程序 Then
            Timer状态更改器.Start()
            ' Int(Rnd() * 10000) ranges from 0 to 9999, so the delay is 5000 to 14999 ms; a Rnd()
            ' of 0.25 gives 7500 ms.
            Timer终结延时器.Interval = 5000 + Int(Rnd() * 10000)
            If 继续开放终结延时 Then
                Timer终结延时器.Start()
            End If
            HasShown = True
        End If
    End Sub

    Private Sub 页面窗体_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The page opens over the page area of 多页面控件.
        刷新尺寸及位置()
    End Sub

    Private Sub 页面窗体_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Timer状态更改器.Stop()
            Timer状态更改器.Dispose()
            Timer终结延时器.Stop()
            Timer终结延时器.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 页面窗体_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Because the event is raised only here, its tab flag argument is always True.
        If _是否关闭标签 Then
            RaiseEvent 页面窗体关闭(Me, _是否关闭标签, Me.UrlGoing, Me.Title)
        End If
    End Sub

    Private Sub 页面窗体_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        刷新尺寸及位置()
    End Sub

    Public Sub 刷新尺寸及位置()
        Try
            If Not Me.多页面Parent Is Nothing Then
                ' The container's location is converted to screen coordinates through the parent
                ' form. With the tab bar shown, a container at (100, 200) sized 800×600 under a
                ' 30-pixel-tall tab control gives a page at (100, 230) sized 800×570.
                Dim s As New Drawing.Point(Me.多页面Parent.ParentForm.PointToScreen(Me.多页面Parent.Parent.Location))
                If Me.多页面Parent.标签栏显示 Then
                    Me.Location = New Drawing.Point(s.X, s.Y + Me.多页面Parent.Height)
                    Me.Size = New Drawing.Size(Me.多页面Parent.Parent.Width, Me.多页面Parent.Parent.Height - Me.多页面Parent.Height)
                Else
                    Me.Location = New Drawing.Point(s.X, s.Y)
                    Me.Size = New Drawing.Size(Me.多页面Parent.Parent.Width, Me.多页面Parent.Parent.Height)
                End If
                Me.多页面Parent.页位置 = Me.Location
                Me.多页面Parent.页尺寸 = Me.Size
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
