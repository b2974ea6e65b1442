' A browser page form built on 页面窗体: its constructor builds the designer controls, and Dispose
' releases them. It also holds the per-page state: pending URLs, the HTML elements under the
' pointer or last clicked, download paths, popup timing and script-error details. Friend events
' let owning code react to title changes, new windows, navigation, downloads, progress, status
' text, script errors, mouse movement, translation and each page context-menu command.
Imports System.Windows.Forms
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.Version_1_0
Imports mshtml
Imports MSScriptControl
Imports SHDocVw
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<System.Runtime.InteropServices.ComVisible(True)> _
<System.Security.Permissions.PermissionSet(System.Security.Permissions.SecurityAction.Demand, Name:="FullTrust")> _
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.MemberAccess)> _
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.RestrictedMemberAccess)> _
<System.Security.Permissions.ReflectionPermission(System.Security.Permissions.SecurityAction.Demand, Flags:=System.Security.Permissions.ReflectionPermissionFlag.NoFlags)> _
Partial Public Class Web浏览器页面窗体
    Inherits AlriTia.midalix.浏览器.扩展部件.多页面扩展.页面窗体

    ''' <summary>
    ''' InitializeComponent has to run first, because the WithEvents menu item and the other
    ''' designer fields stay Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from finalization, so the components container is
        ' left alone and only the base class cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Friend WithEvents 评论此网页ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem


    ''' <summary>
    ''' These are private window message identifiers for stopping, refreshing, going forward and
    ''' going back, so they must stay distinct from one another and from the three identifiers
    ''' below.
    ''' </summary>
    Private Const WM_停止页面 As Integer = &H5208
    Private Const WM_刷新页面 As Integer = &H5209
    Private Const WM_前进页面 As Integer = &H520A
    Private Const WM_后退页面 As Integer = &H520B

    ''' <summary>
    ''' Message identifiers for ending the form's thread and for closing the form with or without
    ''' closing its tab.
    ''' </summary>
    Private Const WM_结束当前窗体线程 As Integer = &H4E84
    Private Const WM_结束窗体时关闭标签 As Integer = &H4E85
    Private Const WM_结束窗体时不关闭标签 As Integer = &H4E86

    Private NewWindowUrl As String
    Private UrlWillGo As String

    ''' <summary>
    ''' These shared element references start as Nothing, so any reader must check for Nothing
    ''' before using one.
    ''' </summary>
    Private One, Two, ALink, AreaLink, Img, Input, TextArea As HtmlElement
    Private 实质Link, 实质Target As String
    Private 当前进入元素 As HtmlElement

    Private 下载地址, 保存地址, 新文件名 As String


    ''' <summary>
    ''' The page context menu is enabled by default.
    ''' </summary>
    Private _右键菜单有效 As Boolean = True

    Private 当前HtmlElementEventArgs As priteviaElementEventArgs

    Private 当前StatusText As String = ""


    ''' <summary>
    ''' A System.Threading.Timer runs its callback on a thread-pool thread, so any work on form
    ''' controls from that callback must be marshalled back to the UI thread.
    ''' </summary>
    Private 弹出窗口辅助计时器 As System.Threading.Timer

    Private 弹出窗口开放开始时刻 As DateTime

    Private 当前鼠标参数 As HtmlElementEventArgs

    ''' <summary>
    ''' The click flags all start False, meaning no link, area, image, text or object click has been
    ''' recorded yet.
    ''' </summary>
    Private ClickA As Boolean = False
    Private ClickArea As Boolean = False
    Private ClickImg As Boolean = False
    Private ClickText As Boolean = False
    Private ClickObject As Boolean = False

    Private External As priteviaexternal扩展对象

#Region "页面事件定义"


#Region "文档标题改变事件"
    Friend Event 文档标题改变 As 文档标题改变EventHandler
#End Region

#Region "新窗口即将打开事件"
    Friend Event 新窗口即将打开 As 新窗口即将打开EventHandler
#End Region

#Region "导航事件"
    Friend Event Navigated As NavigatedEventHandler
    Friend Event Navigating As NavigatingEventHandler
    Friend Event FileDownload As FileDownloadEventHandler
    Friend Event DocumentCompleted As DocumentCompletedEventHandler
#End Region

#Region "进度报告事件"
    Friend Event ProgressChanged As ProgressChangedEventHandler
#End Region

#Region "状态文字改变事件"
    Friend Event StatusTextChanged As StatusTextChangedEventHandler
#End Region


#Region "Web页面右键菜单 事件"
    Friend Event Web页面右键菜单_添加到收藏夹 As Web页面右键菜单_添加到收藏夹EventHandler

    Friend Event Web页面右键菜单_添加到日程 As Web页面右键菜单_添加到日程EventHandler

    Friend Event Web页面右键菜单_属性 As Web页面右键菜单_属性EventHandler

    Friend Event Web页面右键菜单_内容存档 As Web页面右键菜单_内容存档EventHandler

    Friend Event Web页面右键菜单_打开 As Web页面右键菜单_打开EventHandler

    Friend Event Web页面右键菜单_显示状态栏 As Web页面右键菜单_显示状态栏EventHandler

    Friend Event Web页面右键菜单_全屏 As Web页面右键菜单_全屏EventHandler

    Friend Event Web页面右键菜单_添加为工具栏自定义按钮 As Web页面右键菜单_添加为工具栏自定义按钮EventHandler

    Friend Event Web页面右键菜单_对该网页发表评论 As Web页面右键菜单_对该网页发表评论EventHandler
#End Region

#Region "页面脚本错误事件"
    Friend Event ScriptError As ScriptErrorEventHandler
#End Region

#Region "文档鼠标移动事件"
    Friend Event DocumentMouseMove As DocumentMouseMoveEventHandler
#End Region

    Friend Event Web页面右键菜单_目标另存 As Web页面右键菜单_目标另存EventHandler

#Region "翻译选定文字事件 "
    Friend Event 翻译选定文字 As 翻译选定文字EventHandler
#End Region


#End Region

    ''' <summary>
    ''' IsScriptError is meant to be read together with 页面脚本错误事件参数, which holds the details of the
    ''' script error.
    ''' </summary>
    Friend IsScriptError As Boolean = False
    Friend 页面脚本错误事件参数 As HtmlElementErrorEventArgs


    ''' <summary>
    ''' Both load flags start False and stay that way until the page reports completion.
    ''' </summary>
    Friend IsDocumentCompleted As Boolean = False

    Private 最上层文档元素加载完毕 As Boolean = False

    ''' <summary>
    ''' The menu name starts as the string "-1" rather than an empty string.
    ''' </summary>
    Private MouseMoveMenuName As String = "-1"

End Class
