' Shows a reminder message in a modal dialog whose result is always Yes or No; Yes means the user
' closed it with "don't remind again" ticked.
Partial Class Form提醒
    Friend Shared Shadows Function Show(ByVal 信息 As String, ByVal 类型 As String) As DialogResult
        Using ff As New Form提醒
        ff.lbl内容.Text = 信息
        ' Only reminders whose type is "系统" start with the box unticked.
        If 类型 <> "系统" Then
            ff.Check不再提醒该内容.Checked = True
        End If
        Return ff.ShowDialog()
        End Using
    End Function
    Private Sub Form提醒_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Any close other than an explicit Yes, such as the window's close box, is turned into No.
        If Me.DialogResult <> Windows.Forms.DialogResult.Yes Then
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub Form提醒_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Size = My.Resources.日程提醒界面.Size()
    End Sub


    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If Me.Check不再提醒该内容.Checked Then
            Me.DialogResult = Windows.Forms.DialogResult.Yes
        Else
            Me.DialogResult = Windows.Forms.DialogResult.No
        End If
    End Sub
End Class
