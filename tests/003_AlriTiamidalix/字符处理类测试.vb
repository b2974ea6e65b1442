Imports Xunit

Public Class 字符处理类测试
    <Fact>
    Public Sub 去掉文件名不能含的字符()
        ' Characters that are not allowed in Windows file names are dropped rather than replaced,
        ' while the space is kept.
        Assert.Equal("ab.txt", 字符处理类.文件名不合适字符处理("a:b?.txt"))
        Assert.Equal("标题 一.txt", 字符处理类.文件名不合适字符处理("\/*?:""<>|标题 一.txt"))
    End Sub
End Class
