' Holds the main browser window's startup state: colors, resource-backed entries, flags and a
' collection of 应用程序信息 items. It also has the constructor and the disposal override of the partial
' MainForm class, which implements 主窗体接口.
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.水晶界面类库
Imports System.Drawing.Configuration
Imports System.Drawing.Drawing2D
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Xml
Imports System.Xml.Serialization
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports AlriTia.midalix.浏览器.内核.扩展标记类库
Imports AlriTia.midalix.浏览器.内核.网页编辑控件库
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展.多页面控件
Imports System.Windows.Forms
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
    Implements 主窗体接口

#Region "字段"
    Private 主背景色 As Color = Color.Tan
    Private 菜单辅色 As Color = Color.SaddleBrown
    Private TimerForm As New Form With {.Visible = False}
    ''' <summary>
    ''' The URL and caption defaults come from project resources and are assigned before the
    ''' constructor body runs.
    ''' </summary>
    Private 音乐大厅Url As String = My.Resources.音乐大厅Url默认值
    Private 音乐大厅Caption As String = My.Resources.音乐大厅Caption
    Private 电影院Url As String = My.Resources.电影院Url默认值
    Private 电影院Caption As String = My.Resources.电影院Caption
    Private Is显示Form消息框 As Boolean = True
    Private p当前用户 As String = ""
    Private XMLAddress As New XmlDocument
    Private ScriptError As Boolean = False
    Private IsPicSizeRightMouseDown As Boolean = False
    Private 鼠标在状态栏上 As Boolean = False
    Private 工具栏快捷菜单打开状态 As Boolean = False
    Private 应用程序信息集合 As New System.Collections.ObjectModel.Collection(Of 应用程序信息)
    Private 是否最小化 As Boolean = False
    Private 无条件退出 As Boolean = False
    Private 调试状态 As Boolean = False
    Private bMarkMouseEnter As Boolean = True
    Private MouseMoveMenuName As String = "-1"

#End Region

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the defaults above already exist when
    ''' designer code executes.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Child components are released only on an explicit dispose, not during finalization,
            ' and only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even when releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
