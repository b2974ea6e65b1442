Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 注册新用户：Web 服务答“注册成功！”时以 OK 关闭，否则显示它的回答
''' </summary>
Public Class Form注册
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    ''' <summary>
    ''' The lambda delays the service call so that 按回答关闭 can catch its errors. Only the exact reply
    ''' "注册成功！" closes the form.
    ''' </summary>
    Private Sub Button注册_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button注册.Click
        按回答关闭(Me, Label提示, "注册成功！", Function() 聚星飞华Web服务(主窗体).注册(txt用户名.Text, txt密码.Text, txt昵称.Text, txtEmail.Text))
    End Sub

End Class
