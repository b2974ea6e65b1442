' A form that paints a two-part gradient background with a centred logo, builds collapsible link
' lists from an XML config file, and shows an introduction image for the selected tab. Load and
' Resize build the brushes and rectangles that OnPaint later draws with. Clicking a list item
' passes that item's Url to the main form's page opener. WndProc handles activation so that this
' form and its parent form are activated in turn, and a flag stops the calls from triggering
' themselves again.
Imports System.Runtime.InteropServices
Class 背景页面窗体
    Const WM_NCACTIVATE As Integer = &H86
    Friend 主窗体发令激活 As Boolean = False
    Friend 是否打开 As Boolean = False
    Friend 多页面Parent As 多页面控件

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        Try
            ' Runs only when the window becomes active (WParam 1) and the flag is clear. The flag
            ' is set around each Show/Activate so the nested activation messages they raise do not
            ' run this block again. The parent form's Tag is True only while it is being
            ' activated. Afterwards this form is activated once more so that it ends up in front.
            If m.Msg = WM_NCACTIVATE And m.WParam = 1 And 主窗体发令激活 = False Then
                主窗体发令激活 = True
                Me.Show()
                Activate()
                主窗体发令激活 = False
                Try
                    With 多页面Parent.ParentForm
                        .Tag = True
                        .Activate()
                        .Tag = False
                    End With
                Catch ex As Exception

                End Try
                主窗体发令激活 = True
                Me.Show()
                Activate()
                主窗体发令激活 = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Const Const_顶部渐变区Height As Integer = 160
    Dim BannerUrl As String
    Dim 顶部渐变背景Rect As Rectangle
    Dim 顶部渐变笔刷 As Brush
    Dim 页面渐变背景Rect As Rectangle
    Dim 页面渐变笔刷 As Brush
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        Try
            ' Before Load and Resize have built the brushes they are Nothing, so the fill throws
            ' and the Catch skips the rest of this paint.
            e.Graphics.FillRectangle(顶部渐变笔刷, 顶部渐变背景Rect)
            e.Graphics.FillRectangle(页面渐变笔刷, 页面渐变背景Rect)
            ' The logo is centred over PanelAll and centred vertically in the 160-pixel band. For
            ' a 60-pixel-high logo, Y = (160 - 60) / 2 = 50. VB rounds the Double results to
            ' Integer.
            e.Graphics.DrawImage(My.Resources.功能简介Logo, New Point(PanelAll.Left + (PanelAll.Width - My.Resources.功能简介Logo.Width) / 2, (Const_顶部渐变区Height - My.Resources.功能简介Logo.Height) / 2))
        Catch ex As Exception

        End Try
    End Sub
    Private Sub 背景页面窗体_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        是否打开 = False
    End Sub
    Private Sub 背景页面窗体_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DoubleBuffered = True
        顶部渐变笔刷 = New Drawing2D.LinearGradientBrush(New Point(0, 0), New Point(0, Const_顶部渐变区Height), Color.DarkBlue, Color.FromArgb(255, 21, 112, 188))
        PanelAll.BackColor = Color.Transparent
        ' Top 156 makes the panel overlap the band by 4 pixels. Left is centred on the primary
        ' screen, not on the form. For a 1920-wide screen and an 800-wide panel, Left = 560.
        PanelAll.Top = 156
        PanelAll.Left = (Screen.PrimaryScreen.Bounds.Width - PanelAll.Width) / 2
        PanelAll.Height = Me.Height - Const_顶部渐变区Height - 5

        Try
            Dim XmlDoc As New Xml.XmlDocument
            ' With no resolver, external DTDs and entities named in the file are not fetched.
            XmlDoc.XmlResolver = Nothing
            XmlDoc.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\" & 主窗体.当前版本名称 & "\DownloadSitesConfig.dll")
            BannerUrl = XmlDoc.DocumentElement.GetAttribute("BannerLink")
            XPanderPanelList1.XPanderPanels.Clear()
            ' Each child of the root becomes one panel, and that panel's own children become list
            ' rows by Caption. The element is stored in the list's Tag so List_Click can map
            ' SelectedIndex back to a child node. Any exception stops the loop, and panels already
            ' added stay.
            For Each XmlElement As Xml.XmlElement In XmlDoc.DocumentElement
                Dim XList As ListBox, XPanderPanel As New Windows.Forms.XPanderPanel
                XPanderPanel.Text = XmlElement.GetAttribute("Name")
                XPanderPanel.ShowBorder = False
                XPanderPanel.PanelStyle = Windows.Forms.PanelStyle.Flat
                XPanderPanel.IsClosable = False
                XPanderPanel.InnerBorderColor = Color.Transparent
                XPanderPanel.Expand = True
                XPanderPanel.ColorScheme = Windows.Forms.ColorScheme.Blue
                XPanderPanel.BackColor = Color.Transparent
                XPanderPanel.BorderColor = Color.Transparent
                XPanderPanel.ColorCaptionGradientBegin = Color.CadetBlue
                XPanderPanel.ColorCaptionGradientEnd = Color.CadetBlue
                XList = New ListBox With {.Dock = DockStyle.Fill, .BorderStyle = BorderStyle.None, .BackColor = Color.FromArgb(255, 111, 167, 214), .ForeColor = Color.Purple, .Font = New System.Drawing.Font("Microsoft YaHei", 12.0!, System.Drawing.FontStyle.Bold), .Cursor = Cursors.Hand, .Tag = XmlElement}
                AddHandler XList.Click, AddressOf List_Click
                For Each mCh As Xml.XmlElement In XmlElement
                    XList.Items.Add(mCh.GetAttribute("Caption"))
                Next
                XPanderPanel.Controls.Add(XList)
                XPanderPanelList1.XPanderPanels.Add(XPanderPanel)
            Next
            ' Only the first panel is expanded, and only if the file produced any.
            If XPanderPanelList1.XPanderPanels.Count > 0 Then XPanderPanelList1.Expand(XPanderPanelList1.XPanderPanels(0))
        Catch ex As Exception
        End Try

        加载功能介绍图片()
    End Sub
    ''' <summary>
    ''' The page rectangle starts below the band but uses the full display height, so it reaches
    ''' past the bottom edge, which painting clips.
    ''' </summary>
    Private Sub 背景页面窗体_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        顶部渐变背景Rect.X = 0
        顶部渐变背景Rect.Y = 0
        顶部渐变背景Rect.Width = DisplayRectangle.Width
        顶部渐变背景Rect.Height = Const_顶部渐变区Height
        页面渐变背景Rect.X = 0
        页面渐变背景Rect.Y = Const_顶部渐变区Height
        页面渐变背景Rect.Width = DisplayRectangle.Width
        页面渐变背景Rect.Height = DisplayRectangle.Height
        ' The old brush is disposed before it is replaced, so each resize does not leave a brush
        ' behind.
        If 页面渐变笔刷 IsNot Nothing Then 页面渐变笔刷.Dispose()
        页面渐变笔刷 = New Drawing2D.LinearGradientBrush(New Point(0, 158), New Point(0, DisplayRectangle.Height), Color.FromArgb(255, 21, 112, 188), Color.FromArgb(180, 212, 229, 243))
    End Sub
    ''' <summary>
    ''' Any change of visibility, hiding included, sets the flag to True. Only FormClosing sets it
    ''' back to False.
    ''' </summary>
    Private Sub 背景页面窗体_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        是否打开 = True
    End Sub

    ''' <summary>
    ''' Tab pages copy PanelAll's BackColor, which Load sets to Transparent before calling this.
    ''' </summary>
    Private Sub 加载功能介绍图片()
        Try
            For Each Tp As TabPage In Tabs.TabPages
                Tp.BackColor = PanelAll.BackColor
            Next
        Catch ex As Exception

        End Try
        Try
            With Panel图片
                .ShowBorder = True
                .BackgroundImageLayout = ImageLayout.Center
                .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\midalix.jpg")
            End With
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' SelectedIndex picks the matching child of the element held in Tag, and its Url attribute is
    ''' opened. A click with nothing selected gives index -1, and the resulting exception is
    ''' swallowed.
    ''' </summary>
    Private Sub List_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            多页面Parent.主窗体.打开新页面(DirectCast(DirectCast(sender, ListBox).Tag, Xml.XmlElement).ChildNodes(DirectCast(sender, ListBox).SelectedIndex).Attributes.GetNamedItem("Url").Value, True, "")
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Tabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tabs.SelectedIndexChanged
        With Panel图片
            Dim 旧图片 As Image = .BackgroundImage
            ' The tab is chosen by its caption text. A caption with no matching case keeps the
            ' current image.
            Select Case Tabs.TabPages(Tabs.SelectedIndex).Text

                Case "关于"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\midalix.jpg")
                    '关于的介绍插图
                Case "开始菜单"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\开始菜单.jpg")
                    '开始菜单的介绍插图
                Case "保存便笺"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\保存便笺.jpg")
                    '保存便笺的介绍插图
                Case "撤消关闭"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\撤消关闭.jpg")
                    '撤消关闭的介绍插图
                Case "发表评论"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\发表评论.jpg")
                    '发表评论的介绍插图
                Case "即时翻译"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\即时翻译.jpg")
                    '即时翻译的介绍插图
                Case "快速查找"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\快速查找.jpg")
                    '快速查找的介绍插图
                Case "日程提醒"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\日程提醒.jpg")
                    '日程提醒的介绍插图
                Case "隐私模式"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\隐私模式.jpg")
                    '隐私模式的介绍插图
                Case "应用程序"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\应用程序.jpg")
                    '应用程序的介绍插图
                Case "自定义按钮"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\自定义按钮.jpg")
                    '自定义按钮的介绍插图
                Case "意见建议"
                    .BackgroundImage = Image.FromFile(My.Application.Info.DirectoryPath & "\System\Introduction\意见建议.jpg")
                    '意见建议的介绍插图
            End Select
            ' Image.FromFile keeps its file open until the image is disposed, so the previous
            ' image is freed here, but only when a new image actually replaced it.
            If 旧图片 IsNot Nothing AndAlso 旧图片 IsNot .BackgroundImage Then 旧图片.Dispose()
        End With
    End Sub


End Class
