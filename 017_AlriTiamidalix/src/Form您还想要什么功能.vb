Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 把 txtContent 里的建议（或主窗体填进来的错误报告）经 Web 服务发给官方，发出后关闭
''' </summary>
Public Class Form您还想要什么功能
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    Private Sub Button发送_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button发送.Click
        ' Text that is only whitespace counts as empty, so nothing is sent.
        If txtContent.Text.Trim = "" Then
            Label提示.Text = "请写下您的建议！"
            Exit Sub
        End If
        Try
            聚星飞华Web服务(主窗体).建议(txtEmail.Text, txtContent.Text, My.Computer.Name, 主窗体.p缓存用户名)
            ' OK is set only after the call returns. An exception keeps the form open and shows
            ' its message.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            Label提示.Text = ex.Message
        End Try
    End Sub

End Class
