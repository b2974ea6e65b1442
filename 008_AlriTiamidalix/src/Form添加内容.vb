''' <summary>
''' Lets the user edit HTML in HtmlEditor; the save button passes the document's HTML and this
''' form's 主窗体 to the shared Modu.Form保存内容 dialog and shows it modally.
''' </summary>
Friend Class Form添加内容
    Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    Private Sub 初始化Form保存内容()
        ' The shared dialog is reused only while it still has a window handle; if it is Nothing or
        ' has no handle, a new one replaces it.
        If Modu.Form保存内容 IsNot Nothing Then
            If Modu.Form保存内容.IsHandleCreated = False Then
                Modu.Form保存内容 = New Form保存内容
            End If
        Else
            Modu.Form保存内容 = New Form保存内容
        End If
        Modu.Form保存内容.主窗体 = Me.主窗体
    End Sub

    Private Sub 保存内容ToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 保存内容ToolStripButton.Click
        初始化Form保存内容()
        Modu.Form保存内容.内容 = HtmlEditor.DocumentText
        Modu.Form保存内容.ShowDialog()
    End Sub

    Private Sub Form添加内容_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.书
    End Sub
    Public Property 主窗体() As midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口.主窗体
End Class
