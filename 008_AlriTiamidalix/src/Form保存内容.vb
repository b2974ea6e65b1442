''' <summary>
''' 把“添加内容”里编辑好的内容存成所选分类（Resource 下的文件夹）中的一个网页文件，资源存档中心列出并打开它。
''' </summary>
Friend Class Form保存内容
    Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    Public Property 主窗体() As midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口.主窗体

    ''' <summary>
    ''' 要保存的 HTML 文档，由打开本窗口的“添加内容”窗口交给。
    ''' </summary>
    Public 内容 As String

    ''' <summary>
    ''' Rebuilds the category tree each time the form loads, so folders added under Resource since
    ''' the last load appear as categories.
    ''' </summary>
    Private Sub Form保存内容_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Held and expanded node by node, as in Form资源存档中心.刷新分类, so Mono does not scroll the tree.
        Tree.BeginUpdate()
        Tree.Nodes.Clear()
        ' Each folder directly under Resource becomes a root node, and Form添加文件.读取分类 is handed
        ' that node to fill in beneath it.
        For Each d As IO.DirectoryInfo In New IO.DirectoryInfo(My.Application.Info.DirectoryPath & "\Resource\").GetDirectories
            Dim tn As TreeNode = Tree.Nodes.Add(d.Name)
            Form添加文件.读取分类(tn)
            ' Preselecting 根分类 gives the save a target without a click; if no folder has that
            ' name, SelectedNode stays Nothing and the save reports the resulting exception
            ' instead of writing.
            If tn.Text = "根分类" Then Tree.SelectedNode = tn
        Next
        ' Expansion runs only after every root is added, still inside BeginUpdate, so the tree is
        ' redrawn once.
        For Each tn As TreeNode In Tree.Nodes
            tn.ExpandAll()
        Next
        Tree.EndUpdate()
    End Sub

    ''' <summary>
    ''' 存为 Resource\分类路径\名称.htm；没有选分类、名称为空或文件已存在时显示原因，窗口不关。
    ''' </summary>
    Private Sub Button保存_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button保存.Click
        Try
            ' FullPath joins node texts with the tree's separator, a backslash by default, so node
            ' A under 根分类 with name x gives Resource\根分类\A\x.htm.
            Dim 文件 As String = My.Application.Info.DirectoryPath & "\Resource\" & Tree.SelectedNode.FullPath & "\" & txt名称.Text & ".htm"
            If txt名称.Text = "" OrElse IO.File.Exists(文件) Then
                公共扩展.Form信息框.Show("请输入一个该分类中还没有的名称！", 0)
                Exit Sub
            End If
            ' Append is False, so the whole file is written from 内容.
            My.Computer.FileSystem.WriteAllText(文件, 内容, False)
            ' The archive centre is refreshed only if it exists and has a window handle.
            If Modu.Form资源存档中心 IsNot Nothing AndAlso Modu.Form资源存档中心.IsHandleCreated Then
                Modu.Form资源存档中心.刷新分类()
            End If
            公共扩展.Form信息框.Show("保存成功！", 0)
            ' The form closes only after the write succeeded; every failure path leaves it open
            ' for another try.
            Me.Close()
        Catch ex As Exception
            公共扩展.Form信息框.Show(ex.Message, 0)
        End Try
    End Sub
End Class
