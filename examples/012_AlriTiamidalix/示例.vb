Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Xml
Imports AlriTia.midalix.浏览器.内核.扩展标记类库.Html

Module 示例
    Sub Main()
        Dim XD As New Xml文档
        XD.加载Xml源码("<?xml version=""1.0""?><书架><书 名=""水浒""><!-- 古典 -->施耐庵</书><书 名=""西游记""/></书架>")
        Console.WriteLine("根元素：" & XD.根元素.名称)
        ' 属性集(0) is each book's first attribute, 名, cast to Xml属性 so its 值 can be read.
        For Each 书 As Xml节点 In XD.根元素
            Console.WriteLine("  子节点 " & 书.名称 & "，属性「名」＝" & CType(书.属性集(0), Xml属性).值)
        Next
        Console.WriteLine("Xml 内部代码：" & vbCrLf & XD.内部代码)
        Console.WriteLine("Xml 根元素外部代码：" & vbCrLf & XD.根元素.外部代码)

        Dim HD As New HTML文档
        ' 加载Html源码 strips the DOCTYPE before parsing. img and input are written without closing
        ' tags.
        HD.加载Html源码("<!DOCTYPE html><html><body><div id=""头"">你好<b>世界</b></div><p>段落</p><img src=""a.png""><input type=""text""></body></html>")
        Dim html As HTML节点 = HD.首节点
        Console.WriteLine("HTML 根元素：" & html.名称 & "（" & html.GetType.Name & "）")
        ' Each child of body prints its name and runtime class, which shows which specialised
        ' element class was created for it.
        For Each 子 As HTML节点 In html("body")
            Console.WriteLine("  body 的子节点 " & 子.名称 & "（" & 子.GetType.Name & "）")
        Next
        Console.WriteLine("div 的内部代码：" & vbCrLf & html("body")("div").内部代码)
        Console.WriteLine("HTML 外部代码：" & vbCrLf & html.外部代码)
    End Sub
End Module
