' Declares the contract between a 部件接口 implementer and its host. The implementer keeps a settable
' 主窗体接口 reference, through which it reads and sets shared host state, including an XmlDocument and
' a StarService.聚星飞华Web服务 instance, and calls the host's methods.
Imports Microsoft.VisualBasic
Imports System
Imports System.Xml

Public Interface 部件接口
    Property 主窗体() As 主窗体接口
End Interface
Public Interface 主窗体接口
    Property 当前版本名称() As String
    Property p缓存用户名() As String
    Property XML() As XmlDocument
    Property 官方域名 As String
    Property a聚星飞华Web服务 As StarService.聚星飞华Web服务
    ReadOnly Property 当前用户 As String

    Property 工具栏自定义按钮已更新 As Boolean
    ReadOnly Property 日程表 As Object
    Sub 打开新页面(Optional ByVal Url As String = "", Optional ByVal IsSelected As Boolean = False, Optional ByVal Title As String = "")
    Sub 保存Config()
    Function 登录() As Boolean
    Function 注册() As Boolean
    Sub 发送错误信息(ByVal ex As Exception, Optional ByVal 附言 As String = "")
    Sub 删除自定义按钮(Caption As String, Url As String)
End Interface
