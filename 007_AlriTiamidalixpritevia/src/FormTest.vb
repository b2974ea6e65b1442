' On load, shows the Form测试水晶界面 form and closes itself; the remaining methods build HTML and XML
' document objects for testing.
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Imports AlriTia.midalix.浏览器.内核.扩展标记类库
Public Class FormTest
    Private Sub FormTest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Form测试水晶界面.Show()
        Close()
    End Sub

    Public Sub 测试Html()
        Dim HD As New Html.HTML文档
    End Sub

    Public Sub 测试扩展类库()
        Dim XD As New Xml.Xml文档
        ' The path is built from the application's directory, so the XML file must sit in a
        ' ConfigDLL subfolder beside the executable.
        XD.加载(My.Application.Info.DirectoryPath & "\ConfigDLL\测试扩展标记.xml")
    End Sub


    Public Sub 测试即时通迅控件()
    End Sub
End Class
