Imports Xunit
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Xml

Public Class Xml测试
    Private Const 源码 As String = "<?xml version=""1.0""?><书架><书 名=""水浒""><!-- 古典 --><作者>施耐庵</作者></书><书 名=""西游记""/></书架>"

    <Fact>
    Public Sub 读入后写出的代码再读入得到同样的树()
        Dim 文档 As New Xml文档
        文档.加载Xml源码(源码)
        Dim 书架 As Xml元素 = 文档.根元素
        Assert.Equal("书架", 书架.名称)
        Assert.Equal(2, 书架.子节点集.Count)
        Assert.Equal("西游记", CType(书架.尾节点.属性集(0), Xml属性).值)
        Assert.Equal("施耐庵", 书架.首节点("作者").内部代码)

        Dim 再读 As New Xml文档
        再读.加载Xml源码(文档.内部代码)
        Assert.Equal(文档.内部代码, 再读.内部代码)
        Assert.Equal(书架.外部代码, 再读.根元素.外部代码)
    End Sub

    <Fact>
    Public Sub 文本与其前后的兄弟节点都写出()
        Dim 文档 As New Xml文档
        文档.加载Xml源码("<a><b/>正文<c/></a>")
        Dim 代码 As String = 文档.根元素.内部代码
        Assert.Contains("<b/>", 代码)
        Assert.Contains("正文", 代码)
        Assert.Contains("<c/>", 代码)
        Assert.Contains("正文", 文档.根元素.外部代码)
        Assert.Contains("<c/>", 文档.根元素.外部代码)
    End Sub

    <Fact>
    Public Sub 元素副本保留属性的值()
        Dim 文档 As New Xml文档
        文档.加载Xml源码("<a><b x=""1"" y=""2""/></a>")
        Dim 副本 As Xml元素 = CType(文档.根元素.首节点.副本, Xml元素)
        Assert.Equal(文档.根元素.首节点.外部代码, 副本.外部代码)
        Assert.Equal("2", CType(副本.属性集(1), Xml属性).值)
    End Sub
End Class
