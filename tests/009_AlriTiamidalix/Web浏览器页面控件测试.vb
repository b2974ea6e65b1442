Imports System.Reflection
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
Imports Xunit

''' <summary>
''' Each test gets a new Web浏览器页面控件 inside Using, so its inner browser is disposed even when an
''' assert fails.
''' </summary>
Public Class Web浏览器页面控件测试

    ''' <summary>先于 多页面控件测试 运行时也关掉 X 输入法（见那里）。</summary>
    Shared Sub New()
        Environment.SetEnvironmentVariable("MONO_WINFORMS_XIM_STYLE", "disabled")
    End Sub

    <Fact>
    Public Sub 新窗口交给宿主打开()
        Using 控件 As New Web浏览器页面控件 With {.Index = 3}
            Dim 宿主收到的序号 As Integer = -1
            ' The handler keeps only the Index that the event passes. It stays -1 if the event is
            ' never raised, so the assert below fails.
            AddHandler 控件.新窗口即将打开, Sub(s As Object, ByRef 新WebBrowser As WebBrowser, Url As String, Index As Integer) 宿主收到的序号 = Index
            Dim 新窗口 As New ComponentModel.CancelEventArgs

            ' Calls the inner WebBrowser's protected OnNewWindow through reflection, as a page
            ' asking for a new window would.
            GetType(WebBrowser).GetMethod("OnNewWindow", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(控件.Web浏览器, New Object() {新窗口})

            Assert.Equal(3, 宿主收到的序号)
            ' Cancel must be set, so the browser opens no window of its own and the host handles
            ' it.
            Assert.True(新窗口.Cancel)
        End Using
    End Sub

End Class
