Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.Xml

''' <summary>
''' 测试用的主窗体：只记下各窗体经它读写的东西
''' </summary>
Public Class 测试主窗体
    Implements 主窗体接口

    ''' <summary>
    ''' Counts calls to 保存Config; this class writes nothing to disk, so tests assert on this number
    ''' instead.
    ''' </summary>
    Public 保存次数 As Integer
    Public Property 当前版本名称 As String = "测试版" Implements 主窗体接口.当前版本名称
    Public Property p缓存用户名 As String = "测试用户" Implements 主窗体接口.p缓存用户名
    Public Property XML As XmlDocument Implements 主窗体接口.XML
    Public Property 官方域名 As String = "127.0.0.1:20080" Implements 主窗体接口.官方域名
    Public Property a聚星飞华Web服务 As StarService.聚星飞华Web服务 Implements 主窗体接口.a聚星飞华Web服务
    ''' <summary>
    ''' 当前用户 and 日程表 have no setter here, so they always return Nothing.
    ''' </summary>
    Public ReadOnly Property 当前用户 As String Implements 主窗体接口.当前用户
    Public Property 工具栏自定义按钮已更新 As Boolean Implements 主窗体接口.工具栏自定义按钮已更新
    Public ReadOnly Property 日程表 As Object Implements 主窗体接口.日程表

    Public Sub 打开新页面(Optional Url As String = "", Optional IsSelected As Boolean = False, Optional Title As String = "") Implements 主窗体接口.打开新页面
    End Sub
    ''' <summary>
    ''' Only counts the call; 主窗体.XML is left unsaved.
    ''' </summary>
    Public Sub 保存Config() Implements 主窗体接口.保存Config
        保存次数 += 1
    End Sub
    ''' <summary>
    ''' 登录 and 注册 always return False.
    ''' </summary>
    Public Function 登录() As Boolean Implements 主窗体接口.登录
        Return False
    End Function
    Public Function 注册() As Boolean Implements 主窗体接口.注册
        Return False
    End Function
    Public Sub 发送错误信息(ex As Exception, Optional 附言 As String = "") Implements 主窗体接口.发送错误信息
    End Sub
    Public Sub 删除自定义按钮(Caption As String, Url As String) Implements 主窗体接口.删除自定义按钮
    End Sub
End Class
