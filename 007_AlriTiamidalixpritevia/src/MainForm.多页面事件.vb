' Connects the main browser window to the multi-page control and to the window's own lifecycle.
' Page events record closed pages in the ClosedList element of the shared XML config and in two
' undo menus, toggle full screen or the status bar, and open the favourites dialog. Load shows a
' splash form, adjusts registry settings, reads the version name that the config path depends on,
' loads settings and saves a backup. Shown then starts the subscription thread that Load created.
' WndProc brings the active page forward whenever the main window is activated, and Closing and
' Closed confirm the exit, update the config and remove temporary files.
#Region "Option Statements"

Option Explicit On

#End Region

#Region "Imports Statements"

Imports System.Runtime.InteropServices
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Security.Permissions

#End Region

''' <summary>
''' 实现主窗体接口
''' </summary>
''' <remarks></remarks>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements 主窗体接口

#Region " 业务代码 "

    ''' <summary>
    ''' 当用户关闭一个页面时生成一个撤消关闭对象保存到XMLConfig中
    ''' </summary>
    Private Sub 多页面_页面关闭(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件.页面关闭事件参数) Handles 多页面.页面关闭
        ' Pages closed in private mode and blank pages are never recorded, so neither the config
        ' nor the undo menus change for them.
        If 多页面.隐私模式 OrElse e.Url.ToLower = "about:blank" Then Exit Sub
        Dim node As Xml.XmlElement = CType(XML.DocumentElement.GetElementsByTagName("ClosedList")(0), Xml.XmlElement)
        ' ClosedList keeps at most 20 entries. At 20 or more, the oldest XML child and item 0 of
        ' both undo menus are dropped together, which relies on the menus holding entries in the
        ' same order as the XML.
        If node.ChildNodes.Count >= 20 Then
            node.RemoveChild(node.FirstChild)
            撤消关闭窗口ToolStripMenuItem.DropDownItems.RemoveAt(0)
            Tool撤消关闭页面.DropDownItems.RemoveAt(0)
        End If
        ' The element built here is not inserted itself. A clone of it is appended to ClosedList,
        ' holding the URL and the title, or a resource placeholder when the title is empty.
        With XML.CreateElement("List")
            Dim att As Xml.XmlAttribute = XML.CreateAttribute("URL")
            Dim att2 As Xml.XmlAttribute = XML.CreateAttribute("Caption")
            .Attributes.Append(att)
            .Attributes.Append(att2)
            .SetAttribute("URL", e.Url)
            .SetAttribute("Caption", CStr(IIf(e.Title = "", My.Resources.此页面没有标题, e.Title)))
            node.AppendChild(CType(.Clone, Xml.XmlNode))
        End With
        保存Config()
        Dim sayName As String
        Dim mi As ToolStripItem
        ' Titles of 20 or more characters are cut to their first 20 plus "......". Shorter titles
        ' make Substring throw, and the catch then uses the whole title. A 25-character title
        ' shows 20 characters plus dots, while an 8-character title shows unchanged.
        Try
            sayName = e.Title.Substring(0, 20) & "......"
        Catch ex As Exception
            sayName = CStr(IIf(e.Title = "", My.Resources.此页面没有标题, e.Title))
        End Try
        ' Each undo menu item keeps the URL in Tag and the full title as its tooltip, and
        ' menu重新打开页面 is the click handler for items in both menus.
        Dim URL As String = e.Url
        mi = 撤消关闭窗口ToolStripMenuItem.DropDownItems.Add(sayName, Nothing, AddressOf menu重新打开页面)
        mi.Tag = URL
        mi.ToolTipText = e.Title
        菜单样式设置(mi, True)
        mi = Tool撤消关闭页面.DropDownItems.Add(sayName, Nothing, AddressOf menu重新打开页面)
        mi.Tag = URL
        mi.ToolTipText = e.Title
        菜单样式设置(mi, True)
    End Sub

    ''' <summary>
    ''' F11为全屏，Ctrl键切换状态栏
    ''' </summary>
    Private Sub 多页面_页面KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles 多页面.页面KeyPress
        ' j is Static, so it survives between calls and is shared by F11 and Ctrl. Every matching
        ' event flips j, but the action runs only when j was False: the first event acts, the next
        ' only resets j, and the third acts again.
        Static j As Boolean = False
        Select Case e.KeyData
            Case Keys.F11
                ' Checked is flipped before the click handler is called, the same order the
                ' context-menu handlers below use.
                If Not j Then
                    全屏NToolStripMenuItem.Checked = Not 全屏NToolStripMenuItem.Checked
                    全屏NToolStripMenuItem_Click(sender, e)
                    j = Not j
                Else
                    j = Not j
                End If
            ' Only a KeyData exactly equal to Keys.Control reaches this branch, and e.Control is
            ' checked again before acting.
            Case Keys.Control
                If e.Control Then
                    If Not j Then
                        状态栏SToolStripMenuItem.Checked = Not 状态栏SToolStripMenuItem.Checked
                        状态栏SToolStripMenuItem_Click(sender, e)
                        j = Not j
                    Else
                        j = Not j
                    End If
                End If
        End Select
    End Sub

    Private Sub 多页面_页面右键菜单_显示状态栏(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体) Handles 多页面.页面右键菜单_显示状态栏
        ' Any exception from the click handler is swallowed, so a failure leaves only the flipped
        ' Checked state.
        Try
            状态栏SToolStripMenuItem.Checked = Not 状态栏SToolStripMenuItem.Checked
            状态栏SToolStripMenuItem_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 多页面_页面右键菜单_全屏(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 页面 As 页面窗体) Handles 多页面.页面右键菜单_全屏
        Try
            全屏NToolStripMenuItem.Checked = Not 全屏NToolStripMenuItem.Checked
            全屏NToolStripMenuItem_Click(sender, e)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' 页面右键菜单-添加到自定义工具栏
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub 多页面_页面右键菜单_添加为工具栏自定义按钮(ByVal sender As Object, ByVal e As AlriTia.midalix.浏览器.扩展部件.多页面扩展.Web浏览器页面窗体.添加到收藏夹EventArgs, ByVal 页面 As AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体) Handles 多页面.页面右键菜单_添加为工具栏自定义按钮
        ' The shared favourites form in Modu is reused unless it is Nothing or its handle has not
        ' been created; in either of those cases a new instance replaces it.
        If Modu.Form收藏夹 IsNot Nothing Then
            If Not Modu.Form收藏夹.IsHandleCreated Then
                Modu.Form收藏夹 = New AlriTia.midalix.浏览器.扩展部件.收藏夹扩展.Form收藏夹
            End If
        Else
            Modu.Form收藏夹 = New AlriTia.midalix.浏览器.扩展部件.收藏夹扩展.Form收藏夹
        End If
        ' The dialog is filled from the page's URL and title, with LinkList False and 自定义按钮 True,
        ' all before Show, so these values are in place when the form appears.
        With Modu.Form收藏夹
            .主窗体 = Me
            .PanelTop.Visible = True
            .LinkList = False
            .Text = My.Resources.添加到收藏夹对话框标题
            .txt网址.Text = e.Url
            .txt描述.Text = e.Title
            .自定义按钮 = True
            .Show()
        End With
    End Sub

    ''' <summary>
    ''' Delegates to the comment button's click handler with the same sender and arguments.
    ''' </summary>
    Private Sub 多页面_页面右键菜单_对该网页发表评论(ByVal sender As Object, ByVal e As System.EventArgs) Handles 多页面.页面右键菜单_对该网页发表评论
        发表评论ToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Moving over the page control hides the message box if it is visible, and errors from
    ''' accessing it are ignored.
    ''' </summary>
    Private Sub 多页面_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 多页面.MouseMove
        Try
            If Form消息框.Visible Then Form消息框.Visible = False
        Catch ex As Exception

        End Try
        ' bMarkMouseEnter is set to True here and by the two tab-mouse handlers below.
        bMarkMouseEnter = True
    End Sub

    Private Sub 多页面_标签上鼠标离开(ByVal sender As Object, ByVal e As System.EventArgs) Handles 多页面.标签上鼠标离开
        bMarkMouseEnter = True
    End Sub

    Private Sub 多页面_标签上鼠标移动(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 多页面.标签上鼠标移动
        bMarkMouseEnter = True
    End Sub

    Private Sub 多页面_标签栏功能按钮Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 多页面.标签栏功能按钮Click

    End Sub

    ''' <summary>
    ''' Copies the form's colour properties into the page control when it loads.
    ''' </summary>
    Private Sub 多页面_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles 多页面.Load
        '实现属性赋值
        多页面.主背景色 = 主背景色
        多页面.菜单辅色 = 菜单辅色
    End Sub

#End Region

#Region " 窗体事件 "

    ''' <summary>
    ''' 添加代码以捕获窗体失去、激活事件
    ''' </summary>
    ''' <param name="m"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' The base handler runs first, so default activation processing finishes before any page
        ' is brought forward.
        MyBase.WndProc(m)

        ' Acts on the non-client activation message only when WParam is 1. Me.Tag is the guard:
        ' Nothing skips the whole step, and False lets the page be activated. True is set while
        ' the form reactivates itself, so messages raised by that reactivation skip the page step.
        If m.Msg = WM_NCACTIVATE And m.WParam.Equals(New IntPtr(1)) Then
            If Me.Tag IsNot Nothing Then
                If Me.Tag = False Then
                    Try
                        ' A non-negative IndexNow refers to a visible tab, and negative values
                        ' refer to hidden pages.
                        If 多页面.标签栏.IndexNow >= 0 Then '当前索引不是背景页面
                            If 多页面.标签栏.Count标签 > 0 Then
                                ' When tabs exist, the current page is raised, falling back to the
                                ' first page when there is no current one.
                                If 多页面.当前页面 IsNot Nothing Then
                                    With 多页面.当前页面
                                        ' 主窗体发令激活 stays True only around Activate. TopMost is
                                        ' switched on and then off, so the page comes to the front
                                        ' without staying above other windows.
                                        .主窗体发令激活 = True
                                        .TopMost = True
                                        .Activate()
                                        .TopMost = False
                                        .主窗体发令激活 = False
                                    End With
                                Else
                                    With 多页面.Item页面(0)
                                        .主窗体发令激活 = True
                                        .TopMost = True
                                        .Activate()
                                        .TopMost = False
                                        .主窗体发令激活 = False
                                    End With
                                End If
                            ElseIf 多页面.背景页面 IsNot Nothing Then
                                ' With no tabs, an existing background page is shown and raised.
                                ' Otherwise 显示背景页面 is called to produce one.
                                With 多页面.背景页面
                                    .主窗体发令激活 = True
                                    .Show()
                                    .TopMost = True
                                    .Activate()
                                    .TopMost = False
                                    .主窗体发令激活 = False
                                End With
                            Else
                                多页面.显示背景页面()
                            End If
                        Else

                            ' Hidden pages are indexed as -IndexNow-1, so IndexNow -1 maps to
                            ' hidden page 0 and -3 maps to hidden page 2.
                            With 多页面.Item隐藏页面(0 - 多页面.标签栏.IndexNow - 1)
                                .主窗体发令激活 = True
                                .TopMost = True
                                .Activate()
                                .TopMost = False
                                .主窗体发令激活 = False
                            End With

                        End If
                    Catch ex As Exception

                    End Try
                End If
                ' The main form then raises itself with the same TopMost on/off pattern, with Tag
                ' True during the call and set back to False afterwards.
                Me.Tag = True
                TopMost = True
                Activate()
                TopMost = False
                Me.Tag = False
            End If
        End If
        '发送错误信息
        Const WM_USER As Integer = 20100
        ' Both the message number and WParam must equal 20100, and the page control's current
        ' error is sent only when one exists.
        If m.Msg = WM_USER And m.WParam.Equals(New IntPtr(WM_USER)) Then
            If 多页面.当前错误信息 IsNot Nothing Then
                发送错误信息(多页面.当前错误信息, "")
            End If
        End If
        '查找单词
        Const WM_USER_查词 As Integer = 20102
        ' Same matching rule with 20102. The lookup uses the coordinates and word data already
        ' stored in the form's fields.
        If m.Msg = WM_USER_查词 And m.WParam.Equals(New IntPtr(WM_USER_查词)) Then
            Me.QueryWord(当前所查单词坐标.X, 当前所查单词坐标.Y, Me.s当前所查单词, Me.p当前所查单词)
        End If

    End Sub
    ''' <summary>
    ''' 处理未捕获异常
    ''' </summary>
    Private Sub MainForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Registering first means unhandled exceptions from the rest of startup also reach
        ' 处理未捕获异常.
        AddHandler AppDomain.CurrentDomain.UnhandledException, AddressOf 处理未捕获异常

        '加载 订阅 线程
        ThreadLoadSubject = New Threading.Thread(AddressOf LoadSubject)

        '实现多页面属性赋值
        多页面.主窗体 = Me

        ' Same reuse-or-recreate rule as the favourites form: a splash instance without a handle
        ' is replaced before Show.
        If Modu.初始屏幕 IsNot Nothing Then
            If Not Modu.初始屏幕.IsHandleCreated Then
                Modu.初始屏幕 = New AlriTia.midalix.浏览器.扩展部件.公共扩展.初始屏幕
            End If
        Else
            Modu.初始屏幕 = New AlriTia.midalix.浏览器.扩展部件.公共扩展.初始屏幕
        End If

        Modu.初始屏幕.Show()

        '
        ' =====禁用脚本调试功能=====
        '
        Try
            ' A missing value reads as "yes" through the default argument, so the script-debugger
            ' setting is written only when it exists and differs. Any registry failure is ignored.
            Dim Value As String = CStr(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "Disable Script Debugger", "yes"))
            If Value.ToLower = "yes" Then
            Else
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer\Main", "Disable Script Debugger", "yes")
            End If
        Catch ex As Exception
        End Try

        '
        '=====注册.lto文件为自己的格式
        Try
            Dim addKey As Microsoft.Win32.RegistryKey
            Dim strEXEname As String
            Dim strTypeName As String
            Dim strNickname As String
            strEXEname = Application.ExecutablePath
            strTypeName = ".lto"
            strNickname = "lto"
            Dim sDescribe As String = "聚星飞华科技有限公司"

            ' Registration runs only when the .lto key cannot be opened, so an existing
            ' association is left in place and the opened key is just closed.
            Dim 检查键 As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(strTypeName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, System.Security.AccessControl.RegistryRights.FullControl)
            If 检查键 Is Nothing Then

                ' Builds the lto entry with its description and a shell, open, command chain. Each
                ' 替换子键 call closes the key being left, so only one handle stays open.
                addKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(strNickname, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置)
                addKey.SetValue("", sDescribe)  '说明文字
                addKey = 替换子键(addKey, addKey.CreateSubKey("shell", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置))
                addKey = 替换子键(addKey, addKey.CreateSubKey("open", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置))
                addKey = 替换子键(addKey, addKey.CreateSubKey("command", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置))
                ' The command quotes both the executable path and %1, so paths containing spaces
                ' still arrive as one argument each.
                addKey.SetValue("", String.Format("""{0}"" ""%1""", strEXEname)) '加入执行路径及传入参数;使用%1表示将用户双击的文件路径传入注册的exe中。其它参数可以增加%2、%3....
                ' Reopens the lto root so DefaultIcon is created beside shell rather than under
                ' command. The icon value is the executable path followed by ",0".
                addKey = 替换子键(addKey, Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(strNickname, True))
                addKey = 替换子键(addKey, addKey.CreateSubKey("DefaultIcon", Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置))
                addKey.SetValue("", String.Format("{0},0", strEXEname)) '默认图标

                '再创建扩展名的注册表项，指向前面创建的注册表项
                addKey = 替换子键(addKey, Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(strTypeName, Microsoft.Win32.RegistryKeyPermissionCheck.ReadWriteSubTree, 注册表安全设置))
                ' The extension key's default value names lto, which links .lto files to the entry
                ' built above.
                addKey.SetValue("", strNickname)
                addKey.Close()

            Else
                检查键.Close()
            End If
        Catch ex As System.Exception
        End Try

        '
        '=====加载当前版本名称
        Dim xmlDoc As New Xml.XmlDocument
        Try
            ' If the version file is missing or unreadable, 当前版本名称 keeps its earlier value. That
            ' value later replaces the placeholder in the config path.
            xmlDoc.Load(My.Application.Info.DirectoryPath & "\版本配置.xml")
            Me.当前版本名称 = CStr(xmlDoc.DocumentElement.GetAttribute("当前版本名称"))
        Catch ex0 As Exception

        End Try

        '
        '=====加载皮肤设置
        加载皮肤设置()

        '设置菜单样式
        菜单样式设置(开始菜单, False)

        '
        '=====设置窗体标题=====
        '
        Text = My.Application.Info.ProductName
        ControlBox = False
        FormBorderStyle = True And Windows.Forms.FormBorderStyle.None
        MaximumSize = New System.Drawing.Size(System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width, System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height)
        WindowState = True And System.Windows.Forms.FormWindowState.Maximized

        ' The status label gets the form width divided by 3.8, rounded by CInt, so a width of 1900
        ' gives 500. Resize repeats this calculation.
        ToolStatus.Width = CInt(Me.Width / 3.8)

        '
        '=====改变默认目录
        My.Computer.FileSystem.CurrentDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments)

        '
        '=====显示初始化窗======
        '
        Show()

        ' When ShowTest returns this value, the splash closes and Load ends early, skipping config
        ' loading, page opening, and the save and backup.
        If ShowTest() = "不显示主窗体" Then
            '
            '=====关闭初始化窗======
            '
            Modu.初始屏幕.Close()

            Exit Sub
        End If

        工具栏.Refresh()
        地址栏.Refresh()
        多页面.Refresh()
        ' The bars and the page control are repainted before LoadConfig so they are visible while
        ' settings load.
        StatusStrip.Refresh()

        ToolStatus.Text = My.Resources.状态栏提示_正在加载本地设置
        '
        '=====加载本地设置
        '
        LoadConfig()

        '
        '=====关闭初始化窗======
        '
        Modu.初始屏幕.Close()

        ToolStatus.Text = My.Resources.状态栏提示_正在打开页面

        '
        '=====当这次打开软件的时候不是因为点击了重新打开所有窗口，则恢复网址列表,并且新建并转入一个空白页面========================================
        '
        If Not bReOpen Then

            首次打开新页面线程()

        End If

        ' The window handle is stored in MyHandle only after the form has been shown.
        MyHandle = Handle

        ToolStatus.Text = My.Resources.状态栏提示_正在保存配置
        '
        '=====尝试备份再保存配置======
        '
        保存Config()
        ' After the save, the config file is copied to 备份Config.dll under ConfigDLL and the
        ' version folder. FileCopy sits outside any Try, so a failure here raises out of Load.
        FileCopy(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称), My.Application.Info.DirectoryPath & "\ConfigDLL\" & 当前版本名称 & "\备份Config.dll")
        ToolStatus.Text = My.Resources.状态栏提示_完成

    End Sub

    Private Sub MainForm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        '加载 订阅 线程
        ThreadLoadSubject.Name = "LoadSubject"
        Try
            ' The thread created in Load is started only here. Any exception from Start is
            ' ignored, including ThreadStateException on a second start.
            ThreadLoadSubject.Start()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MainForm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ToolStatus.Width = CInt(Me.Width / 3.8)
    End Sub

    Private Sub MainForm_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Paint tracks minimization. The first paint after leaving the minimized state reselects
        ' the current page, or shows or creates the background page when there are no tabs.
        If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then
            是否最小化 = True
        Else
            If 是否最小化 Then

                是否最小化 = False

                If 多页面.标签栏.Count标签 > 0 Then
                    多页面.选择页面(多页面.当前页面, False)
                ElseIf 多页面.背景页面 IsNot Nothing Then
                    With 多页面.背景页面
                        .主窗体发令激活 = True
                        .Show()
                        .Activate()
                        .主窗体发令激活 = False
                    End With
                Else
                    多页面.显示背景页面()
                End If

            End If
        End If

        '加载自定义按钮
        If 工具栏自定义按钮已更新 Then
            工具栏自定义按钮已更新 = False
            ' The update flag is cleared before the rebuild, and the config is reloaded from disk
            ' before 加载自定义按钮 adds the buttons back.
            Dim i As Integer
            ' Items from index 27 up are custom buttons (the designer adds 27). Removing from
            ' the end keeps the remaining indices valid; with 31 items, indices 30 down to 27
            ' are removed.
            For i = 工具栏.Items.Count - 1 To 27 Step -1
                Me.工具栏.Items.RemoveAt(i)
            Next i
            '将重新加载config对象
            重新LoadConfigXML()
            '添加工具栏自定义按钮
            加载自定义按钮()
        End If

    End Sub

    Private Sub MainForm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' 无条件退出 skips temporary-file cleanup here, and it also skips the exit prompt in
        ' FormClosing.
        If 无条件退出 Then
        Else
            '删除临时文件
            Try
                Dim DI As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\临时文件\")
                Dim FI As System.IO.FileInfo
                ' Each file is deleted inside its own Try, so one locked file does not stop the
                ' rest; a missing folder is caught by the outer Try.
                For Each FI In DI.GetFiles
                    Try
                        FI.Delete()
                    Catch ex As Exception

                    End Try
                Next
            Catch ex As Exception

            End Try

        End If
        Try
            ' Environment.Exit ends the whole process with the current exit code, including any
            ' threads still running.
            System.Environment.Exit(System.Environment.ExitCode)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If 无条件退出 Then
        Else
            ' Answering No cancels the close. Otherwise the form hides and all pages close before
            ' the config is updated.
            If AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(My.Resources.是否确定要退出整个浏览器, 4) = Windows.Forms.DialogResult.No Then
                e.Cancel = True
            Else
                Me.Hide()

                多页面.关闭所有页面(False)
                ' The config is reloaded from disk before editing, so the save writes the file's
                ' current content plus these changes. Failures are swallowed so the private-mode
                ' cleanup below still runs.
                Try
                    重新LoadConfigXML()
                    '
                    '=====将first设置为false,退出软件时
                    '
                    If FirstUse Then XML.DocumentElement.Attributes.GetNamedItem("FirstUse").Value = "False"


                    '将已退出的进程的进程号的链接从list标签转到closedlist标签
                    Dim xnStart As Xml.XmlNode = XML.DocumentElement.GetElementsByTagName("LinksNow")(0)
                    ' Removes from LinksNow the node that GetLinksByProcessNum returns for this
                    ' process number.
                    xnStart.RemoveChild(GetLinksByProcessNum(ProcessNum, XML))

                    '保存config
                    保存Config()
                Catch ex As Exception

                End Try

                ' In private mode, cookies, history and cache are cleared after the config has
                ' been saved.
                If 多页面.隐私模式 Then
                    清除Cookie()
                    清除IE历史()
                    清除IE缓存()
                End If

            End If

        End If
    End Sub

    '重新LoadConfigXML
    Private Sub 重新LoadConfigXML()
        '重新将 config 加载成 xml 对象
        XML = New Xml.XmlDocument
        ' The relative path resource contains the $当前版本名称$ placeholder, which is replaced by the
        ' version name read in Load.
        Me.XML.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称))
    End Sub

    '关闭旧注册表项并返回新项
    Private Function 替换子键(ByVal 旧键 As Microsoft.Win32.RegistryKey, ByVal 新键 As Microsoft.Win32.RegistryKey) As Microsoft.Win32.RegistryKey
        旧键.Close()
        ' Closes the key being left and returns the new key unchanged, so callers can walk down
        ' the tree with a single variable.
        Return 新键
    End Function


#End Region

#Region " 属性 "

#End Region

End Class
