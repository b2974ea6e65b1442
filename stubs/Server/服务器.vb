' 替身（stand-in）服务器：pritevia 调用的外部服务器在这里拿不到，本程序在本机 127.0.0.1 上代替它们。
'   http://127.0.0.1:20080/StarService.asmx    SOAP 聚星飞华Web服务（命名空间 http://www.alritia.com/）
'   http://127.0.0.1:20080/BookLibrary.asmx    SOAP BookLibrary（命名空间 http://alritia.com/）
'   http://127.0.0.1:20080/EnglishChinese.asmx SOAP EnglishChinese（命名空间 http://WebXml.com.cn/）
'   http://127.0.0.1:20080/AlriTia/…           普通文件：远程配置（AlriTiaConfig.asp）、RSS 新闻、横幅图片、升级包（数据\网站\ 下）
'   TCP 127.0.0.1:20090                        即时通迅服务器（协议见 即时通迅服务.vb）
' 数据只存在内存里（注册的用户、评论、付费标记）；词表、图书、网站文件在输出目录的 数据\ 下。
' 计费只答"未付费/已过期"；只有测试自己的调用 http://127.0.0.1:20080/test/paid?user=用户名 能把某用户标为已付费。
'
' 启动：
'   命令行：  mono stubs/Server/bin/Debug/net48/pritevia替身服务器.exe     （一直运行，直到进程被结束）
'   测试里：  引用 stubs/Server/Server.vbproj，调用 pritevia替身服务器.服务器.启动()（同一进程内，可重复调用；
'             端口已被另一个替身服务器占用时就用那一个）。
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Serialization

Public Module 服务器

    Public Const HTTP地址 As String = "http://127.0.0.1:20080/"

    Private ReadOnly 锁 As New Object
    Private 监听器 As HttpListener

    ''' <summary>路径（小写）→ 服务对象与其 SOAP 命名空间。</summary>
    Private ReadOnly 服务表 As New Dictionary(Of String, KeyValuePair(Of Object, String)) From {
        {"/starservice.asmx", New KeyValuePair(Of Object, String)(New 聚星飞华Web服务, "http://www.alritia.com/")},
        {"/booklibrary.asmx", New KeyValuePair(Of Object, String)(New BookLibrary, "http://alritia.com/")},
        {"/englishchinese.asmx", New KeyValuePair(Of Object, String)(New EnglishChinese, "http://WebXml.com.cn/")}}

    ''' <summary>本程序数据文件所在的文件夹（输出目录下的 数据）。</summary>
    Public ReadOnly Property 数据目录 As String
        Get
            Return Path.Combine(Path.GetDirectoryName(GetType(服务器).Assembly.Location), "数据")
        End Get
    End Property

    Public Sub Main()
        启动()
        If 监听器 Is Nothing Then
            Console.WriteLine("端口 20080 已被占用（另一个替身服务器在运行？）")
            Return
        End If
        Console.WriteLine("pritevia 替身服务器：" & HTTP地址 & "，即时通迅 127.0.0.1:" & 即时通迅服务.端口)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>在后台线程上开始监听 HTTP 与即时通迅端口；已在运行（本进程或别的进程）时什么也不做。</summary>
    Public Sub 启动()
        SyncLock 锁
            If 监听器 IsNot Nothing Then Return
            Dim 新监听器 As New HttpListener
            新监听器.Prefixes.Add(HTTP地址)
            Try
                新监听器.Start()
            Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is Sockets.SocketException
                Return ' 端口已被另一个替身服务器占用
            End Try
            监听器 = 新监听器
            即时通迅服务.启动()
            Dim 线程 As New Thread(AddressOf 接收请求) With {.IsBackground = True, .Name = "替身服务器HTTP"}
            线程.Start()
        End SyncLock
    End Sub

    Private Sub 接收请求()
        Do
            Dim 上下文 As HttpListenerContext
            Try
                上下文 = 监听器.GetContext()
            Catch ex As Exception
                Return
            End Try
            ThreadPool.QueueUserWorkItem(AddressOf 处理请求, 上下文)
        Loop
    End Sub

    Private Sub 处理请求(ByVal 状态 As Object)
        Dim 上下文 As HttpListenerContext = 状态
        Dim 回应 As HttpListenerResponse = 上下文.Response
        Try
            Dim 路径 As String = Uri.UnescapeDataString(上下文.Request.Url.AbsolutePath)
            ' The operation comes from the name of the first element in the SOAP Body, and the
            ' SOAPAction header is ignored. Real ASP.NET .asmx services route by SOAPAction by
            ' default. A GET to an .asmx path does not return an ASMX help page or WSDL here. It
            ' falls through to file serving and gets 404 unless a file by that name exists under
            ' 数据\网站.
            If 服务表.ContainsKey(路径.ToLowerInvariant) AndAlso 上下文.Request.HttpMethod = "POST" Then
                处理SOAP(上下文, 服务表(路径.ToLowerInvariant))
            ElseIf 路径.ToLowerInvariant = "/test/paid" Then
                聚星飞华Web服务.设为已付费(上下文.Request.QueryString("user"))
                写出(回应, 200, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes("OK"))
            Else
                处理文件(上下文, 路径)
            End If
        Catch ex As Exception
            Try
                写出(回应, 500, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes(ex.Message))
            Catch
            End Try
        End Try
    End Sub

    Private Sub 写出(ByVal 回应 As HttpListenerResponse, ByVal 状态码 As Integer, ByVal 类型 As String, ByVal 内容 As Byte())
        回应.StatusCode = 状态码
        回应.ContentType = 类型
        回应.ContentLength64 = 内容.Length
        回应.OutputStream.Write(内容, 0, 内容.Length)
        回应.Close()
    End Sub

#Region "SOAP"
    ''' <summary>SOAP 1.1 文档/literal/wrapped：Body 的第一个元素名是操作名，其子元素是参数；调用服务对象的同名方法，
    ''' 结果以 XmlSerializer 写成 操作名Result（DataTable/DataSet 写成架构 + diffgram，与 .NET 的 Web 服务相同）。</summary>
    Private Sub 处理SOAP(ByVal 上下文 As HttpListenerContext, ByVal 服务 As KeyValuePair(Of Object, String))
        Dim 请求 As New XmlDocument
        请求.Load(上下文.Request.InputStream)
        Dim 命名空间 As New XmlNamespaceManager(请求.NameTable)
        命名空间.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/")
        Dim 操作 As XmlElement = 请求.SelectSingleNode("/soap:Envelope/soap:Body/*", 命名空间)
        Dim 方法 As MethodInfo = 服务.Key.GetType.GetMethod(操作.LocalName)
        Dim 文本 As New StringWriter
        Using 写 As XmlWriter = XmlWriter.Create(文本, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            写.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            写.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            Try
                If 方法 Is Nothing Then Throw New MissingMethodException(操作.LocalName)
                Dim 参数 As New List(Of Object)
                For Each 形参 As ParameterInfo In 方法.GetParameters
                    Dim 节点 As XmlNode = 操作.SelectSingleNode("*[local-name()='" & 形参.Name & "']")
                    参数.Add(转换参数(节点, 形参.ParameterType))
                Next
                Dim 结果 As Object = 方法.Invoke(服务.Key, 参数.ToArray)
                写.WriteStartElement(操作.LocalName & "Response", 服务.Value)
                If TypeOf 结果 Is XmlNode Then
                    写.WriteStartElement(操作.LocalName & "Result", 服务.Value)
                    CType(结果, XmlNode).WriteTo(写)
                    写.WriteEndElement()
                Else
                    Dim 序列化器 As New XmlSerializer(方法.ReturnType, New XmlRootAttribute(操作.LocalName & "Result") With {.Namespace = 服务.Value})
                    序列化器.Serialize(写, 结果)
                End If
                写.WriteEndElement()
            Catch ex As Exception
                Dim 原因 As Exception = If(TypeOf ex Is TargetInvocationException, ex.InnerException, ex)
                写.WriteStartElement("soap", "Fault", "http://schemas.xmlsoap.org/soap/envelope/")
                写.WriteElementString("faultcode", "soap:Server")
                写.WriteElementString("faultstring", 原因.Message)
                写.WriteEndElement()
                上下文.Response.StatusCode = 500
            End Try
            写.WriteEndElement()
            写.WriteEndElement()
        End Using
        Dim 回应 As HttpListenerResponse = 上下文.Response
        写出(回应, If(回应.StatusCode = 500, 500, 200), "text/xml; charset=utf-8", Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" & 文本.ToString))
    End Sub

    Private Function 转换参数(ByVal 节点 As XmlNode, ByVal 类型 As Type) As Object
        If 节点 Is Nothing Then Return If(类型.IsValueType, Activator.CreateInstance(类型), Nothing)
        Select Case Type.GetTypeCode(类型)
            Case TypeCode.String : Return 节点.InnerText
            Case TypeCode.Boolean : Return XmlConvert.ToBoolean(节点.InnerText)
            Case Else : Return Convert.ChangeType(节点.InnerText, 类型, Globalization.CultureInfo.InvariantCulture)
        End Select
    End Function
#End Region

#Region "普通文件"
    ''' <summary>数据\网站\ 下的文件；AlriTiaConfig.asp 按 PageType 答远程配置或下载站点配置。</summary>
    Private Sub 处理文件(ByVal 上下文 As HttpListenerContext, ByVal 路径 As String)
        Dim 网站目录 As String = Path.Combine(数据目录, "网站")
        If 路径.ToLowerInvariant = "/alritia/alritiaconfig.asp" Then
            路径 = If(上下文.Request.QueryString("PageType") = "DownloadSites", "/AlriTia/DownloadSites.xml", "/AlriTia/AlriTiaConfig.xml")
        End If
        Dim 文件 As String = Path.GetFullPath(Path.Combine(网站目录, 路径.TrimStart("/"c)))
        If Not 文件.StartsWith(网站目录) OrElse Not File.Exists(文件) Then
            写出(上下文.Response, 404, "text/plain; charset=utf-8", Encoding.UTF8.GetBytes("Not Found"))
            Return
        End If
        Dim 类型 As String
        Select Case Path.GetExtension(文件).ToLowerInvariant
            Case ".xml" : 类型 = "text/xml"
            Case ".png" : 类型 = "image/png"
            Case Else : 类型 = "application/octet-stream"
        End Select
        写出(上下文.Response, 200, 类型, File.ReadAllBytes(文件))
    End Sub
#End Region
End Module
