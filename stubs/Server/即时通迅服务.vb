' 替身（stand-in）：即时通迅服务器（007 的 即时通迅控件 连到 127.0.0.1:20090）。TCP，UTF-8 文本行，以 "\n" 结尾，字段以 TAB 分开：
'   客户端 → 服务器：LOGIN<TAB>用户名<TAB>密码   服务器 → 客户端：OK 或 ERR<TAB>理由（用户须是 注册 存下的，密码相同）
'   每次登录、退出（断开）后，服务器给每个已登录的客户端发 USERS<TAB>名1,名2,…
'   客户端 → 服务器：MSG<TAB>文字                 服务器 → 每个已登录的客户端：MSG<TAB>发送者<TAB>文字
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Friend Module 即时通迅服务

    Public Const 端口 As Integer = 20090

    Private ReadOnly 锁 As New Object
    ''' <summary>已登录的连接 → 用户名。</summary>
    Private ReadOnly 在线 As New Dictionary(Of StreamWriter, String)

    Public Sub 启动()
        Dim 监听 As New TcpListener(IPAddress.Loopback, 端口)
        监听.Start()
        Dim 线程 As New Thread(Sub()
                                 Do
                                     Dim 客户 As TcpClient = 监听.AcceptTcpClient()
                                     Dim 会话线程 As New Thread(Sub() 会话(客户)) With {.IsBackground = True}
                                     会话线程.Start()
                                 Loop
                             End Sub) With {.IsBackground = True, .Name = "替身服务器即时通迅"}
        线程.Start()
    End Sub

    Private Sub 会话(ByVal 客户 As TcpClient)
        Dim 写 As New StreamWriter(客户.GetStream, New UTF8Encoding(False)) With {.NewLine = vbLf, .AutoFlush = True}
        Try
            Using 读 As New StreamReader(客户.GetStream, Encoding.UTF8)
                Do
                    Dim 行 As String = 读.ReadLine()
                    If 行 Is Nothing Then Exit Do
                    Dim 字段 As String() = 行.Split(ControlChars.Tab)
                    Select Case 字段(0)
                        Case "LOGIN"
                            If 字段.Length = 3 AndAlso 聚星飞华Web服务.核对用户(字段(1), 字段(2)) Then
                                发送(写, "OK")
                                SyncLock 锁
                                    在线(写) = 字段(1)
                                End SyncLock
                                发送在线名单()
                            Else
                                发送(写, "ERR" & vbTab & "用户名或密码错误")
                            End If
                        Case "MSG"
                            Dim 发送者 As String = Nothing
                            SyncLock 锁
                                在线.TryGetValue(写, 发送者)
                            End SyncLock
                            If 发送者 IsNot Nothing Then 群发("MSG" & vbTab & 发送者 & vbTab & 行.Substring(4))
                    End Select
                Loop
            End Using
        Catch ex As IOException
        Finally
            Dim 曾登录 As Boolean
            SyncLock 锁
                曾登录 = 在线.Remove(写)
            End SyncLock
            客户.Close()
            If 曾登录 Then 发送在线名单()
        End Try
    End Sub

    Private Sub 发送在线名单()
        Dim 名单 As String
        SyncLock 锁
            名单 = String.Join(",", 在线.Values.Distinct)
        End SyncLock
        群发("USERS" & vbTab & 名单)
    End Sub

    Private Sub 群发(ByVal 行 As String)
        Dim 连接 As StreamWriter()
        SyncLock 锁
            连接 = 在线.Keys.ToArray
        End SyncLock
        For Each 写 As StreamWriter In 连接
            发送(写, 行)
        Next
    End Sub

    Private Sub 发送(ByVal 写 As StreamWriter, ByVal 行 As String)
        Try
            SyncLock 写
                写.WriteLine(行)
            End SyncLock
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub
End Module
