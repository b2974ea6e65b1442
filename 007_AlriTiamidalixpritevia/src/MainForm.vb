' Declares the main window form's control fields, private state and window-message constants, and
' defines no methods. The WithEvents fields hold menu items, toolbar buttons, separators, a
' context menu, a panel and a file dialog. The private fields hold two thread-pool timers,
' registry security objects, tab-strip colours, XML and link-collection state. The class-level
' RegistryPermission attribute uses SecurityAction.Assert, so under .NET Framework code access
' security, registry access from this class is not refused when callers higher on the stack lack
' that permission.
Imports AlriTia.midalix.水晶界面类库
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports Microsoft.Win32
Imports System.Threading
Imports System.Runtime.InteropServices
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.Drawing
Imports System.Xml
Imports AlriTia.midalix.浏览器.内核.扩展标记类库

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<RegistryPermissionAttribute(SecurityAction.Assert)> _
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements 主窗体接口

#Region "全局变量"
    ''' <summary>
    ''' Standard Windows Forms designer container for components that need disposing together with
    ''' the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any handler that names one of them in a Handles clause
    ''' is attached when the field is assigned. Reassigning the field detaches those handlers from
    ''' the old object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents 手工查词LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 最小化ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 新闻NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool日程 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 日程SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Tool存档 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 信息栏 As System.Windows.Forms.Panel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Tool应用程序 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 聊天QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 应用程序PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 聊天QToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 共享SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 邮件EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 游戏GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 学术大厅CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 用户帐户UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 登录LToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 注册新用户RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 聊天ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 安装管理TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 工具栏快捷菜单 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 编辑自定义按钮ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 消息设置SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton下载中心 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 皮肤风格CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip搜索 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStrip音乐大厅 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton电影院 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip应用程序 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents 发表评论ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents 下载中心DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 笔记中心NToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 日程中心SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 安装管理MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStrip阻止弹窗根 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 阻止弹出窗口ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 屏幕取词EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region "私有字段"

    Private _当前版本名称 As String
    ''' <summary>
    ''' System.Threading.Timer runs its callback on a thread-pool thread, not the UI thread. Any
    ''' callback that touches this form's controls must marshal back through Invoke or BeginInvoke.
    ''' </summary>
    Private Timer网络消息 As Threading.Timer
    Private 注册表安全设置 As RegistrySecurity
    Private 注册表访问规则 As RegistryAccessRule
    ''' <summary>
    ''' A single As clause types all seven names as Drawing.Color. Each one stays Color.Empty until
    ''' it is assigned.
    ''' </summary>
    Private 标签正常色渐变头色, 标签正常色渐变尾色, 标签鼠标移动色渐变头色, _
    标签鼠标移动色渐变尾色, 标签按下色渐变头色, 标签按下色渐变尾色, 标签栏边框色 As Drawing.Color
    Private ClientType As String
    Private bReOpen As Boolean
    ''' <summary>
    ''' This is a thread-pool timer like Timer网络消息, so the same UI-thread marshalling rule applies
    ''' to its callback.
    ''' </summary>
    Private t查词 As Threading.Timer
    Private s当前所查单词 As String
    Private p当前所查单词 As Integer
    Private 当前所查单词坐标 As Point
    Private MyHandle As IntPtr
    Private m_ChildFormNumber As Integer
    Private FirstUse As Boolean
    Private ProcessNum As Integer
    Private HotPage As String
    Private SearchPage As String
    ''' <summary>
    ''' All three flags start as False until code sets them.
    ''' </summary>
    Private ShowHotPage, ShowHomePage, ShowSearchPage As Boolean
    ''' <summary>
    ''' These fields use Microsoft.VisualBasic.Collection, whose indexes start at 1 rather than 0.
    ''' Both are Nothing until they are constructed.
    ''' </summary>
    Private URLClosedAlready, CaptionClosedAlready As Collection
    Private FavorOtherLinks, SubjectLinks, FalseLinks, MsgLinks, LinksOpeningNow As InfoLinks
    Private Version, UpdateURL As String
    ''' <summary>
    ''' HtmlElementErrorEventArgs is the argument type of HtmlWindow.Error. It carries Description,
    ''' LineNumber, Url and a Handled flag that suppresses the default script-error reporting.
    ''' </summary>
    Private ErrorArgs As HtmlElementErrorEventArgs
    Private PanelRightWidthOri As Integer
    ''' <summary>
    ''' Point is a value type, so this field starts at (0, 0) rather than Nothing.
    ''' </summary>
    Private MousePositionOri As Point
    Private _p缓存用户名 As String
    ''' <summary>
    ''' This field is Nothing until an XmlDocument is created and assigned, so members read before
    ''' that point would throw.
    ''' </summary>
    Private _XML As XmlDocument
    Private _官方域名 As String
    Private _a聚星飞华Web服务 As StarService.聚星飞华Web服务

    Private _工具栏自定义按钮已更新 As Boolean
    Private 状态标记 As Boolean
    Private ThreadLoadSubject As Thread

    ''' <summary>
    ''' &amp;H86 is the Windows WM_NCACTIVATE message. It is sent when a window's non-client area
    ''' (title bar and frame) must be drawn as active or inactive.
    ''' </summary>
    Private Const WM_NCACTIVATE As Integer = &H86
    '用于标记是否处于调试模式

    Const WM_停止页面 As Integer = 21000
    ''' <summary>
    ''' The four constants 21000 through 21003 lie above WM_USER (&amp;H400, 1024), the range
    ''' Windows leaves to applications for private messages. Declared without an access modifier
    ''' inside a class, they are Private.
    ''' </summary>
    Const WM_刷新页面 As Integer = 21001
    Const WM_前进页面 As Integer = 21002
    Const WM_后退页面 As Integer = 21003

#End Region

#Region "系统函数"

#End Region

End Class
