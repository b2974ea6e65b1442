''' <summary>
''' 浏览器各部件共用的信息框
''' </summary>
Public Class Form信息框

    ''' <summary>
    ''' 显示信息框。样式 4 询问“是/否”，返回 Yes 或 No；其他样式只显示信息和“确定”按钮，返回 OK。
    ''' </summary>
    Public Overloads Shared Function Show(ByVal 信息 As String, ByVal 样式 As Integer) As DialogResult
        Using f As New Form信息框
            f.Label信息.Text = 信息
            ' Only the value 4 selects the Yes/No layout. Any other number, including 0 or a
            ' negative one, gets the single OK layout.
            If 样式 = 4 Then
                f.Button确定.Visible = False
                f.AcceptButton = f.Button是
                f.CancelButton = f.Button否
            Else
                f.Button是.Visible = False
                f.Button否.Visible = False
                f.AcceptButton = f.Button确定
                f.CancelButton = f.Button确定
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so the Using disposes
            ' it after its result has been read.
            Return f.ShowDialog()
        End Using
    End Function

End Class
