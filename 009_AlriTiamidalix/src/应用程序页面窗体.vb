' Hosts one application control inside a page form and relays the control's close and
' address-change notifications as this form's own events. Setting the control property swaps the
' hosted control and moves event subscriptions from the old control to the new one. The margin
' property and resizing lay the control out across the form.
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库

Friend Class 应用程序页面窗体

    Public Sub New()
        MyBase.New()

        '此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        '在 InitializeComponent() 调用之后添加任何初始化
    End Sub

    Public Event 关闭本页面(ByVal 页面 As 页面窗体)
    Public Event 更新页面地址(ByVal Url As String)

    Private _应用程序控件 As Windows.Forms.Control

    Public Property 应用程序控件() As Windows.Forms.Control
        Get
            Return _应用程序控件
        End Get
        Set(ByVal value As Windows.Forms.Control)
            ' The old control is unhooked and disposed only when a different object replaces it;
            ' only version 1.0 controls also had an address handler to remove.
            Dim old As Windows.Forms.Control = _应用程序控件
            Me.Controls.Remove(_应用程序控件)
            If Not old Is Nothing AndAlso Not old Is value Then
                Dim otemp As 聚星飞华控件接口基 = old
                If TypeOf otemp Is 聚星飞华控件接口Version_1_0 Then
                    RemoveHandler CType(otemp, 聚星飞华控件接口Version_1_0).关闭本页面, AddressOf 应用程序页面窗体_关闭本页面
                    RemoveHandler CType(otemp, 聚星飞华控件接口Version_1_0).更新页面地址, AddressOf 应用程序页面窗体_更新页面地址
                Else
                    RemoveHandler otemp.关闭本页面, AddressOf 应用程序页面窗体_关闭本页面
                End If
                old.Dispose()
            End If
            _应用程序控件 = value
            ' The new value must convert to 聚星飞华控件接口基, otherwise this conversion throws before the
            ' control is added to the form.
            Dim ctemp As 聚星飞华控件接口基 = _应用程序控件
            If TypeOf ctemp Is 聚星飞华控件接口Version_1_0 Then
                AddHandler CType(ctemp, 聚星飞华控件接口Version_1_0).关闭本页面, AddressOf 应用程序页面窗体_关闭本页面
                AddHandler CType(ctemp, 聚星飞华控件接口Version_1_0).更新页面地址, AddressOf 应用程序页面窗体_更新页面地址
            Else
                AddHandler ctemp.关闭本页面, AddressOf 应用程序页面窗体_关闭本页面
            End If
            Me.Controls.Add(_应用程序控件)
        End Set
    End Property

    Private Const Const页边距 As Integer = 0
    Private _页边距 As Integer = 0
    <System.ComponentModel.DefaultValue(Const页边距)> _
    Public Property 页边距() As Integer
        Get
            Return _页边距
        End Get
        Set(ByVal value As Integer)
            _页边距 = value
            Refresh()
        End Set
    End Property

    Private Sub 应用程序页面窗体_更新页面地址(ByVal Url As String)
        Me.UrlGoing = Url
        RaiseEvent 更新页面地址(Url)
    End Sub

    Private Sub 应用程序页面窗体_关闭本页面()
        RaiseEvent 关闭本页面(Me)
    End Sub

    ''' <summary>
    ''' Errors while disposing the hosted control are ignored, so the remaining controls and the
    ''' form itself are still disposed.
    ''' </summary>
    Private Sub 应用程序页面窗体_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If Not _应用程序控件 Is Nothing Then
                _应用程序控件.Dispose()
            End If
        Catch ex As Exception
        End Try
        For Each c As Control In Me.Controls
            c.Site = Nothing
            c.Dispose()
        Next
        Me.Dispose(True)
    End Sub

    Private Sub 应用程序页面窗体_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' The control fills the form's full height and is inset on both sides by the margin: an
    ''' 800-pixel-wide form with a margin of 10 puts the control at Left 10 with Width 780.
    ''' </summary>
    Private Overloads Sub Refresh()
        MyBase.Refresh()
        If Not _应用程序控件 Is Nothing Then
            _应用程序控件.Top = 0
            _应用程序控件.Left = _页边距
            _应用程序控件.Width = Me.Width - _页边距 * 2
            _应用程序控件.Height = Me.Height
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
        ' Only the exact triple 20091/20092/20093 is acted on: the form takes focus and posts the
        ' same message on to the hosted control's window.
        If m.Msg = 20091 And m.WParam = 20092 And m.LParam = 20093 Then
            Me.Focus()
            PostMessage(_应用程序控件.Handle, m.Msg, m.WParam, m.LParam)
        End If
    End Sub

End Class
