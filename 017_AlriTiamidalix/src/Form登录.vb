Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 登录对话框：Web 服务接受用户名和密码时以 OK 关闭，主窗体随后取 txt用户名、txt密码 的内容
''' </summary>
Public Class Form登录
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    ''' <summary>
    ''' Only the exact reply "登录成功！" closes the dialog. Any other reply is shown in Label提示.
    ''' </summary>
    Private Sub Button登录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button登录.Click
        ' If either box is empty, the code stops before the service is called.
        If txt用户名.Text = "" Or txt密码.Text = "" Then
            Label提示.Text = "请输入用户名和密码！"
            Exit Sub
        End If
        按回答关闭(Me, Label提示, "登录成功！", Function() 聚星飞华Web服务(主窗体).登录(txt用户名.Text, txt密码.Text))
    End Sub

End Class
