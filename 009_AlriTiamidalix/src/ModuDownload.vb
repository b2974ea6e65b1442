''' <summary>
''' Downloads one fixed URL into one fixed local file, and resumes when the file already exists. The
''' local file's length sets both where writing starts and the byte range requested. The response is
''' then copied in 512-byte reads, and a message box reports either success or the exception text.
''' </summary>
Module ModuDownload

    '开始下载
    Public Sub 开始下载()

        '声明一个文件
        Dim fs As System.IO.FileStream
        '保存文件的长度
        Dim sLeng As Long
        '下载文件保存的绝对路径
        Dim sFile As String = "c:\\aa.zip"
        Dim sUrl As String = "http://www.xxxx.cn/xxxxx.zip" '资源下载地址
        sLeng = 0
        If System.IO.File.Exists(sFile) = True Then   '判断要保存的路径是否已有一个文件
            fs = System.IO.File.OpenWrite(sFile)      '如果有就打开
            sLeng = fs.Length
            ' OpenWrite leaves the position at 0, so seeking by the length from Current lands at
            ' the end of the file: a 1000-byte file continues at byte 1000.
            fs.Seek(sLeng, System.IO.SeekOrigin.Current)  '设置断点续传的新起点
        Else
            fs = New System.IO.FileStream(sFile, System.IO.FileMode.Create)    '创建一个新文件
            sLeng = 0
        End If
        Dim WebS As System.IO.Stream = Nothing
        Try
            Dim Req As Net.HttpWebRequest

            '创建对地址资源的WebRequest。
            Req = CType(System.Net.WebRequest.Create(sUrl), System.Net.HttpWebRequest)

            ' A new or empty file requests the whole resource; otherwise only bytes from sLeng on
            ' are requested, which matches the append point.
            If sLeng > 0 Then    '如果这个保存的文件长度大于0，设置http的http的头
                '从sLeng以后向资源发送请求
                Req.AddRange(CInt(sLeng))
            End If
            '获取请求的响应。
            WebS = Req.GetResponse.GetResponseStream() '取得响应流
            '创建缓冲区
            Dim by(512) As Byte
            '实际收到字节数
            Dim getByteSize As Integer = 0
            '循环读取，从资源流读到本地流
            '每次收到字节数
            getByteSize = WebS.Read(by, 0, 512)
            While getByteSize > 0
                fs.Write(by, 0, getByteSize)  '写入文档到本地
                getByteSize = WebS.Read(by, 0, 512)
            End While
            fs.Close() '关闭输入流
            WebS.Close()   '关闭WEB流
            MsgBox("下载完成")
        Catch ex As Exception
            ' fs is opened before the Try, so it is always set here; WebS is still Nothing if the
            ' request itself failed.
            fs.Close() '关闭输入流
            If WebS IsNot Nothing Then WebS.Close()   '关闭WEB流
            MsgBox("下载过程中出现错误:" + ex.ToString())
        End Try
    End Sub

End Module
