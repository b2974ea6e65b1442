''' <summary>
''' Copies a file the user picks into a category folder under the application's Resource directory,
''' where the category tree mirrors that directory's subfolders. On load, each top-level folder
''' becomes a root node, 读取分类 fills it recursively, and the 根分类 node is preselected. Saving copies
''' the file into the selected node's folder and then asks Modu.Form资源存档中心 to refresh its
''' categories. A new category is created as a subfolder of the selected node's folder.
''' </summary>
Friend Class Form添加文件
    Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    Private Sub 初始化Form保存内容()
        If Modu.Form保存内容 IsNot Nothing Then
            If Modu.Form保存内容.IsHandleCreated = False Then
                Modu.Form保存内容 = New Form保存内容
            End If
        Else
            Modu.Form保存内容 = New Form保存内容
        End If
        Modu.Form保存内容.主窗体 = Me.主窗体
    End Sub

    Private Sub 保存内容ToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        初始化Form保存内容()
        Modu.Form保存内容.ShowDialog()
    End Sub

    Private Sub Button浏览_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button浏览.Click
        If OpenFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtFile.Text = OpenFile.FileName
            Button保存.Enabled = True
        End If
    End Sub

    Private Sub Button保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button保存.Click
        Try
            ' The selected node's FullPath becomes the folder path, so a file C:\a.txt with 根分类 →
            ' 图片 selected is copied to Resource\根分类\图片\a.txt. If no node is selected or the target
            ' file already exists, the exception's message is shown and the form stays open.
            My.Computer.FileSystem.CopyFile(txtFile.Text, My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & IO.Path.GetFileName(txtFile.Text))
            Modu.Form资源存档中心.刷新分类()
            公共扩展.Form信息框.Show("保存成功！", 0)
            Me.Close()
        Catch ex As Exception
            公共扩展.Form信息框.Show(ex.Message, 0)
        End Try

    End Sub

    Private Sub Form添加文件_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim di As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\")
        Dim tn, tn根 As TreeNode
        tn根 = Nothing
        ' Held and expanded node by node, as in Form资源存档中心.刷新分类, so Mono does not scroll the tree.
        Tree.BeginUpdate()
        Tree.Nodes.Clear()

        For Each d As IO.DirectoryInfo In di.GetDirectories
            tn = Tree.Nodes.Add(d.Name)
            读取分类(tn)
            If tn.Text = "根分类" Then
                tn根 = tn
            End If
        Next
        ' Stays Nothing when there is no 根分类 folder, so no node is selected.
        Tree.SelectedNode = tn根
        For Each tn In Tree.Nodes
            tn.ExpandAll()
        Next
        Tree.EndUpdate()
    End Sub

    Private Sub Panel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.Resize
        ' Keeps the panel 10 pixels taller than the save button's bottom edge.
        Panel4.Height = Button保存.Bottom + 10
    End Sub

    Private Sub Form添加文件_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Height = PanelTop.Height + Panel3.Height + Panel4.Height + Button保存.Height
    End Sub

    Private Sub txtFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFile.TextChanged
        If txtFile.Text <> "" Then
            Button保存.Enabled = True
        Else
            Button保存.Enabled = False
        End If
    End Sub


    Private Sub Button新建分类_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button新建分类.Click
        Dim Text As String
        Text = InputBox("新建分类名称：")
        ' A cancelled InputBox returns an empty string, so cancelling does nothing, and neither
        ' does having no node selected.
        If Text <> "" AndAlso Tree.SelectedNode IsNot Nothing Then
            If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & Text) = False Then
                My.Computer.FileSystem.CreateDirectory(My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & Text)
                ' The node is added only after its folder has been created, so the tree and the
                ' disk stay in step.
                Tree.SelectedNode.Nodes.Add(Text)
            Else
                公共扩展.Form信息框.Show("此分类已经存在！", 0)
            End If

        End If
    End Sub

    Friend Shared Sub 读取分类(ByRef TreeNode As TreeNode)
        ' The node must already be in a tree, because its FullPath gives the folder. Existing
        ' children are cleared first, so a repeated call rebuilds the branch instead of
        ' duplicating it.
        Dim di As New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\" & TreeNode.FullPath & "\")
        Dim tn As TreeNode
        TreeNode.Nodes.Clear()
        For Each d As IO.DirectoryInfo In di.GetDirectories
            tn = TreeNode.Nodes.Add(d.Name)
            读取分类(tn)
        Next
    End Sub
    Public Property 主窗体() As midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口.主窗体
End Class
