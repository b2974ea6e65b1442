Imports System.Reflection
Imports Xunit

''' <summary>在页面或工作线程上到达主窗体的命令：它们回到主窗体自己的线程上执行。</summary>
Public Class 线程测试
    Inherits 窗体测试

    <Fact>
    Public Sub 发现新版本时下载窗口在主窗体的线程上打开()
        pritevia替身服务器.服务器.启动()
        Dim 窗体 As MainForm = 启动主窗体()
        ' Points the update address at the package served locally; the accept handler below
        ' confirms the prompt.
        GetType(MainForm).GetField("UpdateURL", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(窗体, "http://127.0.0.1:20080/AlriTia/update/pritevia_update.zip")
        对话框出现时(Sub(f) f.AcceptButton.PerformClick())
        ' LoadSubject 在自己的线程上发现新版本时调用 ShowUpdateMsg
        Dim 线程 As New Threading.Thread(Sub() GetType(MainForm).GetMethod("ShowUpdateMsg", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体, Nothing)) With {.IsBackground = True}
        线程.Start()
        等待(3000)
        ' Asked from the test's main thread, InvokeRequired is False only if the download form was
        ' created on that thread, not on the background one.
        Assert.False(Modu.Form下载升级包.InvokeRequired)
        Assert.True(Modu.Form下载升级包.Visible)
    End Sub

    <Fact>
    Public Sub 页面线程上按F11在主窗体的线程上全屏()
        Dim 窗体 As MainForm = 启动主窗体()
        ' 页面有键盘时 F11 是菜单项的快捷键，在页面的线程上单击它
        Dim 线程 As New Threading.Thread(Sub() 窗体.全屏NToolStripMenuItem.PerformClick()) With {.IsBackground = True}
        线程.Start()
        等待(2000)
        ' The clicking thread must have finished, so the command did not leave it blocked.
        Assert.False(线程.IsAlive)
        ' Full screen sets MaximumSize to the primary screen's size.
        Assert.Equal(Screen.PrimaryScreen.Bounds.Size, 窗体.MaximumSize)
        Assert.True(窗体.Visible)
    End Sub
End Class
