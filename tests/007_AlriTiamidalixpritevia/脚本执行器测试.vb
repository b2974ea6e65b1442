Imports Xunit

''' <summary>脚本执行器按 ConfigDLL\脚本执行器配置文件.dll 的设置编译并运行字符串里的 C# 脚本。</summary>
Public Class 脚本执行器测试

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this list starts empty every time.
    ''' </summary>
    Private ReadOnly 错误 As New List(Of String)

    Private Function 新执行器() As 脚本执行器
        准备程序目录()
        Dim 执行器 As New 脚本执行器
        ' Records only the message text of each error; the exception is ignored.
        AddHandler 执行器.出现错误, Sub(信息, ex) 错误.Add(信息)
        Return 执行器
    End Function

    <Fact>
    Public Sub 运行字符串里的脚本的入口点()
        Dim 执行器 As 脚本执行器 = 新执行器()
        ' The language element gives the language and the entry point; the code sits in a CDATA
        ' section. A successful load returns True.
        Assert.True(执行器.从字符串加载脚本("<script><language name=""C#"" entryPoint=""相加"" /><scriptCode><![CDATA[public static class 脚本 { public static int 相加(int a, int b) { return a + b; } }]]></scriptCode></script>"))
        ' The first argument is Nothing and the rest are passed to 相加: 2 + 3 gives 5.
        Assert.Equal(5, 执行器.运行脚本(Nothing, 2, 3))
        ' 只有警告（未用的变量）的脚本照样加载
        Assert.True(执行器.从字符串加载脚本("<script><language name=""C#"" entryPoint=""相减"" /><scriptCode><![CDATA[public static class 脚本 { public static int 相减(int a, int b) { int 未用; return a - b; } }]]></scriptCode></script>"))
        ' The newly loaded script replaces the old one: 2 − 3 gives −1.
        Assert.Equal(-1, 执行器.运行脚本(Nothing, 2, 3))
        Assert.Empty(错误)
    End Sub

    <Fact>
    Public Sub 编译错误报告出来且运行得到错误返回值()
        Dim 执行器 As 脚本执行器 = 新执行器()
        执行器.从字符串加载脚本("<script><scriptCode>public static class 脚本 { public static int Main() { return 不存在; } }</scriptCode></script>")
        ' The script names no language or entry point and refers to an undefined name, so it fails
        ' to compile, and running it returns the class's error value.
        Assert.Equal(脚本执行器.无返回值或错误的返回值, 执行器.运行脚本())
        Assert.Contains(错误, Function(信息) 信息.StartsWith("编译错误："))
    End Sub
End Class
