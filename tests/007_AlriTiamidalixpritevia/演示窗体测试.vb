Imports Xunit

''' <summary>程序里的演示窗体建立后能打开。</summary>
Public Class 演示窗体测试
    Inherits 窗体测试

    <Fact>
    Public Sub FormTest打开水晶界面演示后自己关闭()
        准备程序目录()
        Dim 窗体 As New FormTest
        窗体.Show()
        等待(500)
        ' FormTest opens the demo and disposes itself within the 500 ms wait.
        Assert.True(窗体.IsDisposed)
        Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) TypeOf f Is Form测试水晶界面 AndAlso f.Visible)
    End Sub

    <Fact>
    Public Sub 聚星飞华内核演示打开替身服务器的页面()
        ' The demo loads a page from the server, so the server is started before the form is
        ' shown.
        pritevia替身服务器.服务器.启动()
        准备程序目录()
        Dim 窗体 As New Form测试聚星飞华内核
        窗体.Show()
        等待(500)
        Assert.True(窗体.Visible)
    End Sub
End Class
