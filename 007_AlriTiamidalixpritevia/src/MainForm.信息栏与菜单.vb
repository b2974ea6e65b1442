' Handles the main browser window's menus, toolbar buttons and status-bar items, turning each
' click into a call to 打开新页面, a message or command sent to the current page, or the opening of a
' helper form. Most page commands act only when 多页面.当前页面 is a Web浏览器页面窗体 and otherwise do nothing,
' often swallowing any exception. The mouse handlers share the 鼠标在状态栏上 flag, which is set on move
' and cleared on leave. Helper forms such as 收藏夹, 安装管理 and 您还想要什么功能 live in fields, are rebuilt
' when their handle does not exist, and get Me as 主窗体 before being shown.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Text
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.自动选项
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展
Imports AlriTia.midalix.浏览器.扩展部件.网络扩展
Imports System.IO
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports System.Runtime.InteropServices.Marshal
Partial Public Class MainForm
    Inherits Form
#Region "信息栏设置"

    ''' <summary>
    ''' Marks the pointer as over the status bar and pulls focus back to the main form, but only
    ''' while the message box is hidden, so an open message box keeps its focus.
    ''' </summary>
    Private Sub Tool消息_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool消息.MouseMove
        Me.鼠标在状态栏上 = True
        Try
            If Form消息框.Visible = False Then Me.Focus()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Clicking the button part of the split button opens its drop-down as well, so both halves
    ''' behave the same.
    ''' </summary>
    Private Sub ToolLabel消息_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolLabel消息.ButtonClick
        ToolLabel消息.ShowDropDown()
    End Sub
    ''' <summary>
    ''' 切换消息框的显示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub 显示消息框()
        ' A Static local keeps its value between calls. Visibility flips only when w was False, so
        ' it changes on the 1st, 3rd, 5th call and is left alone on the 2nd, 4th and so on.
        Static w As Boolean = False
        If w = False Then
            Form消息框.Visible = Not Form消息框.Visible
        End If
        w = Not w
        ' Whichever window ends up visible is activated, so focus follows the message box when it
        ' is shown and returns to the main form when it is hidden.
        If Form消息框.Visible = True Then
            Form消息框.Activate()
        Else
            Me.Activate()
        End If

    End Sub

    ''' <summary>
    ''' Clearing the flag here pairs with the MouseMove handlers, which set it again as soon as the
    ''' pointer returns.
    ''' </summary>
    Private Sub ToolLabel消息_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolLabel消息.MouseLeave
        Me.鼠标在状态栏上 = False
    End Sub

    Private Sub ToolLabel消息_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolLabel消息.MouseMove
        Me.鼠标在状态栏上 = True
        If Form消息框.Visible = False Then Me.Focus()
    End Sub


    ''' <summary>
    ''' Forwards to the feedback menu handler, so the toolbar button and the menu item open the same
    ''' dialog.
    ''' </summary>
    Private Sub Tool提建议_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool提建议.Click
        Me.您还想要什么功能ToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Only acts when no user name is stored; it then asks for a login, and the result of 登录 is not
    ''' used further.
    ''' </summary>
    Private Sub 聊天QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 聊天QToolStripMenuItem.Click
        If p当前用户 = "" Then
            If Me.登录 = True Then
            End If
        End If
    End Sub


    ''' <summary>
    ''' 信息栏显示文本
    ''' </summary>
    ''' <param name="s">文本内容</param>
    ''' <remarks></remarks>
    Private Sub 信息栏显示文本(ByVal s As String)
        ' Builds a fresh label each time so the bar shows exactly one message. The label fills the
        ' whole bar, so a click anywhere on it goes to 信息栏_Click and hides the bar.
        Dim l As New Label
        Dim b As New Button
        l.AutoSize = False
        l.Dock = DockStyle.Fill
        l.Text = s
        l.TextAlign = Drawing.ContentAlignment.MiddleLeft
        AddHandler l.Click, AddressOf 信息栏_Click
        信息栏.Controls.Clear()
        信息栏.Controls.Add(l)
        信息栏.Visible = True

    End Sub

    ''' <summary>
    ''' Shared by the bar's own Click event and the handler added to each message label.
    ''' </summary>
    Private Sub 信息栏_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 信息栏.Click
        信息栏.Visible = False
    End Sub

    Private Sub 登录LToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 登录LToolStripMenuItem.Click
        登录()
    End Sub

    Private Sub 注册新用户RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 注册新用户RToolStripMenuItem.Click
        注册()
    End Sub

    ''' <summary>
    ''' The form is reused while its window exists. If the field is Nothing, or the form was never
    ''' shown or was closed so no handle exists, a new instance is made first.
    ''' </summary>
    Private Sub 您还想要什么功能ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 您还想要什么功能ToolStripMenuItem.Click
        If Form您还想要什么功能 IsNot Nothing Then
            If Form您还想要什么功能.IsHandleCreated = False Then
                Form您还想要什么功能 = New Form您还想要什么功能
            End If
        Else
            Form您还想要什么功能 = New Form您还想要什么功能
        End If
        Form您还想要什么功能.主窗体 = Me
        ' The text box is cleared before and after the modal ShowDialog, so a later opening never
        ' shows old text even when the same instance is reused.
        Form您还想要什么功能.txtContent.Text = ""
        Form您还想要什么功能.ShowDialog()
        Form您还想要什么功能.txtContent.Text = ""
    End Sub

    ''' <summary>
    ''' Forwards to the handler that opens the vendor home page in a new page.
    ''' </summary>
    Private Sub 访问pritevia官方论坛ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 访问pritevia官方论坛ToolStripMenuItem.Click
        AlriTiaToolStripMenuItem_Click(sender, e)
    End Sub
#End Region
#Region "应用程序菜单"
    ''' <summary>
    ''' 应用程序菜单点击事件
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 应用程序Menu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        For Each info As 多页面控件.应用程序信息 In Me.应用程序信息集合
            If My.Application.Info.DirectoryPath & DirectCast(sender, ToolStripItem).Tag = (info.路径 & " - " & info.Url) Then
                打开新页面 (info.Url, True, info.名称)
                ' Only the first matching entry is opened; if nothing matches, the click does
                ' nothing.
                Exit Sub
            End If

        Next

    End Sub


    Private Sub Tool应用程序_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool应用程序.ButtonClick
        Me.Tool应用程序.ShowDropDown()
    End Sub

    Private Sub Tool应用程序_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool应用程序.MouseLeave
        Me.鼠标在状态栏上 = False
    End Sub
    ''' <summary>
    ''' Unlike the message-box handlers, this one always takes focus back, whether or not the
    ''' message box is open.
    ''' </summary>
    Private Sub Tool应用程序_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tool应用程序.MouseMove
        Me.鼠标在状态栏上 = True
        Me.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Uses the same reuse-or-recreate rule as the other helper forms, then shows the install
    ''' manager modally.
    ''' </summary>
    Private Sub 安装管理TToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 安装管理TToolStripMenuItem.Click
        If Form安装管理 IsNot Nothing Then
            If Form安装管理.IsHandleCreated = False Then
                Form安装管理 = New Form安装管理
            End If
        Else
            Form安装管理 = New Form安装管理
        End If
        Form安装管理.主窗体 = Me
        Form安装管理.ShowDialog()
    End Sub
    ''' <summary>
    ''' Shared by menu items and toolbar buttons whose Tag holds the URL; any sender that is not a
    ''' menu item is treated as a ToolStripButton.
    ''' </summary>
    Private Sub menu打开页面(ByVal sender As Object, ByVal e As System.EventArgs)
        If TypeOf sender Is ToolStripMenuItem Then
            Dim m As ToolStripMenuItem = sender
            打开新页面(m.Tag, True, "")
        Else
            Dim m As ToolStripButton = sender
            打开新页面(m.Tag, True, "")
        End If
    End Sub
    Private Sub menu重新打开页面(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim m As ToolStripMenuItem = sender
        打开新页面(m.Tag, True, "")
    End Sub
    Private Sub 收藏夹分项菜单_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The Tag is an integer index n. The drop-down entry at 2 + n supplies the text used as
        ' the node key, so Tag 0 selects the node named after DropDownItems(2).
        Dim n As Integer = CType(sender, ToolStripMenuItem).Tag
        打开收藏夹ToolStripMenuItem_Click(sender, e)
        ' Opening the favorites window first makes sure Form收藏夹 exists before its tree is used;
        ' the node is looked up under the root node keyed "聚星飞华收藏夹".
        Form收藏夹.Tree.SelectedNode = Form收藏夹.Tree.Nodes("聚星飞华收藏夹").Nodes(Me.收藏夹FToolStripMenuItem.DropDownItems(2 + n).Text)
    End Sub
    Private Sub 皮肤菜单_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim m As ToolStripMenuItem = sender
        ' Unchecks every skin entry so that only the clicked one stays checked.
        For Each tt As ToolStripMenuItem In Me.皮肤风格CToolStripMenuItem.DropDownItems
            If tt.Checked Then
                tt.Checked = False
            End If
        Next
        m.Checked = True
        Dim DIRXML As New XML.XmlDocument
        ' The skin settings file is read and written as XML even though it has a .dll extension;
        ' only the SelectedName attribute of the root element changes.
        DIRXML.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\Vision.dll")
        DIRXML.DocumentElement.Attributes("SelectedName").Value = m.Text
        DIRXML.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\Vision.dll")
        ' After saving, the window is minimized through the minimize handler, which also hides all
        ' pages, then the skin and menu styles are reapplied and the window is maximized again.
        Me.最小化ToolStripButton_Click(Me, New System.EventArgs())
        加载皮肤设置()
        菜单样式设置(开始菜单, False)
        刷新菜单样式()
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' PostMessage queues the command and returns at once; the page's window handles it later. It
    ''' is sent only when the page's handle exists, and the same constant fills the message and both
    ''' parameters.
    ''' </summary>
    Private Sub Tool后退_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool后退.ButtonClick
        If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
            If CType(多页面.当前页面, Web浏览器页面窗体).IsHandleCreated Then PostMessage(CType(多页面.当前页面, Web浏览器页面窗体).Handle, WM_后退页面, WM_后退页面, WM_后退页面)
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as back: a queued forward-navigation message, sent only to a web page whose
    ''' handle exists.
    ''' </summary>
    Private Sub Tool前进_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool前进.ButtonClick
        If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
            If CType(多页面.当前页面, Web浏览器页面窗体).IsHandleCreated Then PostMessage(CType(多页面.当前页面, Web浏览器页面窗体).Handle, WM_前进页面, WM_前进页面, WM_前进页面)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: a queued stop message for the current web page.
    ''' </summary>
    Private Sub Tool停止_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool停止.ButtonClick
        If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
            If CType(多页面.当前页面, Web浏览器页面窗体).IsHandleCreated Then PostMessage(CType(多页面.当前页面, Web浏览器页面窗体).Handle, WM_停止页面, WM_停止页面, WM_停止页面)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: a queued refresh message for the current web page.
    ''' </summary>
    Private Sub Tool刷新_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool刷新.ButtonClick
        If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
            If CType(多页面.当前页面, Web浏览器页面窗体).IsHandleCreated Then PostMessage(CType(多页面.当前页面, Web浏览器页面窗体).Handle, WM_刷新页面, WM_刷新页面, WM_刷新页面)
        End If
    End Sub

    Private Sub Tool主页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool主页.Click
        打开新页面 ("about:home", True, "")
    End Sub

    ''' <summary>
    ''' Any exception thrown while the form closes is swallowed.
    ''' </summary>
    Private Sub ToolExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolExit.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub Tool撤消关闭页面_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool撤消关闭页面.ButtonClick
        Me.撤消最近关闭的窗口UToolStripMenuItem_Click(sender, e)
    End Sub
    ''' <summary>
    ''' The last child of the first ClosedList element is the entry reopened, so pages come back in
    ''' reverse order of closing.
    ''' </summary>
    Private Sub 撤消最近关闭的窗口UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 撤消最近关闭的窗口UToolStripMenuItem.Click
        Dim List As XML.XmlElement = XML.DocumentElement.GetElementsByTagName("ClosedList")(0)
        If List.LastChild IsNot Nothing Then
            打开新页面(List.LastChild.Attributes.GetNamedItem("URL").Value, True, "")
            ' The entry is removed before the config is saved, so the saved file no longer lists
            ' it, and the closed-page list is reloaded afterwards so the menu matches.
            List.RemoveChild(List.LastChild)
            保存Config()
            LoadURLClosedList()
        End If

    End Sub
#Region " 开始菜单 "
    Private Sub 开始菜单_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始菜单.ButtonClick
        Me.开始菜单.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Sets the status-bar flag and takes focus back; exceptions here are ignored.
    ''' </summary>
    Private Sub 开始菜单_MouseMove(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始菜单.MouseMove
        Try
            Me.鼠标在状态栏上 = True
            Me.Focus()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 开始菜单_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始菜单.MouseLeave
        Me.鼠标在状态栏上 = False
    End Sub
    Private Sub 退出XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出XToolStripMenuItem.Click
        Try
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 空白页面ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 空白页面ToolStripMenuItem.Click
        打开新页面("", True, "")
    End Sub

    Private Sub 主页ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 主页ToolStripMenuItem.Click
        打开新页面("about:home", True, "")
    End Sub

    Private Sub 热页ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 热页ToolStripMenuItem.Click
        打开新页面(HotPage, True, "")
    End Sub

    ''' <summary>
    ''' Starts another copy of this program from the application folder, using the assembly title as
    ''' the exe name. Wait is False, so the call returns without waiting for the new process.
    ''' </summary>
    Private Sub 新建浏览器窗口ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建浏览器窗口ToolStripMenuItem.Click
        Shell(IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.Title & ".exe"), AppWinStyle.MaximizedFocus, False, -1)
    End Sub

#End Region
    ''' <summary>
    ''' Save As, page setup, print preview, print and properties all follow one pattern: call the
    ''' page's own dialog only for a web page and ignore any error.
    ''' </summary>
    Private Sub 另存为SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 另存为SToolStripMenuItem.Click
        Try
            If TypeOf Me.多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 窗体 As Web浏览器页面窗体 = Me.多页面.当前页面
                窗体.ShowSaveAsDialog()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 页面设置UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 页面设置UToolStripMenuItem.Click
        Try
            If TypeOf Me.多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 窗体 As Web浏览器页面窗体 = Me.多页面.当前页面
                窗体.ShowPageSetupDialog()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 打印预览ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印预览ToolStripMenuItem.Click
        Try
            If TypeOf Me.多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 窗体 As Web浏览器页面窗体 = Me.多页面.当前页面
                窗体.ShowPrintPreviewDialog()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 打印PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印PToolStripMenuItem.Click
        Try
            If TypeOf Me.多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 窗体 As Web浏览器页面窗体 = Me.多页面.当前页面
                窗体.ShowPrintDialog()
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub 属性ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性ToolStripMenuItem.Click
        Try
            If TypeOf Me.多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim 窗体 As Web浏览器页面窗体 = Me.多页面.当前页面
                窗体.ShowPropertiesDialog()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub AlriTiaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlriTiaToolStripMenuItem.Click
        打开新页面("http://www.vendor.example", True, "")
    End Sub
    Private Sub 打开收藏夹ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开收藏夹ToolStripMenuItem.Click
        If Form收藏夹 IsNot Nothing Then
            If Form收藏夹.IsHandleCreated = False Then
                Form收藏夹 = New Form收藏夹
            End If
        Else
            Form收藏夹 = New Form收藏夹
        End If
        Form收藏夹.主窗体 = Me
        Form收藏夹.Show()
    End Sub
    Private Sub Tool收藏夹_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool收藏夹.ButtonClick
        Me.打开收藏夹ToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub 添加到收藏夹ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加到收藏夹ToolStripMenuItem.Click
        If Form收藏夹 IsNot Nothing Then
            If Form收藏夹.IsHandleCreated = False Then
                Form收藏夹 = New Form收藏夹
            End If
        Else
            Form收藏夹 = New Form收藏夹
        End If
        With Form收藏夹
            .主窗体 = Me
            .PanelTop.Visible = True
            .LinkList = False
            .Text = My.Resources.添加到收藏夹对话框标题
            .txt网址.Text = 多页面.当前页面.UrlGoing
            .txt描述.Text = 多页面.当前页面.Title
            .Show()
        End With

    End Sub
    Private Sub 添加到收藏夹AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加到收藏夹AToolStripMenuItem.Click
        添加到收藏夹ToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub Tool热页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool热页.Click
        打开新页面(HotPage, True, "")
    End Sub
    Private Sub ToolStrip搜索_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip搜索.ButtonClick
        打开新页面(SearchPage, True, "")
    End Sub
    ''' <summary>
    ''' The dialog is shown only when the current page is a web page; otherwise the menu item does
    ''' nothing.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        Try
            If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
                Dim d As New OpenFileDialog
                d.AddExtension = True
                d.AutoUpgradeEnabled = True
                d.Title = My.Resources.打开
                d.Filter = "*.*|*.*"
                If d.ShowDialog() = DialogResult.OK Then
                    Dim 地址 As String = d.FileName
                    ' File type is chosen by extension, ignoring case: .lto files are loaded as a
                    ' link list, .url shortcuts are parsed for their address, and any other file
                    ' is opened as a page address.
                    If 地址.ToLower.EndsWith(".lto") Then
                        加载连接列表(地址)
                        Exit Sub
                    ElseIf 地址.ToLower.EndsWith(".url") Then
                        ' Shortcut files are read as GB2312. The rest of the line after the first
                        ' "url=" (any case) is taken as the address.
                        Dim u As String = System.Text.Encoding.GetEncoding("GB2312").GetString(System.IO.File.ReadAllBytes(地址))
                        Dim uu = u.Substring(InStr(1, u.ToLower, "url=") + 3).Split(ControlChars.Cr, ControlChars.Lf)(0)
                        打开新页面(uu, True, "")
                    Else
                        打开新页面(地址, True, "")
                    End If

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Details are shown only when the ScriptError flag is set, built from the description, line
    ''' number and URL held in ErrorArgs.
    ''' </summary>
    Private Sub ToolStatus_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStatus.DoubleClick
        Try
            If ScriptError = True Then
                扩展部件.公共扩展.Form信息框.Show(My.Resources.脚本错误提示_错误描述 & ErrorArgs.Description & vbCrLf & My.Resources.脚本错误提示_错误行号 & ErrorArgs.LineNumber & vbCrLf & My.Resources.脚本错误提示_错误发生位置 & ErrorArgs.Url.ToString, 0)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Same status-bar tracking as the other MouseMove handlers.
    ''' </summary>
    Private Sub ToolStatus_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ToolStatus.MouseMove
        Try
            Me.鼠标在状态栏上 = True
            Me.Focus()
        Catch ex As Exception

        End Try


    End Sub

    Private Sub ToolStatus_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStatus.MouseLeave
        Me.鼠标在状态栏上 = False
    End Sub
    ''' <summary>
    ''' The flag is set and all pages are hidden before the window is minimized; the prompt page is
    ''' then closed.
    ''' </summary>
    Private Sub 最小化ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 最小化ToolStripButton.Click
        是否最小化 = True
        多页面.隐藏所有页面()
        Me.WindowState = FormWindowState.Minimized
        Try
            多页面.关闭提示页面()
            ' Only when some page does not respond, three synthetic key events are sent; failures
            ' here are swallowed.
            If 多页面.是否存在无响应的页面() Then
                keybd_event(92, 0, 0, 0)
                keybd_event(68, 0, 0, 0)
                keybd_event(92, 0, 2, 0)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Records the starting width and pointer position so MouseMove can size the message box
    ''' relative to where the drag began.
    ''' </summary>
    Private Sub PicSizeRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        IsPicSizeRightMouseDown = True
        PanelRightWidthOri = Form消息框.Width
        MousePositionOri = MousePosition
    End Sub

    Private Sub PicSizeRight_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If IsPicSizeRightMouseDown Then
            ' Width is the starting width minus the pointer's horizontal travel, so dragging left
            ' grows the box: start width 300, start X 800, pointer now at 770, new width 330.
            Form消息框.Width = PanelRightWidthOri - MousePosition.X + MousePositionOri.X
        End If
    End Sub

    Private Sub PicSizeRight_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        IsPicSizeRightMouseDown = False
    End Sub
    Private Sub PicSizeRight_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Hides the message box only when the pointer leaves to the left of the box's left edge.
        If Control.MousePosition.X < Form消息框.Left Then
            Form消息框.Visible = False
        End If
    End Sub


    Private Sub cmdGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGo.Click
        Me.Navigate(AddressBar.Text)
    End Sub
    Private Sub 地址栏_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles 地址栏.Resize
        ' The address box takes the bar's width minus the label, the go button, the comment button
        ' and 15 pixels: 600 - 40 - 30 - 25 - 15 gives 490.
        AddressBar.Width = 地址栏.Width - Label地址.Width - cmdGo.Width - 发表评论ToolStripButton.Width - 15
    End Sub

    Private Sub 查看源文件VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看源文件VToolStripMenuItem.Click
        ' The page title becomes the file name, with each invalid file-name character replaced by
        ' "_". Two pages with the same title share one temp file, and the later one overwrites it.
        Dim 文件名 As String = 多页面.当前页面.Title
        For Each c As Char In IO.Path.GetInvalidFileNameChars()
            文件名 = Replace(文件名, c, "_")
        Next
        Dim sw As IO.StreamWriter = IO.File.CreateText(FileIO.SpecialDirectories.Temp & "\" & 文件名 & ".txt")
        ' The HTML comes from 多页面 by the current page's index, is written to the temp file, and
        ' the file is closed before Notepad opens it.
        sw.Write(多页面.DocumentHtml(多页面.当前页面.Index))
        sw.Close()
        Shell("notepad.exe """ & FileIO.SpecialDirectories.Temp & "\" & 文件名 & ".txt""", AppWinStyle.NormalFocus, False, -1)
    End Sub
    ''' <summary>
    ''' Makes sure Modu.Form选项 exists and points back to this form, using the same
    ''' recreate-when-no-handle rule as the other helper forms; it does not show the form.
    ''' </summary>
    Private Sub 初始化Form选项()
        If Modu.Form选项 IsNot Nothing Then
            If Modu.Form选项.IsHandleCreated = False Then
                Modu.Form选项 = New Form选项
            End If
        Else
            Modu.Form选项 = New Form选项
        End If
        Modu.Form选项.主窗体 = Me
    End Sub

    Private Sub 导出收藏夹ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出收藏夹ToolStripMenuItem.Click
        ' The dialog proposes an .xml file named 收藏夹导出文件 in the current working directory.
        Dim s As New SaveFileDialog
        s.DefaultExt = "xml"
        s.CreatePrompt = False
        s.CheckPathExists = True
        s.AddExtension = True
        s.CheckFileExists = False
        s.FileName = "收藏夹导出文件"
        s.Filter = "*.xml|xml"
        s.InitialDirectory = Environment.CurrentDirectory
        s.Title = "导出"
        If s.ShowDialog() = DialogResult.OK Then
            ' The export is a plain copy of the favorites store for the current version folder.
            ' Nothing is converted, and a file the dialog confirmed is overwritten.
            My.Computer.FileSystem.CopyFile(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\AddressBook.dll", s.FileName, True)
        End If
    End Sub

    ''' <summary>
    ''' Cut, copy, paste and delete all go through 页面编辑命令, so they share its page-type check and
    ''' error handling.
    ''' </summary>
    Private Sub 剪切XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪切XToolStripMenuItem.Click
        页面编辑命令("Cut")
    End Sub

    Private Sub 复制CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 复制CToolStripMenuItem.Click
        页面编辑命令("Copy")
    End Sub

    Private Sub 粘贴VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴VToolStripMenuItem.Click
        页面编辑命令("Paste")
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        页面编辑命令("Delete")
    End Sub

    ''' <summary>
    ''' 对当前网页执行页面自己的编辑命令（同 全选）；其他页面类型不理会，错误忽略。
    ''' </summary>
    Private Sub 页面编辑命令(ByVal 命令 As String)
        Try
            If TypeOf 多页面.当前页面 Is Web浏览器页面窗体 Then
                ' With showUI False and no value, the command runs on the page's current selection
                ' without showing any dialog.
                CType(多页面.当前页面, Web浏览器页面窗体).Document.ExecCommand(命令, False, Nothing)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
