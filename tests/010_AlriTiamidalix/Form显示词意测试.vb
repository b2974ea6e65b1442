Imports Xunit

''' <summary>
''' Each test builds its own card, with a 测试主窗体 that records the pages it is asked to open.
''' </summary>
Public Class Form显示词意测试

    <Fact>
    Public Sub 查看全部打开单词的词典页并关闭卡片()
        Dim 主窗体 As New 测试主窗体
        Dim 卡片 As New Form显示词意 With {.主窗体 = 主窗体}
        卡片.Show()
        卡片.单词.Text = "hello"
        测试主窗体.引发(卡片.cmdShowAll, "OnClick", EventArgs.Empty)
        Assert.Equal(New String() {"http://dict.youdao.com/search?q=hello&ue=utf8&keyfrom=dict.index"}, 主窗体.打开的页面.ToArray())
        Assert.True(卡片.IsDisposed)
    End Sub

    <Fact>
    Public Sub 按住单词拖动卡片()
        Dim 卡片 As New Form显示词意 With {.主窗体 = New 测试主窗体}
        卡片.Show()
        Dim 左 As Integer = 卡片.Left
        测试主窗体.引发(卡片.单词, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 10, 5, 0))
        测试主窗体.引发(卡片.单词, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, 14, 5, 0))
        Assert.Equal(左 + 4, 卡片.Left)
        卡片.Close()
    End Sub
End Class
