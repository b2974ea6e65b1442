''' <summary>
''' Forwards mouse-wheel input from five child controls through its own MouseWheel event: the top
''' panel, the time label, the user-name link, the text box and the back panel. A container
''' therefore needs only one handler, whichever child is under the pointer. The sender passed on is
''' that child, not this control. Load turns on double buffering so redraws paint from an off-screen
''' buffer.
''' </summary>
Public Class 评论板

    Public Event MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    Private Sub PanelContentTop_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelContentTop.MouseWheel
        RaiseEvent MouseWheel(sender, e)
    End Sub

    Private Sub Label评论时间_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label评论时间.MouseWheel
        RaiseEvent MouseWheel(sender, e)
    End Sub

    Private Sub LinkLabel用户名_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LinkLabel用户名.MouseWheel
        RaiseEvent MouseWheel(sender, e)
    End Sub

    Private Sub TextBox评论_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TextBox评论.MouseWheel
        RaiseEvent MouseWheel(sender, e)
    End Sub

    Private Sub PanelBack_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelBack.MouseWheel
        RaiseEvent MouseWheel(sender, e)
    End Sub

    Private Sub 评论板_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DoubleBuffered = True
    End Sub
End Class
