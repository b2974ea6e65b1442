' Keeps the program's shared state: Main builds the main form and runs the message loop on it,
' public fields hold single form instances and message link data for other code, and MD5 turns a
' string into lowercase hex.
Imports System.Security.Cryptography
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

Module Modu


    Public MainForm As MainForm

    Public MsgLinksNews As Collections.ObjectModel.Collection(Of InfoLinks)
    Public MsgLinksInfoStore As InfoLinks

    ''' <summary>
    ''' Created when the module first loads, unlike the forms in the region below, which stay
    ''' Nothing until assigned.
    ''' </summary>
    Public Form发表评论 As New 扩展部件.网络扩展.Form发表评论

    <STAThread()>
    Public Sub Main()
        MainForm = New MainForm()
        Application.Run(MainForm)
    End Sub

    Public Function MD5(ByVal s As String) As String

        Dim MD5CSP As MD5CryptoServiceProvider = New MD5CryptoServiceProvider()
        Dim bytValue, bytHash As Byte()
        ' Hashes the UTF-16 little-endian bytes, so results differ from hashing the same text as
        ' UTF-8.
        bytValue = System.Text.Encoding.Unicode.GetBytes(s)
        bytHash = MD5CSP.ComputeHash(bytValue)
        Dim str As System.Text.StringBuilder = New System.Text.StringBuilder(BitConverter.ToString(bytHash))
        ' BitConverter yields "AB-CD-…", so removing dashes and lowercasing gives 32 hex
        ' characters.
        str.Replace("-", String.Empty)
        Return str.ToString.ToLower

    End Function

#Region "全局窗口"
    Public Form资源存档中心 As 扩展部件.笔记存档扩展.Form资源存档中心
    Public Form添加内容 As 扩展部件.笔记存档扩展.Form添加内容
    Public Form添加文件 As 扩展部件.笔记存档扩展.Form添加文件
    Public Form保存内容 As 扩展部件.笔记存档扩展.Form保存内容
    Public Form登录 As 扩展部件.网络扩展.Form登录
    Public Form注册 As 扩展部件.网络扩展.Form注册
    Public Form下载升级包 As 扩展部件.网络扩展.Form下载升级包
    Public Form您还想要什么功能 As 扩展部件.网络扩展.Form您还想要什么功能
    Public Form安装管理 As 扩展部件.网络扩展.Form安装管理
    Public Form消息设置 As 扩展部件.网络扩展.Form消息设置
    Public Form收藏夹 As 扩展部件.收藏夹扩展.Form收藏夹
    Public Form选项 As pritevia.Form选项
    Public 关于 As 扩展部件.公共扩展.关于
    Public 初始屏幕 As 扩展部件.公共扩展.初始屏幕
#End Region

End Module
