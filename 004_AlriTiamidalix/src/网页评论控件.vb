' Shows comment categories and comments fetched from a web service, and asks the host to open a
' comment's page when its row is double-clicked. On load and on each category selection, a worker
' thread fills a shared DataTable and then clears a busy flag. Meanwhile the UI thread spins on
' Application.DoEvents with the busy box shown. The chosen category's comments are copied into a
' four-column table bound to the grid. Service failures are swallowed, so a table keeps its
' earlier value or stays Nothing.
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库

Public Class 网页评论控件
    Implements 聚星飞华控件接口Version_1_0

    Public Event 打开新页面(ByVal url As String, ByVal 新窗口打开 As Boolean) Implements 聚星飞华控件接口基.打开新页面
    Public Event 关闭本页面() Implements 聚星飞华控件接口基.关闭本页面
    Public Event 登录(ByRef 是否成功登录 As Boolean) Implements 聚星飞华控件接口Version_1_0.登录
    Public Event 获取登录状态(ByRef 是否登录 As Boolean, ByRef 用户名 As String) Implements 聚星飞华控件接口Version_1_0.获取登录状态
    Public Event 设置全屏(ByVal 全屏模式 As Boolean) Implements 聚星飞华控件接口Version_1_0.设置全屏
    Public Event 更新页面地址(ByVal url As String) Implements 聚星飞华控件接口Version_1_0.更新页面地址

    'Web服务类的实例对象
    Private aWeb服务 As New StarService.聚星飞华Web服务

    ''' <summary>
    ''' Written by the worker threads and read on the UI thread only after the matching busy flag is
    ''' cleared.
    ''' </summary>
    Private 分类列表DataTable As DataTable
    Private 评论列表DataTable As DataTable

    'true:正在通过网络查询获取信息
    Private 正在网络通信 As Boolean = False
    ''' <summary>
    ''' Kept apart from 正在网络通信 so the comment fetch has its own wait flag.
    ''' </summary>
    Private 正在获取评论列表 As Boolean = False

    '从服务器获取评论分类信息并加载到列表中
    Private Sub 加载分类列表()
        Try
            分类列表DataTable = aWeb服务.查询评论分类列表()
        Catch ex As Exception
        End Try
        If Not 分类列表DataTable Is Nothing Then
            For Each dr As DataRow In 分类列表DataTable.Rows
                '加载分类列表
                ListBox分类列表.Items.Add(dr.Item("分类名称"))
            Next
        End If
        正在网络通信 = False
    End Sub

    Private Sub 网页评论控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aThread As New Threading.Thread(AddressOf 加载分类列表)
        正在网络通信 = True
        示忙框.Visible = 正在网络通信
        aThread.Start()
        ' Returns only once 加载分类列表 clears the flag; DoEvents keeps the form responsive meanwhile.
        Do While 正在网络通信
            Application.DoEvents()
        Loop
        示忙框.Visible = 正在网络通信
    End Sub

    Private Sub 获取评论列表(ByVal 分类名称 As Object)
        Try
            评论列表DataTable = aWeb服务.查询评论列表(0, 10, 分类名称)
        Catch ex As Exception
        End Try
        正在获取评论列表 = False
    End Sub

    '单击分类时更新评论列表
    Private Sub ListBox分类列表_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox分类列表.SelectedIndexChanged
        Dim aDataTable As New System.Data.DataTable("显示表")
        示忙框.Visible = True
        Try
            正在获取评论列表 = True
            Dim aThread As New Threading.Thread(AddressOf 获取评论列表)
            aThread.Start(CStr(ListBox分类列表.SelectedItem).Trim)
            Do While 正在获取评论列表
                Application.DoEvents()
            Loop
            With aDataTable
                .Columns.Add("评论标题")
                .Columns.Add("被评网址")
                .Columns.Add("评论人")
                .Columns.Add("评论时间")
                ' If no comment table was ever fetched, this throws and the grid receives the
                ' empty four-column table.
                For Each dr As DataRow In 评论列表DataTable.Rows
                    .Rows.Add(dr.Item("评论标题"), _
                                dr.Item("Url"), _
                                dr.Item("评论人"), _
                                dr.Item("评论时间"))
                Next
            End With
        Catch ex As Exception
        End Try

        If Not aDataTable Is Nothing Then
            Try
                With Me.DataGrid评论
                    .DataSource = aDataTable
                    '设置列样式
                    .Columns(0).Width = .Width * 0.2
                    .Columns(1).Width = .Width * 0.45
                    .Columns(2).Width = .Width * 0.15
                    .Columns(3).Width = .Width * 0.2
                End With
            Catch ex As Exception
            End Try
        End If
        示忙框.Visible = False
    End Sub

    Private Sub DataGrid评论_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGrid评论.CellDoubleClick
        Try
            ' This guard checks the fetched table, not the grid.
            If Not 评论列表DataTable Is Nothing AndAlso 评论列表DataTable.Rows.Count > 0 Then
                ' The address is read from the clicked grid row, which stays right after the grid is
                ' sorted. Double-clicking a header gives index -1, and the resulting exception is caught.
                RaiseEvent 打开新页面("app:listview*viewedurl=" & DataGrid评论.Rows(e.RowIndex).Cells("被评网址").Value, True)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 网页评论控件_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            示忙框.Left = CInt((Me.Width - 示忙框.Width) / 2)
            示忙框.Top = CInt((Me.Height - 示忙框.Height) / 2)
        Catch ex As Exception
        End Try
    End Sub

End Class
