' Lets the user either finish or postpone one schedule item, passing the action by sequence number
' to the shared schedule-management form held on 日程控制器. That form is rebuilt when it is missing or
' has no window handle, and it is always given this dialog's 主窗体. The delay fields can be edited
' only while the delay option is selected.
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Partial Class Form延迟日程
    Implements 部件接口

    Friend Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    ''' <summary>要结束或延迟的日程</summary>
    Friend 当前日程 As 日程控制器.日程项

    Private Sub Radio延迟日程_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Radio延迟日程.CheckedChanged
        Me.Text延迟天数.Enabled = Me.Radio延迟日程.Checked
        Me.Text延迟小时.Enabled = Me.Radio延迟日程.Checked
        Me.Text延迟分钟.Enabled = Me.Radio延迟日程.Checked
    End Sub

    Private Sub 初始化Form日程管理()
        If 日程控制器.Form日程管理 IsNot Nothing Then
            ' An instance without a window handle is not reused; a fresh form is created instead.
            If Not 日程控制器.Form日程管理.IsHandleCreated Then
                日程控制器.Form日程管理 = New Form日程管理
            End If
        Else
            日程控制器.Form日程管理 = New Form日程管理
        End If
        日程控制器.Form日程管理.主窗体 = Me.主窗体
    End Sub
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        初始化Form日程管理()

        If Me.Radio结束日程.Checked Then
            日程控制器.Form日程管理.完成日程(当前日程.序号)
        ElseIf Me.Radio延迟日程.Checked Then
            日程控制器.Form日程管理.延迟日程(当前日程.序号, New TimeSpan(CInt(Val(Me.Text延迟天数.Text)), CInt(Val(Me.Text延迟小时.Text)), CInt(Val(Me.Text延迟分钟.Text)), 0))
        End If
        ' The dialog closes even when neither option is selected, and nothing is done in that
        ' case.
        Me.Close()
    End Sub

    Private Sub Form延迟日程_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
    End Sub

    Private Sub cmdOK_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Disposed
        ' The schedule notification is hidden through the main window's 日程表, which must be a 日程控制器
        ' or the cast fails.
        CType(Me.主窗体.日程表, 日程控制器).隐藏Notify日程()
    End Sub
End Class
