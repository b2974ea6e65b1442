' Implements the main window's menu and toolbar handlers: view toggles, navigation shortcuts,
' full-screen mode, default-browser registry setup, window switching and closing, and owner-drawn
' menu colours. The bar toggles resize PanelTop and then call 刷新所有页面大小及位置 so every page re-lays
' out under the new top area. Full-screen mode drives those same toggle handlers and keeps each
' bar's prior state in its menu item's Tag until it is restored. Hover handlers share the fields
' 鼠标在状态栏上, bMarkMouseEnter and MouseMoveMenuName with the paint and click handlers, and 菜单样式设置
' attaches the paint and hover handlers recursively to a menu tree.
Imports System.Data.OleDb
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Imports AlriTia.midalix.浏览器

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口
    '----------------------------------------------
    '给工具栏整体的一个标记，用于不知道鼠标指针在什么按钮上时，仍然在工具栏上的事件处理。
    '工具栏快捷菜单打开状态
    '标记是否首次移入地址栏
    '----------------------------------------------
#Region "扩展菜单"
    Private Sub 全选AToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 全选AToolStripMenuItem.Click
        Try
            ' Select All works only on web pages; any other page type is ignored, and a failing
            ' ExecCommand is swallowed.
            If TypeOf 多页面.当前页面 Is 扩展部件.多页面扩展.Web浏览器页面窗体 Then
                Dim p As 扩展部件.多页面扩展.Web浏览器页面窗体 = 多页面.当前页面
                p.Document.ExecCommand("SelectAll", True, Nothing)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 查找FToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 查找FToolStripMenuItem.Click
        ' Sends virtual key 17 (Ctrl) down, then 70 ('F') down, then Ctrl up (flag 2 is key-up),
        ' so whatever has keyboard focus receives Ctrl+F.
        keybd_event(17, 0, 0, 0)
        keybd_event(70, 0, 0, 0)
        keybd_event(17, 0, 2, 0)
    End Sub
    Private Sub 刷新所有页面大小及位置()
        ' Walks the pages from last to first and lets pending messages run before each one; an
        ' exception from one page is swallowed so the rest are still refreshed.
        For i As Integer = 多页面.Count页面() - 1 To 0 Step -1
            Application.DoEvents()
            Try
                多页面.Item页面(i).刷新尺寸及位置()
            Catch ex As Exception

            End Try
        Next
    End Sub

    ''' <summary>
    ''' PanelTop's height is always the sum of the heights of whichever of the toolbar and address
    ''' bar are visible; for example, with a 25-pixel toolbar and a 24-pixel address bar, showing
    ''' both gives 49 and hiding both gives 0.
    ''' </summary>
    Private Sub 标准工具栏TToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标准工具栏TToolStripMenuItem.Click
        工具栏.Visible = Not 工具栏.Visible
        If Not 工具栏.Visible Then
            If 地址栏.Visible Then
                PanelTop.Height = 地址栏.Height
            Else
                PanelTop.Height = 0
            End If
        Else
            If 地址栏.Visible Then
                PanelTop.Height = 工具栏.Height + 地址栏.Height
            Else
                PanelTop.Height = 工具栏.Height
            End If
        End If
        刷新所有页面大小及位置()
    End Sub

    ''' <summary>
    ''' Mirrors the toolbar toggle with the roles swapped, so either handler leaves PanelTop at the
    ''' same height for the same pair of visibilities.
    ''' </summary>
    Private Sub 地址栏AToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 地址栏AToolStripMenuItem.Click
        地址栏.Visible = Not 地址栏.Visible
        If Not 地址栏.Visible Then
            If 工具栏.Visible Then
                PanelTop.Height = 工具栏.Height
            Else
                PanelTop.Height = 0
            End If
        Else
            If 工具栏.Visible Then
                PanelTop.Height = 工具栏.Height + 地址栏.Height
            Else
                PanelTop.Height = 地址栏.Height
            End If
        End If
        刷新所有页面大小及位置()
    End Sub

    ''' <summary>
    ''' The tab strip and status bar take no PanelTop height; only the page layout is refreshed.
    ''' </summary>
    Private Sub 标签栏BToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签栏BToolStripMenuItem.Click
        多页面.标签栏显示 = Not 多页面.标签栏显示
        刷新所有页面大小及位置()
    End Sub

    Private Sub 状态栏SToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 状态栏SToolStripMenuItem.Click
        StatusStrip.Visible = Not StatusStrip.Visible
        刷新所有页面大小及位置()
    End Sub

    Private Sub 侧边栏LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 侧边栏LToolStripMenuItem.Click

    End Sub

    Private Sub 特大ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 特大ToolStripMenuItem.Click

    End Sub

    Private Sub 较大ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 较大ToolStripMenuItem.Click

    End Sub

    Private Sub 中等ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 中等ToolStripMenuItem.Click

    End Sub

    Private Sub 较小ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 较小ToolStripMenuItem.Click

    End Sub

    Private Sub 特小ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 特小ToolStripMenuItem.Click

    End Sub

    Private Sub 前进FToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 前进FToolStripMenuItem.Click
        ' The menu items below reuse the toolbar buttons' click handlers, so the menu and toolbar
        ' behave identically.
        Tool前进_ButtonClick(sender, e)
    End Sub

    Private Sub 后退BToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 后退BToolStripMenuItem.Click
        Tool后退_ButtonClick(sender, e)
    End Sub

    Private Sub 主页HToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 主页HToolStripMenuItem.Click
        Tool主页_Click(sender, e)
    End Sub

    Private Sub 热页OToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 热页OToolStripMenuItem.Click
        Tool热页_Click(sender, e)
    End Sub

    Private Sub 停止PToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 停止PToolStripMenuItem.Click
        Tool停止_ButtonClick(sender, e)
    End Sub

    Private Sub 刷新RToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 刷新RToolStripMenuItem.Click
        Tool刷新_ButtonClick(sender, e)
    End Sub

    Private Sub 全部停止APToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部停止APToolStripMenuItem.Click
        向所有网页发送命令(WM_停止页面)
    End Sub

    Private Sub 全部刷新HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全部刷新HToolStripMenuItem.Click
        向所有网页发送命令(WM_刷新页面)
    End Sub

    ''' <summary>
    ''' 像 停止/刷新 对当前页面那样，把页面命令放进每个已有句柄的网页的消息队列。
    ''' </summary>
    Private Sub 向所有网页发送命令(ByVal 命令 As Integer)
        ' Only web pages whose window handle already exists receive the message; reading Handle on
        ' a page without one would force a handle to be created.
        For i As Integer = 0 To 多页面.Count页面() - 1
            If TypeOf 多页面.Item页面(i) Is 扩展部件.多页面扩展.Web浏览器页面窗体 AndAlso 多页面.Item页面(i).IsHandleCreated Then
                ' PostMessage queues the command and returns without waiting, and both wParam and
                ' lParam carry the same command value.
                PostMessage(多页面.Item页面(i).Handle, 命令, 命令, 命令)
            End If
        Next
    End Sub
    Private Sub 全屏NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全屏NToolStripMenuItem.Click
        ' F11 while a page has the keyboard and the page menu's 全屏 arrive on the page's thread.
        If Me.InvokeRequired Then
            ' Re-enters itself on the form's thread with the same sender and arguments, and
            ' returns so the rest runs only once, on that thread.
            Me.BeginInvoke(New 新闻Click(AddressOf 全屏NToolStripMenuItem_Click), sender, e)
            Exit Sub
        End If
        ' On entering full screen, each bar's Checked state is saved in its Tag and every checked
        ' bar is toggled off through its own handler, so PanelTop and page layout update as for a
        ' manual toggle.
        If 全屏NToolStripMenuItem.Checked Then
            标准工具栏TToolStripMenuItem.Tag = 标准工具栏TToolStripMenuItem.Checked
            If 标准工具栏TToolStripMenuItem.Checked Then 标准工具栏TToolStripMenuItem_Click(sender, e)
            地址栏AToolStripMenuItem.Tag = 地址栏AToolStripMenuItem.Checked
            If 地址栏AToolStripMenuItem.Checked Then 地址栏AToolStripMenuItem_Click(sender, e)
            标签栏BToolStripMenuItem.Tag = 标签栏BToolStripMenuItem.Checked
            If 标签栏BToolStripMenuItem.Checked Then 标签栏BToolStripMenuItem_Click(sender, e)
            状态栏SToolStripMenuItem.Tag = 状态栏SToolStripMenuItem.Checked
            If 状态栏SToolStripMenuItem.Checked Then 状态栏SToolStripMenuItem_Click(sender, e)

            ' The window is hidden, given the full screen size as its maximum, then shown again
            ' after pending messages run, so it comes back up to the whole screen area.
            Me.Hide()
            Me.MaximumSize = New Size(System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
            Application.DoEvents()
            Me.Show()
        Else
            Me.Hide()
            ' Leaving full screen limits the maximum to the working area, the screen minus areas
            ' such as the taskbar.
            Me.MaximumSize = New Size(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
            Application.DoEvents()
            Me.Show()
            ' Only bars whose saved Tag is True are toggled back on; a Tag never set is Nothing,
            ' which VB converts to False, so that bar stays as it is.
            If 标准工具栏TToolStripMenuItem.Tag Then 标准工具栏TToolStripMenuItem_Click(sender, e)
            If 地址栏AToolStripMenuItem.Tag Then 地址栏AToolStripMenuItem_Click(sender, e)
            If 标签栏BToolStripMenuItem.Tag Then 标签栏BToolStripMenuItem_Click(sender, e)
            If 状态栏SToolStripMenuItem.Tag Then 状态栏SToolStripMenuItem_Click(sender, e)
        End If
        刷新所有页面大小及位置()
        Try
            ' Returns keyboard focus to the current page; any failure here is ignored.
            SetForegroundWindow(多页面.当前页面.Handle)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The http and htmlfile classes get a default verb named 用pritevia打开. Their open command is
    ''' also rewritten to start this program. The executable path is built from the application
    ''' title, so the .exe file name must match the title. Example: directory C:\App and title
    ''' pritevia give "C:\App\pritevia.exe" %1. Writing these keys needs administrator rights.
    ''' </summary>
    Private Sub 设置pritevia为默认浏览器ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置pritevia为默认浏览器ToolStripMenuItem.Click
        Try
            Dim K As Microsoft.Win32.RegistryKey
            ' CreateSubKey opens the key, or creates it where it is missing.
            K = My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell")
            ' An empty value name writes the key's default value, which makes the named verb the
            ' one used when the shell opens an http link.
            K.SetValue("", "用pritevia打开")

            K = My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell\open\command")
            Dim key3 As Microsoft.Win32.RegistryKey = K
            Dim path3 As String = ""
            Dim strArray2() As String = New String(4) {}
            Dim app As My.MyApplication
            strArray2(0) = """"
            app = My.Application
            strArray2(1) = app.Info.DirectoryPath
            strArray2(2) = "\"
            app = My.Application
            strArray2(3) = app.Info.Title
            strArray2(4) = ".exe"" %1"
            ' path3 is empty, so the built command string goes into the key's default value.
            key3.SetValue(path3, String.Concat(strArray2))

            ' CreateSubKey leaves an existing key in place, so these calls make sure both levels
            ' exist before the command key is reopened for writing.
            My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell\用pritevia打开")
            My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell\用pritevia打开\command")
            K = My.Computer.Registry.ClassesRoot.OpenSubKey("http\shell\用pritevia打开\command", True)
            Dim key4 As Microsoft.Win32.RegistryKey = K
            Dim path4 As String = ""
            Dim strArray4() As String = New String(4) {}
            strArray4(0) = """"
            app = My.Application
            strArray4(1) = app.Info.DirectoryPath
            strArray4(2) = "\"
            app = My.Application
            strArray4(3) = app.Info.Title
            strArray4(4) = ".exe"" %1"
            key4.SetValue(path4, String.Concat(strArray4))

            K = My.Computer.Registry.ClassesRoot.CreateSubKey("htmlfile\shell")
            K.SetValue("", "用pritevia打开")

            K = My.Computer.Registry.ClassesRoot.CreateSubKey("htmlfile\shell\open\command")
            Dim key5 As Microsoft.Win32.RegistryKey = K
            Dim path5 As String = ""
            Dim strArray5() As String = New String(4) {}
            strArray5(0) = """"
            app = My.Application
            strArray5(1) = app.Info.DirectoryPath
            strArray5(2) = "\"
            app = My.Application
            strArray5(3) = app.Info.Title
            strArray5(4) = ".exe"" %1"
            key5.SetValue(path5, String.Concat(strArray5))

            My.Computer.Registry.ClassesRoot.CreateSubKey("htmlfile\shell\用pritevia打开")
            My.Computer.Registry.ClassesRoot.CreateSubKey("htmlfile\shell\用pritevia打开\command")
            K = My.Computer.Registry.ClassesRoot.OpenSubKey("htmlfile\shell\用pritevia打开\command", True)
            Dim key6 As Microsoft.Win32.RegistryKey = K
            Dim path6 As String = ""
            Dim strArray6() As String = New String(4) {}
            strArray6(0) = """"
            app = My.Application
            strArray6(1) = app.Info.DirectoryPath
            strArray6(2) = "\"
            app = My.Application
            strArray6(3) = app.Info.Title
            strArray6(4) = ".exe"" %1"
            key6.SetValue(path6, String.Concat(strArray6))

            ' The same verb and command are written for the file class under LocalMachine.
            My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\file\shell\用pritevia打开")
            K = My.Computer.Registry.LocalMachine.CreateSubKey("SOFTWARE\Classes\file\shell\用pritevia打开\command")

            K = My.Computer.Registry.LocalMachine.OpenSubKey("SOFTWARE\Classes\file\shell\用pritevia打开\command", True)
            Dim key As Microsoft.Win32.RegistryKey = K
            Dim path As String = ""
            Dim strArray As String() = New String(4) {}
            strArray(0) = """"
            app = My.Application
            strArray(1) = app.Info.DirectoryPath
            strArray(2) = "\"
            app = My.Application
            strArray(3) = app.Info.Title
            strArray(4) = ".exe"" %1"
            key.SetValue(path, String.Concat(strArray))
        Finally
            ' Runs even when a write fails, for example without administrator rights; the
            ' exception itself still propagates to the caller.
            My.Computer.Registry.ClassesRoot.Close()
            My.Computer.Registry.LocalMachine.Close()
        End Try
    End Sub

    Private Sub 恢复IE为默认浏览器ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 恢复IE为默认浏览器ToolStripMenuItem.Click
        ' Restores the http verb to "open", the htmlfile verb to "opennew", and the http open
        ' command to iexplore.exe under the Program Files folder; the "用pritevia打开" keys are left
        ' in place.
        Try
            Dim K As Microsoft.Win32.RegistryKey
            K = My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell")
            K.SetValue("", "open")
            K = My.Computer.Registry.ClassesRoot.CreateSubKey("htmlfile\shell")
            K.SetValue("", "opennew")
            K = My.Computer.Registry.ClassesRoot.CreateSubKey("http\shell\open\command")
            K.SetValue("", """" & System.Environment.GetFolderPath(System.Environment.SpecialFolder.ProgramFiles) & "\Internet Explorer\iexplore.exe"" %1")
        Finally
            My.Computer.Registry.ClassesRoot.Close()
        End Try
    End Sub

    Private Sub pritevia选项OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pritevia选项OToolStripMenuItem.Click
        ' The options form is prepared first and then shown modally; any exception from either
        ' step is ignored.
        Try
            初始化Form选项()
            Modu.Form选项.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Internet选项IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Internet选项IToolStripMenuItem.Click
        Try
            ' Opens the Internet Options control panel applet without waiting for it; if Shell
            ' throws, for example because the program is not found, a message is shown instead.
            Shell("control.exe Inetcpl.cpl", AppWinStyle.MinimizedFocus, False, -1)
        Catch ex As Exception
            MsgBox("打开失败！找不到Internet选项，可能是计算机设置有误。")
        End Try
    End Sub

    Private Sub 上一窗口UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 上一窗口UToolStripMenuItem.Click
        ' Moves to the previous page only when the current one is not the first; at index 0
        ' nothing happens.
        If 多页面.当前页面.Index > 0 Then
            多页面.选择页面(多页面.Item页面(多页面.当前页面.Index - 1), False)
        End If
    End Sub

    Private Sub 下一窗口NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 下一窗口NToolStripMenuItem.Click
        ' Moves to the next page only when the current one is not the last; for example, with 3
        ' pages, index 2 stays put.
        If 多页面.当前页面.Index < 多页面.Count页面() - 1 Then
            多页面.选择页面(多页面.Item页面(多页面.当前页面.Index + 1), False)
        End If
    End Sub

    ''' <summary>
    ''' The tab is removed from the tab strip before the page itself is closed.
    ''' </summary>
    Private Sub 关闭当前窗口DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭当前窗口DToolStripMenuItem.Click
        多页面.标签栏.Remove标签(多页面.标签栏, New System.EventArgs, 多页面.当前页面.所对应标签)
        多页面.关闭页面(多页面.当前页面, True, True)
    End Sub

    Private Sub 关闭所有窗口AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭所有窗口AToolStripMenuItem.Click
        ' All pages close only when the confirmation box returns Yes.
        If Form信息框.Show("确定要关闭所有页面吗？", 4) = DialogResult.Yes Then
            多页面.关闭所有页面(False)
        End If
    End Sub

    Private Sub 常用字符ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 常用字符ToolStripMenuItem.Click
        Try
            ' Starts the Character Map without waiting for it; a failure to start it shows a
            ' message.
            Shell("charmap.exe", AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception
            MsgBox("打开失败！找不到字符映射表，可能是计算机设置有误。")
        End Try
    End Sub

    ''' <summary>
    ''' The clicked menu item's Tag is the key into SubjectLinks, and that link's Url opens in a new
    ''' page.
    ''' </summary>
    Private Sub 专题_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        打开新页面(SubjectLinks.Item(CType(sender, ToolStripMenuItem).Tag).Url, True, "")
    End Sub

    Private Sub 关于聚星飞华ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于聚星飞华ToolStripMenuItem.Click
        ' Reuses the existing About window unless it no longer has a handle, as after it has been
        ' closed, in which case a fresh one is created before Show.
        If 关于 IsNot Nothing Then
            If Not 关于.IsHandleCreated Then
                关于 = New 扩展部件.公共扩展.关于
            End If
        Else
            关于 = New 扩展部件.公共扩展.关于
        End If
        关于.Show()
    End Sub
#End Region
#Region "工具栏"
    ''' <summary>
    ''' Every item added to the toolbar gets the same hover handlers as the toolbar itself, so the
    ''' flag tracks the pointer over any button; separators also get the background painter.
    ''' </summary>
    Private Sub 工具栏_ItemAdded(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemEventArgs) Handles 工具栏.ItemAdded
        AddHandler e.Item.MouseMove, AddressOf 工具栏_MouseMove
        AddHandler e.Item.MouseLeave, AddressOf 工具栏_MouseLeave
        If TypeOf e.Item Is ToolStripSeparator Then AddHandler e.Item.Paint, AddressOf 画分隔线背景
    End Sub
    Private Sub 工具栏_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工具栏.MouseLeave
        鼠标在状态栏上 = False
    End Sub
    Private Sub 工具栏_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 工具栏.MouseMove
        鼠标在状态栏上 = True
        工具栏.Focus()
    End Sub
    Private Sub Tool撤消关闭页面_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool撤消关闭页面.MouseLeave
        鼠标在状态栏上 = False
    End Sub
    Private Sub Tool撤消关闭页面_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool撤消关闭页面.MouseMove
        ' Over this split button the flag is set only where the pointer's X is greater than
        ' DropDownButtonWidth; nearer the left edge than that it is cleared.
        If e.Location.X > Tool撤消关闭页面.DropDownButtonWidth Then
            鼠标在状态栏上 = True
        Else
            鼠标在状态栏上 = False
        End If
    End Sub
    Private Sub Tool收藏夹_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool收藏夹.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    ''' <summary>
    ''' Same rule as the undo-close button: the flag is set only to the right of DropDownButtonWidth
    ''' pixels.
    ''' </summary>
    Private Sub Tool收藏夹_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool收藏夹.MouseMove
        If e.Location.X > Tool收藏夹.DropDownButtonWidth Then
            鼠标在状态栏上 = True
        Else
            鼠标在状态栏上 = False
        End If
    End Sub

    Private Sub 发表评论ToolStripButton_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 发表评论ToolStripButton.MouseLeave
        鼠标在状态栏上 = False
    End Sub

    Private Sub 发表评论ToolStripButton_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 发表评论ToolStripButton.MouseMove
        鼠标在状态栏上 = True
        工具栏.Focus()
    End Sub

    Private Sub AddressBar_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AddressBar.KeyDown
        ' Enter in the address bar runs the same code as the Go button, passing the key event as
        ' the event arguments.
        If e.KeyCode = Keys.Enter Then
            cmdGo_Click(sender, e)
        End If
    End Sub

    Private Sub AddressBar_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AddressBar.MouseDown
        ' The first press after the pointer enters focuses the address bar, so the mouse-up that
        ' follows can select part of its text.
        If Me.bMarkMouseEnter AndAlso Not AddressBar.Focused Then
            AddressBar.Focus()
        End If
    End Sub

    Private Sub AddressBar_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AddressBar.MouseUp
        If Me.bMarkMouseEnter Then
            If AddressBar.Text.ToLower.StartsWith("http://www.") Then
                AddressBar.Select(11, AddressBar.Text.Length - 11)
            ElseIf AddressBar.Text.ToLower.StartsWith("http://") Then
                AddressBar.Select(7, AddressBar.Text.Length - 7)
            End If
            bMarkMouseEnter = False
        End If
    End Sub

    Private Sub AddressBar_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressBar.MouseEnter
        bMarkMouseEnter = True
    End Sub

    Private Sub AddressBar_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddressBar.MouseLeave
        ' Leaving also sets the flag, so the next click after the pointer returns again focuses
        ' the bar and selects its text.
        bMarkMouseEnter = True
    End Sub

    Private Sub AddressBar_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AddressBar.MouseMove
        ' Moving over the address bar gives focus to the toolbar, unless the address bar or
        ' toolbar already has it, so text being edited keeps focus.
        If Not AddressBar.Focused AndAlso Not 工具栏.Focused Then 工具栏.Focus()
    End Sub

    Private Sub 编辑自定义按钮ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 编辑自定义按钮ToolStripMenuItem.Click
        ' Same reuse-or-recreate rule as the About window; the form is told its main window before
        ' it is shown.
        If Form收藏夹 IsNot Nothing Then
            If Not Form收藏夹.IsHandleCreated Then
                Form收藏夹 = New 扩展部件.收藏夹扩展.Form收藏夹
            End If
        Else
            Form收藏夹 = New 扩展部件.收藏夹扩展.Form收藏夹
        End If
        Form收藏夹.主窗体 = Me
        With Form收藏夹
            .Show()
            .Tree.CollapseAll()
            ' Selects the node keyed "工具栏自定义按钮" with the tree fully collapsed, then expands only
            ' that node's subtree.
            .Tree.SelectedNode = .Tree.Nodes("工具栏自定义按钮")
            ' Held so Mono repaints the tree instead of scrolling it, which can hang while pages run.
            .Tree.BeginUpdate()
            .Tree.SelectedNode.ExpandAll()
            .Tree.EndUpdate()
        End With
    End Sub

    ''' <summary>
    ''' The open/closed state of the toolbar context menu is kept in a field that other handlers can
    ''' read.
    ''' </summary>
    Private Sub 工具栏快捷菜单_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles 工具栏快捷菜单.Closed
        工具栏快捷菜单打开状态 = False
    End Sub

    Private Sub 工具栏快捷菜单_Opened(ByVal sender As Object, ByVal e As System.EventArgs) Handles 工具栏快捷菜单.Opened
        工具栏快捷菜单打开状态 = True
    End Sub
#End Region
#Region "网络"
    Private Sub 消息设置SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 消息设置SToolStripMenuItem.Click
        ' Uses the same reuse-or-recreate rule, but shows the settings form modally, so this
        ' handler returns only after it closes.
        If Form消息设置 IsNot Nothing Then
            If Not Form消息设置.IsHandleCreated Then
                Form消息设置 = New 扩展部件.网络扩展.Form消息设置
            End If
        Else
            Form消息设置 = New 扩展部件.网络扩展.Form消息设置
        End If
        Form消息设置.主窗体 = Me
        Form消息设置.ShowDialog()
    End Sub
#End Region
#Region "颜色"
    Private Sub 菜单Item_MouseLeave(ByVal sender As System.Object, ByVal e As EventArgs)
        ' "-1" is the value for no hovered item, so 画菜单背景 draws its left strip on every item whose
        ' name differs from it.
        MouseMoveMenuName = "-1"
    End Sub

    Private Sub 菜单Item_MouseEnter(ByVal sender As System.Object, ByVal e As EventArgs)
        If Not TypeOf sender Is ToolStripSeparator Then
            ' The hovered item's name is recorded so 画菜单背景 leaves that item without its custom
            ' strip; separators are recorded as "Separator".
            MouseMoveMenuName = CType(sender, ToolStripItem).Name
        Else
            MouseMoveMenuName = "Separator"
        End If
        '解决菜单闪烁，但有此代码时，菜单栏项目暂时不能添加字体和图像
        Dim C As Color = CType(sender, ToolStripItem).BackColor
        ' Setting a different colour and then the original one leaves the colour unchanged but
        ' makes the item repaint.
        CType(sender, ToolStripItem).BackColor = Color.Transparent
        CType(sender, ToolStripItem).BackColor = C
    End Sub

    ''' <summary>
    ''' Hooks the paint and hover handlers onto every item below t at any depth, and onto t itself
    ''' only when 包括自身 is True; the recursion passes False because each child was already hooked in
    ''' the loop. Calling it again on the same tree adds the handlers a second time.
    ''' </summary>
    Private Sub 菜单样式设置(ByVal t As ToolStripItem, Optional ByVal 包括自身 As Boolean = False)
        Dim i As ToolStripItem
        If 包括自身 Then
            AddHandler t.Paint, AddressOf 画菜单背景
            AddHandler t.MouseEnter, AddressOf 菜单Item_MouseEnter
            AddHandler t.MouseLeave, AddressOf 菜单Item_MouseLeave
            t.BackColor = 主背景色
        End If
        If TypeOf t Is ToolStripDropDownItem Then
            For Each i In CType(t, ToolStripDropDownItem).DropDownItems
                AddHandler i.Paint, AddressOf 画菜单背景
                AddHandler i.MouseEnter, AddressOf 菜单Item_MouseEnter
                AddHandler i.MouseLeave, AddressOf 菜单Item_MouseLeave
                i.BackColor = 主背景色
                If TypeOf i Is ToolStripDropDownItem Then 菜单样式设置(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Fills the area being repainted with the main background colour; any drawing error is
    ''' ignored.
    ''' </summary>
    Private Sub 画背景(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Try
            Using 底色刷 As New SolidBrush(主背景色)
                e.Graphics.FillRectangle(底色刷, e.ClipRectangle)
            End Using
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 画菜单背景(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Using B As New SolidBrush(菜单辅色)
        ' A separator gets the background colour, a menu-helper-colour strip from x -9 to 22 and
        ' 24 high, and a 1-pixel line from x 28 at half the height; for a 9-pixel-high separator
        ' that line sits at y 4.5.
        If TypeOf sender Is ToolStripSeparator Then
            Using 底色刷 As New SolidBrush(主背景色)
                e.Graphics.FillRectangle(底色刷, e.ClipRectangle)
            End Using
            e.Graphics.FillRectangle(B, New RectangleF(-9, 0, 31, 24))
            e.Graphics.FillRectangle(B, New RectangleF(28, e.ClipRectangle.Height / 2, e.ClipRectangle.Width - 24, 1))
        Else
            ' Items other than the hovered one get a 24×24 strip at the left, their image drawn
            ' 16×16 at (4,4), and for checked menu items the check mark drawn over that same
            ' square; drawing errors are ignored.
            If Not CType(sender, ToolStripItem).Name = MouseMoveMenuName Then
                Try
                    e.Graphics.FillRectangle(B, New RectangleF(0, 0, 24, 24))
                    If Not CType(sender, ToolStripItem).Image Is Nothing Then _
                    e.Graphics.DrawImage(CType(sender, ToolStripItem).Image, 4, 4, 16, 16)
                    If TypeOf sender Is ToolStripMenuItem AndAlso _
                    CType(sender, ToolStripMenuItem).Checked Then _
                    e.Graphics.DrawImage(My.Resources.勾, 4, 4, 16, 16)
                Catch ex As Exception
                End Try
            End If
        End If
        End Using
    End Sub
#End Region

End Class
