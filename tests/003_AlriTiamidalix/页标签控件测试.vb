Imports Xunit

Public Class 页标签控件测试

    <Fact>
    Public Sub 刷新后正常方案取自正常色字段并铺满高度()
        Using 标签 As New 页标签控件
            标签.Height = 30
            标签.标签正常色渐变头色 = Color.Red
            标签.标签正常色渐变尾色 = Color.Blue
            标签.Refresh()
            ' After Refresh, the Normal gradient uses the two 正常色 colours and runs vertically from
            ' (0,0) down to the control's height of 30.
            Assert.True(标签.渐变色彩方案Normaler = New 页标签控件.渐变色彩(Color.Red, Color.Blue, New PointF(0, 0), New PointF(0, 30)))
        End Using
    End Sub

    <Fact>
    Public Sub 初始屏幕有背景图()
        Using 屏幕 As New 初始屏幕
            Assert.NotNull(屏幕.BackgroundImage)
        End Using
    End Sub

End Class
