' 替身（stand-in）：SOAP 服务 BookLibrary（网上图书馆的目录与按页取书）。客户端见 006_AlriTiamidalix/src/BookLibrary/Reference.vb。
' 图书放在 数据\图书\ 下；目录列表文件 数据\图书目录列表.xml 由 重新生成图书目录列表文件 从该文件夹生成：
'   <根目录 路径全称=""><目录 路径全称="\示例"><文件 路径全称="\示例\空白书.book"/></目录></根目录>
' 图书文件：文件头 (页数+2)×4 字节 = Int32 页数、各页长度（Int32）、Int32 0；其后依次是各页的图像。
' 未付费的用户取页时得到续费回复 255,0,0,255。
Imports System.IO
Imports System.Xml

Friend Class BookLibrary

    Private ReadOnly Property 图书目录 As String
        Get
            Return Path.Combine(服务器.数据目录, "图书")
        End Get
    End Property

    Private ReadOnly Property 目录列表文件 As String
        Get
            Return Path.Combine(服务器.数据目录, "图书目录列表.xml")
        End Get
    End Property

    Private Function 图书文件(ByVal 图书相对路径 As String) As String
        Return Path.Combine(图书目录, 图书相对路径.Replace("\", "/").TrimStart("/"c))
    End Function

    Public Function 重新生成图书目录列表文件() As String
        Dim 文档 As New XmlDocument
        文档.AppendChild(目录节点(文档, "根目录", 图书目录))
        文档.Save(目录列表文件)
        Return "图书目录列表文件已重新生成。"
    End Function

    Private Function 目录节点(ByVal 文档 As XmlDocument, ByVal 名称 As String, ByVal 文件夹 As String) As XmlElement
        Dim 节点 As XmlElement = 文档.CreateElement(名称)
        节点.SetAttribute("路径全称", 文件夹.Substring(图书目录.Length).Replace("/", "\"))
        For Each 子文件夹 As String In Directory.GetDirectories(文件夹).OrderBy(Function(名) 名)
            节点.AppendChild(目录节点(文档, "目录", 子文件夹))
        Next
        For Each 文件 As String In Directory.GetFiles(文件夹).OrderBy(Function(名) 名)
            Dim 文件节点 As XmlElement = 文档.CreateElement("文件")
            文件节点.SetAttribute("路径全称", 文件.Substring(图书目录.Length).Replace("/", "\"))
            节点.AppendChild(文件节点)
        Next
        Return 节点
    End Function

    Public Function 加载图书目录列表文件() As XmlNode
        If Not File.Exists(目录列表文件) Then 重新生成图书目录列表文件()
        Dim 文档 As New XmlDocument
        文档.Load(目录列表文件)
        Return 文档.DocumentElement
    End Function

    Public Function 获取页长集合(ByVal 图书相对路径 As String) As Long()
        Using 读 As New BinaryReader(File.OpenRead(图书文件(图书相对路径)))
            Dim 页长(读.ReadInt32 - 1) As Long
            For 页 As Integer = 0 To 页长.Length - 1
                页长(页) = 读.ReadInt32
            Next
            Return 页长
        End Using
    End Function

    ''' <summary>图书文件中 [首端位置, 末端位置) 的字节；未付费的用户得续费回复。</summary>
    Public Function 获取特定图书的特定页(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer) As Byte()
        If Not 聚星飞华Web服务.是否已付费(用户名) Then Return New Byte() {255, 0, 0, 255}
        Using 流 As FileStream = File.OpenRead(图书文件(图书相对路径))
            Dim 数据(CInt(Math.Min(末端位置, 流.Length) - 首端位置) - 1) As Byte
            流.Position = 首端位置
            流.Read(数据, 0, 数据.Length)
            Return 数据
        End Using
    End Function
End Class
