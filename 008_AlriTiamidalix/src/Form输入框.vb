''' <summary>
''' Modal text-input dialog: Show displays the prompt and copies the typed text into the ByRef value
''' only on OK, otherwise leaving it unchanged.
''' </summary>
Friend Class Form输入框

Public Shared Function Show(ByVal 信息 As String, ByRef 值 As String, Optional ByVal 按钮类型 As Integer = 0) As DialogResult
    Dim aForm As New Form输入框
    aForm.Label提示.Text = 信息
    Show = aForm.ShowDialog  '（1表示确定，2表示取消）

    If Show = Windows.Forms.DialogResult.OK Then
        值 = aForm.txt值.Text
    End If
    ' Disposed only after txt值 is read, since ShowDialog does not dispose the form itself.
    aForm.Dispose()
End Function


Private Sub Form信息框_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    ' Any close besides OK, such as the title-bar button, reports Cancel.
    If Me.DialogResult <> Windows.Forms.DialogResult.OK Then Me.DialogResult = Windows.Forms.DialogResult.Cancel
End Sub

Private Sub ButtonOK_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOK.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
End Sub

Private Sub ButtonCancel_Click(sender As System.Object, e As System.EventArgs) Handles ButtonCancel.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
End Sub
End Class
