' A user control that displays a book stored as a sequence of page images, read either from a
' local file or page by page from a library web service. Opening a book reads its header of
' per-page byte lengths, and 页定位 then turns a page number into a byte offset by summing the
' lengths of earlier pages. Each page change goes through 打开页面, which starts a worker thread
' running the local or remote loader and pumps messages until that thread clears 正在网络通信, then
' shows 当前页 at the current zoom. Remote pages go into a cache of up to 20 entries, which the back
' and forward buttons walk through. Login, full screen, closing and address changes are raised as
' events for the host to handle.
Imports System.Threading
Imports System.Net
Imports System.Collections.ObjectModel
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库

Public Class 阅读控件
    Implements 聚星飞华控件接口Version_1_0

    Public Event 登录(ByRef 是否成功登录 As Boolean) Implements 聚星飞华控件接口Version_1_0.登录
    Public Event 获取登录状态(ByRef 是否已经登录 As Boolean, ByRef 用户名 As String) Implements 聚星飞华控件接口Version_1_0.获取登录状态
    Public Event 打开新页面(ByVal Url As String, ByVal 是否激活新页面 As Boolean) Implements 聚星飞华控件接口基.打开新页面
    Public Event 关闭本页面() Implements 聚星飞华控件接口基.关闭本页面
    Friend Event 转向付款页面(ByVal Url As String)   '选择打开或存储图书后，如果权限不足就自动转入付款页面
    Public Event 设置全屏(ByVal 是否全屏显示 As Boolean) Implements 聚星飞华控件接口Version_1_0.设置全屏
    Public Event 更新页面地址(ByVal URL地址 As String) Implements 聚星飞华控件接口Version_1_0.更新页面地址


    ''' <summary>
    ''' The button's Checked state is passed on as the requested full-screen state.
    ''' </summary>
    Private Sub ToolStripButton全屏_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton全屏.Click
        RaiseEvent 设置全屏(ToolStripButton全屏.Checked)
    End Sub

    ''' <summary>
    ''' Full screen is switched off first, and then the host is asked to close the page.
    ''' </summary>
    Private Sub ToolStripButton关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton关闭.Click
        RaiseEvent 设置全屏(False)
        RaiseEvent 关闭本页面()
    End Sub

#Region "工具栏事件：翻页操作，即重绘阅读窗口"
    Private Sub ToolStripButton最前页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton最前页.Click
        打开页面(1)  '打开指定页
        竖滚动条.Value = 0
    End Sub

    Private Sub ToolStripButton上一页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton上一页.Click
        ' The scroll bar is set to Maximum even on page 1, so going back always shows the bottom
        ' of a page.
        If 当前页码 > 1 Then
            打开页面(当前页码 - 1) '打开指定页
        End If
        竖滚动条.Value = 竖滚动条.Maximum
    End Sub

    Private Sub ToolStripButton下一页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton下一页.Click
        ' 页长集合.Count is the page count, so this stops at the last page.
        If 当前页码 < 页长集合.Count Then
            打开页面(当前页码 + 1) '打开指定页
        End If
        竖滚动条.Value = 0
    End Sub

    Private Sub ToolStripButton最后页_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton最后页.Click
        打开页面(页长集合.Count) '打开指定页
        竖滚动条.Value = 0
    End Sub

    ''' <summary>
    ''' Val reads the leading number of the text. The test accepts only whole numbers from 1 to the
    ''' page count, so "3.5" fails the Int check and "0" fails the lower bound. Invalid input is
    ''' ignored without a message.
    ''' </summary>
    Private Sub ToolStripButton确定转向_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton确定转向.Click
        '检查页码的合法性

        If Val(Text转至页码.Text) <= 页长集合.Count AndAlso Val(Text转至页码.Text) >= 1 AndAlso Val(Text转至页码.Text) = Int(Val(Text转至页码.Text)) Then
            打开页面(CInt(Val(Text转至页码.Text)))
            竖滚动条.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Reopens the page one slot earlier in 页面缓存. Out of range, the collection throws, the
    ''' exception is caught and the index stays put, because the decrement runs only after 打开页面
    ''' returns. A cache hit in 加载远程页面 leaves the index alone, so only this line moves it.
    ''' </summary>
    Private Sub ToolStripButton后退_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton后退.Click
        Try
            打开页面(页面缓存(当前缓存Index定位 - 1).页码)
            当前缓存Index定位 -= 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the back button, stepping one slot later in 页面缓存.
    ''' </summary>
    Private Sub ToolStripButton前进_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton前进.Click
        Try
            打开页面(页面缓存(当前缓存Index定位 + 1).页码)
            当前缓存Index定位 += 1
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The box holds a percentage. A zero, negative or non-numeric entry is replaced by the current
    ''' zoom, e.g. 0.75 shows as 75.
    ''' </summary>
    Private Sub ToolStripButton确定比例_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton确定比例.Click
        If Val(Text显示比例.Text) > 0 Then
            图像按比例显示(Val(Text显示比例.Text) / 100)
        Else
            Text显示比例.Text = Math.Floor(当前显示比例 * 100)
        End If

    End Sub

    ''' <summary>
    ''' Adds five percentage points, with no upper limit.
    ''' </summary>
    Private Sub ToolStripButton放大_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton放大.Click
        图像按比例显示(当前显示比例 + 0.05)
    End Sub

    Private Sub ToolStripButton缩小_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton缩小.Click
        ' Steps are 5 points above 25% and 1 point from 25% down, and shrinking stops at or below
        ' 10%. For example, 0.25 is not above 0.25, so it goes to 0.24, and 0.11 goes to 0.10,
        ' where it stops.
        If 当前显示比例 > 0.25 Then
            图像按比例显示(当前显示比例 - 0.05)
        ElseIf 当前显示比例 > 0.1 Then
            图像按比例显示(当前显示比例 - 0.01)
        End If

    End Sub

    '图像按指定的倍数显示，并自动调整面板的位置
    Private Sub 图像按比例显示(ByVal 倍数 As Single)
        ' Centres Pic horizontally at the new size and keeps its Top. With a panel 800 wide and an
        ' image 1000 wide at 0.5, the width is 500 and Left is 150. Before any page is loaded,
        ' .Image is Nothing, so the call throws and the exception is swallowed.
        Try
            当前显示比例 = 倍数
            Text显示比例.Text = Math.Floor(当前显示比例 * 100)
            With Pic
                .SetBounds(CInt((PanelReader.Width - .Image.Width * 倍数) / 2), Pic.Top, .Image.Width * 倍数, .Image.Height * 倍数)
                ' The scroll range grows as 10 raised to the height ratio: a page twice the panel
                ' height gives Maximum 100, and three times gives 1000.
                If .Height > PanelReader.Height Then
                    竖滚动条.Visible = True
                    竖滚动条.Maximum = CInt(10 ^ (.Height / PanelReader.Height))
                Else
                    竖滚动条.Visible = False
                End If
            End With
            竖滚动条开始调整()
        Catch ex As Exception

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Both ValueChanged and Scroll reposition the page, so changes made in code (page turns, the
    ''' mouse wheel) move it as well.
    ''' </summary>
    Private Sub 竖滚动条_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 竖滚动条.ValueChanged
        竖滚动条开始调整()
    End Sub

    Private Sub 竖滚动条_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles 竖滚动条.Scroll
        竖滚动条开始调整()

    End Sub

    '解决所有问题的关键算法
    Private Function 页定位(ByVal 页码 As Integer) As Long
        页定位 = 文件体开始位置
        ' The offset is the body start plus the lengths of all earlier pages. With lengths 100 and
        ' 200, page 3 starts at body start + 300. Page 1 is the body start, and zero or negative
        ' pages throw.
        If 页码 > 1 Then
            For tmp As Integer = 0 To 页码 - 1 - 1
                页定位 += 页长集合(tmp)       '第NPage页的开始位置！
            Next
        ElseIf 页码 = 1 Then
            页定位 = 文件体开始位置
        Else
            Throw New Exception("页码不能为零或负数！")
        End If
    End Function


    ''' <summary>
    ''' Top runs from 0 at Value 0 to -(Pic.Height - panel/1.5) at Maximum, so at the end the page
    ''' bottom sits two thirds down the panel. For example, Pic 1500 tall and panel 600 give a Top
    ''' of -1100 and a bottom at 400.
    ''' </summary>
    Private Sub 竖滚动条开始调整()
        '实现滚动
        Pic.Top = CInt(-((Pic.Height - PanelReader.Height / 1.5)) * (竖滚动条.Value / 竖滚动条.Maximum))
    End Sub

    ''' <summary>
    ''' Written by the loaders on the worker thread and read by 打开页面 after the wait loop ends.
    ''' </summary>
    Private 当前页 As Image
    Private 当前页码 As Integer

    ''' <summary>
    ''' Stays open while the control lives and is closed in the Disposed handler.
    ''' </summary>
    Private 当前图书文件 As System.IO.FileStream
    ''' <summary>
    ''' The header is a page-count Int32, one Int32 per page and four more bytes, so 10 pages put
    ''' the body at (1+10+1)*4 = 48.
    ''' </summary>
    Private 文件体开始位置 As Long
    Private Const 缓存大小 As Integer = 512

    ''' <summary>
    ''' Index 0 holds the length of page 1.
    ''' </summary>
    Private 页长集合 As New Collection(Of Long)
    Private Const 页面缓存总页数上限 As Integer = 20 '建立页面缓存
    Private Structure 页面信息
        Public 页码 As Integer
        Public 数据 As Image
    End Structure
    ''' <summary>
    ''' Holds at most 页面缓存总页数上限 entries, and the oldest entry is removed first.
    ''' </summary>
    Private 页面缓存 As New Collection(Of 页面信息)
    ''' <summary>
    ''' Points at the cache slot of the page currently shown.
    ''' </summary>
    Private 当前缓存Index定位 As Integer = 0 '建立页面缓存


#Region "本地阅读"
    ''' <summary>
    ''' Any failure (bad page number, short file, undecodable image) leaves 当前页 as Nothing, so 打开页面
    ''' keeps the previous image.
    ''' </summary>
    Private Sub 加载本地页面(ByVal 页码 As Integer)
        当前页码 = 页码
        Try
            '最后一页读到文件末尾，与远程阅读的范围相同
            Dim page As Long = 页定位(页码)
            Dim next_page As Long = 当前图书文件.Length
            ' The last page reads to the end of the file; any other page reads exactly its own
            ' length, e.g. offset 300 and length 200 read bytes 300 to 499.
            If 页码 <> 页长集合.Count Then next_page = page + 页长集合(页码 - 1)
            Dim 数据(CInt(next_page - page) - 1) As Byte
            当前图书文件.Seek(page, IO.SeekOrigin.Begin)
            当前图书文件.Read(数据, 0, 数据.Length)
            当前页 = System.Drawing.Image.FromStream(New System.IO.MemoryStream(数据))
        Catch ex As Exception
            当前页 = Nothing
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Set by 打开页面 and cleared by the worker thread when loading ends.
    ''' </summary>
    Private 正在网络通信 As Boolean = False
#Region "远程阅读"
    Private 页长() As Long
    ''' <summary>
    ''' The cache is searched by page number first. A hit is shown without a network call and
    ''' without moving 当前缓存Index定位.
    ''' </summary>
    Private Sub 加载远程页面(ByVal 页码 As Integer)
        Dim page As Long
        Dim next_page As Long
        Dim b_in_cache As Boolean = False
        Dim PageM As System.IO.MemoryStream
        Dim PageImage As Image = Nothing
        PageM = New System.IO.MemoryStream
        当前页码 = 页码
        Dim 返回数据 As Byte()
        For Each 缓存项 As 页面信息 In 页面缓存
            If 缓存项.页码 = 页码 Then
                b_in_cache = True
                PageImage = 缓存项.数据
                Exit For
            End If
        Next

        If b_in_cache Then　'在缓存中，返回数据
            当前页 = PageImage
        Else
            提示正在获取数据()
            Try
                '此处必须加上对最后页的特殊处理，因为最后页之后的长度里也包含了读者版权信息

                If 页码 <> 页长集合.Count Then
                    page = 页定位(页码)
                    next_page = page + 页长集合(页码 - 1)
                Else                                    '最后一页要全部发送，因为包含读者身份信息
                    ' The reader does not know the remote file's length: the range runs to its end.
                    page = 页定位(页码)
                    next_page = Long.MaxValue
                End If

                返回数据 = 图书馆网络服务.获取特定图书的特定页(当前图书相对路径, page, next_page, 当前用户名, 页码)
                取消提示正在获取数据()
                PageM = New System.IO.MemoryStream(返回数据)     '此时已获得页面的图像流
                ' A four-byte reply is treated as a status rather than an image. The bytes
                ' 255,0,0,255 lead to the renewal prompt, and any other four bytes give the error
                ' box.
                If 返回数据.Length <> 4 Then
                    Try
                        当前页 = System.Drawing.Image.FromStream(PageM)                          '此时已获得页面的图像
                    Catch ex As Exception
                        当前页 = Nothing
                        MsgBox("未知错误！")

                    End Try
                Else
                    If 返回数据(0) = 255 AndAlso 返回数据(1) = 0 AndAlso 返回数据(2) = 0 Then
                        If 返回数据(3) = 255 Then
                            当前页 = Nothing
                            提示续费()
                        Else
                            当前页 = Nothing
                            MsgBox("未知错误！")
                        End If
                    Else
                        当前页 = Nothing
                        MsgBox("未知错误！")
                    End If
                End If
                PageM.Close()
            Catch ex As Exception
            End Try
            ' Only decoded pages are cached. With 20 entries, a new page evicts slot 0 and lands
            ' in slot 19, and the index then points to it.
            If Not 当前页 Is Nothing Then
                If 页面缓存.Count < 页面缓存总页数上限 Then
                    页面缓存.Add(New 页面信息 With {.页码 = 页码, .数据 = 当前页})
                Else
                    页面缓存.RemoveAt(0)
                    页面缓存.Add(New 页面信息 With {.页码 = 页码, .数据 = 当前页})
                End If
                当前缓存Index定位 = 页面缓存.Count - 1
            End If
        End If


    End Sub
    ''' <summary>
    ''' The busy display is shown before a remote fetch and hidden once the service call returns.
    ''' </summary>
    Private Sub 提示正在获取数据()
        StatusLabel.Text = "正在传输数据......"
        示忙框.Visible = True
    End Sub
    Private Sub 取消提示正在获取数据()
        StatusLabel.Text = ""
        示忙框.Visible = False
    End Sub

    ''' <summary>
    ''' Attached in Load only for remote reading. It reopens the payment URL as a new, activated
    ''' page.
    ''' </summary>
    Private Sub 阅读窗口_转向付款页面(ByVal Url As String)
        RaiseEvent 打开新页面(Url, True)
    End Sub


    ''' <summary>
    ''' Joins every host address with a full-width semicolon, appends the text a WebClient download
    ''' returns (a failure adds nothing) and trims a trailing separator. For example, "a；b；" becomes
    ''' "a；b", and an empty address list gives "".
    ''' </summary>
    Private Function 获取IP地址() As String
        Dim address1 As IPAddress() = Dns.GetHostEntry(Environment.MachineName).AddressList
        Dim IP地址 As String = ""
        Dim WC As WebClient
        If address1.Length > 0 Then
            IP地址 = ""
            For Each address2 As IPAddress In address1
                IP地址 += address2.ToString + "；"
            Next

            Try
                WC = New WebClient
                IP地址 += WC.DownloadString("http://127.0.0.1:20080/ip/")
            Catch ex As Exception
            End Try
            If IP地址 <> "" And IP地址.Length > 1 Then
                If IP地址.Substring(IP地址.Length - 1, 1) = "；" Then
                    IP地址 = IP地址.Substring(0, IP地址.Length - 1)
                End If
            End If
        End If
        Return IP地址
    End Function

    ''' <summary>
    ''' The return variable is passed ByRef to the handler. If no handler sets it, the result is
    ''' False.
    ''' </summary>
    Private Function 要求登录() As Boolean
        RaiseEvent 登录(要求登录)
    End Function


    ''' <summary>
    ''' The handler also fills 当前用户名, which later service calls use.
    ''' </summary>
    Private Function 检查登录状态() As Boolean
        RaiseEvent 获取登录状态(检查登录状态, 当前用户名)
    End Function

    ''' <summary>
    ''' After the message, 转向付款页面 fires, and 阅读窗口_转向付款页面 turns it into 打开新页面.
    ''' </summary>
    Private Sub 提示续费()
        MsgBox("本图书馆是一个非营利性的组织，为了平衡数据服务器的昂贵费用，维持本图书馆的长期运转，为广大读者提供更丰富的内容，就需要读者的顶力支持。因此需要向读者朋友适当收取少量费用，望读者朋友能够理解。" + vbCrLf + vbCrLf + "少抽两包烟，少搭两趟车，您就能省出一年美好的读书经历，赶快行动吧！", MsgBoxStyle.OkOnly, "友情提示")
        RaiseEvent 转向付款页面("http://booklibrary.example/Pay/index.html")
    End Sub


    ''' <summary>
    ''' Runs on the worker thread. Clearing 正在网络通信 releases the wait loop in 打开页面.
    ''' </summary>
    Private Sub 打开页面线程(ByVal 页码 As Integer)
        If 本地阅读 Then
            加载本地页面(页码)
        Else
            加载远程页面(页码)
        End If
        正在网络通信 = False
    End Sub

#End Region

#Region "Pic(圖書)滚动"
    ''' <summary>
    ''' Gives Pic focus on hover so that wheel events reach Pic_MouseWheel.
    ''' </summary>
    Private Sub PanelReader_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelReader.MouseMove
        If Not Pic.Focused Then Pic.Focus()

    End Sub

    ''' <summary>
    ''' One wheel notch (Delta 120) moves the value by 2. Past either end, setting Value throws, the
    ''' exception is caught, and the page stops moving.
    ''' </summary>
    Private Sub PanelReader_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelReader.MouseWheel
        Try
            竖滚动条.Value -= e.Delta / 60
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Pic_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseMove
        If Not Pic.Focused Then Pic.Focus()
    End Sub
    Private Sub Pic_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pic.MouseWheel
        PanelReader_MouseWheel(sender, e)
    End Sub
#End Region

#Region "共用过程和函数"
    ''' <summary>
    ''' Drops one trailing backslash, then returns the text after the last backslash, e.g.
    ''' "a\b\c.bk\" gives "c.bk". Text without a backslash is returned whole.
    ''' </summary>
    Private Shared Function GetPureFileName(ByVal PathAndFileName As String) As String
        Dim NameBegin As Integer
        '返回不带路径的文件名
        GetPureFileName = PathAndFileName
        If PathAndFileName.EndsWith("\") Then
            PathAndFileName = PathAndFileName.Substring(0, PathAndFileName.Length - 1)
            GetPureFileName = PathAndFileName
        End If
        For NameBegin = PathAndFileName.Length - 1 To 0 Step -1
            If PathAndFileName.Substring(NameBegin, 1) = "\" Then
                GetPureFileName = PathAndFileName.Substring(NameBegin + 1)
                Exit Function
            End If
        Next
    End Function


    Private 确认用户开通图书馆结果 As Integer
    ''' <summary>
    ''' Runs on its own thread and clears 是否正在网络通信 so the wait loop in Load ends. If the call
    ''' throws, the result keeps its earlier value, which is 0 at first.
    ''' </summary>
    Private Sub 确认用户开通图书馆()
        Try
            确认用户开通图书馆结果 = 聚星飞华网络服务.确认用户开通图书馆(当前用户名, GetPureFileName(当前图书相对路径), My.Computer.Name, 获取IP地址())
        Catch ex As Exception
        End Try
        是否正在网络通信 = False
    End Sub
#End Region


#Region "以下是需要赋值的属性"

    Private 图书馆网络服务 As New AlriTia.midalix.浏览器.应用程序.图书馆控件库.BookLibrary.BookLibrary
    Private 聚星飞华网络服务 As New AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.StarService.聚星飞华Web服务 With {.Url = My.Settings.AlriTia_midalix_浏览器_应用程序_图书馆控件库_StarService_聚星飞华Web服务}

    ''' <summary>
    ''' 0.75 means 75%.
    ''' </summary>
    Private 当前显示比例 As Single = 0.75

    Private 当前用户名 As String = ""

    ''' <summary>
    ''' These are set before Load runs. For local reading, 当前图书相对路径 is opened as a file path; for
    ''' remote reading, it is sent to the service.
    ''' </summary>
    Friend 本地阅读 As Boolean = False
    Friend 当前图书相对路径 As String
    Friend 初始页码 As Integer = 1
#End Region

    Private 是否正在网络通信 As Boolean = False
    Private Sub 阅读控件_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Try
            当前图书文件.Close()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' For remote reading, the loop checks login, runs the library sign-up check and opens the
    ''' book. If the user is not logged in, it asks for login and retries, or closes when login is
    ''' declined. A sign-up result of zero or less throws, and the catch below shows the message and
    ''' closes the page.
    ''' </summary>
    Private Sub 阅读控件_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            PanelBottom.Height = 状态栏.Height
            Pic.Visible = False
            Pic.SizeMode = PictureBoxSizeMode.Zoom
            If Not 本地阅读 Then
                提示正在获取数据()
                Do
                    If 检查登录状态() Then
                        是否正在网络通信 = True

                        Dim 确认用户开通图书馆线程 As New Thread(New ThreadStart(AddressOf 确认用户开通图书馆))
                        确认用户开通图书馆线程.Start()
                        Do Until Not 是否正在网络通信
                            Application.DoEvents()
                        Loop
                        If 确认用户开通图书馆结果 > 0 Then
                            If 当前图书相对路径 <> "" AndAlso 当前图书相对路径 <> "\" Then
                                AddHandler 转向付款页面, AddressOf 阅读窗口_转向付款页面
                                If 打开远程图书() Then
                                    打开页面(初始页码)
                                Else
                                    RaiseEvent 关闭本页面()
                                End If
                            Else
                                RaiseEvent 关闭本页面()
                            End If
                            取消提示正在获取数据()
                        Else
                            取消提示正在获取数据()
                            Throw New Exception("网络异常！请重试。")
                        End If
                        Exit Do
                    Else
                        If 要求登录() Then
                            Continue Do
                        Else
                            RaiseEvent 关闭本页面()
                            Exit Do
                        End If
                    End If
                Loop While True
            ElseIf 打开本地图书(当前图书相对路径) Then
                打开页面(初始页码)
            Else
                RaiseEvent 关闭本页面()
            End If
        Catch ex As Exception
            MsgBox(ex.Message, , "提示")
            RaiseEvent 关闭本页面()
        End Try


    End Sub

    ''' <summary>
    ''' Resizes the reading panel, reapplies the current zoom and centres the busy indicator.
    ''' </summary>
    Private Sub 阅读控件_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        PanelReader.Size = New Size(Width, Height - 工具栏.Height - 状态栏.Height)
        图像按比例显示(Val(Text显示比例.Text) / 100)
        示忙框.Left = (Width - 示忙框.Width) / 2
        示忙框.Top = (Height - 示忙框.Height) / 2
    End Sub

    ''' <summary>
    ''' Takes the page lengths from the service and computes the body start exactly as the local
    ''' reader does, so page offsets match the same file layout.
    ''' </summary>
    Private Function 打开远程图书() As Boolean
        Try
            '打开目标文件，读取文件头以页面长度数组
            页长 = 图书馆网络服务.获取页长集合(当前图书相对路径)
            页长集合.Clear()
            For Each len As Long In 页长
                页长集合.Add(len)
            Next

            文件体开始位置 = (1 + 页长集合.Count + 1) * 4
            If 页长集合.Count = 0 Then
                MsgBox("图书格式错误！")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' BinaryReader reads little-endian Int32s: first the page count, then one length per page. A
    ''' count of zero is reported as a format error.
    ''' </summary>
    Private Function 打开本地图书(ByVal 图书路径全称 As String) As Boolean
        Try
            '打开目标文件，读取文件头：页数，各页页长（各4字节）
            当前图书文件 = New System.IO.FileStream(图书路径全称, IO.FileMode.Open, IO.FileAccess.Read)
            Dim 文件头 As New System.IO.BinaryReader(当前图书文件)
            页长集合.Clear()
            For i As Integer = 1 To 文件头.ReadInt32()
                页长集合.Add(文件头.ReadInt32())
            Next

            文件体开始位置 = (1 + 页长集合.Count + 1) * 4
            If 页长集合.Count = 0 Then
                MsgBox("图书格式错误！")
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Blocks the UI in a DoEvents loop until the loader finishes. On success it shows the page and
    ''' updates the page box and total, then raises the address; for example, "books\a.bk" page 5
    ''' gives "book:/books/a.bk##5", with Trim removing the leading space Str adds.
    ''' </summary>
    Private Sub 打开页面(ByVal 页码 As Integer)
        正在网络通信 = True
        Dim 页面线程 As New Thread(New ParameterizedThreadStart(AddressOf 打开页面线程))
        页面线程.Start(页码)
        Try
            Do Until Not 正在网络通信
                Application.DoEvents() '这样解决不允许跨线程赋值的问题 '非常好，虽然会死机
            Loop
            If Not 当前页 Is Nothing Then
                If Not Pic.Visible Then
                    Pic.Visible = True
                End If
                Pic.Image = 当前页
                图像按比例显示(CDbl(Text显示比例.Text) / 100)
                Text转至页码.Text = 页码
                Label页总数.Text = 页长集合.Count
                RaiseEvent 更新页面地址("book:/" + Me.当前图书相对路径.Replace("\", "/") + "##" + Str(页码).Trim)
            End If
        Catch ex As Exception  '如果在未获取当前页或获取当前页后页面已关闭，则报错，因此清抓此错误！

        End Try

    End Sub

End Class
