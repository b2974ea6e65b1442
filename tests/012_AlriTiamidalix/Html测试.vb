Imports Xunit
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Html

Public Class Html测试
    <Fact>
    Public Sub 加载源码建成元素树并逐个报告新添加的节点()
        Dim 文档 As New HTML文档
        Dim 报告 As New List(Of String)
        ' Only new-node notifications are recorded, each as parent name, ">", then node name.
        AddHandler 文档.文档已被更新, Sub(节点 As HTML节点, 类型 As HTML文档.文档更新类型)
                                      If 类型 = HTML文档.文档更新类型.新添加的节点 Then 报告.Add(节点.父节点.名称 & ">" & 节点.名称)
                                  End Sub
        文档.加载Html源码("<!DOCTYPE html>" & vbCrLf & "<html><body><div>甲</div><p>乙</p><img src=""a.png""><input type=""text""></body></html>")

        Dim html As HTML节点 = 文档.首节点
        Assert.IsType(Of HTMLhtml元素)(html)
        ' The body's children come out as the specific element classes, in source order.
        Assert.Equal({GetType(HTMLdiv元素), GetType(HTMLp元素), GetType(HTMLimg元素), GetType(HTMLinput元素)}, html("body").子节点集.Cast(Of HTML节点).Select(Function(子) 子.GetType))
        ' Reports arrive in source order, each node right after its parent. The root's parent is
        ' named "#document", text nodes are "#text", and img and input add no children.
        Assert.Equal({"#document>html", "html>body", "body>div", "div>#text", "body>p", "p>#text", "body>img", "body>input"}, 报告)
    End Sub

    <Fact>
    Public Sub 同名元素嵌套时各自闭合()
        Dim 文档 As New HTML文档
        文档.加载Html源码("<div><div>里<div>更里</div></div><span>旁</span></div>")
        Dim 外 As HTML节点 = 文档.首节点
        Assert.Equal(2, 外.子节点集.Count)
        Assert.Equal("span", 外.尾节点.名称)
        ' 外("div")("div") goes two levels down to the innermost div.
        Assert.Equal("更里", 外("div")("div").内部代码)
    End Sub

    <Fact>
    Public Sub 文本与元素兄弟按原顺序()
        Dim 文档 As New HTML文档
        文档.加载Html源码("<p>你好<b>世界</b>再见</p>")
        ' Text before and after the b element stays in place as separate text nodes.
        Assert.Equal({"#text", "b", "#text"}, 文档.首节点.子节点集.Cast(Of HTML节点).Select(Function(子) 子.名称))
        Assert.Equal("再见", CType(文档.首节点.尾节点, HTML文本).值)
    End Sub

    <Fact>
    Public Sub 注释与属性读入后原样写出()
        Dim 文档 As New HTML文档
        文档.加载Html源码("<div id=""头"" class=""甲 乙""><!-- 说明 --><a href=""b.htm"">链</a></div>")
        Dim div As HTML节点 = 文档.首节点
        Dim 注释 As HTML注释 = CType(div.首节点, HTML注释)
        ' The comment's content keeps its inner spaces.
        Assert.Equal(" 说明 ", 注释.内容)
        ' Attributes keep their source order.
        Assert.Equal({"id=头", "class=甲 乙"}, div.属性集.Cast(Of HTML属性).Select(Function(a) a.名称 & "=" & a.值))
        Assert.IsType(Of HTMLa元素)(div.尾节点)
        Dim 外部代码 As String = div.外部代码
        Assert.StartsWith("<div id=""头"" class=""甲 乙"">", 外部代码)
        Assert.Contains("<!-- 说明 -->", 外部代码)
        Assert.Contains("<a href=""b.htm"">", 外部代码)
    End Sub

    <Fact>
    Public Sub 未加引号的属性值和文本里的小于号都能读完()
        Dim 文档 As New HTML文档
        ' Loading runs on a background thread with a 5 second Join, so a loader that never
        ' finishes fails the test instead of hanging the run.
        Dim 读入 As New Threading.Thread(Sub() 文档.加载Html源码("<p>1 < 2<a href=x>链</a></p>"))
        读入.IsBackground = True
        读入.Start()
        Assert.True(读入.Join(5000))
        Dim a As HTML节点 = 文档.首节点("a")
        Assert.Equal("x", CType(a.属性集(0), HTML属性).值)
        ' The bare "<" is kept as text inside the paragraph.
        Assert.Contains("< 2", 文档.首节点.内部代码)
    End Sub

    <Fact>
    Public Sub 设置内部代码换掉原有的子节点()
        Dim 文档 As New HTML文档
        文档.加载Html源码("<div><p>旧</p></div>")
        文档.首节点.内部代码 = "<b>新</b>"
        Assert.Equal("b", Assert.Single(文档.首节点.子节点集.Cast(Of HTML节点)).名称)
    End Sub
End Class
