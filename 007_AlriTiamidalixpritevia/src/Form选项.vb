' An options dialog for the host browser: on load it fills its controls from three XML sources,
' which are the per-version config held by 主窗体, the popup-block list held by the main form, and
' 版本配置.xml for content templates. OK writes each group back inside its own Try, so a failure in
' one group shows a message and the others still save. Adding or deleting a blocked address saves
' the popup-block file at once, whether the dialog ends with OK or Cancel. 主窗体 must be assigned
' before the form loads.
Imports System
Imports System.Windows.Forms
Imports System.Xml
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.内核.浏览器控件库
Public Class Form选项
    Implements 部件接口

    '实现 部件接口
    Public Property 主窗体 As 主窗体接口 Implements 部件接口.主窗体

    ''' <summary>
    ''' Filled in Load and read again by OK's template step, so OK depends on Load having reached
    ''' the template section.
    ''' </summary>
    Private XmlV As XmlDocument ' 版本配置.xml
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        '启动运行
        Try
            '保存config.xml
            With 主窗体
                '读取设置并存入配置文件
                .XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Hotpage").Value = Check热页.Checked.ToString
                .XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Homepage").Value = Check主页.Checked.ToString
                .XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Searchpage").Value = Check搜索页.Checked.ToString

                .XML.DocumentElement.Item("Option").Item("Hotpage").Attributes.GetNamedItem("content").Value = txt热页.Text
                .XML.DocumentElement.Item("Option").Item("Searchpage").Attributes.GetNamedItem("content").Value = txt搜索页.Text

                ' The path is the resource template with $当前版本名称$ replaced, the same file that
                ' 重新LoadConfigXML reads.
                .XML.Save(My.Application.Info.DirectoryPath + My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", .当前版本名称))
            End With
        Catch ex As Exception
            MessageBox.Show("保存设置时发生未知异常！启动页设置未生效！")
            主窗体.发送错误信息(ex, "")
        End Try
        '保存 阻止弹窗
        Try
            ' Only the Enabled flag is written here; the address entries were already saved when
            ' they were added or deleted.
            Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.Attributes.GetNamedItem("Enabled").Value = CheckBoxEnabled.Checked.ToString
            Modu.MainForm.多页面.阻止弹出网址列表.Save(My.Application.Info.DirectoryPath + "\ConfigDLL\PreventConfig.dll")
        Catch ex As Exception
            MessageBox.Show("保存设置时发生未知异常！阻止弹窗功能设置未生效！")
            主窗体.发送错误信息(ex, "")
        End Try
        '内容模版功能
        Try
            ' The root's 当前版本名称 is compared with the selected Text; when they are equal, nothing
            ' is rewritten.
            If XmlV.DocumentElement.GetAttribute("当前版本名称") <> Combo模版.SelectedItem Then
                Dim xe As XmlElement = Nothing
                ' The search takes the first child whose Text matches, so a duplicated Text always
                ' resolves to the earlier entry.
                For Each x As XmlElement In XmlV.DocumentElement
                    If x.GetAttribute("Text") = Combo模版.SelectedItem Then
                        xe = x
                        Exit For
                    End If
                Next
                If xe IsNot Nothing Then
                    ' Both attributes are copied onto the root, which is where Load later reads
                    ' the current selection from.
                    XmlV.DocumentElement.Attributes.GetNamedItem("当前版本名称").Value = xe.GetAttribute("名称")
                    XmlV.DocumentElement.Attributes.GetNamedItem("Text").Value = xe.GetAttribute("Text")
                    XmlV.Save(My.Application.Info.DirectoryPath + "\版本配置.xml")
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("保存设置时发生未知异常！内容模版功能设置未生效！")
            主窗体.发送错误信息(ex, "")

        End Try

        ' The dialog reports OK even when one or more of the save groups above failed.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' A fresh document replaces the host's copy, so the dialog shows what is on disk rather than
    ''' unsaved in-memory changes.
    ''' </summary>
    Private Sub 重新LoadConfigXML()
        主窗体.XML = New XmlDocument
        主窗体.XML.Load(My.Application.Info.DirectoryPath + My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 主窗体.当前版本名称))
    End Sub

    Private Sub Form选项_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        '主窗体
        Try
            重新LoadConfigXML()
            With 主窗体
                Check热页.Checked = Boolean.Parse(.XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Hotpage").Value)
                Check主页.Checked = Boolean.Parse(.XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Homepage").Value)
                Check搜索页.Checked = Boolean.Parse(.XML.DocumentElement.Item("Option").Item("Start").Attributes.GetNamedItem("Searchpage").Value)

                txt热页.Text = .XML.DocumentElement.Item("Option").Item("Hotpage").Attributes.GetNamedItem("content").Value
                txt搜索页.Text = .XML.DocumentElement.Item("Option").Item("Searchpage").Attributes.GetNamedItem("content").Value
            End With
        Catch ex As Exception
            ' A failure here ends Load, skipping the popup and template sections as well.
            Exit Sub
        End Try

        '加载 阻止弹窗
        Try
            ' The main form reloads the list before its Enabled attribute and children are read.
            Modu.MainForm.加载阻止弹出网址()
            CheckBoxEnabled.Checked = Boolean.Parse(Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.GetAttribute("Enabled"))
            ListBox阻止弹窗.Items.Clear()
            ' List box rows stay index-aligned with the document's child nodes; deletion depends
            ' on this.
            For Each xe As XmlElement In Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.ChildNodes
                ListBox阻止弹窗.Items.Add(xe.GetAttribute("Url"))
            Next
        Catch ex As Exception
        End Try

        '加载 内容模版
        Try
            XmlV = New XmlDocument
            XmlV.Load(My.Application.Info.DirectoryPath + "\版本配置.xml")
            Combo模版.Items.Clear()
            For Each xe As XmlElement In XmlV.DocumentElement.ChildNodes
                Combo模版.Items.Add(xe.GetAttribute("Text"))
            Next
            ' If the root's Text matches no item, the combo is left with no selection.
            Combo模版.SelectedItem = XmlV.DocumentElement.GetAttribute("Text")
        Catch ex As Exception
        End Try

    End Sub
    '阻止弹窗  双击事件
    Private Sub ListBox阻止弹窗_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox阻止弹窗.DoubleClick
        Try
            If MessageBox.Show("您确定要删除" & ListBox阻止弹窗.SelectedItem & "吗？", "聚星飞华提示", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                ' The node is removed and saved before the row, so a failed save leaves both still
                ' aligned.
                Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.RemoveChild(Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.ChildNodes(ListBox阻止弹窗.SelectedIndex))
                Modu.MainForm.多页面.阻止弹出网址列表.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\PreventConfig.dll")
                ListBox阻止弹窗.Items.RemoveAt(ListBox阻止弹窗.SelectedIndex)
            End If
        Catch ex As Exception

        End Try
    End Sub
    '添加阻止网址
    Private Sub Button添加阻止网址_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button添加阻止网址.Click
        Try
            ' Whitespace-only input is rejected, but the untrimmed text is what gets stored.
            If TextBox阻止网址.Text.Trim <> [String].Empty Then
                ListBox阻止弹窗.Items.Add(TextBox阻止网址.Text)
                ' Appends an Address element with a Url attribute at the end, matching the list
                ' box's append order.
                Modu.MainForm.多页面.阻止弹出网址列表.DocumentElement.AppendChild(Modu.MainForm.多页面.阻止弹出网址列表.CreateElement("Address")).Attributes.Append(Modu.MainForm.多页面.阻止弹出网址列表.CreateAttribute("Url")).Value = TextBox阻止网址.Text
                Modu.MainForm.多页面.阻止弹出网址列表.Save(My.Application.Info.DirectoryPath & "\ConfigDLL\PreventConfig.dll")
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
