Imports System.IO
Imports System.Net
Imports System.Text
Imports Xunit
Imports AlriTia.midalix.浏览器.内核.浏览器控件库.网页控件.元素控件

Public Class 浏览器测试
    ''' <summary>
    ''' Pages are written to disk and served over HTTP in GB2312, so the browser has to decode that
    ''' encoding.
    ''' </summary>
    Private Shared ReadOnly GB2312 As Encoding = Encoding.GetEncoding("GB2312")

    Private Shared Function 写入页面(源码 As String) As String
        ' A GUID file name keeps each test's page separate in the temp folder.
        Dim 路径 As String = Path.Combine(Path.GetTempPath, Guid.NewGuid.ToString & ".htm")
        File.WriteAllText(路径, 源码, GB2312)
        Return 路径
    End Function

    Private Shared Function 新浏览器() As 浏览器
        Return New 浏览器 With {.Size = New Size(400, 300)}
    End Function

    Private Shared Function 取Body(页面 As 浏览器) As Body元素控件
        ' This assumes the page window's first child is the Html control and that control's first
        ' child is Body. Assert.IsType fails otherwise and returns the typed control.
        Dim html As Html元素控件 = Assert.IsType(Of Html元素控件)(页面.页面窗口.子元素集(0))
        Return Assert.IsType(Of Body元素控件)(html.子元素集(0))
    End Function

    <Fact>
    Public Sub 转向本地文件建成元素控件并画出各自的方框()
        Dim 页面 As 浏览器 = 新浏览器()
        页面.转向(写入页面("<!DOCTYPE html>" & vbCrLf & "<html><head><title>题</title></head><body><div>甲</div><p>乙</p><img src=""a.png""><input type=""text""></body></html>"))

        Dim body As Body元素控件 = 取Body(页面)
        ' Each tag becomes its own element control class, and the text inside the div becomes a
        ' 文本单元.
        Assert.Equal({GetType(Div元素控件), GetType(P元素控件), GetType(Img元素控件), GetType(Input元素控件)}, body.子元素集.Select(Function(子) 子.GetType))
        Dim 文本 As 文本单元 = Assert.IsType(Of 文本单元)(body.子元素集(0).子元素集(0))
        Assert.Equal("甲", 文本.文本)

        Using 画布 As New Bitmap(400, 300), g As Graphics = Graphics.FromImage(画布)
            CType(页面.页面窗口.子元素集(0), Html元素控件).绘制外观(g)
            Dim div = body.子元素集(0), p = body.子元素集(1), img = body.子元素集(2), input = body.子元素集(3)
            Assert.True(div.顶 < p.顶 AndAlso p.顶 < img.顶 AndAlso img.顶 < input.顶)
            ' Each box is sampled just inside its own edge, which pins one colour per element
            ' type: dark blue for the div, white for the p, light blue for the img and lime for
            ' the input.
            Assert.Equal(Color.DarkBlue.ToArgb, 画布.GetPixel(div.左 + div.宽 - 2, div.顶 + 1).ToArgb)
            Assert.Equal(Color.White.ToArgb, 画布.GetPixel(p.左 + p.宽 - 2, p.顶 + 1).ToArgb)
            Assert.Equal(Color.LightBlue.ToArgb, 画布.GetPixel(img.左 + 1, img.顶 + 1).ToArgb)
            Assert.Equal(Color.Lime.ToArgb, 画布.GetPixel(input.左 + 1, input.顶 + 1).ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub 再次转向时新页面的窗口在旧页面之上()
        Dim 页面 As 浏览器 = 新浏览器()
        页面.转向(写入页面("<html><body><p>旧</p></body></html>"))
        页面.转向(写入页面("<html><body><div>新</div></body></html>"))
        ' The second 转向 adds another Html control at index 1 instead of replacing the first. The
        ' child found at (10,10) is that newer one.
        Dim 新html As Html元素控件 = Assert.IsType(Of Html元素控件)(页面.页面窗口.子元素集(1))
        Dim 页面窗口控件 As Control = Control.FromHandle(页面.页面窗口.Handle)
        Assert.Equal(新html.Handle, 页面窗口控件.GetChildAtPoint(New Point(10, 10)).Handle)
    End Sub

    <Fact>
    Public Sub 转向http地址取回网页()
        ' A random port from 20000 to 29999 makes a clash with a port already in use less likely.
        Dim 端口 As Integer = 20000 + New Random().Next(10000)
        Using 服务器 As New HttpListener
            服务器.Prefixes.Add("http://127.0.0.1:" & 端口 & "/")
            服务器.Start()
            服务器.BeginGetContext(Sub(结果)
                                  Dim 上下文 = 服务器.EndGetContext(结果)
                                  Dim 内容() As Byte = GB2312.GetBytes("<html><body><p>远程</p></body></html>")
                                  上下文.Response.OutputStream.Write(内容, 0, 内容.Length)
                                  上下文.Response.Close()
                              End Sub, Nothing)
            Dim 页面 As 浏览器 = 新浏览器()
            页面.转向("http://127.0.0.1:" & 端口 & "/页面.htm")
            ' The assertions run right after 转向, which relies on the page having been fetched and
            ' built by the time it returns.
            Dim 段落 As P元素控件 = Assert.IsType(Of P元素控件)(取Body(页面).子元素集(0))
            Assert.Equal("远程", CType(段落.子元素集(0), 文本单元).文本)
        End Using
    End Sub

    <Fact>
    Public Sub 源码以尖括号结尾时照样转向()
        Dim 页面 As 浏览器 = 新浏览器()
        页面.转向(写入页面("<?xml version=""1.0""?><"))
        ' Source that ends in a lone "<" after an XML declaration leaves the page window with no
        ' child elements.
        Assert.Empty(页面.页面窗口.子元素集)
    End Sub
End Class
