' Shows a message panel on the right edge of the main window, below the tab area, and hides it
' when it loses activation. When its embedded page finishes loading, the page's list is rebuilt
' from MsgLinksInfoStore. Links that ask for a new window are redirected into a new tab of the
' main window. Width and left position set by dragging the resize picture are kept in shared
' fields, so a later instance starts with them on Load.
#Region "引用命名空间"
Imports AlriTia.midalix.浏览器.扩展部件.即时通讯扩展
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库
Imports AlriTia.midalix.浏览器.扩展部件.多页面扩展
#End Region

Public Class Form消息框
    Implements 部件接口

#Region "属性"
    Public Property 主窗体() As 主窗体接口 Implements 部件接口.主窗体
#End Region

#Region "事件"
    ''' <summary>
    ''' Hides instead of closing, so the instance and its loaded page are kept when focus moves
    ''' elsewhere.
    ''' </summary>
    Private Sub Form消息框_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Visible = False
    End Sub


    ''' <summary>
    ''' Shared fields: the drag state and the last saved size and position are common to all
    ''' instances.
    ''' </summary>
    Private Shared MouseDownX As Integer
    Private Shared LeftNow As Integer
    Private Shared WidthNow As Integer

    Private Sub Form消息框_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Restores only when a drag has saved something, and treats both values being zero as
        ' nothing saved.
        If (WidthNow = 0 And LeftNow = 0) = False Then
            Me.Width = WidthNow
            Me.Left = LeftNow
        End If
    End Sub

    Private Sub Form消息框_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        Try
            ' Location is set before Size, so X uses the width before the resize to 363. With a
            ' parent 1000 wide and 700 high, a control height of 30 and a form width of 363, X is
            ' 637, Y is 30 below the control's screen top, and the height is 670 when the tab
            ' strip shows.
            Dim 当前坐标 As New System.Drawing.Point(Modu.MainForm.多页面.Parent.PointToScreen(Modu.MainForm.多页面.Location))
            If Modu.MainForm.多页面.标签栏显示 Then
                Me.Location = New System.Drawing.Point(Modu.MainForm.多页面.Parent.Width - Me.Width, 当前坐标.Y + Modu.MainForm.多页面.Height)
                Me.Size = New System.Drawing.Size(363, Modu.MainForm.多页面.Parent.Height - Modu.MainForm.多页面.Height)
            Else
                Me.Location = New System.Drawing.Point(Modu.MainForm.多页面.Parent.Width - Me.Width, 当前坐标.Y + Modu.MainForm.多页面.Height)
                Me.Size = New System.Drawing.Size(363, Modu.MainForm.多页面.Parent.Height)
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub 网络消息页面_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs, ByVal Index As Integer) Handles 网络消息页面.DocumentCompleted
        Dim HtmlDoc As HtmlDocument = Me.网络消息页面.Document
        Dim NewContent As String = ""
        ' Takes the first ul inside the element with this id. Its whole content is replaced below,
        ' not appended to.
        Dim Element As HtmlElement = HtmlDoc.GetElementById("聚星飞华消息").GetElementsByTagName("ul")(0)
        For Each InfoLink As InfoLink In MsgLinksInfoStore
            ' URL and caption are HTML-encoded before they go into the markup, so a caption such
            ' as A&B becomes A&amp;B.
            NewContent = NewContent & vbCrLf & "<li><A href=""" & System.Net.WebUtility.HtmlEncode(InfoLink.Url) & """ target=_blank>" & System.Net.WebUtility.HtmlEncode(InfoLink.Caption) & "</A></li>"
        Next
        Element.InnerHtml = NewContent
    End Sub

    Private Shared IsMouseDown As Boolean = False

    Private Sub 网络消息页面_新窗口即将打开(ByVal sender As System.Object, ByRef 新WebBrowser As System.Windows.Forms.WebBrowser, ByVal Url As String, ByVal Index As Integer) Handles 网络消息页面.新窗口即将打开
        ' Opens a new tab, then hands back the browser of the last page so that the new window's
        ' navigation lands in it.
        Modu.MainForm.打开新页面(Url)
        新WebBrowser = CType(Modu.MainForm.多页面.Item页面(Modu.MainForm.多页面.Count页面 - 1), Web浏览器页面窗体).BrowserObject
    End Sub

    Private Sub PicSizeRight_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicSizeRight.MouseDown
        IsMouseDown = True
        MouseDownX = e.X
    End Sub

    Private Sub PicSizeRight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicSizeRight.MouseUp
        If IsMouseDown Then
            ' X values are in the handle's own coordinates. Dragging left widens the form and
            ' moves it left by the same amount, which keeps the right edge fixed: a press at 10
            ' and a release at -40 add 50 to Width and take 50 from Left.
            Me.Width += (MouseDownX - e.X)
            Me.Left += (e.X - MouseDownX)
            ' Saved for the next Load of any instance.
            WidthNow = Me.Width
            LeftNow = Me.Left
        End If
        IsMouseDown = False
    End Sub
#End Region


End Class
