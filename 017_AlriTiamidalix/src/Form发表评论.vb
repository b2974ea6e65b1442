Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 对当前页面发表评论：主窗体填好评论人、网址和标题，分类取自 Web 服务的评论分类列表（也可以新写一个）
''' </summary>
Public Class Form发表评论
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    ''' <summary>
    ''' The category list gets one item per row's 分类名称. If the call fails, the list stays empty and
    ''' the error is shown.
    ''' </summary>
    Private Sub Form发表评论_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            For Each 行 As DataRow In 聚星飞华Web服务(主窗体).查询评论分类列表().Rows
                ComboBox分类.Items.Add(行.Item("分类名称"))
            Next
        Catch ex As Exception
            Label提示.Text = ex.Message
        End Try
    End Sub

    Private Sub Button发表_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button发表.Click
        Try
            ' ComboBox分类.Text is sent, so a category typed by hand works as well as a picked one.
            ' Any reply is shown, and the form stays open.
            Label提示.Text = 聚星飞华Web服务(主窗体).发表评论(txtUserName.Text, My.Computer.Name, 本机IP(), txtUrl.Text, ComboBox分类.Text, txt标题.Text, txt内容.Text, "")
        Catch ex As Exception
            Label提示.Text = ex.Message
        End Try
    End Sub

    Private Sub Button关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button关闭.Click
        Me.Close()
    End Sub

End Class
