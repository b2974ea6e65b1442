Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.IO

''' <summary>
''' 编辑当前版本的 NewsConfig.dll 里订阅的新闻（&lt;Rss Title Url&gt;），确定后保存
''' </summary>
Public Class Form消息设置
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    Private 新闻配置 As New Xml.XmlDocument

    Private Function 新闻配置文件() As String
        ' Each version has its own file under ConfigDLL in the program folder. Despite the .dll
        ' extension, it is loaded and saved as XML.
        Return Path.Combine(程序文件夹(), "ConfigDLL", 主窗体.当前版本名称, "NewsConfig.dll")
    End Function

    Private Sub Form消息设置_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        新闻配置.Load(新闻配置文件)
        加载到表格(DataGridView, 新闻配置.DocumentElement)
    End Sub

    ''' <summary>
    ''' The root's children are replaced by one Rss element per grid row, and then the same file is
    ''' overwritten.
    ''' </summary>
    Private Sub Button确定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button确定.Click
        从表格写回(DataGridView, 新闻配置.DocumentElement, "Rss")
        新闻配置.Save(新闻配置文件)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
