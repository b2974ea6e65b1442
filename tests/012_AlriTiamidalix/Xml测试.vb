Imports Xunit
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Xml

Public Class Xml测试
    ''' <summary>
    ''' One book has a comment and a child element, and the other is self-closing, so the round trip
    ''' covers both forms.
    ''' </summary>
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
        ' Writing out, reading back and writing out again must give identical text.
        Assert.Equal(文档.内部代码, 再读.内部代码)
        Assert.Equal(书架.外部代码, 再读.根元素.外部代码)
    End Sub

    <Fact>
    Public Sub 文本与其前后的兄弟节点都写出()
        Dim 文档 As New Xml文档
        文档.加载Xml源码("<a><b/>正文<c/></a>")
        ' Checks that text between two elements is written out along with both of its siblings.
        Dim 代码 As String = 文档.根元素.内部代码
        Assert.Contains("<b/>", 代码)
        Assert.Contains("正文", 代码)
        Assert.Contains("<c/>", 代码)
        Assert.Contains("正文", 文档.根元素.外部代码)
        Assert.Contains("<c/>", 文档.根元素.外部代码)

        ' 标记前面的文本排在它前面
        Dim 文本在前 As New Xml文档
        文本在前.加载Xml源码("<a>正文<b/></a>")
        ' Text that comes before the first element is the first child.
        Assert.Equal("正文", CType(文本在前.根元素.首节点, Xml文本).值)
        Assert.Equal("b", 文本在前.根元素.尾节点.名称)
    End Sub

    <Fact>
    Public Sub 缺了结束标记的元素也能读完()
        Dim 文档 As New Xml文档
        ' The b element is never closed. The background thread with a 5 second Join catches a
        ' loader that never finishes.
        Dim 读入 As New Threading.Thread(Sub() 文档.加载Xml源码("<a><b>x</a>"))
        读入.IsBackground = True
        读入.Start()
        Assert.True(读入.Join(5000))
        Assert.Equal("b", 文档.根元素.首节点.名称)
    End Sub

    <Fact>
    Public Sub 设置内部代码换掉原有的子节点()
        Dim 文档 As New Xml文档
        文档.加载Xml源码("<a><b/></a>")
        文档.根元素.内部代码 = "<c/>"
        Assert.Equal("c", Assert.Single(文档.根元素.子节点集.Cast(Of Xml节点)).名称)
    End Sub

    <Fact>
    Public Sub 元素副本保留属性的值()
        Dim 文档 As New Xml文档
        文档.加载Xml源码("<a><b x=""1"" y=""2""/></a>")
        ' 副本 must copy the attribute values, not just the names.
        Dim 副本 As Xml元素 = CType(文档.根元素.首节点.副本, Xml元素)
        Assert.Equal(文档.根元素.首节点.外部代码, 副本.外部代码)
        Assert.Equal("2", CType(副本.属性集(1), Xml属性).值)

        ' 空值、不加引号的值和重复的属性名
        文档 = New Xml文档
        文档.加载Xml源码("<a><b x="""" y=""2"" z=3 y=""4""></b></a>")
        Dim 属性集 = 文档.根元素.首节点.属性集.Cast(Of Xml属性).ToList
        ' A repeated name is not added again, so only three attributes remain.
        Assert.Equal({"x", "y", "z"}, 属性集.Select(Function(属性) 属性.名称))
        ' The first y value, "2", is kept. The empty value of x is kept as "", and the unquoted 3
        ' reads as "3".
        Assert.Equal({"", "2", "3"}, 属性集.Select(Function(属性) 属性.值))
    End Sub
End Class
