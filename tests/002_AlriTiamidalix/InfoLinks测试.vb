Imports Xunit

Public Class InfoLinks测试
    <Fact>
    Public Sub 按标题找到第一个链接_按位置取链接()
        Dim 链接集 As New InfoLinks
        链接集.Add("http://a/", "甲")
        链接集.Add("http://b/", "乙")
        链接集.Add("http://c/", "乙")
        ' GetItem returns the first link whose title matches, so it gives b rather than c. An
        ' unknown title gives Nothing, and Item takes a zero-based position.
        Assert.Equal("http://b/", 链接集.GetItem("乙").Url)
        Assert.Null(链接集.GetItem("丙"))
        Assert.Equal("http://c/", 链接集.Item(2).Url)
        Assert.Equal(3, 链接集.Count)
    End Sub
End Class
