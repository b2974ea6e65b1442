Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.IO

''' <summary>
''' 把主窗体发现的升级包（UpdateURL）下载到程序文件夹下的 Update 文件夹，并告诉用户它在哪里
''' </summary>
Public Class Form下载升级包
    Implements 部件接口

    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体
    Public Property UpdateURL As String
    ''' <summary>
    ''' UpdateURL 不含“://”时，它是这个域名下的路径
    ''' </summary>
    Public Property 官方域名 As String

    ''' <summary>
    ''' WithEvents wires the progress and completion handlers below to this client, which makes one
    ''' download per form.
    ''' </summary>
    Private WithEvents 下载 As New Net.WebClient
    Private 目标文件 As String

    Private Sub Form下载升级包_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Dim 地址 As String = UpdateURL
        If Not 地址.Contains("://") Then 地址 = "http://" & 官方域名 & "/" & 地址.TrimStart("/"c)
        Dim 文件夹 As String = Path.Combine(程序文件夹(), "Update")
        ' CreateDirectory does nothing if Update already exists. The file keeps the last segment
        ' of the URL, so an earlier package with the same name is overwritten.
        Directory.CreateDirectory(文件夹)
        目标文件 = Path.Combine(文件夹, Path.GetFileName(New Uri(地址).LocalPath))
        下载.DownloadFileAsync(New Uri(地址), 目标文件)
    End Sub

    Private Sub 下载_DownloadProgressChanged(ByVal sender As Object, ByVal e As Net.DownloadProgressChangedEventArgs) Handles 下载.DownloadProgressChanged
        ProgressBar进度.Value = e.ProgressPercentage
    End Sub

    ''' <summary>
    ''' This runs on success, failure and cancellation. A cancellation caused by closing the form
    ''' leaves the label unchanged.
    ''' </summary>
    Private Sub 下载_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles 下载.DownloadFileCompleted
        If e.Error IsNot Nothing Then
            Label状态.Text = "下载升级包失败：" & e.Error.Message
        ElseIf Not e.Cancelled Then
            ' The bar is forced to 100 because progress stays at 0 when the server sends no
            ' length.
            ProgressBar进度.Value = 100
            Label状态.Text = "升级包已下载到：" & 目标文件
        End If
    End Sub

    Private Sub Button关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button关闭.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing the form stops a running download. If nothing is running, the call has no effect.
    ''' </summary>
    Private Sub Form下载升级包_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        下载.CancelAsync()
    End Sub

End Class
