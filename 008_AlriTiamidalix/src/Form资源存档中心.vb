Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
''' <summary>
''' 资源存档中心
''' </summary>
Friend Class Form资源存档中心
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    ''' <summary>
    ''' 主窗体
    ''' </summary>
    Public Property 主窗体 As AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口.主窗体

#Region ":添加内容_初始化"
    ''' <summary>
    ''' 添加内容_初始化
    ''' </summary>
    Private Sub 初始化Form添加内容()
        ' An existing instance is kept only while its handle exists, so a closed form is replaced.
        ' An instance whose handle was never created is replaced as well.
        If Modu.Form添加内容 IsNot Nothing Then
            If Modu.Form添加内容.IsHandleCreated = False Then
                Modu.Form添加内容 = New AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.Form添加内容
            End If
        Else
            Modu.Form添加内容 = New AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.Form添加内容
        End If
        ' Runs on every call, so a reused instance also gets this part's current main window.
        Modu.Form添加内容.主窗体 = 主窗体
    End Sub
#End Region
#Region ":添加文件_初始化"
    ''' <summary>
    ''' 添加文件_初始化
    ''' </summary>
    Private Sub 初始化Form添加文件()
        If Modu.Form添加文件 IsNot Nothing Then
            If Modu.Form添加文件.IsHandleCreated = False Then
                Modu.Form添加文件 = New AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.Form添加文件
            End If
        Else
            Modu.Form添加文件 = New AlriTia.midalix.浏览器.扩展部件.笔记存档扩展.Form添加文件
        End If
        Modu.Form添加文件.主窗体 = 主窗体
    End Sub
#End Region

    ''' <summary>
    ''' 加载窗体
    ''' </summary>
    Private Sub Form资源存档中心_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Publishes this instance through Modu before the tree is filled.
        Modu.Form资源存档中心 = Me
        刷新分类()
    End Sub

#Region ":点击分类"
    ''' <summary>
    ''' 点击分类
    ''' </summary>
#End Region
    ''' <summary>
    ''' Changing Tree.SelectedNode in code also lands here, so 刷新分类 refreshes the list through this
    ''' handler.
    ''' </summary>
    Private Sub Tree_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Tree.AfterSelect
        '开始遍历目录
        Dim Info As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\" & e.Node.FullPath & "\")
        '开始修改列表
        列表框.Clear()
        列表框.ContextMenuStrip = ListMenu
        Dim FileInfo As System.IO.FileInfo
        ' Only the files directly inside the folder are listed. Subfolders appear in the tree
        ' instead.
        For Each FileInfo In Info.GetFiles
            '暂时只处理文件
            列表框.Add(FileInfo.Name, -1)
        Next
    End Sub

#Region ":打开文件"
    ''' <summary>
    ''' 打开文件
    ''' </summary>
#End Region
    ''' <summary>
    ''' The selected item's Text is the file name. e is never read, because the Open menu passes
    ''' Nothing for it.
    ''' </summary>
    Private Sub 列表框_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 列表框.DoubleClick
        主窗体.打开新页面("resource://" & Tree.SelectedNode.FullPath & "/" & 列表框.SelectedItem.Text, True, "")
    End Sub

#Region ":添加页面"
    ''' <summary>
    ''' 添加页面
    ''' </summary>
#End Region
    Private Sub 添加页面ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加页面ToolStripButton.Click
        初始化Form添加内容()
        ' Shown modeless, so this window stays usable while content is added. The file form below
        ' is modal.
        Modu.Form添加内容.Show()
    End Sub

#Region ":添加文件"
    ''' <summary>
    ''' 添加文件
    ''' </summary>
#End Region
    Private Sub 添加文件ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加文件ToolStripButton.Click
        初始化Form添加文件()
        Modu.Form添加文件.ShowDialog()
    End Sub

#Region ":刷新分类"
    ''' <summary>
    ''' 刷新分类
    ''' </summary>
#End Region
    Public Sub 刷新分类()
        '开始遍历目录
        Dim Info As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\")
        '开始修改分类树
        Dim TreeNode As System.Windows.Forms.TreeNode, DirectoryInfo As System.IO.DirectoryInfo, TreeNode2 As System.Windows.Forms.TreeNode = Nothing
        ' Held while refilled: Mono then repaints the tree once instead of scrolling it, which can
        ' hang all UI threads while the pages' threads run.
        Tree.BeginUpdate()
        ' Clearing the roots and refilling them from disk keeps repeated refreshes from adding
        ' duplicate nodes.
        Tree.Nodes.Clear()
        For Each DirectoryInfo In Info.GetDirectories
            ' The node text is the bare folder name, e.g. "根分类" for "C:\App\Resource\根分类".
            TreeNode = Tree.Nodes.Add(DirectoryInfo.Name)
            读取分类(TreeNode)
            ' If no top-level folder has this name, TreeNode2 stays Nothing and the tree ends with
            ' no selection.
            If TreeNode.Text = "根分类" Then
                TreeNode2 = TreeNode
            End If
        Next
        Tree.SelectedNode = TreeNode2
        ' Node by node: Mono's TreeView.ExpandAll scrolls a tree that already has a scroll bar.
        For Each TreeNode In Tree.Nodes
            TreeNode.ExpandAll() '展开所有节点
        Next
        Tree.EndUpdate()
    End Sub

#Region ":新建分类"
    ''' <summary>
    ''' 新建分类
    ''' </summary>
#End Region
    Private Sub 新建分类ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建分类ToolStripButton.Click
        Dim Path As String = ""
        ' The archive window is hidden while the name dialog is open. The Finally block brings it
        ' back even if creation throws.
        Me.Hide()
        Try
        ' The code reads the entered name back from Path once the dialog returns OK.
        If Form输入框.Show("新建分类名称：", Path, 0) = Windows.Forms.DialogResult.OK Then
            If Path <> "" Then
                ' Builds a path under the selected category. For example, with "根分类\笔记" selected
                ' and the name "网页", it becomes <app>\Resource\根分类\笔记\网页.
                Dim ListName() As String = {My.Application.Info.DirectoryPath, "\Resource\", Tree.SelectedNode.FullPath, "\", Path}
                If System.IO.Directory.Exists(Join(ListName, "")) = False Then
                    My.Computer.FileSystem.CreateDirectory(Join(ListName, ""))
                    ' The new node is added directly under the selected one, matching the new
                    ' folder, so the tree is not reloaded.
                    Tree.SelectedNode.Nodes.Add(Path)
                Else
                    AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show("此分类已经存在！", 0)
                End If
            Else
                AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show("分类名称不能为空！", 0)
            End If
        End If
        Catch ex As Exception
            AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(ex.Message, 0)
        Finally
            Me.Show()
        End Try
    End Sub

#Region ":读取分类（递归函数）"
    ''' <summary>
    ''' 读取分类（递归函数）
    ''' </summary>
#End Region
    Private Sub 读取分类(ByRef TreeNode As System.Windows.Forms.TreeNode)
        '开始遍历目录
        Dim Info As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\" & TreeNode.FullPath & "\")
        '开始修改分类树
        Dim TreeNode2 As System.Windows.Forms.TreeNode, DirectoryInfo As System.IO.DirectoryInfo
        ' Clears the children before adding, so calling this again on a filled node rebuilds it
        ' instead of doubling it. Recursion goes as deep as the folder nesting.
        TreeNode.Nodes.Clear()
        For Each DirectoryInfo In Info.GetDirectories
            TreeNode2 = TreeNode.Nodes.Add(DirectoryInfo.Name)
            读取分类(TreeNode2)
        Next
    End Sub

#Region ":删除选中分类"
    ''' <summary>
    ''' 删除选中分类
    ''' </summary>
#End Region
    Private Sub 删除选中分类DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中分类DToolStripMenuItem.Click
        Try
            ' Both prompts must be answered Yes before anything on disk is touched.
            If AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show("删除分类会同时删除分类下的所有内容，确定要永久删除分类吗？", 4) = Windows.Forms.DialogResult.Yes Then
                If AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show("再次确认要永久删除分类吗？", 4) = Windows.Forms.DialogResult.Yes Then
                    Dim DirectoryInfo As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\")
                    ' Deletes the folder and everything in it. The node is removed only if this
                    ' succeeds; errors are shown to the user.
                    DirectoryInfo.Delete(True)
                    Tree.SelectedNode.Remove()
                End If
            End If
        Catch ex As Exception
            AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(ex.Message, 0)
        End Try
    End Sub

#Region ":删除选中项"
    ''' <summary>
    ''' 删除选中项
    ''' </summary>
#End Region
    Private Sub 删除选中项DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选中项DToolStripMenuItem.Click
        Try
            ' The file is deleted before its list item is removed, so a failed delete leaves the
            ' item listed and shows the error text.
            If AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show("确定要永久删除" & 列表框.SelectedItem.Text & "吗？", 4) = Windows.Forms.DialogResult.Yes Then
                Dim FileInfo As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & 列表框.SelectedItem.Text)
                FileInfo.Delete()
                列表框.Remove(列表框.SelectedItem)
            End If
        Catch ex As Exception
            AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(ex.Message, 0)
        End Try
    End Sub

#Region ":重命名"
    ''' <summary>
    ''' 重命名
    ''' </summary>
#End Region
    Private Sub 重命名ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重命名ToolStripMenuItem.Click
        Try
            Dim DirectoryInfo As New System.IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\")
            ' The default text strips the parent path and every backslash from the full name. For
            ' example, "C:\App\Resource\根分类\a\" minus "C:\App\Resource\根分类" gives "\a\", which
            ' becomes "a".
            Dim NewName As String = InputBox("新名称：", "", Replace(Replace(DirectoryInfo.FullName, DirectoryInfo.Parent.FullName, ""), "\", ""))
            If NewName <> "" Then
                ' The folder is renamed within its parent. Child nodes need no change because
                ' their FullPath is built from the ancestor texts, and those now include the new
                ' name.
                DirectoryInfo.MoveTo(DirectoryInfo.Parent.FullName & "\" & NewName)
                Tree.SelectedNode.Text = NewName
            End If
        Catch ex As Exception
            AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(ex.Message, 0)
        End Try

    End Sub

#Region ":重命名R"
    ''' <summary>
    ''' 重命名R
    ''' </summary>
#End Region
    Private Sub 重命名RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重命名RToolStripMenuItem.Click
        Try
            Dim FileInfo As New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & 列表框.SelectedItem.Text)
            ' The prompt is prefilled with the current file name. An empty answer, which includes
            ' a cancelled prompt, leaves the file unchanged.
            Dim NewName As String = InputBox("新名称：", "", FileInfo.Name)
            If NewName <> "" Then
                ' The file stays in its own folder, and only its list text is updated afterward.
                FileInfo.MoveTo(FileInfo.DirectoryName & "\" & NewName)
                列表框.SelectedItem.Text = NewName
            End If
        Catch ex As Exception
            AlriTia.midalix.浏览器.扩展部件.公共扩展.Form信息框.Show(ex.Message, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar handler creates the folder under whichever node is selected, so this menu item
    ''' makes a child of that node.
    ''' </summary>
    Private Sub 新建子分类NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建子分类NToolStripMenuItem.Click
        新建分类ToolStripButton_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the selected item, as a double-click does.
    ''' </summary>
    Private Sub 打开OToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开OToolStripMenuItem.Click
        ' The guard ensures that 列表框_DoubleClick always finds a selected item. The item is passed
        ' on as the sender.
        If 列表框.SelectedItem IsNot Nothing Then
            列表框_DoubleClick(列表框.SelectedItem, Nothing)
        End If
    End Sub

    Private Sub 高级自定义ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 高级自定义ToolStripButton.Click
        Try
            ' Opens Explorer on the 根分类 folder for direct editing. The tree does not reflect
            ' changes made there until 刷新分类 runs again, and any error from Shell is dropped
            ' without a message.
            Shell("explorer.exe " & My.Application.Info.DirectoryPath & "\Resource\根分类\", AppWinStyle.MaximizedFocus)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ToolStrip关闭_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStrip关闭.Click
        ' Only the window is closed here. The reference stored in Modu by the Load handler is not
        ' cleared.
        Me.Close()
    End Sub
End Class
