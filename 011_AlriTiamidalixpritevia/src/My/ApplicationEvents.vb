Namespace My
    Partial Friend Class MyApplication
        ''' <summary>安装文件夹：命令行的第一个参数，没有时由用户在文件夹对话框中选；不选就不安装。</summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            ' GetFullPath resolves a relative argument against the current directory, and only the
            ' first argument is used.
            If e.CommandLine.Count > 0 Then
                安装路径 = IO.Path.GetFullPath(e.CommandLine(0))
            Else
                Using 对话框 As New FolderBrowserDialog With {.Description = "请选择 pritevia 的安装文件夹："}
                    If 对话框.ShowDialog() = DialogResult.OK Then 安装路径 = 对话框.SelectedPath
                End Using
            End If
            ' If 安装路径 is still empty, because no argument was given and the dialog was cancelled,
            ' startup is cancelled and the installer exits without showing any page.
            e.Cancel = 安装路径 = ""
        End Sub
    End Class
End Namespace
