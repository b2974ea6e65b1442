Namespace My
    ' 安装向导的启动：启动时（ApplicationEvents.vb）选定安装文件夹，然后是 进度 页，它完成后打开 已完成 页；
    ' 各页都关闭后程序结束。
    Partial Friend Class MyApplication
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = False
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AlriTia.midalix.浏览器.pritevia安装向导.进度
        End Sub
    End Class
End Namespace
