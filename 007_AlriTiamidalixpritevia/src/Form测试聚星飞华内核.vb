' Points the browser control at a local RSS feed when the form loads, and closing this form also
' closes Modu.MainForm when it is set.
Imports AlriTia.midalix.浏览器.内核.浏览器控件库

Public Class Form测试聚星飞华内核

    Private Sub Form测试聚星飞华内核_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Modu.MainForm?.Close()
    End Sub

    Private Sub Form测试聚星飞华内核_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        浏览器1.转向("http://127.0.0.1:20080/AlriTia/news/rss.xml")
    End Sub
End Class
