Imports Xunit

Public Class Form信息框测试

    ''' <summary>
    ''' 信息框出现后按下名为 按钮名 的按钮，返回信息框的返回值和当时可见的按钮名
    ''' </summary>
    Private Shared Function 显示并按下(ByVal 样式 As Integer, ByVal 按钮名 As String, ByRef 可见按钮 As String) As DialogResult
        Dim 可见 As String = ""
        ' The timer is started before Show because Show returns only after a button closes the
        ' box. Its Tick runs while the box is open: it finds the box, records the names of the
        ' visible buttons, stops itself and presses the named button.
        Dim 计时器 As New Timer With {.Interval = 50}
        AddHandler 计时器.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is Form信息框 Then
                                         计时器.Stop()
                                         可见 = String.Join(",", f.Controls.OfType(Of Button).Where(Function(b) b.Visible).Select(Function(b) b.Name).OrderBy(Function(n) n))
                                         DirectCast(f.Controls(按钮名), Button).PerformClick()
                                         Exit For
                                     End If
                                 Next
                             End Sub
        计时器.Start()
        Dim 结果 = Form信息框.Show("确定吗？", 样式)
        计时器.Dispose()
        可见按钮 = 可见
        Return 结果
    End Function

    <Fact>
    Public Sub 样式4询问是否_样式0只有确定()
        Dim 可见 As String = ""
        ' Style 4 shows only 是 and 否, and style 0 shows only 确定, as with the YesNo and OK message
        ' box styles.
        Assert.Equal(DialogResult.Yes, 显示并按下(4, "Button是", 可见))
        Assert.Equal("Button否,Button是", 可见)
        Assert.Equal(DialogResult.No, 显示并按下(4, "Button否", 可见))
        Assert.Equal(DialogResult.OK, 显示并按下(0, "Button确定", 可见))
        Assert.Equal("Button确定", 可见)
    End Sub

End Class
