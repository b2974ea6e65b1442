Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 编辑配置里 &lt;Applications&gt; 的应用程序（名称、程序文件、地址、是否在开始菜单中显示），确定后经主窗体保存
''' </summary>
Public Class Form安装管理
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    Private Function 应用程序元素() As Xml.XmlElement
        ' This takes the first Applications element anywhere under the root, and the grid edits
        ' its children in 主窗体.XML.
        Return 主窗体.XML.DocumentElement.GetElementsByTagName("Applications")(0)
    End Function

    Private Sub Form安装管理_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        加载到表格(DataGridView, 应用程序元素)
    End Sub

    Private Sub DataGridView_DefaultValuesNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles DataGridView.DefaultValuesNeeded
        ' New rows start as False so that writing back stores "False" rather than "", which
        ' Boolean.Parse in 加载到表格 would reject on the next load.
        e.Row.Cells(Column开始菜单.Index).Value = False
    End Sub

    ''' <summary>
    ''' The grid rows replace the children and are saved through the main form; only then does OK
    ''' close the dialog.
    ''' </summary>
    Private Sub Button确定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button确定.Click
        从表格写回(DataGridView, 应用程序元素, "Application")
        主窗体.保存Config()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
