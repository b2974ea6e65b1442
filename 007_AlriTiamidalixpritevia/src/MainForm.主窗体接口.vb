' Implements the main-window interface for this form, so callers holding it as 主窗体接口 can reach its
' version name, cached user name, config document, official domain, web service object and toolbar
' flag. Each interface member maps to a private property that reads or writes a backing field.
' 保存Config writes the config document to a file whose path depends on the current version name.
Imports AlriTia.midalix.浏览器.pritevia.My
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Security
Imports Microsoft.Win32
Imports mshtml
Imports System.Web.HttpUtility
Imports System.Linq
Imports System.Security.Permissions
Imports System.Web
'声明三杰的命名空间
Imports a = AlriTia.midalix.浏览器.pritevia.A三杰
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports AlriTia.midalix.浏览器.扩展部件.收藏夹扩展
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Imports AlriTia.midalix.浏览器.扩展部件.笔记存档扩展
Imports AlriTia.midalix.浏览器.扩展部件.日程扩展
Imports AlriTia.midalix.浏览器.扩展部件.即时通讯扩展
Imports AlriTia.midalix.浏览器.扩展部件.网络扩展
Imports AlriTia.midalix.浏览器.扩展部件.词典扩展

Partial Public Class MainForm
    Inherits Form
    Implements 主窗体接口

#Region " 主窗体接口成员 "

    ''' <summary>
    ''' Always returns the same text; as a side effect, a first command-line argument of exactly
    ''' "Debug" turns on 调试状态, and any later arguments are ignored.
    ''' </summary>
    Private Function ShowTest() As String
        Dim Return字符串 As String = "显示主窗体"
        If My.Application.CommandLineArgs.Count > 0 Then
            Select Case My.Application.CommandLineArgs(0)
                Case "Debug"
                    调试状态 = True
            End Select
        End If
        Return Return字符串
    End Function

    ''' <summary>
    ''' Private plus Implements makes these members reachable only through 主窗体接口, not on MainForm
    ''' directly; each simply passes through to its field.
    ''' </summary>
    Private Shadows Property 当前版本名称 As String Implements 主窗体接口.当前版本名称
        Get
            Return _当前版本名称
        End Get
        Set(ByVal value As String)
            _当前版本名称 = value
        End Set
    End Property

    Private Shadows Property p缓存用户名 As String Implements 主窗体接口.p缓存用户名
        Get
            Return _p缓存用户名
        End Get
        Set(ByVal value As String)
            _p缓存用户名 = value
        End Set
    End Property
    Private Shadows Property XML As Xml.XmlDocument Implements 主窗体接口.XML
        Get
            Return _XML
        End Get
        Set(ByVal value As Xml.XmlDocument)
            _XML = value
        End Set
    End Property
    Private Shadows Property 官方域名 As String Implements 主窗体接口.官方域名
        Get
            Return _官方域名
        End Get
        Set(ByVal value As String)
            _官方域名 = value
        End Set
    End Property

    Private Shadows Property a聚星飞华Web服务 As StarService.聚星飞华Web服务 Implements 主窗体接口.a聚星飞华Web服务
        Get
            Return _a聚星飞华Web服务
        End Get
        Set(ByVal value As StarService.聚星飞华Web服务)
            _a聚星飞华Web服务 = value
        End Set
    End Property

    Private Shadows Property 工具栏自定义按钮已更新 As Boolean Implements 主窗体接口.工具栏自定义按钮已更新
        Get
            Return _工具栏自定义按钮已更新
        End Get
        Set(ByVal value As Boolean)
            _工具栏自定义按钮已更新 = value
        End Set
    End Property

    ''' <summary>
    ''' Read-only through the interface: callers can read the schedule object and the current user
    ''' but cannot replace them this way.
    ''' </summary>
    Private ReadOnly Property 日程表 As Object Implements 主窗体接口.日程表
        Get
            Return p日程表
        End Get
    End Property

    Private ReadOnly Property 当前用户 As String Implements 主窗体接口.当前用户
        Get
            Return p当前用户
        End Get
    End Property

    Private Shadows Sub 保存Config() Implements 主窗体接口.保存Config
        Try
            ' The path is the application directory followed by the resource's relative path, with
            ' the $当前版本名称$ placeholder replaced by the version name.
            XML.Save(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 当前版本名称))
        Catch ex As System.Exception
            Exit Sub
        End Try


    End Sub
#End Region


End Class
