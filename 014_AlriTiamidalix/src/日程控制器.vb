' Holds the schedule items, and once 开始计时 enables the timer, each tick raises 日程时间已到 for every
' unfinished item whose reminder minute has arrived. 显示提醒窗口 reads the arguments last stored in
' 当前日程事件参数 and shows the reminder dialog, which either finishes the item or opens the delay form.
' A tray icon shows balloons and forwards their click and close as events. Shared initializers
' keep one live instance each of the add, management and delay forms, attached to the main window
' whose XML they all edit.
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.Collections.ObjectModel
Imports System.Xml

Partial Friend Class 日程控制器
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    Friend Event 日程时间已到(ByVal sender As Object, ByVal e As 日程控制器.日程事件参数)
    Friend Event 气球已关闭(ByVal sender As Object, ByVal e As System.EventArgs)
    Friend Event 气球被单击(ByVal sender As Object, ByVal e As System.EventArgs)

    Partial Friend Class 日程事件参数
        Inherits System.EventArgs
        Public Sub New(ByVal value As 日程控制器.日程项)
            Me.日程项 = value
        End Sub
    End Class

    Private WithEvents Timer As New System.Windows.Forms.Timer
    Private WithEvents Notify日程 As System.Windows.Forms.NotifyIcon

#Region "函数"
    ''' <summary>
    ''' Returns the first child of the first Schedule element whose 序号, read with Val, equals the
    ''' argument, or Nothing. It reads 主窗体.XML, so 主窗体 must be set first.
    ''' </summary>
    Private Function GetItemBy序号(ByVal 序号 As Integer) As XmlElement
        Dim root As XmlElement = 主窗体.XML.DocumentElement '获取XML配置文件的根元素
        Dim items As XmlNodeList = root.GetElementsByTagName("Schedule")

        For Each item As XmlElement In items(0)
            If Val(item.Attributes.GetNamedItem("序号").Value) = 序号 Then
                Return item
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' An existing form is reused only while its window handle exists; a form never shown, or one
    ''' already closed, is replaced by a new instance. The other two initializers follow the same
    ''' rule.
    ''' </summary>
    Friend Shared Sub 初始化Form添加日程(ByVal p主窗体 As System.Windows.Forms.Form)
        If Form添加日程 IsNot Nothing Then
            If Not Form添加日程.IsHandleCreated Then
                Form添加日程 = New Form添加日程
            End If
        Else
            Form添加日程 = New Form添加日程
        End If

        Form添加日程.主窗体 = p主窗体
    End Sub

    Friend Shared Sub 初始化Form日程管理(ByVal p主窗体 As System.Windows.Forms.Form)
        If Form日程管理 IsNot Nothing Then
            If Not Form日程管理.IsHandleCreated Then
                Form日程管理 = New Form日程管理
            End If
        Else
            Form日程管理 = New Form日程管理
        End If

        Form日程管理.主窗体 = p主窗体
    End Sub

    Friend Shared Sub 初始化Form延迟日程(ByVal p主窗体 As System.Windows.Forms.Form)
        If Form延迟日程 IsNot Nothing Then
            If Not Form延迟日程.IsHandleCreated Then
                Form延迟日程 = New Form延迟日程
            End If
        Else
            Form延迟日程 = New Form延迟日程
        End If

        Form延迟日程.主窗体 = p主窗体
    End Sub

    Friend Sub 显示Form添加日程(ByVal p主窗体 As System.Windows.Forms.Form, ByVal 文字内容 As String, ByVal 附加链接 As String)
        初始化Form添加日程(p主窗体)
        Form添加日程.Is编辑 = False
        Form添加日程.日期和时间.Value = Now
        Form添加日程.Text再次提醒时间间隔.Text = CStr(30)
        Form添加日程.Text文字内容.Text = 文字内容
        Form添加日程.Text附加链接.Text = 附加链接
        Form添加日程.CheckBox附加链接.Checked = True
        Form添加日程.Show()
    End Sub

    Friend Sub 显示Form日程管理(ByVal p主窗体 As System.Windows.Forms.Form)
        初始化Form日程管理(p主窗体)
        Form日程管理.Show()
        Form日程管理.Activate()
    End Sub

    ''' <summary>
    ''' Throws when the collection is Nothing. Each unfinished "系统" item is moved to now plus 延迟间隔时间
    ''' minutes in both the item and its XML; for example, a delay of 15 at 09:00 gives 09:15. A
    ''' failure on one item is swallowed, and a failing save is ignored.
    ''' </summary>
    Friend Sub New(ByRef 日程项集合 As Collection(Of 日程项), ByVal 主窗体 As 主窗体接口)
        Me.主窗体 = 主窗体
        Notify日程 = New NotifyIcon
        Timer.Enabled = False
        Timer.Interval = 60000

        With Notify日程
            .BalloonTipIcon = ToolTipIcon.Info
            .BalloonTipTitle = "聚星飞华提示"
            .Visible = True
        End With

        If 日程项集合 IsNot Nothing Then
            Me.日程项集合 = 日程项集合
            Dim item As 日程项
            For Each item In 日程项集合
                If item.类型 = "系统" And Not item.已完成 Then
                    Try
                        item.提醒日期时间 = Now.AddMinutes(item.延迟间隔时间)
                        GetItemBy序号(item.序号).Attributes.GetNamedItem("提醒日期时间").Value = item.提醒日期时间.ToString
                    Catch ex As Exception

                    End Try
                End If
            Next
        Else
            Throw New Exception("日程项集合不存在！如果出现此异常，请和程序发行者联系。")
        End If

        Try
            主窗体.保存Config()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The default of 60000 ms checks once a minute, matching the minute resolution of Timer_Tick.
    ''' </summary>
    Friend Sub 开始计时(Optional ByVal 时间间隔 As Integer = 60000)
        Timer.Interval = 时间间隔
        Timer.Enabled = True
    End Sub

    Friend Property 日程项集合() As Collection(Of 日程项) = New Collection(Of 日程项)

    Friend Sub 显示提醒窗口()
        初始化Form日程管理(_主窗体)
        If 当前日程事件参数.日程项.链接 = "" OrElse 当前日程事件参数.日程项.链接.ToLower = "http://" Then
            If Form提醒.Show(当前日程事件参数.日程项.文字内容, 当前日程事件参数.日程项.类型) = DialogResult.Yes Then
                Form日程管理.完成日程(当前日程事件参数.日程项.序号)
                Notify日程.Visible = False
            Else
                初始化Form延迟日程(主窗体)
                Form延迟日程.当前日程 = 当前日程事件参数.日程项
                Form延迟日程.Show()
            End If
        Else
            If Form提醒.Show(当前日程事件参数.日程项.文字内容 & vbCrLf & vbCrLf & "这条日程要求访问以下链接：" & vbCrLf & 当前日程事件参数.日程项.链接, 当前日程事件参数.日程项.类型) = DialogResult.Yes Then
                Form日程管理.完成日程(当前日程事件参数.日程项.序号)
                Notify日程.Visible = False
            Else
                初始化Form延迟日程(主窗体)
                Form延迟日程.当前日程 = 当前日程事件参数.日程项
                Form延迟日程.Show()
            End If

            主窗体.打开新页面(当前日程事件参数.日程项.链接, True, "")
        End If
    End Sub

    Friend Sub 显示气球(ByVal 文字内容 As String)
        With Notify日程
            .Icon = My.Resources.ToolTip
            .BalloonTipTitle = "聚星飞华提示"
            .BalloonTipText = 文字内容
            .BalloonTipIcon = ToolTipIcon.Info
            .Visible = True
            .ShowBalloonTip(5000)
        End With
    End Sub

    Friend Sub 隐藏Notify日程()
        Notify日程.Visible = False
    End Sub

    ''' <summary>
    ''' An item is due when its date is before today, or when it is today and the hour and minute
    ''' have been reached. Seconds are ignored, so a 14:30:50 reminder fires on a tick at 14:30:05.
    ''' A due item fires again on every tick until it is finished or rescheduled.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer.Tick
        Dim Now_Instance As Date = Now()
        If 日程项集合 IsNot Nothing Then
            Dim item As 日程项
            For Each item In 日程项集合
                If Not item.已完成 Then
                    If Now_Instance.Date > item.提醒日期时间.Date Then
                        当前日程事件参数 = New 日程事件参数(item)
                        RaiseEvent 日程时间已到(sender, 当前日程事件参数)
                        Application.DoEvents()
                    ElseIf Now_Instance.Date = item.提醒日期时间.Date AndAlso ((Now_Instance.Hour > item.提醒日期时间.Hour) OrElse (Now_Instance.Hour = item.提醒日期时间.Hour AndAlso Now_Instance.Minute >= item.提醒日期时间.Minute)) Then
                        当前日程事件参数 = New 日程事件参数(item)
                        RaiseEvent 日程时间已到(sender, 当前日程事件参数)
                        Application.DoEvents()
                    End If
                End If
            Next
        End If
    End Sub

    Private Sub Notify日程_BalloonTipClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify日程.BalloonTipClicked
        RaiseEvent 气球被单击(sender, e)
    End Sub

    Private Sub Notify日程_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify日程.BalloonTipClosed
        RaiseEvent 气球已关闭(sender, e)
    End Sub

    Private Sub Notify日程_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Notify日程.Click
        ' Clicking the tray icon replays the balloon with its last text for 5 seconds.
        Notify日程.ShowBalloonTip(5000)
    End Sub
#End Region

    Friend Property 主窗体() As AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements 浏览器部件接口类库.部件接口.主窗体
End Class
