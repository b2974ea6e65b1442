' Handles the main browser window's painting, toolbar and start-menu clicks, the pop-up blocker
' toggle, the comment form and an animated window icon. Most of its paint handlers route to a
' shared background painter, and the tab strip's Paint handler is re-attached each time the
' multi-page control paints. Toolbar buttons open a new page through 打开新页面 with a URL, a flag and
' a caption. Start-menu items forward to existing click handlers, so both routes behave the same.
' The comment form is reused while its window handle exists and is filled from the current page
' before it is shown.
#Region "引用命名空间"
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports AlriTia.midalix.浏览器.扩展部件.网络扩展
Imports AlriTia.midalix.浏览器.扩展部件.即时通讯扩展
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Imports AlriTia.midalix.浏览器.扩展部件.词典扩展
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports System.Web
Imports Microsoft.Win32
Imports AlriTia.midalix.浏览器.内核.扩展标记类库
Imports System.Drawing
Imports AlriTia.midalix.水晶界面类库
#End Region

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements 主窗体接口

#Region "定义变量"
    Private Delegate Sub 新闻Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    Private Delegate Sub 添加自定义按钮Delegate(ByVal Caption As String, ByVal Url As String)
    Private Delegate Sub 聊天Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

#End Region

#Region "画背景"
    ''' <summary>画分隔线背景</summary>
    Private Sub 画分隔线背景(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            ' Both brushes are disposed by the Using block, and any drawing exception is swallowed
            ' so that a failed paint does not escape the handler.
            Using 反色 As Brush = 反色刷(主背景色), 主色刷 As New SolidBrush(主背景色)
                ' Draws a 1-pixel vertical line at the clip rectangle's horizontal centre, inset 4
                ' pixels at the top and bottom, in the inverted colour. The next line adds a
                ' second one a pixel to the right in the main colour, for an etched look. For
                ' example, clip X 0, width 10 and height 24 give lines at x 5 and x 6, starting at
                ' y 4 and 16 pixels tall.
                e.Graphics.FillRectangle(反色, CType(e.ClipRectangle.X + e.ClipRectangle.Width / 2.0, Single), e.ClipRectangle.Y + 4, 1.0!, e.ClipRectangle.Height - 8)
                e.Graphics.FillRectangle(主色刷, CType(e.ClipRectangle.X + e.ClipRectangle.Width / 2.0 + 1, Single), e.ClipRectangle.Y + 4, 1.0!, e.ClipRectangle.Height - 8)
            End Using
        Catch ex As Exception

        End Try
    End Sub

    Private Function 反色刷(ByVal 主色 As Color) As Brush
        ' Inverts each RGB channel and keeps alpha, so (A 255, R 30, G 60, B 200) becomes (255,
        ' 225, 195, 55). The caller owns the returned brush and must dispose it.
        Return New SolidBrush(System.Drawing.Color.FromArgb(主色.A, 255 - 主色.R, 255 - 主色.G, 255 - 主色.B))
    End Function

    Private Sub Tool提建议_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Tool提建议.Paint
    End Sub

    Private Sub 地址栏_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles 地址栏.Paint
        Me.画背景(sender, e)
    End Sub

    Private Sub 工具栏_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles 工具栏.Paint
        Me.画背景(sender, e)
    End Sub

    Private Sub PanelTop_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelTop.Paint
        Me.画背景(sender, e)
    End Sub

    Private Sub 多页面_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles 多页面.Paint
        ' This runs on every paint of the multi-page control. Removing the handler first keeps
        ' exactly one subscription, because each repaint would otherwise add another. Removing a
        ' handler that is not attached does nothing.
        RemoveHandler 多页面.标签栏.Paint, AddressOf 画背景
        AddHandler 多页面.标签栏.Paint, AddressOf 画背景
    End Sub


    Private Sub StatusStrip_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles StatusStrip.Paint
        Me.画背景(sender, e)
    End Sub

    Private Sub 开始菜单_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles 开始菜单.Paint
    End Sub
#End Region


    Private Sub 开始菜单_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始菜单.DropDownOpening

    End Sub

#Region "工具栏按钮事件"
    Private Sub ToolStripButton下载中心_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton下载中心.Click
        打开新页面("about:download", True, "")
    End Sub

    Private Sub ToolStrip音乐大厅_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip音乐大厅.Click
        打开新页面(音乐大厅Url, True, "音乐大厅")
    End Sub

    Private Sub ToolStripButton电影院_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton电影院.Click
        打开新页面(电影院Url, True, "电影院")
    End Sub


    Private Sub ToolStrip应用程序_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip应用程序.ButtonClick
        ' Clicking the button part of the split button opens the same drop-down as its arrow.
        Me.ToolStrip应用程序.ShowDropDown()
    End Sub

    ''' <summary>
    ''' The blocker takes the item's Checked value as it stands after the click; nothing is
    ''' toggled here. The value is saved as Enabled in PreventConfig.dll, as Options saves it.
    ''' </summary>
    Private Sub 阻止弹出窗口ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 阻止弹出窗口ToolStripMenuItem.Click
        多页面.是否打开弹出窗口阻止程序 = 阻止弹出窗口ToolStripMenuItem.Checked
        ' Save errors are swallowed, and the in-memory blocker flag set above stays in effect even
        ' if the file is not written.
        Try
            多页面.阻止弹出网址列表.DocumentElement.Attributes.GetNamedItem("Enabled").Value = 阻止弹出窗口ToolStripMenuItem.Checked.ToString
            多页面.阻止弹出网址列表.Save(My.Application.Info.DirectoryPath + "\ConfigDLL\PreventConfig.dll")
        Catch ex As Exception
        End Try
    End Sub

#Region "阻止弹窗按钮事件"
    Private Sub ToolStrip阻止弹窗根_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip阻止弹窗根.Click
        Me.ToolStrip阻止弹窗根.ShowDropDown()
    End Sub

    ''' <summary>
    ''' The flag is true only while the pointer is over the status-strip button: mouse moves set it
    ''' and leaving clears it.
    ''' </summary>
    Private Sub ToolStrip阻止弹窗根_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStrip阻止弹窗根.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    Private Sub ToolStrip阻止弹窗根_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStrip阻止弹窗根.MouseMove
        Try
            鼠标在状态栏上 = True
            ' Runs on every mouse move over the button, so the form takes focus each time the
            ' pointer moves there.
            Me.Focus()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region


    Private Sub 发表评论ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 发表评论ToolStripButton.Click
        Try
            ' Reuses the existing comment form unless it has no window handle, for example after
            ' it was closed. Otherwise a new instance is created.
            If Form发表评论 IsNot Nothing Then
                If Form发表评论.IsHandleCreated = False Then Form发表评论 = New Form发表评论
            Else
                Form发表评论 = New Form发表评论
            End If
            With Form发表评论
                .主窗体 = Me
                ' The user name comes from the cached login and is locked against editing.
                .txtUserName.Text = Me.p缓存用户名
                .txtUserName.Enabled = False
                .txtUrl.Text = 多页面.当前页面.UrlGoing
                ' Falls back to the address bar text when the page title is empty. IIf evaluates
                ' both arguments either way.
                .txt标题.Text = IIf(多页面.当前页面.Title <> "", 多页面.当前页面.Title, AddressBar.Text)
                ' Aligns the form with the current page's top and right edge. A page Right of 1200
                ' and a form width of 300 give Left 900.
                .Top = 多页面.当前页面.Top
                .Left = 多页面.当前页面.Right - Form发表评论.Width
                .Show()
            End With
        Catch ex As Exception

        End Try
    End Sub

#Region "开始菜单"
    ''' <summary>
    ''' The notes item deliberately runs the archive centre handler.
    ''' </summary>
    Private Sub 笔记中心NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 笔记中心NToolStripMenuItem.Click
        内容存档中心CToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub 下载中心DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下载中心DToolStripMenuItem.Click
        ToolStripButton下载中心_Click(sender, e)
    End Sub

    Private Sub 日程中心SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 日程中心SToolStripMenuItem.Click
        Call Tool日程_Click(sender, e)
    End Sub

    Private Sub 安装管理MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 安装管理MToolStripMenuItem.Click
        安装管理TToolStripMenuItem_Click(sender, e)
    End Sub


#End Region

    Private Sub TimerIcon_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerIcon.Tick
        ' Static, so the frame index survives between ticks and cycles through 0 to 8.
        Static Num As Integer = 0
        Dim 上一图标 As Icon = Me.Icon

        Try
            Select Case Num
                Case 0
                    Me.Icon = My.Resources.a
                Case 1
                    Me.Icon = My.Resources.b
                Case 2
                    Me.Icon = My.Resources.c
                Case 3
                    Me.Icon = My.Resources.d
                Case 4
                    Me.Icon = My.Resources.e
                Case 5
                    Me.Icon = My.Resources.f
                Case 6
                    Me.Icon = My.Resources.g
                Case 7
                    Me.Icon = My.Resources.h
                Case 8
                    Me.Icon = My.Resources.i
                    ' Set to -1 so that the increment after the Try returns it to 0 and the
                    ' nine-frame cycle restarts.
                    Num = -1
            End Select
            ' Disposes the previous icon once it has been replaced, so each tick does not keep
            ' another icon alive.
            If 上一图标 IsNot Me.Icon Then 上一图标.Dispose()
        Catch ex As Exception

        End Try

        ' Sits outside the Try, so the frame counter advances even when an icon assignment throws.
        Num = Num + 1
    End Sub


End Class
