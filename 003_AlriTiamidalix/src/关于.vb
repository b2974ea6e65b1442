''' <summary>
''' “关于 pritevia”窗体
''' </summary>
Public Class 关于

    Private Sub 关于_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Application.ProductVersion is read from the running assembly's version attributes.
        Label版本.Text = "pritevia " & Application.ProductVersion
    End Sub

    Private Sub Button确定_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button确定.Click
        Me.Close()
    End Sub

End Class
