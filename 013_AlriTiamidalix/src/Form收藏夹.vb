' Shows a tree with three roots and lets the user open, add, delete and move the entries under
' each. The roots are the toolbar custom buttons from the main form's config XML, the IE favorites
' folder of .url files on disk, and the 聚星飞华收藏夹 entries kept as XML in AddressBook.dll under
' ConfigDLL\<version>. Load fills the tree through 加载内容, a double-click opens a link in the main
' form, and ButtonAdd writes a new entry to whichever store the selected root belongs to. Cut
' records its source in the Cut* fields and sets Cutted, and paste consumes them and clears both.
' Throughout, image index 0 marks a folder and 1 a link, and a tree node's Text is what finds its
' XML element again.
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.IO
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展
Friend Class Form收藏夹
    Implements 部件接口
    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体
    ''' <summary>
    ''' Holds the 聚星飞华收藏夹 document; 加载内容 replaces it, and every edit saves it back to
    ''' AddressBook.dll.
    ''' </summary>
    Private XMLAddress As New Xml.XmlDocument
    Private Structure InfoLink
        Dim Caption As String
        Dim URL As String
    End Structure

    ''' <summary>
    ''' Cut state is set by 剪切XToolStripMenuItem_Click and read by 粘贴VToolStripMenuItem_Click;
    ''' CutXmlNode and CutTreeNode must point at the same entry for a move within 聚星飞华收藏夹.
    ''' </summary>
    Private CutXmlNode As Xml.XmlNode
    Private CutTreeNode As TreeNode
    Private CutIELinkFile As String
    Private CutIELinkFileName As String
    ''' <summary>
    ''' Enables the paste menu item; paste resets it to False whatever the outcome.
    ''' </summary>
    Private Cutted As Boolean = False
    ''' <summary>
    ''' Holds one of the three root-name constants, or "" after a paste.
    ''' </summary>
    Private CutType As String
    Private CutDir As Boolean = False

    Public Const 聚星飞华收藏夹 As String = "聚星飞华收藏夹"
    Public Const IE收藏夹 As String = "IE收藏夹"
    Public Const 工具栏自定义按钮 As String = "工具栏自定义按钮"
    ''' <summary>
    ''' When False, only folders are loaded and link entries are skipped in all three roots.
    ''' </summary>
    Public LinkList As Boolean = True
    ''' <summary>
    ''' Chooses which node Load selects first: the toolbar root when True, otherwise the first child
    ''' of 聚星飞华收藏夹.
    ''' </summary>
    Public 自定义按钮 As Boolean = False

    ''' <summary>
    ''' IE 收藏夹的文件夹；系统没有给出时（如 Mono 下为 ""）用用户主目录下的 Favorites。
    ''' </summary>
    Private ReadOnly Property IE收藏夹目录 As String
        Get
            Dim 目录 As String = Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
            Return If(目录 <> "", 目录, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Favorites"))
        End Get
    End Property

    ''' <summary>
    ''' Recursively mirrors OriPath into OriNode: subfolders first as image 0, then each file as
    ''' image 1 with its target URL in Tag.
    ''' </summary>
    Private Sub GetLinks(ByRef OriNode As TreeNode, ByVal OriPath As String)
        ' CreateDirectory returns the existing folder's info, and makes the folder if it is
        ' missing, so a first run still has a folder to list.
        Dim oDir As DirectoryInfo = Directory.CreateDirectory(OriPath)
        Dim IeDir As DirectoryInfo
        Dim ie快捷方式 As FileInfo
        Try
            For Each IeDir In oDir.GetDirectories
                ' A random number is appended to the key so same-named folders get distinct keys;
                ' Str puts a leading space before it, e.g. "News 123456".
                OriNode.Nodes.Add(IeDir.Name & Str(Int(1000000 * Rnd())), IeDir.Name, 0)
                GetLinks(OriNode.LastNode, IeDir.FullName)
            Next
            If LinkList = True Then
                For Each ie快捷方式 In oDir.GetFiles
                    OriNode.Nodes.Add(ie快捷方式.Name & Str(Int(1000000 * Rnd())), ie快捷方式.Name, 1)
                    ' Folder nodes get no Tag; Tree_DoubleClick relies on that to tell them from
                    ' links.
                    OriNode.LastNode.Tag = GetUrl(ie快捷方式)
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the file line by line until the line after "[InternetShortcut]" and returns it minus
    ''' its first four characters, so "URL=abc" gives "abc".
    ''' </summary>
    Private Function GetUrl(ByVal f As FileInfo) As String
        Dim b As Boolean = False
        Dim s As String
        s = ""
        Dim sr As StreamReader = My.Computer.FileSystem.OpenTextFileReader(f.FullName)
        Do While sr.EndOfStream = False
            s = sr.ReadLine
            If b = True Then
                s = Mid(s, 5)
                Exit Do
            ElseIf s = "[InternetShortcut]" Then
                b = True
            Else
                b = False
            End If
        Loop
        sr.Close()
        Return s
    End Function

    Private Sub Form收藏夹_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Held while filled and expanded: Mono then repaints the tree once instead of scrolling it,
        ' which can hang all UI threads while the pages' threads run.
        Tree.BeginUpdate()
        加载内容()
        Try
            If 自定义按钮 = False Then
                ' Selection is wrapped in Try because the own-favorites root may have no children,
                ' and Nodes(0) would then throw.
                Tree.SelectedNode = Tree.Nodes(聚星飞华收藏夹).Nodes(0)
            Else
                Tree.SelectedNode = Tree.Nodes(工具栏自定义按钮)
            End If
        Catch ex As Exception

        End Try
        Tree.EndUpdate()
        ' Opens at the mouse's X and a sixth of the working-area height, e.g. Y = 180 on a
        ' 1080-pixel-high screen.
        Me.Location = New Point(MousePosition.X, CInt(Screen.GetWorkingArea(Me).Height / 6))
    End Sub

    ''' <summary>
    ''' Replaces the main form's config document with a fresh load, with the version name
    ''' substituted into the resource path, so the toolbar list reflects the saved file.
    ''' </summary>
    Private Sub 重新LoadConfigXML()
        主窗体.XML = New Xml.XmlDocument
        主窗体.XML.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 主窗体.当前版本名称))
    End Sub

    ''' <summary>
    ''' Rebuilds the whole tree from scratch in the order toolbar buttons, IE favorites, then
    ''' 聚星飞华收藏夹; callers wrap it in BeginUpdate/EndUpdate.
    ''' </summary>
    Private Sub 加载内容()
        ' Three parallel stacks drive an iterative depth-first walk of the XML: the current XML
        ' element, its tree node, and the child index at which to resume its parent.
        Dim 缓冲 As New Stack(Of TreeNode)
        Dim StackOfNode As New Stack(Of Xml.XmlNode)
        Dim stackOfLocation As New Stack(Of Integer)
        ' The address book is copied to AddressBook备份.dll before every load, so the copy holds the
        ' last state loaded.
        FileCopy(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll", My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook备份.dll")
        Tree.Nodes.Clear()
        XMLAddress = New Xml.XmlDocument
        XMLAddress.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
        Dim location As Integer = 0
        Dim OriNode As Xml.XmlNode
        Dim InfoDefine As Xml.XmlNode
        重新LoadConfigXML()
        Tree.Nodes.Add(工具栏自定义按钮, 工具栏自定义按钮, 0)
        If LinkList = True Then
            ' Each child of the first Define element becomes a toolbar link, with its Caption as
            ' both key and text and its URL as Tag.
            For Each InfoDefine In 主窗体.XML.DocumentElement.GetElementsByTagName("Define")(0).ChildNodes
                Tree.Nodes(工具栏自定义按钮).Nodes.Add(InfoDefine.Attributes.GetNamedItem("Caption").Value, InfoDefine.Attributes.GetNamedItem("Caption").Value, 1)
                Tree.Nodes(工具栏自定义按钮).LastNode.Tag = InfoDefine.Attributes.GetNamedItem("URL").Value
            Next
        End If
        Tree.Nodes.Add(IE收藏夹, IE收藏夹, 0)
        Dim IEAllLink As String = IE收藏夹目录
        Call GetLinks(Tree.Nodes(IE收藏夹), IEAllLink)
        Dim x As Integer
        Dim i As Integer
        Tree.Nodes.Add(聚星飞华收藏夹, 聚星飞华收藏夹, 0)
        ' The root is pushed with resume index 0, so popping it at the end returns location to 0.
        StackOfNode.Push(XMLAddress.DocumentElement)
        缓冲.Push(Tree.Nodes(聚星飞华收藏夹))
        stackOfLocation.Push(0)

        Do While StackOfNode.Count <> 0
            x = StackOfNode.Peek.ChildNodes.Count
            ' For [Address A, Class C[Address B], Address D], the loop adds A, meets C, pushes it
            ' with resume index 2 and exits; it then adds B, pops back to index 2, and adds D.
            For i = location To x - 1
                OriNode = StackOfNode.Peek.ChildNodes(i)
                If OriNode.Name = "Class" Then
                    缓冲.Peek.Nodes.Add(OriNode.Attributes("name").Value, OriNode.Attributes("name").Value, 0)
                    StackOfNode.Push(OriNode)
                    缓冲.Push(缓冲.Peek.LastNode)
                    ' Stores where the parent should continue once this Class is finished.
                    stackOfLocation.Push(i + 1)
                    location = 0
                    ' Exit For leaves i below x, so the pop test further down is skipped and the
                    ' Do loop descends into the pushed Class at index 0.
                    Exit For
                ElseIf OriNode.Name = "Address" Then
                    If LinkList = True Then
                        缓冲.Peek.Nodes.Add(OriNode.Attributes("Comment").Value, OriNode.Attributes("Comment").Value, 1)
                        缓冲.Peek.LastNode.Tag = OriNode.Attributes("URL").Value
                    End If
                    location = stackOfLocation.Peek
                End If
            Next
            ' After a For that ran to the end, i equals x; an empty Class has x = 0 and location
            ' 0, so it pops at once too.
            If i = x Then
                location = stackOfLocation.Pop()
                StackOfNode.Pop()
                缓冲.Pop()
            End If
        Loop
    End Sub

    Private Sub Tree_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Tree.DoubleClick
        Try
            ' Folder nodes have no Tag, so ToString throws and the empty Catch leaves the form
            ' open; only links with a non-empty Tag are opened.
            If Tree.SelectedNode.Tag.ToString = "" Then

            Else
                ' Hidden before the page opens and closed afterwards, so the picker is out of the
                ' way once the new page starts.
                Me.Hide()
                主窗体.打开新页面(CStr(Tree.SelectedNode.Tag), True, "")
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Tree_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Tree.MouseDown
        ' Makes a right-click act on the node under the cursor before the context menu opens;
        ' clicking empty space sets no selection.
        Tree.SelectedNode = Tree.GetNodeAt(e.X, e.Y)
    End Sub

    ''' <summary>
    ''' A selected link (image 1) stands for the folder it is in, so the new entry goes beside it.
    ''' </summary>
    Private Sub ButtonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAdd.Click
        Dim xmlTmp As Xml.XmlNode
        If Tree.SelectedNode Is Nothing Then
            MessageBox.Show("请选择要收藏的位置！")
            Exit Sub
        End If
        ' For example, with link "X" selected inside folder "C", the new entry is added to "C".
        If Tree.SelectedNode.ImageIndex = 1 Then Tree.SelectedNode = Tree.SelectedNode.Parent
        Select Case 找Tree中的最上层节点(Tree.SelectedNode).Name
            Case 聚星飞华收藏夹
                ' The text path of the selected folder leads to its XML element, and the new
                ' Address is appended as its last child with URL and Comment taken from the two
                ' text boxes.
                xmlTmp = 找TreeNode对应的XmlNode(Tree.SelectedNode)
                xmlTmp.AppendChild(XMLAddress.CreateElement("Address"))
                xmlTmp.LastChild.Attributes.Append(XMLAddress.CreateAttribute("URL"))
                xmlTmp.LastChild.Attributes.GetNamedItem("URL").Value = txt网址.Text
                xmlTmp.LastChild.Attributes.Append(XMLAddress.CreateAttribute("Comment"))
                xmlTmp.LastChild.Attributes.GetNamedItem("Comment").Value = txt描述.Text
                XMLAddress.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
            Case IE收藏夹
                Try
                    ' Maps the tree path onto the IE favorites folder, e.g. "IE收藏夹\News" becomes
                    ' <favorites>\News\<description>.url, and writes a shortcut in the same layout
                    ' GetUrl reads.
                    My.Computer.FileSystem.WriteAllText(Replace(Tree.SelectedNode.FullPath, IE收藏夹, IE收藏夹目录) & "\" & txt描述.Text & ".url", "[DEFAULT]" & vbCrLf & "BASEURL=" & txt网址.Text & vbCrLf & "[InternetShortcut]" & vbCrLf & "URL=" & txt网址.Text, False)
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToString)
                End Try

            Case 工具栏自定义按钮
                ' New buttons go into the first Define element of the main form's config, as
                ' DefineLink with URL and Caption, and the flag tells the main form the set
                ' changed.
                xmlTmp = 主窗体.XML.DocumentElement.GetElementsByTagName("Define")(0).AppendChild(主窗体.XML.CreateElement("DefineLink"))
                xmlTmp.Attributes.Append(主窗体.XML.CreateAttribute("URL")).Value = txt网址.Text
                xmlTmp.Attributes.Append(主窗体.XML.CreateAttribute("Caption")).Value = txt描述.Text
                主窗体.保存Config()
                主窗体.工具栏自定义按钮已更新 = True
        End Select

        ' No tree refresh happens here; the new entry shows the next time the form loads.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Climbs nLevel-1 parents, so nLevel 1 returns oNode itself and nLevel 3 its grandparent.
    ''' </summary>
    Private Function ParentAtLevel(ByVal nLevel As Integer, ByRef oNode As TreeNode) As TreeNode
        Dim oNodeTmp As TreeNode = oNode
        For i As Integer = 1 To nLevel - 1
            oNodeTmp = oNodeTmp.Parent
        Next
        Return oNodeTmp
    End Function

    ''' <summary>
    ''' Class elements match on their name attribute; an Address has none, so the
    ''' NullReferenceException falls into the Catch and Comment is compared instead. The first match
    ''' wins, and Nothing comes back if none matches.
    ''' </summary>
    Private Function 找子节点(ByRef ParentNode As Xml.XmlNode, ByVal Caption As String) As Xml.XmlNode
        For Each childNode As System.Xml.XmlNode In ParentNode.ChildNodes
            Try
                If childNode.Attributes("name").Value = Caption Then
                    Return childNode
                End If
            Catch ex As Exception
                If childNode.Attributes("Comment").Value = Caption Then
                    Return childNode
                End If
            End Try
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Walks down from DocumentElement one level at a time by node text: for a node at level 2, i =
    ''' 2 yields its level-1 ancestor and i = 1 the node itself. The root (level 0) maps to
    ''' DocumentElement.
    ''' </summary>
    Private Function 找TreeNode对应的XmlNode(ByRef TreeSelectedNode As TreeNode) As Xml.XmlNode
        Dim currentXmlNode As System.Xml.XmlNode = XMLAddress.DocumentElement
        For i As Integer = TreeSelectedNode.Level To 1 Step -1
            currentXmlNode = 找子节点(currentXmlNode, ParentAtLevel(i, TreeSelectedNode).Text)
        Next
        Return currentXmlNode
    End Function

    ''' <summary>
    ''' Used to decide which of the three stores an action applies to, by comparing the root's Name
    ''' (its key) with the constants.
    ''' </summary>
    Private Function 找Tree中的最上层节点(ByRef OriNode As TreeNode) As TreeNode
        Dim topNode As TreeNode = OriNode
        Do While topNode.Parent IsNot Nothing
            topNode = topNode.Parent
        Loop

        Return topNode
    End Function

    Private Sub ContextMenuList_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuList.Opening
        ' PanelTop being visible disables delete, cut and paste; otherwise only paste is toggled,
        ' by whether something is cut.
        If PanelTop.Visible = False Then
            If Cutted = False Then
                粘贴VToolStripMenuItem.Enabled = False
            Else
                粘贴VToolStripMenuItem.Enabled = True
            End If
        Else
            删除DToolStripMenuItem.Enabled = False
            剪切XToolStripMenuItem.Enabled = False
            粘贴VToolStripMenuItem.Enabled = False
        End If
    End Sub

    Private Sub 删除DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除DToolStripMenuItem.Click
        Dim u As String = ""
        Dim c As String = ""
        Dim xmlTmp As Xml.XmlNode
        Dim d As String = ""
        ' The three root nodes have no Parent and cannot be deleted.
        If Tree.SelectedNode.Parent IsNot Nothing Then
            If MessageBox.Show("确定要永久删除""" & Tree.SelectedNode.Text & """及其所有子项？？？") = DialogResult.OK Then
                Select Case 找Tree中的最上层节点(Tree.SelectedNode).Name
                    Case 聚星飞华收藏夹
                        ' Removing the XML element drops its whole subtree, matching the tree node
                        ' removed below.
                        xmlTmp = 找TreeNode对应的XmlNode(Tree.SelectedNode)
                        xmlTmp.ParentNode.RemoveChild(xmlTmp)
                        XMLAddress.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
                        Tree.SelectedNode.Remove()
                    Case IE收藏夹
                        ' Only the first occurrence of the root name is replaced, giving the real
                        ' file or folder path; folders are deleted recursively.
                        u = Replace(Tree.SelectedNode.FullPath, IE收藏夹, IE收藏夹目录, 1, 1)
                        Try
                            If Tree.SelectedNode.ImageIndex = 1 Then
                                File.Delete(u)
                            ElseIf Tree.SelectedNode.ImageIndex = 0 Then
                                Directory.Delete(u, True)
                            Else

                            End If
                            ' Reached only if the file operation did not throw, so the tree keeps
                            ' the node when the delete fails.
                            Tree.SelectedNode.Remove()
                        Catch ex As Exception

                        End Try
                    Case 工具栏自定义按钮
                        ' Every DefineLink whose Caption equals the node text is removed, and the
                        ' config is saved after each removal.
                        For Each xmlTmp In 主窗体.XML.DocumentElement.GetElementsByTagName("Define")(0).ChildNodes
                            If xmlTmp.Attributes.GetNamedItem("Caption").Value = Tree.SelectedNode.Text Then
                                c = xmlTmp.Attributes.GetNamedItem("Caption").Value
                                d = xmlTmp.Attributes.GetNamedItem("URL").Value
                                xmlTmp.ParentNode.RemoveChild(xmlTmp)
                                主窗体.XML.Save(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 主窗体.当前版本名称))
                            End If
                        Next
                        Tree.SelectedNode.Remove()
                        ' Only the first four characters of the caption are passed to the main
                        ' form together with the URL, e.g. "Weather" becomes "Weat".
                        If c.Length > 4 Then
                            c = c.Substring(0, 4)
                        End If
                        主窗体.删除自定义按钮(c, d)
                End Select
            End If
        Else
            MessageBox.Show("根目录不允许删除！")
        End If
    End Sub

    ''' <summary>
    ''' Records what is being cut without changing anything; the tree and the stores are changed
    ''' only on paste.
    ''' </summary>
    Private Sub 剪切XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 剪切XToolStripMenuItem.Click
        If Tree.SelectedNode.Parent IsNot Nothing Then
            Select Case 找Tree中的最上层节点(Tree.SelectedNode).Name
                Case "聚星飞华收藏夹"
                    ' The XML element is looked up now, while the node's path still matches the
                    ' document.
                    CutXmlNode = 找TreeNode对应的XmlNode(Tree.SelectedNode)
                    CutTreeNode = Tree.SelectedNode
                    CutType = 聚星飞华收藏夹
                    If Tree.SelectedNode.ImageIndex = 1 Then
                        CutDir = False
                    ElseIf Tree.SelectedNode.ImageIndex = 0 Then
                        CutDir = True
                    End If
                Case "IE收藏夹"
                    If Tree.SelectedNode.ImageIndex = 1 Then
                        CutIELinkFile = Replace(Tree.SelectedNode.FullPath, IE收藏夹, IE收藏夹目录, 1, 1)
                        CutIELinkFileName = Tree.SelectedNode.Text
                        CutTreeNode = Tree.SelectedNode
                        CutType = IE收藏夹
                        CutDir = False
                    Else
                        CutDir = True
                        ' IE folders cannot be cut; Return skips setting Cutted, so paste stays
                        ' disabled.
                        MessageBox.Show("不允许整类地剪切IE收藏夹！")
                        Return
                    End If
                Case 工具栏自定义按钮
                    MsgBox("工具栏自定义按钮的剪切功能将在下个版本中提供。欢迎关注！")
                    CutDir = False
                    CutType = 工具栏自定义按钮
            End Select
            ' Also set for the toolbar root, so paste becomes enabled even though pasting toolbar
            ' entries does nothing.
            Cutted = True
        Else
            MessageBox.Show("根目录不允许剪切！")
        End If
    End Sub

    Private Sub 粘贴VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 粘贴VToolStripMenuItem.Click
        Select Case 找Tree中的最上层节点(Tree.SelectedNode).Name
            Case "聚星飞华收藏夹"
                Try
                    Select Case CutType
                        Case 聚星飞华收藏夹
                            ' The tree node and XML element are detached first and then
                            ' re-appended under the target folder, or under the target link's
                            ' parent; the tree and the file change together.
                            CutTreeNode.Remove()
                            CutXmlNode.ParentNode.RemoveChild(CutXmlNode)
                            ' The target's XML element is looked up after the removal; a node with
                            ' image index other than 0 or 1 gets neither branch, leaving the cut
                            ' entry detached.
                            If Tree.SelectedNode.ImageIndex = 0 Then
                                找TreeNode对应的XmlNode(Tree.SelectedNode).AppendChild(CutXmlNode)
                                Tree.SelectedNode.Nodes.Add(CutTreeNode)
                                XMLAddress.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
                            ElseIf Tree.SelectedNode.ImageIndex = 1 Then
                                找TreeNode对应的XmlNode(Tree.SelectedNode.Parent).AppendChild(CutXmlNode)
                                Tree.SelectedNode.Parent.Nodes.Add(CutTreeNode)
                                XMLAddress.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
                            End If
                            CutXmlNode = Nothing
                        Case IE收藏夹
                            MsgBox("由聚星飞华收藏夹移动至IE收藏夹的功能将在下个版本中提供。欢迎关注！")
                        Case 工具栏自定义按钮
                            MsgBox("由聚星飞华收藏夹移动至工具栏自定义按钮的功能将在下个版本中提供。欢迎关注！")
                    End Select

                Catch ex As Exception

                End Try
            Case "IE收藏夹"
                Try
                    Select Case CutType
                        Case 聚星飞华收藏夹
                            ' Walks the cut subtree, taking names from Text, children from Nodes
                            ' and letting every node pass the filter, and writes each node into
                            ' the IE folder through 有Tree节点被选中.
                            Dim 树遍历 As New 遍历树(Of TreeNode)(CutTreeNode)
                            AddHandler 树遍历.获取节点名称, AddressOf 获取Tree节点名称
                            AddHandler 树遍历.获取子节点事件, AddressOf 获取Tree子节点事件
                            AddHandler 树遍历.获取筛选条件事件, AddressOf 获取Tree筛选条件事件
                            AddHandler 树遍历.有节点被选中, AddressOf 有Tree节点被选中
                            树遍历.启动遍历(True)

                            ' The walk must run before Remove, because the handler builds paths
                            ' from FullPath, which needs the node still under the 聚星飞华收藏夹 root.
                            CutTreeNode.Remove()
                            CutXmlNode.ParentNode.RemoveChild(CutXmlNode)
                            XMLAddress.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\AddressBook.dll")
                            Tree.BeginUpdate()
                            加载内容()
                            Try
                                Tree.SelectedNode = Tree.Nodes(IE收藏夹).Nodes(0)
                            Catch ex As Exception

                            End Try
                            Tree.EndUpdate()
                        Case IE收藏夹
                            ' The file is copied into the target folder (or the target link's
                            ' folder) under its old name and the original deleted; if Copy throws,
                            ' the node has already left the tree.
                            CutTreeNode.Remove()
                            If Tree.SelectedNode.ImageIndex = 0 Then
                                File.Copy(CutIELinkFile, Replace(Tree.SelectedNode.FullPath, IE收藏夹, IE收藏夹目录, 1, 1) & "\" & CutIELinkFileName)
                                File.Delete(CutIELinkFile)
                                Tree.SelectedNode.Nodes.Add(CutTreeNode)
                            ElseIf Tree.SelectedNode.ImageIndex = 1 Then
                                File.Copy(CutIELinkFile, Replace(Tree.SelectedNode.Parent.FullPath, IE收藏夹, IE收藏夹目录, 1, 1) & "\" & CutIELinkFileName)
                                File.Delete(CutIELinkFile)
                                Tree.SelectedNode.Parent.Nodes.Add(CutTreeNode)
                            End If
                        Case 工具栏自定义按钮
                            MsgBox("由IE收藏夹移动至工具栏自定义按钮的功能将在下个版本中提供。欢迎关注！")
                    End Select
                Catch ex As Exception

                End Try
            Case 工具栏自定义按钮
                Try
                    Select Case CutType
                        Case 聚星飞华收藏夹
                            MsgBox("由工具栏自定义按钮移动至聚星飞华收藏夹的功能将在下个版本中提供。欢迎关注！")
                        Case IE收藏夹
                            MsgBox("由工具栏自定义按钮移动至IE收藏夹的功能将在下个版本中提供。欢迎关注！")
                        Case 工具栏自定义按钮

                    End Select

                Catch ex As Exception

                End Try
        End Select
        ' Cleared after every paste, including failed or unsupported ones, so a second paste needs
        ' a new cut.
        Cutted = False
        CutType = ""

    End Sub
    Private Sub 获取Tree节点名称(sender As Object, e As 遍历树(Of TreeNode).遍历树获取节点名称事件参数)
        e.节点名称 = e.当前节点.Text
    End Sub
    Private Sub 获取Tree子节点事件(sender As Object, e As 遍历树(Of TreeNode).遍历树获取子节点事件参数)
        Dim c As New ObjectModel.Collection(Of TreeNode)
        For Each nTmp As TreeNode In e.当前节点.Nodes
            c.Add(nTmp)
        Next
        e.当前节点的子节点 = c
    End Sub
    Private Sub 获取Tree筛选条件事件(sender As Object, e As 遍历树(Of TreeNode).遍历树筛选条件事件参数)
        e.筛选条件 = True
    End Sub
    ''' <summary>
    ''' Maps each node's path from the 聚星飞华收藏夹 root onto the IE folder, so the cut subtree keeps its
    ''' relative position there: a folder becomes a directory, and a link becomes a .url shortcut
    ''' holding its Tag as URL.
    ''' </summary>
    Private Sub 有Tree节点被选中(sender As Object, e As 遍历树(Of TreeNode).遍历树选中节点事件参数)
        Try
            If e.被选中的节点.ImageIndex = 0 Then
                Directory.CreateDirectory(Replace(e.被选中的节点.FullPath, 聚星飞华收藏夹, IE收藏夹目录) & "\")
            ElseIf e.被选中的节点.ImageIndex = 1 Then
                ' A link cut on its own lands in its category's folder, which may not exist yet.
                Directory.CreateDirectory(Replace(e.被选中的节点.Parent.FullPath, 聚星飞华收藏夹, IE收藏夹目录) & "\")
                ' The link's text becomes the file name, e.g. "聚星飞华收藏夹\C\B" becomes
                ' <favorites>\C\B.url.
                My.Computer.FileSystem.WriteAllText(Replace(e.被选中的节点.FullPath, 聚星飞华收藏夹, IE收藏夹目录) & ".url", "[DEFAULT]" & vbCrLf & "BASEURL=" & e.被选中的节点.Tag & vbCrLf & "[InternetShortcut]" & vbCrLf & "URL=" & e.被选中的节点.Tag, False)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub 新建类别NToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建类别NToolStripMenuItem.Click
        MsgBox("新建类别的功能将在下个版本中提供。欢迎关注！")
    End Sub
End Class
