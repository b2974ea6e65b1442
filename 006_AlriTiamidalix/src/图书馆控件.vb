''' <summary>
''' A user control that fetches a book catalogue as XML from the library web service, shows its
''' directories as a tree and lists the files of the selected directory. Loading goes 初始化远程信息, then
''' 加载目录 on a worker thread while the UI thread pumps messages, then 显示目录 once the shared flag
''' 正在网络通信 drops. Selecting a node fills the list through a per-path cache. Double-clicking a book
''' raises 打开新页面 with a book:/ address built from the node's tag.
''' </summary>
Public Class 图书馆控件
    Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口Version_1_0
#Region "私有数据类型"
    ''' <summary>
    ''' Stored in each TreeNode.Tag to link the node to its XML element and full path; being a
    ''' structure, every read of Tag yields a copy.
    ''' </summary>
    Private Structure TreeNodeTag
        Public 路径全称 As String
        Public XmlNode As Xml.XmlNode
    End Structure

    '缓存的图书列表
    Private Structure 图书列表信息
        Public 目录路径全称 As String
        Public 图书列表 As ObjectModel.Collection(Of String)
    End Structure
#End Region
#Region "事件"
    Public Event 打开新页面(ByVal Url As String, ByVal 是否新窗口打开 As Boolean) Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口基.打开新页面
    Public Event 关闭本页面() Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口基.关闭本页面
    Public Event 登录(ByRef 是否成功登录 As Boolean) Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口Version_1_0.登录
    Public Event 获取登录状态(ByRef 是否已经登录 As Boolean, ByRef 用户名 As String) Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口Version_1_0.获取登录状态
    Public Event 设置全屏(ByVal 是否设置全屏 As Boolean) Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口Version_1_0.设置全屏
    Public Event 更新页面地址(ByVal Url As String) Implements AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库.聚星飞华控件接口Version_1_0.更新页面地址
#End Region
    Friend Url As String = ""
    Private 当前用户名 As String = ""
    Private 图书馆网络服务 As New BookLibrary.BookLibrary
    Private Xml目录 As Xml.XmlDocument
    Private 图书列表缓存 As New ObjectModel.Collection(Of 图书列表信息)
    ''' <summary>
    ''' Set by 初始化远程信息 before the worker starts and cleared by 加载目录; the UI thread waits on it.
    ''' </summary>
    Private 正在网络通信 As Boolean = False
    ''' <summary>
    ''' Returns the text after the last backslash, after dropping one trailing backslash: "A\B\C\"
    ''' gives "C". Input with no backslash, including "", comes back unchanged.
    ''' </summary>
    Private Shared Function GetPureFileName(ByVal PathAndFileName As String) As String
        Dim T As String = PathAndFileName
        If PathAndFileName.EndsWith("\") Then
            PathAndFileName = PathAndFileName.Substring(0, PathAndFileName.Length - 1)
            T = PathAndFileName
        End If
        For I As Integer = PathAndFileName.Length - 1 To 0 Step -1
            Dim TT As String = PathAndFileName.Substring(I, 1)
            If TT = "\" Then
                T = PathAndFileName.Substring(I + 1)
                Exit For
            End If
        Next
        Return T
    End Function
    Private Sub 提示正在获取数据()
        Me.示忙框.Visible = True
    End Sub
    Private Sub 取消提示正在获取数据()
        Me.示忙框.Visible = False
    End Sub
    Private Sub 加载目录()
        ' Runs on the worker thread. The flag is cleared after the Try block whether or not
        ' loading succeeded, so the wait loop always ends.
        Try
            Xml目录 = New Xml.XmlDocument
            Xml目录.LoadXml(图书馆网络服务.加载图书目录列表文件.OuterXml)
        Catch ex As Exception
        End Try
        正在网络通信 = False
    End Sub
    Private Sub 显示目录()
        Try
            ' If loading failed, DocumentElement is Nothing and the recursion throws; the Catch
            ' leaves the tree empty.
            Me.Tree目录.Nodes.Clear()
            Me.递归读取Xml目录中的节点数据(Me.Xml目录.DocumentElement, Nothing)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub 递归读取Xml目录中的节点数据(ByVal Node As System.Xml.XmlNode, ByVal TreeNode As System.Windows.Forms.TreeNode)
        ' Every node visited must carry a 路径全称 attribute. Only elements whose name ends in 目录
        ' become tree nodes; files are read later from the tagged XmlNode.
        Dim 路径全称 As String = Node.Attributes.GetNamedItem("路径全称").Value
        If Node.Name.EndsWith("目录") Then
            Dim T As System.Windows.Forms.TreeNode
            If TreeNode IsNot Nothing Then
                T = TreeNode.Nodes.Add(GetPureFileName(路径全称))
            Else
                T = Tree目录.Nodes.Add("图书馆根目录")
            End If
            With T
                Dim Tag As TreeNodeTag
                With Tag
                    .路径全称 = 路径全称
                    .XmlNode = Node
                End With
                .Tag = Tag
            End With
            For Each Node中的子节点 As System.Xml.XmlNode In Node.ChildNodes
                If Node中的子节点.Name.EndsWith("目录") Then
                    递归读取Xml目录中的节点数据(Node中的子节点, T)
                End If
            Next
        End If
    End Sub
    Public Sub 初始化远程信息()
        ' A Static local is kept per instance and stays set while a fetch runs, so a call made
        ' during that fetch returns at once.
        Static First As Boolean = False
        If First = False Then
            First = True
            正在网络通信 = True
            Me.提示正在获取数据()
            Dim T As New System.Threading.Thread(AddressOf 加载目录)
            T.Start()
            ' DoEvents keeps the busy box painted and the UI responsive. The tree is rebuilt here
            ' on the UI thread only after the worker has finished.
            While 正在网络通信
                Application.DoEvents()
            End While
            Me.显示目录()
            Me.取消提示正在获取数据()
            First = False
        End If
    End Sub
    ''' <summary>
    ''' Collects 路径全称 from direct children named exactly "文件"; subdirectories are not searched.
    ''' </summary>
    Private Function 获取特定目录下的图书列表(ByVal TreeNode As System.Windows.Forms.TreeNode) As ObjectModel.Collection(Of String)
        Dim T As New ObjectModel.Collection(Of String)
        Dim Tag As TreeNodeTag = TreeNode.Tag
        With Tag
            For Each Node As System.Xml.XmlNode In .XmlNode.ChildNodes
                If Node.Name = "文件" Then
                    T.Add(Node.Attributes.GetNamedItem("路径全称").Value)
                End If
            Next
        End With
        Return T
    End Function
    Private Sub 加载图书列表(ByVal Node As System.Windows.Forms.TreeNode)
        Me.List图书.Items.Clear()
        '创建缓存数据检索项
        Dim T As 图书列表信息
        '创建是否曾调入
        Dim 是否曾调入 As Boolean = False
        '创建数据
        Dim TT As New 图书列表信息
        ' Linear search of the cache by path; the first match is reused.
        For Each T中的T As 图书列表信息 In Me.图书列表缓存
            Dim TTT As TreeNodeTag = Node.Tag
            If T中的T.目录路径全称 = TTT.路径全称 Then
                是否曾调入 = True
                TT = T中的T
                Exit For
            End If
        Next
        If 是否曾调入 Then
            T = TT
        Else
            Try
                Dim TTTT As New 图书列表信息
                With TTTT
                    Dim TTTTT As TreeNodeTag = Node.Tag
                    .目录路径全称 = TTTTT.路径全称
                    .图书列表 = 获取特定目录下的图书列表(Node)
                    T = TTTT
                End With
            Catch ex As Exception

            End Try
            ' An entry is cached only when its path was set. If building the list threw, T keeps
            ' its default with no list, and the loop below throws into the AfterSelect Catch.
            If T.目录路径全称 = "" Then
            Else
                Me.图书列表缓存.Add(T)
            End If
        End If
        '显示图书列表
        For Each Item As String In T.图书列表
            Me.List图书.Items.Add(GetPureFileName(Item))
        Next
    End Sub
    Private Sub Tree目录_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree目录.AfterSelect
        Try
            Me.加载图书列表(e.Node)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub List图书_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles List图书.DoubleClick
        If Me.List图书.SelectedItems.Count > 0 Then
            ' With node path "史\古" and item "甲.txt", this gives "book:/史\古\甲.txt" and then
            ' "book:/史/古/甲.txt", opened in a new window. The item text is already the bare file
            ' name.
            RaiseEvent 打开新页面(("book:/" & CType(Me.Tree目录.SelectedNode.Tag, TreeNodeTag).路径全称 & "\" & Me.List图书.SelectedItems(0).Text).Replace("\", "/"), True)
        End If
    End Sub

    ''' <summary>
    ''' Refetches the catalogue but leaves 图书列表缓存 untouched, so lists cached earlier are reused for
    ''' matching paths.
    ''' </summary>
    Private Sub ToolStripButton更新目录_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton更新目录.Click
        初始化远程信息()
    End Sub

    Private Sub ToolStripButton打开本地图书_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton打开本地图书.Click

    End Sub

    Private Sub ToolStripButton关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton关闭.Click
        RaiseEvent 关闭本页面()
    End Sub

    Private Sub 图书馆控件_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        初始化远程信息()
    End Sub

    Private Sub 图书馆控件_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centres the busy box; "/" yields a Double that is converted back to Integer on
        ' assignment.
        Me.示忙框.Top = (Me.Height - Me.示忙框.Height) / 2
        Me.示忙框.Left = (Me.Width - Me.示忙框.Width) / 2
    End Sub

End Class
