Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' 即时通迅面板：连到即时通迅服务器（服务器IP:服务器端口），登录后显示在线的用户和服务器转来的消息，也可以发消息。
''' 与服务器之间是 UTF-8 文本行，字段以 TAB 分开：LOGIN/OK/ERR、USERS、MSG。
''' </summary>
Public Class 即时通迅控件

    Public Property 服务器IP As String
    Public Property 服务器端口 As Integer

    ''' <summary>
    ''' Each login replaces the connection and the writer. When 写 is Nothing the control is not
    ''' connected, and the send button checks for that.
    ''' </summary>
    Private 连接 As TcpClient
    Private 写 As StreamWriter
    Private 用户名 As String

    ''' <summary>
    ''' 连上服务器并以这个用户登录；之前的连接先断开
    ''' </summary>
    Public Sub 登录(ByVal 用户名 As String, ByVal 密码 As String)
        断开()
        ' 收到的行交给界面线程处理，控件须先有窗口句柄
        Dim 句柄 As IntPtr = Me.Handle
        Me.用户名 = 用户名
        ListBox在线用户.Items.Clear()
        ' A failed connection leaves 连接 as Nothing and shows the reason on the label. No reader
        ' thread is started.
        Try
            连接 = New TcpClient(服务器IP, 服务器端口)
        Catch ex As SocketException
            Label状态.Text = "无法连接即时通迅服务器：" & ex.Message
            Exit Sub
        End Try
        写 = New StreamWriter(连接.GetStream, New UTF8Encoding(False)) With {.NewLine = vbLf, .AutoFlush = True}
        ' The reader and the writer share one stream. The writer omits the BOM and sends each
        ' LF-ended line at once.
        Dim 读 As New StreamReader(连接.GetStream, Encoding.UTF8)
        ' It is a background thread, so a blocked ReadLine never keeps the process alive.
        Dim 接收线程 As New Thread(Sub() 接收(读)) With {.IsBackground = True, .Name = "即时通迅接收"}
        接收线程.Start()
        Label状态.Text = "正在登录……"
        写.WriteLine("LOGIN" & vbTab & 用户名 & vbTab & 密码)
    End Sub

    Private Sub 接收(ByVal 读 As StreamReader)
        Try
            Do
                ' Nothing means the server closed the stream, and the thread then ends.
                Dim 行 As String = 读.ReadLine()
                If 行 Is Nothing Then Exit Do
                ' BeginInvoke queues each line to the UI thread without waiting, and the lines
                ' keep their order.
                Me.BeginInvoke(New Action(Of String)(AddressOf 处理), 行)
            Loop
        Catch ex As Exception
            ' 连接已断开，或控件已释放
        End Try
    End Sub

    Private Sub 处理(ByVal 行 As String)
        ' Splitting into at most three fields keeps any tab inside message text intact in 字段(2).
        Dim 字段() As String = 行.Split(New Char() {ControlChars.Tab}, 3)
        Select Case 字段(0)
            Case "OK"
                Label状态.Text = "已登录：" & 用户名
            Case "ERR"
                ' This uses the last field: "ERR" alone shows ERR, and ERR followed by a reason
                ' shows the reason.
                Label状态.Text = "登录失败：" & 字段(字段.Length - 1)
            Case "USERS"
                ListBox在线用户.Items.Clear()
                ' An empty list clears the box without adding a blank entry.
                If 字段(1) <> "" Then ListBox在线用户.Items.AddRange(字段(1).Split(","c))
            Case "MSG"
                TextBox消息.AppendText(字段(1) & "：" & 字段(2) & vbCrLf)
        End Select
    End Sub

    Private Sub Button发送_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button发送.Click
        If 写 Is Nothing OrElse TextBox输入.Text = "" Then Exit Sub
        写.WriteLine("MSG" & vbTab & TextBox输入.Text)
        TextBox输入.Clear()
    End Sub

    Private Sub 断开()
        ' Closing the client makes the pending ReadLine fail, and 接收 swallows that.
        If 连接 IsNot Nothing Then 连接.Close()
        连接 = Nothing
        写 = Nothing
    End Sub

    Private Sub 即时通迅控件_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        断开()
    End Sub

End Class
