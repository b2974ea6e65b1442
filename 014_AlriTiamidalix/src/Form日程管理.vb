' Manages schedule reminders stored as child elements of the first Schedule element in the host
' window's config XML (主窗体.XML). On load the form rereads that XML from disk and lists the items
' whose reminder falls on the calendar's selected day; each list entry keeps the item's 序号 in its
' Tag, which the edit and context-menu actions pass to GetItemBy序号 to find the element again.
' Changing actions edit the XML, save it with 主窗体.保存Config, patch the list text in place, then
' call 刷新日程项集合 to rebuild the typed collection held by 主窗体.日程表.
Imports AlriTia.midalix.浏览器.扩展部件.公共扩展

Partial Class Form日程管理
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口

#Region " 接口实现 "
    ''' <summary>
    ''' Every XML read and write in this form goes through this host window, so it must be set
    ''' before Load runs.
    ''' </summary>
    Friend Property 主窗体() As 浏览器部件接口类库.主窗体接口 Implements 浏览器部件接口类库.部件接口.主窗体
#End Region

#Region "事件处理-参见 Form日程项编辑器 & 日程控制器 & 日程相关配置项集合 "

    ''' <summary>
    ''' Opens the shared editor in add mode; double-clicking an item opens the same editor with Is编辑
    ''' set to True instead.
    ''' </summary>
    Private Sub 添加日程ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 添加日程ToolStripButton.Click

        日程控制器.初始化Form添加日程(主窗体)
        日程控制器.Form添加日程.Is编辑 = False
        日程控制器.Form添加日程.Show()

    End Sub

    ''' <summary>
    ''' The XML is reread before listing, so the list reflects the file on disk rather than any
    ''' unsaved in-memory state.
    ''' </summary>
    Private Sub Form日程管理_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        重新LoadConfigXML()
        获取日程列表()
    End Sub

#End Region

#Region "编辑框控制"

    Private Sub 列表框_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 列表框.DoubleClick

        ' With no selection, or an item missing any of the read attributes, the exception is
        ' swallowed and the editor simply does not appear.
        Try
            日程控制器.初始化Form添加日程(主窗体)

            With 日程控制器.Form添加日程
                .日期和时间.Value = CDate(GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("提醒日期时间").Value)
                .Text再次提醒时间间隔.Text = GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("再次提醒时间间隔").Value
                .Text文字内容.Text = GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("文字内容").Value
                .Text附加链接.Text = GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("链接").Value
                .ComboBox类型.SelectedItem = GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("类型").Value
                If .Text附加链接.Text <> "" And .Text附加链接.Text.ToLower <> "http://" Then
                    .CheckBox附加链接.Checked = True
                End If

                .Is编辑 = True
                ' Tag holds the numeric 序号 that 获取日程列表 or 查看所有日程 stored when the entry was added.
                .EditIndex = 列表框.SelectedItem.Tag
                .Show()
            End With

        Catch ex As Exception

        End Try

    End Sub

    Private Sub 日历_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles 日历.DateSelected
        获取日程列表()
    End Sub

#End Region

#Region "日程控制"

    '根据序号获取日程元素
    Friend Function GetItemBy序号(ByVal 序号 As Integer) As System.Xml.XmlElement

        ' Every child of the Schedule element must be an element, since the loop casts each child
        ' node to XmlElement.
        Dim xmlElement As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        For Each i As System.Xml.XmlElement In xmlElement
            ' Val reads the leading number, so "12abc" matches 12 and a non-numeric 序号 counts as
            ' 0; with duplicate numbers the first element wins.
            If Val(i.Attributes.GetNamedItem("序号").Value) = 序号 Then
                Return i
            End If
        Next

        ' Callers dereference the result directly, so an unknown 序号 ends in an exception.
        Return Nothing
    End Function

    '根据特定的日期和XML元素节点获取当前日期需要提醒的元素集合
    Friend Function GetItemsByDate(ByRef Ele As System.Xml.XmlElement, ByVal d As Date) As System.Collections.ObjectModel.Collection(Of System.Xml.XmlElement)
        Dim rtnValue As New System.Collections.ObjectModel.Collection(Of System.Xml.XmlElement)

        Dim T As Date
        Dim XE As System.Xml.XmlElement

        For Each XE In Ele.ChildNodes
            ' The attribute text is converted to Date using the current culture.
            T = XE.Attributes.GetNamedItem("提醒日期时间").Value

            ' Only the day parts are compared, so reminders at 09:00 and 21:30 on the selected day
            ' both match.
            If T.Date.ToString = d.Date.ToString Then
                rtnValue.Add(XE)
            End If
        Next

        Return rtnValue

    End Function

    '获取配置部份中的一天内的列表
    Friend Sub 获取日程列表()
        Dim rtnValue As New System.Collections.ObjectModel.Collection(Of System.Xml.XmlElement)
        Dim strValue As String
        列表框.Clear()

        ' Only the first day of the calendar's selection is used.
        rtnValue = GetItemsByDate(主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0), 日历.SelectionRange.Start)

        For Each i As System.Xml.XmlElement In rtnValue
            If i.Attributes.GetNamedItem("已终结").Value.ToLower = "true" Then
                strValue = "已终结"
            Else
                strValue = "未终结"
            End If
            列表框.Add("[" & strValue & "]" & i.Attributes.GetNamedItem("文字内容").Value, Val(i.Attributes.GetNamedItem("序号").Value))
        Next

    End Sub

    Friend Sub 重新LoadConfigXML()
        主窗体.XML = New System.Xml.XmlDocument
        主窗体.XML.XmlResolver = Nothing
        主窗体.XML.Load(My.Application.Info.DirectoryPath & My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 主窗体.当前版本名称))
    End Sub

#Region "快捷菜单"

    Private Sub 查看日程VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看日程VToolStripMenuItem.Click
        列表框_DoubleClick(sender, Nothing)
    End Sub

    Private Sub 结束日程CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 结束日程CToolStripMenuItem.Click
        ' The item is ended only when the dialog returns Yes.
        If Form信息框.Show("确定要终结此项日程吗？", 4) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("已终结").Value = "True"
        主窗体.保存Config()
        列表框.SelectedItem.Text = Replace(列表框.SelectedItem.Text, "未终结", "已终结")
        刷新日程项集合()
    End Sub

    Private Sub 删除日程DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除日程DToolStripMenuItem.Click
        If Form信息框.Show("确定要删除此项日程吗？", 4) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        Dim x As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        x.RemoveChild(GetItemBy序号(列表框.SelectedItem.Tag))
        主窗体.保存Config()
        列表框.Remove(列表框.SelectedItem)
        刷新日程项集合()

    End Sub

    ''' <summary>
    ''' Unlike ending or deleting, re-enabling asks for no confirmation.
    ''' </summary>
    Private Sub 重新启用ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重新启用ToolStripMenuItem.Click
        GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("已终结").Value = "False"
        主窗体.保存Config()

        列表框.SelectedItem.Text = Replace(列表框.SelectedItem.Text, "已终结", "未终结")
        刷新日程项集合()
    End Sub

    Private Sub 快捷菜单_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles 快捷菜单.Opening
        Try
            ' Matches only the exact text True, which is what ending an item and 完成日程 write.
            If GetItemBy序号(列表框.SelectedItem.Tag).Attributes.GetNamedItem("已终结").Value = "True" Then
                结束日程CToolStripMenuItem.Enabled = False
                重新启用ToolStripMenuItem.Enabled = True
            Else
                结束日程CToolStripMenuItem.Enabled = True
                重新启用ToolStripMenuItem.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Lists every item regardless of date or state, using the same text format and Tag as 获取日程列表.
    ''' </summary>
    Private Sub 查看所有日程ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看所有日程ToolStripButton.Click
        Dim strValue As String
        列表框.Clear()

        Dim x As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        For Each i As System.Xml.XmlElement In x.ChildNodes
            If i.Attributes.GetNamedItem("已终结").Value.ToLower = "true" Then
                strValue = "已终结"
            Else
                strValue = "未终结"
            End If
            列表框.Add("[" & strValue & "]" & i.Attributes.GetNamedItem("文字内容").Value, Val(i.Attributes.GetNamedItem("序号").Value))
        Next
    End Sub

    Friend Sub 刷新日程项集合()
        Dim T日程项集合 As New System.Collections.ObjectModel.Collection(Of 日程控制器.日程项)

        Dim x As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        Dim x2 As System.Xml.XmlElement
        Dim t As 日程控制器.日程项

        For Each x2 In x.ChildNodes

            t = New 日程控制器.日程项
            t.序号 = x2.Attributes.GetNamedItem("序号").Value
            t.提醒日期时间 = CDate(x2.Attributes.GetNamedItem("提醒日期时间").Value)
            ' CDate and CInt throw on text they cannot convert, which aborts the whole rebuild.
            t.延迟间隔时间 = CInt(x2.Attributes.GetNamedItem("再次提醒时间间隔").Value)
            t.文字内容 = x2.Attributes.GetNamedItem("文字内容").Value
            t.链接 = x2.Attributes.GetNamedItem("链接").Value
            t.已完成 = (x2.Attributes.GetNamedItem("已终结").Value.ToLower = "true")
            t.类型 = x2.Attributes.GetNamedItem("类型").Value

            T日程项集合.Add(t)
        Next

        ' The old collection is replaced as a whole, never merged.
        CType(主窗体.日程表, 日程控制器).日程项集合 = T日程项集合
    End Sub

    '完成日程
    Friend Sub 完成日程(ByVal _序号 As String)


        Dim x As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        For Each x2 As System.Xml.XmlElement In x.ChildNodes
            ' 序号 is compared as text here, so "07" does not match "7", whereas GetItemBy序号 would
            ' treat them as equal.
            If x2.Attributes.GetNamedItem("序号").Value = _序号 Then
                x2.Attributes.GetNamedItem("已终结").Value = "True"
                Exit For
            End If
        Next

        主窗体.保存Config()
        刷新日程项集合()
    End Sub

    '延迟日程
    Friend Sub 延迟日程(ByVal _序号 As String, ByVal 时间间隔 As TimeSpan)


        Dim x As System.Xml.XmlElement = 主窗体.XML.DocumentElement.GetElementsByTagName("Schedule")(0)
        For Each x2 As System.Xml.XmlElement In x.ChildNodes
            If x2.Attributes.GetNamedItem("序号").Value = _序号 Then
                ' The new reminder time is the current time plus the interval; a 10-minute delay
                ' requested at 14:00 becomes 14:10. It is stored as culture-formatted text, which
                ' CDate reads back in 刷新日程项集合.
                x2.Attributes.GetNamedItem("提醒日期时间").Value = Now.Add(时间间隔).ToString
                Exit For
            End If
        Next

        主窗体.保存Config()
        刷新日程项集合()
    End Sub


#End Region


#End Region

End Class
