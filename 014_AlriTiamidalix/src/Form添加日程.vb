' Adds a new schedule entry, or edits an existing one, in the configuration XML document held by
' the main window. On load it reloads that document from disk. For a new entry it also moves the
' default time forward a day and selects the first type. OK either builds a new Item element under
' the Schedule element or rewrites the attributes of the item whose 序号 matches EditIndex. It then
' saves the configuration and has the management form rebuild its collection and list.
Imports System.Xml

Friend Class Form添加日程
    Implements AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.部件接口
    Friend Property 主窗体() As AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口 Implements 浏览器部件接口类库.部件接口.主窗体

    ''' <summary>True 时保存改写序号为 EditIndex 的日程，否则添加一条新日程。</summary>
    Friend Is编辑 As Boolean
    Friend EditIndex As Integer

    ''' <summary>
    ''' 保存Config writes the document before the management form re-reads the XML and rebuilds its
    ''' items, so the reload sees the new values.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim node As XmlElement
        日程控制器.初始化Form日程管理(主窗体)
        If Not Is编辑 Then
            node = 主窗体.XML.CreateElement("Item")
            Dim attr As XmlAttribute

            ' Rnd in [0,1) times 1000000, truncated by Int, gives 0 to 999999, and Trim strips the
            ' leading space Str puts before positive numbers; for example, 0.4213 yields "421300".
            Randomize()
            attr = 主窗体.XML.CreateAttribute("序号")
            attr.Value = Trim(Str(Int(1000000 * Rnd())))
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("提醒日期时间")
            attr.Value = 日期和时间.Value.ToString
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("再次提醒时间间隔")
            attr.Value = Text再次提醒时间间隔.Text
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("文字内容")
            attr.Value = Text文字内容.Text
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("链接")
            attr.Value = Text附加链接.Text
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("已终结")
            attr.Value = CStr(False)
            node.Attributes.Append(attr)

            attr = 主窗体.XML.CreateAttribute("类型")
            attr.Value = CStr(ComboBox类型.SelectedItem)
            node.Attributes.Append(attr)

            Dim readRoot As XmlElement = 主窗体.XML.DocumentElement
            ' The new Item goes under the first Schedule element found anywhere below the root.
            Dim Items As XmlNodeList = readRoot.GetElementsByTagName("Schedule")
            Items(0).AppendChild(node)
        Else
            Dim readRoot As XmlElement = 主窗体.XML.DocumentElement
            Dim Items As XmlNodeList = readRoot.GetElementsByTagName("Schedule")
            node = Items(0)
            With 日程控制器.Form日程管理
                ' 已终结 and 序号 are never rewritten here, so editing keeps the item's identity and
                ' completion state.
                .GetItemBy序号(EditIndex).Attributes.GetNamedItem("提醒日期时间").Value = 日期和时间.Value.ToString
                .GetItemBy序号(EditIndex).Attributes.GetNamedItem("再次提醒时间间隔").Value = Text再次提醒时间间隔.Text
                .GetItemBy序号(EditIndex).Attributes.GetNamedItem("文字内容").Value = Text文字内容.Text
                .GetItemBy序号(EditIndex).Attributes.GetNamedItem("链接").Value = Text附加链接.Text
                .GetItemBy序号(EditIndex).Attributes.GetNamedItem("类型").Value = CStr(ComboBox类型.SelectedItem)
            End With
        End If

        主窗体.保存Config()
        日程控制器.Form日程管理.刷新日程项集合()
        日程控制器.Form日程管理.重新LoadConfigXML()
        日程控制器.Form日程管理.获取日程列表()

        公共扩展.Form信息框.Show("保存成功！", 0)
        Me.Close()
    End Sub

    Private Sub Form添加日程_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        重新LoadConfigXML()

        ' 显示Form添加日程 sets the picker to Now before Show, so a new entry defaults to the same time
        ' tomorrow.
        If Not Is编辑 Then
            日期和时间.Value = 日期和时间.Value.AddDays(1)
        End If

        If Not Is编辑 Then
            ComboBox类型.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Replaces the main window's document with a fresh copy read from the application folder, with
    ''' $当前版本名称$ in the resource path filled from the main window; unsaved in-memory changes are
    ''' dropped.
    ''' </summary>
    Private Sub 重新LoadConfigXML()
        主窗体.XML = New XmlDocument
        主窗体.XML.Load(My.Application.Info.DirectoryPath & (My.Resources.相对地址_ConfigXML.Replace("$当前版本名称$", 主窗体.当前版本名称)))
    End Sub

    Private Sub CheckBox附加链接_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox附加链接.CheckedChanged
        ' This only controls editing; saving reads the link text whether or not the box is
        ' checked.
        Text附加链接.Enabled = CheckBox附加链接.Checked
    End Sub

End Class
