Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库

''' <summary>
''' 一个网址的全部评论：Url 为 app:listview*viewedurl=被评网址，每条评论一块评论板。
''' </summary>
Public Class 评论板群控件
    Implements 聚星飞华控件接口Version_1_0

    Public Event 打开新页面(ByVal url As String, ByVal 新窗口打开 As Boolean) Implements 聚星飞华控件接口基.打开新页面
    Public Event 关闭本页面() Implements 聚星飞华控件接口基.关闭本页面
    Public Event 登录(ByRef 是否成功登录 As Boolean) Implements 聚星飞华控件接口Version_1_0.登录
    Public Event 获取登录状态(ByRef 是否登录 As Boolean, ByRef 用户名 As String) Implements 聚星飞华控件接口Version_1_0.获取登录状态
    Public Event 设置全屏(ByVal 全屏模式 As Boolean) Implements 聚星飞华控件接口Version_1_0.设置全屏
    Public Event 更新页面地址(ByVal url As String) Implements 聚星飞华控件接口Version_1_0.更新页面地址

    Public Property Url As String = ""

    'Web服务类的实例对象
    Private aWeb服务 As New StarService.聚星飞华Web服务

    Private 相关评论DataTable As DataTable
    ''' <summary>
    ''' Shared by the UI thread and the worker thread. It is set True before the worker starts, and
    ''' the worker resets it to False whether or not the service call succeeded.
    ''' </summary>
    Private 正在网络通信 As Boolean = False

    '被评网址：Url 中 *viewedurl= 之后的部分
    Private ReadOnly Property 被评网址 As String
        Get
            ' For Url "app:listview*viewedurl=X", 位置 is 12, and the substring starts at 12 + 11 =
            ' 23, giving "X". A Url without the marker gives "".
            Dim 位置 As Integer = Url.IndexOf("*viewedurl=")
            If 位置 < 0 Then Return ""
            Return Url.Substring(位置 + "*viewedurl=".Length)
        End Get
    End Property

    ''' <summary>
    ''' The parameter is Object so that the method fits Thread.Start(Object). Any exception from the
    ''' service is swallowed, leaving 相关评论DataTable as Nothing.
    ''' </summary>
    Private Sub 获取相关评论列表(ByVal 网址 As Object)
        Try
            相关评论DataTable = aWeb服务.获取相关评论列表(网址)
        Catch ex As Exception
        End Try
        正在网络通信 = False
    End Sub

    Private Sub 评论板群控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        正在网络通信 = True
        示忙框.Visible = True
        ' The service call runs on a worker thread, while Load spins in DoEvents below so the busy
        ' indicator keeps painting. Load does not return until the worker has finished.
        Dim aThread As New Threading.Thread(AddressOf 获取相关评论列表)
        aThread.Start(被评网址)
        Do While 正在网络通信
            Application.DoEvents()
        Loop
        示忙框.Visible = False
        ' A failed or swallowed service call leaves the table as Nothing, and then no boards are
        ' shown.
        If 相关评论DataTable Is Nothing Then Exit Sub
        '每条评论一块评论板，先来的在上
        For Each dr As DataRow In 相关评论DataTable.Rows
            Dim 板 As New 评论板 With {.Dock = DockStyle.Top}
            板.LinkLabel用户名.Text = CStr(dr.Item("评论人"))
            板.TextBox评论.Text = CStr(dr.Item("评论内容"))
            板.Label评论时间.Text = "发表时间：" & CStr(dr.Item("评论时间"))
            ' Wheel events on a board are forwarded here so that the whole group scrolls instead
            ' of the board.
            AddHandler 板.MouseWheel, AddressOf 评论板_MouseWheel
            ' BringToFront moves the new board to child index 0. Top docking runs in reverse index
            ' order, so each later row lands below the earlier ones, keeping table order from top
            ' to bottom.
            Panel评论板群.Controls.Add(板)
            板.BringToFront()
        Next
    End Sub

    '评论板转来的滚轮：滚动评论板群
    Private Sub 评论板_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The getter returns a negative offset, while the setter takes a positive one. For
        ' example, scrolled 100 pixels gives Y = -100, and a wheel-down Delta of -120 sets 100 +
        ' 120 = 220.
        Panel评论板群.AutoScrollPosition = New Point(0, -Panel评论板群.AutoScrollPosition.Y - e.Delta)
    End Sub

End Class
