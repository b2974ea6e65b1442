''' <summary>
''' 页面无响应时，盖在页面区域上的提示页。关闭只是隐藏，以便下次再显示。
''' </summary>
Friend Class 提示信息页面窗体

    Friend 是否打开 As Boolean = False
    Friend 多页面Parent As 多页面控件

    ''' <summary>
    ''' Shadows hides Close only through this type, so a Form-typed call still truly closes.
    ''' </summary>
    Friend Shadows Sub Close()
        Me.Hide()
    End Sub

    Private Sub 提示信息页面窗体_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        是否打开 = Me.Visible
    End Sub

End Class
