''' <summary>
''' Final wizard page: it shows the install folder held in 安装路径 and closes when its button is
''' clicked.
''' </summary>
Public Class 已完成
    Private Sub 已完成_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label安装路径.Text = 安装路径
    End Sub

    Private Sub Button完成_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button完成.Click
        Me.Close()
    End Sub
End Class
