Imports Xunit

Public Class 图书馆测试

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this constructor starts the
    ''' server before every test. The tests therefore rely on repeated calls to 启动 working.
    ''' </summary>
    Public Sub New()
        pritevia替身服务器.服务器.启动()
    End Sub

    '把控件放在窗体上显示（触发 Load）；其间弹出的消息框记下文字后关掉
    Private Shared Function 显示(ByVal 控件 As Control, Optional ByVal 动作 As Action = Nothing) As List(Of String)
        ' Filled by the timer while the form is shown. It is returned only after the form and
        ' timer are disposed, so callers inspect it after 动作 has finished.
        Dim 消息 As New List(Of String)
        ' A Windows Forms Timer ticks only while a message loop runs on this thread. That loop is
        ' either Application.DoEvents below or the modal loop of a message box itself, which is
        ' how a blocking message box still gets closed.
        Using 窗体 As New Form With {.Size = New Size(900, 650)}, 计时器 As New Timer With {.Interval = 100}
            AddHandler 计时器.Tick, Sub()
                                     ' Any modal form other than the host is taken to be a message
                                     ' box, and its text is read from the non-public field
                                     ' msgbox_text. ToList takes a snapshot first, because Close
                                     ' removes forms from OpenForms during the loop.
                                     For Each 框 In Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot 窗体 AndAlso f.Modal).ToList()
                                         消息.Add(CStr(框.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(框)))
                                         框.Close()
                                     Next
                                 End Sub
            计时器.Start()
            控件.Dock = DockStyle.Fill
            窗体.Controls.Add(控件)
            窗体.Show()
            ' One pass of the message queue lets Load and the messages it posts run before 动作
            ' inspects the control.
            Application.DoEvents()
            ' 动作 runs while the form is still shown; End Using then disposes both the form and the
            ' timer.
            If 动作 IsNot Nothing Then 动作()
        End Using
        Return 消息
    End Function

    <Fact>
    Public Sub 生成控件按地址返回控件()
        Dim 馆 = Assert.IsType(Of 图书馆控件)(聚星飞华应用接口.生成控件("http://图书馆"))
        Assert.Equal("http://图书馆", 馆.Url)
        Dim 阅读 = Assert.IsType(Of 阅读控件)(聚星飞华应用接口.生成控件("book://示例/空白书.book##3"))
        Assert.Equal("\示例\空白书.book", 阅读.当前图书相对路径)
        Assert.Equal(3, 阅读.初始页码)
        ' With no "##" suffix the start page is 1.
        Assert.Equal(1, DirectCast(聚星飞华应用接口.生成控件("book://示例/空白书.book"), 阅读控件).初始页码)
        ' Any other http address yields Nothing, not a control.
        Assert.Null(聚星飞华应用接口.生成控件("http://a/"))
    End Sub

    <Fact>
    Public Sub 图书馆列出目录树_双击图书打开book地址()
        Dim 馆 = DirectCast(聚星飞华应用接口.生成控件("http://图书馆"), 图书馆控件)
        Dim 打开的 As New List(Of String)
        ' Collects every URL raised by 打开新页面; the new-window flag is ignored.
        AddHandler 馆.打开新页面, Sub(url, 新窗口) 打开的.Add(url)
        显示(馆, Sub()
                    Dim 根 = Assert.Single(馆.Tree目录.Nodes.Cast(Of TreeNode))
                    Assert.Equal("图书馆根目录", 根.Text)
                    Dim 示例 = 根.Nodes.Cast(Of TreeNode).Single(Function(节点) 节点.Text = "示例")
                    馆.Tree目录.SelectedNode = 示例
                    ' Selecting the 示例 node on the line above fills List图书 with that folder's
                    ' books, which this lookup depends on.
                    Dim 书 = 馆.List图书.Items.Cast(Of ListViewItem).Single(Function(项) 项.Text = "空白书.book")
                    书.Selected = True
                    ' OnDoubleClick is protected, so it is called by reflection to open the
                    ' selected book the way a user's double-click would.
                    GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(馆.List图书, {EventArgs.Empty})
                    ' 更新目录再取一次目录
                    馆.Tree目录.Nodes.Clear()
                    馆.ToolStripButton更新目录.PerformClick()
                    ' After the tree is cleared, the refresh button must rebuild it to a single
                    ' root again.
                    Assert.Single(馆.Tree目录.Nodes.Cast(Of TreeNode))
                End Sub)
        ' Exactly one open request is raised, and it uses forward slashes, the reverse of
        ' 当前图书相对路径.
        Assert.Equal({"book://示例/空白书.book"}, 打开的)
    End Sub

    <Theory>
    <InlineData(Nothing)>
    <InlineData("http://127.0.0.1:1/StarService.asmx")>
    Public Sub 阅读控件问登录状态_未付费或服务不通则提示并关闭(ByVal 服务地址 As String)
        ' Runs twice: Nothing keeps the service address the control already has, and the second
        ' case points the non-public service field at port 1, where the call fails. The Url
        ' property is set late-bound because GetValue returns Object. In both runs the error text
        ' must appear and the page must ask to close.
        Dim 阅读 = DirectCast(聚星飞华应用接口.生成控件("book://示例/空白书.book"), 阅读控件)
        '服务不通：确认用户开通图书馆 的调用在后台线程上失败
        If 服务地址 IsNot Nothing Then GetType(阅读控件).GetField("聚星飞华网络服务", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(阅读).Url = 服务地址
        Dim 问过登录 As Boolean, 关闭 As Boolean
        ' Answers through the ByRef arguments as a logged-in user named 未付费读者.
        AddHandler 阅读.获取登录状态, Sub(ByRef 已登录 As Boolean, ByRef 用户名 As String)
                                      问过登录 = True
                                      已登录 = True
                                      用户名 = "未付费读者"
                                  End Sub
        AddHandler 阅读.关闭本页面, Sub() 关闭 = True
        ' When 动作 runs, no page image has been loaded.
        Dim 消息 = 显示(阅读, Sub() Assert.Null(阅读.Pic.Image))
        Assert.True(问过登录)
        ' The text comes from the message box that 显示's timer captured and closed.
        Assert.Contains(消息, Function(文字) 文字.Contains("网络异常！请重试。"))
        Assert.True(关闭)
    End Sub

    <Fact>
    Public Sub 付费读者读到最后一页()
        ' Calls the server's /test/paid endpoint to mark 付费读者 as paid before the control asks. The
        ' non-ASCII name is escaped for the query string.
        Call New Net.WebClient().DownloadString("http://127.0.0.1:20080/test/paid?user=" & Uri.EscapeDataString("付费读者"))
        Dim 阅读 = DirectCast(聚星飞华应用接口.生成控件("book://示例/空白书.book##3"), 阅读控件)
        Dim 地址 As New List(Of String)
        AddHandler 阅读.获取登录状态, Sub(ByRef 已登录 As Boolean, ByRef 用户名 As String)
                                      已登录 = True
                                      用户名 = "付费读者"
                                  End Sub
        AddHandler 阅读.更新页面地址, Sub(url) 地址.Add(url)
        ' A paid reader sees no message box and gets an image for page 3.
        Assert.Empty(显示(阅读, Sub() Assert.NotNull(阅读.Pic.Image)))
        ' The control reports its address exactly once, with the ##3 page suffix kept.
        Assert.Equal({"book://示例/空白书.book##3"}, 地址)
    End Sub

    <Fact>
    Public Sub 本地图书按页码读出该页()
        '文件头：页数、各页页长、0；其后依次是各页的图像（宽 10、20、30）
        Dim 页们 = {10, 20, 30}.Select(Function(宽)
                                         ' Each page is a PNG 5 pixels high; only the width
                                         ' differs, so the width shows which page was read.
                                         Using 图 As New Bitmap(宽, 5), 流 As New IO.MemoryStream
                                             图.Save(流, Imaging.ImageFormat.Png)
                                             Return 流.ToArray()
                                         End Using
                                     End Function).ToList()
        ' GetTempFileName creates an empty file, and File.Create below truncates it before
        ' writing.
        Dim 文件 = IO.Path.GetTempFileName()
        ' BinaryWriter writes each Integer as 4 little-endian bytes: 3, then the three lengths,
        ' then 0, then the PNG bytes in order.
        Using 写 As New IO.BinaryWriter(IO.File.Create(文件))
            写.Write(页们.Count)
            页们.ForEach(Sub(页) 写.Write(页.Length))
            写.Write(0)
            页们.ForEach(Sub(页) 写.Write(页))
        End Using
        ' Page n is the nth image, so its width is n×10: page 2 gives 20 and page 3 gives 30.
        For Each 页码 In {2, 3}
            ' With 本地阅读 set, the path is the absolute temp file and not a path relative to the
            ' library.
            Dim 阅读 As New 阅读控件 With {.本地阅读 = True, .当前图书相对路径 = 文件, .初始页码 = 页码}
            显示(阅读, Sub() Assert.Equal(页码 * 10, 阅读.Pic.Image.Width))
        Next
        ' Runs only when every assertion passed.
        IO.File.Delete(文件)
    End Sub

    '空的转到页码框在 Mono 下曾被排成 1 像素宽，建立时就滚动（Mono 的 ScrollWindow 在页面线程并行时会卡死）
    <Fact>
    Public Sub 转到页码框按设计宽度排开()
        ' 40 pixels is the width the box must keep while it is still empty.
        Dim 阅读 As New 阅读控件 With {.本地阅读 = True}
        显示(阅读, Sub() Assert.Equal(40, 阅读.Text转至页码.TextBox.Width))
    End Sub
End Class
