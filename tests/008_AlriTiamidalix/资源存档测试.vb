Imports Xunit

''' <summary>
''' Each test opens a fresh archive center on an empty category tree; Dispose closes it and deletes
''' the Resource folder.
''' </summary>
Public Class 资源存档测试
    Implements IDisposable

    Private ReadOnly 根分类 As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "Resource", "根分类")
    ''' <summary>
    ''' Field initializers run before the constructor body, so both forms exist before the directory
    ''' is reset.
    ''' </summary>
    Private ReadOnly 主窗体 As New 测试主窗体
    Private ReadOnly 中心 As New Form资源存档中心

    ''' <summary>
    ''' 每个测试从一个空的 Resource\根分类 开始，打开资源存档中心。程序目录是入口程序（测试运行器）的目录，测试后删去 Resource。
    ''' </summary>
    Public Sub New()
        ' The whole Resource folder is deleted, not only 根分类, so nothing from an earlier test
        ' remains.
        If IO.Directory.Exists(IO.Path.GetDirectoryName(根分类)) Then IO.Directory.Delete(IO.Path.GetDirectoryName(根分类), True)
        IO.Directory.CreateDirectory(根分类)
        中心.主窗体 = 主窗体
        中心.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        中心.Close()
        IO.Directory.Delete(IO.Path.GetDirectoryName(根分类), True)
    End Sub

    <Fact>
    Public Sub 新建重命名并删除分类()
        测试主窗体.答复对话框("Form输入框", Sub(f)
                                               ' The reply is registered before the button is
                                               ' clicked, because the modal input box blocks
                                               ' PerformClick until it is answered.
                                               CType(f, Form输入框).txt值.Text = "笔记"
                                               测试主窗体.点按钮(f, "确定")
                                           End Sub)
        中心.新建分类ToolStripButton.PerformClick()
        Assert.True(IO.Directory.Exists(IO.Path.Combine(根分类, "笔记")))
        中心.Tree.SelectedNode = 中心.Tree.Nodes(0).Nodes(0)

        测试主窗体.答复对话框("Form", Sub(f)
                                         ' The rename prompt is a plain form named "Form" with a
                                         ' single text box.
                                         f.Controls.OfType(Of TextBox).Single.Text = "摘抄"
                                         测试主窗体.点按钮(f, "OK")
                                     End Sub)
        中心.重命名ToolStripMenuItem.PerformClick()
        ' The folder is renamed on disk, leaving exactly one folder.
        Assert.Equal(New String() {"摘抄"}, IO.Directory.GetDirectories(根分类).Select(Function(d) IO.Path.GetFileName(d)).ToArray())
        Assert.Equal("摘抄", 中心.Tree.SelectedNode.Text)

        测试主窗体.答复对话框("Form信息框", Sub(f)
                                               测试主窗体.答复对话框("Form信息框", Sub(f2) 测试主窗体.点按钮(f2, "是"))
                                               测试主窗体.点按钮(f, "是")
                                           End Sub)
        中心.删除选中分类DToolStripMenuItem.PerformClick()
        ' Deleting asks twice; the second answer is registered from inside the first, so it waits
        ' for the follow-up box.
        Assert.Empty(IO.Directory.GetDirectories(根分类))
        Assert.Empty(中心.Tree.Nodes(0).Nodes)
    End Sub

    <Fact>
    Public Sub 添加文件复制进所选分类()
        Dim 源文件 As String = IO.Path.Combine(IO.Path.GetTempPath(), "资料.txt")
        ' The file goes into the root category because no other node is selected.
        IO.File.WriteAllText(源文件, "内容")
        测试主窗体.答复对话框("Form添加文件", Sub(f)
                                                 ' Both the dialog's file name and the text box are
                                                 ' set to the same path before saving.
                                                 Dim 添加 = CType(f, Form添加文件)
                                                 添加.OpenFile.FileName = 源文件
                                                 添加.txtFile.Text = 源文件
                                                 测试主窗体.答复对话框("Form信息框", Sub(f2) 测试主窗体.点按钮(f2, "确定"))
                                                 添加.Button保存.PerformClick()
                                             End Sub)
        中心.添加文件ToolStripButton.PerformClick()
        ' The file is copied, not moved, with its content unchanged.
        Assert.Equal("内容", IO.File.ReadAllText(IO.Path.Combine(根分类, "资料.txt")))
        Assert.Equal("资料.txt", 中心.列表框.Controls(0).Text)
    End Sub

    <Fact>
    Public Sub 保存添加的内容后列出它且双击打开它()
        中心.添加页面ToolStripButton.PerformClick()
        ' The add-page window is not modal, so it is used directly through Modu.Form添加内容.
        Dim 添加 = Modu.Form添加内容
        Clipboard.SetText("第一行" & vbLf & "<第二行>")
        添加.HtmlEditor.ExeCommand("Paste", False, Nothing)
        测试主窗体.答复对话框("Form保存内容", Sub(f)
                                                 CType(f, Form保存内容).txt名称.Text = "摘录"
                                                 测试主窗体.答复对话框("Form信息框", Sub(f2) 测试主窗体.点按钮(f2, "确定"))
                                                 测试主窗体.点按钮(f, "保存")
                                             End Sub)
        添加.保存内容ToolStripButton.PerformClick()
        ' Each line is HTML-encoded and the lines are joined by "<br>" plus LF. For example,
        ' "<第二行>" becomes "&lt;第二行&gt;".
        Assert.Equal("<html><body>" & Net.WebUtility.HtmlEncode("第一行") & "<br>" & vbLf & Net.WebUtility.HtmlEncode("<第二行>") & "</body></html>", IO.File.ReadAllText(IO.Path.Combine(根分类, "摘录.htm")))

        Dim 项 As Control = 中心.列表框.Controls.Cast(Of Control).Single
        Assert.Equal("摘录.htm", 项.Text)
        测试主窗体.引发(项, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 3, 3, 0))
        Assert.Equal(New String() {"resource://根分类/摘录.htm"}, 主窗体.打开的页面.ToArray())
        添加.Close()
    End Sub
End Class
