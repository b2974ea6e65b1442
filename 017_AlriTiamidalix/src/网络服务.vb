Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports System.Xml

''' <summary>
''' 网络扩展各窗体共用：取得主窗体的 Web 服务，本机地址，以及把一组 XML 元素的属性放进表格、再写回去。
''' </summary>
Friend Module 网络服务

    ''' <summary>
    ''' 主窗体尚未连接 Web 服务时，为它创建一个
    ''' </summary>
    Friend Function 聚星飞华Web服务(ByVal 主窗体 As 主窗体接口) As StarService.聚星飞华Web服务
        ' The client is created once and stored on the main form, so every extension form shares
        ' one instance.
        If 主窗体.a聚星飞华Web服务 Is Nothing Then
            主窗体.a聚星飞华Web服务 = New StarService.聚星飞华Web服务
        End If
        Return 主窗体.a聚星飞华Web服务
    End Function

    ''' <summary>
    ''' 调用 Web 服务：回答是 成功回答 时以 OK 关闭窗体，否则（或出错时）把回答显示在 提示 上
    ''' </summary>
    Friend Sub 按回答关闭(ByVal 窗体 As Form, ByVal 提示 As Label, ByVal 成功回答 As String, ByVal 调用 As Func(Of String))
        Try
            ' The comparison is exact, so a reply with extra whitespace is shown as failure text.
            Dim 回答 As String = 调用()
            If 回答 = 成功回答 Then
                窗体.DialogResult = DialogResult.OK
            Else
                提示.Text = 回答
            End If
        Catch ex As Exception
            提示.Text = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' 程序文件夹：本库与浏览器程序放在同一个文件夹里
    ''' </summary>
    Friend Function 程序文件夹() As String
        ' This uses this assembly's location, which is the folder the library was loaded from.
        Return IO.Path.GetDirectoryName(GetType(网络服务).Assembly.Location)
    End Function

    Friend Function 本机IP() As String
        ' It resolves the machine's own name and takes the first address, which can be IPv6 or
        ' loopback depending on the host. With no address it returns "".
        Dim 地址() As Net.IPAddress = Net.Dns.GetHostEntry(Environment.MachineName).AddressList
        If 地址.Length > 0 Then Return 地址(0).ToString
        Return ""
    End Function

    ''' <summary>
    ''' 父元素的每个子元素成为一行；列名就是属性名
    ''' </summary>
    Friend Sub 加载到表格(ByVal 表格 As DataGridView, ByVal 父元素 As XmlElement)
        表格.Rows.Clear()
        ' OfType skips comments and text between elements, so only element children become rows.
        For Each 元素 As XmlElement In 父元素.ChildNodes.OfType(Of XmlElement)()
            Dim 行 As DataGridViewRow = 表格.Rows(表格.Rows.Add())
            For Each 列 As DataGridViewColumn In 表格.Columns
                ' Columns are matched to attributes by Name. A missing attribute gives "", which
                ' Boolean.Parse rejects in a check box column.
                Dim 值 As String = 元素.GetAttribute(列.Name)
                ' 勾选框列放 Boolean，像主窗体读 ShowInStartMenu 那样解析
                If TypeOf 列 Is DataGridViewCheckBoxColumn Then 行.Cells(列.Index).Value = Boolean.Parse(值) Else 行.Cells(列.Index).Value = 值
            Next
        Next
    End Sub

    ''' <summary>
    ''' 用表格的各行（新行除外）替换父元素的子元素，每行一个名为 元素名 的元素
    ''' </summary>
    Friend Sub 从表格写回(ByVal 表格 As DataGridView, ByVal 父元素 As XmlElement, ByVal 元素名 As String)
        ' Every child, comments included, is removed before rebuilding, so anything not shown in
        ' the grid is dropped.
        Do While 父元素.HasChildNodes
            父元素.RemoveChild(父元素.FirstChild)
        Loop
        For Each 行 As DataGridViewRow In 表格.Rows
            ' The row for new entries is skipped, so no empty element is written.
            If 行.IsNewRow Then Continue For
            Dim 元素 As XmlElement = 父元素.OwnerDocument.CreateElement(元素名)
            ' A checked cell becomes "True", and an empty cell becomes "".
            For Each 列 As DataGridViewColumn In 表格.Columns
                元素.SetAttribute(列.Name, CStr(行.Cells(列.Index).Value))
            Next
            父元素.AppendChild(元素)
        Next
    End Sub

End Module
