''' <summary>
''' Splash form that closes itself as soon as it is clicked.
''' </summary>
Public NotInheritable Class 初始屏幕

    Private Sub 初始屏幕_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub

End Class
