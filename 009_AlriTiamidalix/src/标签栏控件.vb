' A tab strip control that lays out a menu button on the left, a row of page tabs, and a "new
' page" button inside PanelBody, with a thin PanelLine docked along the bottom. The nested 标签数组
' collection creates each 页标签控件, puts it into PanelBody, gives it a unique increasing ID and a
' position Index, and forwards every tab event to this control, which re-raises it to the host.
' Add标签 and Remove标签 update the last-tab flag and then call 刷新标签布局, which recomputes every tab's
' Left and Width and moves the plus button after the last tab. The color fields reach the tabs
' only through Refresh, which copies them into the collection, and the collection then copies them
' into each tab.
Imports System.Runtime.InteropServices
Imports AlriTia.midalix.浏览器.扩展部件.接口类库

#Region ":: 标签栏控件 ::"
''' <summary>
''' 标签栏
''' </summary>
Friend Class 标签栏控件

    ''' <summary>
    ''' Add标签 gives each new tab a fresh 标签尺寸, so all four fields start at zero.
    ''' </summary>
    Structure 标签尺寸
        Dim Width, Height, Top, Left As Integer
    End Structure
#Region ":: 事件 ::"

    ''' <summary>
    ''' These events are raised again from the matching 标签集合 handlers below, so the host needs only
    ''' this control's events and not each tab's.
    ''' </summary>
    Event 标签Click(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Event 关闭Click(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Event 关闭所有页面Click(ByVal sender As Object, ByVal e As EventArgs)
    Event 功能按钮Click(ByVal sender As Object, ByVal e As EventArgs)
    Event 新增页面按钮Click(ByVal sender As Object, ByVal e As EventArgs)
    Event 标签菜单_添加到日程(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
    Event 标签上鼠标离开(ByVal sender As Object, ByVal e As EventArgs)
    Event 标签上鼠标移动(ByVal sender As Object, ByVal e As MouseEventArgs)
#End Region

#Region ":: 属性 ::"

    ''' <summary>
    ''' Reads the tab at position IndexNow, so it reflects the tab chosen through 选择标签; any
    ''' exception, such as IndexNow being out of range after tabs are removed, gives False.
    ''' </summary>
    Public ReadOnly Property 快捷菜单打开状态 As Boolean
        Get
            Try
                Return 标签集合.Item(IndexNow).快捷菜单打开状态
            Catch ex As Exception
                Return False
            End Try
        End Get
    End Property

    '标签正常颜色
    Friend 标签正常色渐变头色 As System.Drawing.Color
    '标签正常颜色
    Friend 标签正常色渐变尾色 As System.Drawing.Color
    '标签鼠标移动颜色
    Friend 标签鼠标移动色渐变头色 As System.Drawing.Color
    '标签鼠标移动颜色
    Friend 标签鼠标移动色渐变尾色 As System.Drawing.Color
    '标签按下颜色
    Friend 标签按下色渐变头色 As System.Drawing.Color
    '标签按下颜色
    Friend 标签按下色渐变尾色 As System.Drawing.Color
    '标签栏边框颜色
    Friend 标签栏边框色 As System.Drawing.Color
    ''' <summary>
    ''' Set to True for the length of a 刷新标签布局 pass; the property setter refreshes every tab when
    ''' the flag goes from True back to False.
    ''' </summary>
    Private _挂起布局 As Boolean = False
    '当前显示的标签ID
    Friend ActiveID As Integer = 0
    ''' <summary>
    ''' ActiveID above holds a tab ID, not a position, and starts at 0, which no tab ever receives
    ''' because IDs begin at 1. IndexNow holds a list position and is set only by 选择标签.
    ''' </summary>
    Public IndexNow As Integer
#End Region

#Region ":: 公共方法 ::"
    '刷新布局
    Public Overrides Sub Refresh()
        ' The colors must be copied into 标签集合 before its Refresh runs, because that Refresh pushes
        ' the collection's own copies into each tab rather than reading this control's fields.
        MyBase.Refresh()
        Me.标签集合.标签正常色渐变头色 = Me.标签正常色渐变头色
        Me.标签集合.标签正常色渐变尾色 = Me.标签正常色渐变尾色
        Me.标签集合.标签鼠标移动色渐变头色 = Me.标签鼠标移动色渐变头色
        Me.标签集合.标签鼠标移动色渐变尾色 = Me.标签鼠标移动色渐变尾色
        Me.标签集合.标签按下色渐变头色 = Me.标签按下色渐变头色
        Me.标签集合.标签按下色渐变尾色 = Me.标签按下色渐变尾色
        Me.标签集合.标签栏边框色 = Me.标签栏边框色
        Me.标签集合.Refresh()
        Me.PanelLine.Refresh()
    End Sub

    Private Sub 标签栏控件_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        '由于标签栏内插入了很多控件，所以要用Panel作为嵌套容器
        With Me.PanelBody
            .BackColor = Color.Transparent
            .Dock = DockStyle.Fill
            .Location = New Point(0, 0)
            .Name = "PanelBody"
            ' These location and size values are only starting values; Dock Fill resizes the panel
            ' with the control.
            .Size = New Size(609, 24)
        End With
        Me.Controls.Add(Me.PanelBody)

        With Me.PanelLine
            .Dock = DockStyle.Bottom
            .BackColor = Color.LightSalmon
            .Location = New Point(0, 19)
            .Size = New Size(609, 5)
            .Name = "PanelLine"
        End With
        Me.Controls.Add(Me.PanelLine)

        With cmd新增页面
            .Name = "cmd新增页面"
            .BackColor = Color.Transparent
            .BackgroundImageLayout = ImageLayout.Center
            .BackgroundImage = My.Resources.plus_16
            ' X 38 is the menu button's width, so with no tabs the plus button sits right after
            ' the menu; 刷新标签布局 moves it after the last tab from then on.
            .Location = New Point(38, 0)
            .Size = New Size(23, 22)
            ' Hooked to MouseDown, so the new-page event fires when the button is pressed, not
            ' when it is released.
            AddHandler .MouseDown, AddressOf Me.cmd新增页面_MouseDown
            AddHandler .MouseEnter, AddressOf Me.cmd新增页面_MouseEnter
            AddHandler .MouseLeave, AddressOf Me.cmd新增页面_MouseLeave
        End With
        Me.PanelBody.Controls.Add(Me.cmd新增页面)


        With 标签栏菜单
            .BackColor = Color.Transparent
            .BackgroundImage = My.Resources.Press
            .BackgroundImageLayout = ImageLayout.Center
            .Dock = DockStyle.Left
            .Location = New System.Drawing.Point(0, 0)
            .Name = "标签栏菜单"
            .Size = New System.Drawing.Size(38, 24)
        End With
        Me.PanelBody.Controls.Add(Me.标签栏菜单)
        With Me.ToolTip新增页面按钮
            .SetToolTip(Me.cmd新增页面, "点击此处可以新增页面")
            .IsBalloon = True
            .UseAnimation = True
            .InitialDelay = 100
        End With
        ' The collection puts its tabs into PanelBody next to the menu and plus buttons, and it
        ' hands this control to each tab as 所属标签栏.
        Me.标签集合 = New 标签栏控件.标签数组(Me.PanelBody, Me)

    End Sub

    Private Sub 标签栏控件_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Only the plus button follows the control's height here; a tab's height is set once, when
        ' Add标签 creates it.
        cmd新增页面.Height = Me.Height - 2
    End Sub

    Private Sub 标签栏菜单_Click(ByVal sender As Object, ByVal e As EventArgs) Handles 标签栏菜单.Click
        RaiseEvent 功能按钮Click(sender, e)
    End Sub

    Private Sub 标签栏菜单_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签栏菜单.MouseEnter
        标签栏菜单.BackColor = Color.Pink
        标签栏菜单.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub 标签栏菜单_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签栏菜单.MouseLeave
        标签栏菜单.BackColor = Color.Transparent
        标签栏菜单.BorderStyle = BorderStyle.None
    End Sub

    Private Sub cmd新增页面_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent 新增页面按钮Click(sender, e)
    End Sub

    Private Sub cmd新增页面_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)
        cmd新增页面.BackColor = Color.Pink
        cmd新增页面.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub cmd新增页面_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        cmd新增页面.BackColor = Color.Transparent
        cmd新增页面.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' A click on the tab that is already active does nothing. Otherwise the previous tab is found
    ''' by its ID (GetIndex gives -1 on the first click, when ActiveID is 0) and deactivated. The
    ''' collection sets 当前标签 before it raises Click, so this repaint of PanelLine already leaves the
    ''' gap under the new tab.
    ''' </summary>
    Private Sub 标签集合_Click(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件) Handles 标签集合.Click
        Dim 旧标签ID As Integer = 0
        If Me.ActiveID <> 标签.ID Then
            Me.PanelLine.Refresh()

            旧标签ID = Me.GetIndex(Me.ActiveID)
            If 旧标签ID <> -1 Then
                Me.标签集合.Item(旧标签ID).DisActivate()
            End If
            Me.ActiveID = 标签.ID
            RaiseEvent 标签Click(sender, e, 标签)
        End If
    End Sub

    Private Sub 标签集合_Close(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件) Handles 标签集合.Close
        通过标签关闭页面(sender, e, 标签)
    End Sub
    ''' <summary>
    ''' Remove标签 runs first, so handlers of 关闭Click receive a tab that is already out of the
    ''' collection and has been passed to Dispose.
    ''' </summary>
    Friend Sub 通过标签关闭页面(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)
        Remove标签(sender, e, 标签)
        RaiseEvent 关闭Click(sender, e, 标签)
    End Sub

    ''' <summary>
    ''' Only reported to the host; no tab is removed here.
    ''' </summary>
    Private Sub 标签集合_CloseAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签集合.CloseAll
        RaiseEvent 关闭所有页面Click(sender, e)
    End Sub

    Private Sub 标签集合_标签菜单_添加到日程(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件) Handles 标签集合.标签菜单_添加到日程
        RaiseEvent 标签菜单_添加到日程(sender, e, 标签)
    End Sub

    Private Sub 标签集合_标签上鼠标离开(ByVal sender As Object, ByVal e As System.EventArgs) Handles 标签集合.标签上鼠标离开
        RaiseEvent 标签上鼠标离开(sender, e)
    End Sub

    Private Sub 标签集合_标签上鼠标移动(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles 标签集合.标签上鼠标移动
        RaiseEvent 标签上鼠标移动(sender, e)
    End Sub

    ''' <summary>
    ''' 添加标签
    ''' </summary>
    ''' <param name="文字"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Add标签(Optional ByVal 文字 As String = "") As 页标签控件
        '添加标签
        Dim a标签 As 页标签控件
        ' The collection has already added the tab to its list by this point, so Count includes
        ' it, which 新标签位置 depends on.
        a标签 = 标签集合.Add(文字)
        a标签.尺寸 = New 标签尺寸
        a标签.Height = Me.Height - 2
        a标签.Top = 0
        a标签.Left = 新标签位置()
        ' Exactly one tab carries the last flag: the new tab takes it, and the tab before it, at
        ' Count - 2, gives it up.
        a标签.是否最后一个 = True
        If 标签集合.Count > 1 Then
            标签集合.Item(标签集合.Count - 2).是否最后一个 = False
        End If
        刷新标签布局()
        Return a标签
    End Function
    Public Sub Remove标签(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)

        ' When the last of several tabs is closed, the tab before it becomes last; for example,
        ' with 3 tabs, closing Index 2 marks item 1. This relies on the tab's Index matching its
        ' list position.
        If (标签集合.Count - 1) = (标签.Index) AndAlso 标签集合.Count > 1 Then
            标签集合.Item(标签集合.Count - 2).是否最后一个 = True
        End If

        标签集合.Remove(标签)
        刷新标签布局()
    End Sub
    Public Function Count标签() As Integer
        Return 标签集合.Count
    End Function

    Friend Property 挂起布局 As Boolean
        Set(value As Boolean)
            Dim oldValue As Boolean = _挂起布局
            _挂起布局 = value
            ' Only a change from True to False refreshes the tabs, so a 刷新标签布局 pass ends with one
            ' refresh of each tab instead of one per move.
            If oldValue And Not value Then
                For Each b标签 As 页标签控件 In Me.标签集合
                    b标签.Refresh()
                Next
            End If
        End Set
        Get
            Return _挂起布局
        End Get
    End Property
    ''' <summary>
    ''' Index is a list position, not a tab ID; use GetIndex to turn an ID into a position.
    ''' </summary>
    Default Public Property Item标签(ByVal Index As Integer) As 页标签控件
        Get
            Return 标签集合(Index)
        End Get
        Set(ByVal value As 页标签控件)
            标签集合(Index) = value
        End Set
    End Property

    Public Sub 选择标签(ByVal 标签 As 页标签控件)
        ' Any exception from Activate is swallowed, and IndexNow then keeps its old value.
        Try
            标签.Activate(Nothing, Nothing)
            Me.IndexNow = 标签.Index
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region ":: 私有方法 ::"
    ''' <summary>
    ''' A linear search that turns a tab ID into that tab's stored position Index, giving -1 when no
    ''' tab has the ID.
    ''' </summary>
    Friend Function GetIndex(ByVal ID As Integer) As Integer
        For Each 标签 As 页标签控件 In Me.标签集合
            If 标签.ID = ID Then
                Return 标签.Index
            End If
        Next
        Return -1
    End Function

#End Region

    ''' <summary>
    ''' 标签位置
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function 新标签位置() As Integer
        ' Called after the collection has added the tab, so Count is at least 1. The first tab
        ' starts at the menu's right edge, and a later tab starts at the right edge of the tab
        ' before it.
        If 标签集合.Count = 1 Then
            Return 标签栏菜单.Left + 标签栏菜单.Width
        End If
        Return 标签集合.Item(标签集合.Count - 2).Left + 标签集合.Item(标签集合.Count - 2).Width
    End Function

    Private Sub 刷新标签布局()
        Dim i标签宽度 As Integer
        Try
            Me.挂起布局 = True
            ' A tab is 153 wide while all of them fit between the menu and the plus button;
            ' otherwise the space is shared. With Width 609, plus button 23 and menu 38 at Left 0,
            ' there are 548 pixels. Three tabs take 459, so each gets 153. Five tabs need 765, and
            ' 548/5 = 109.6 is rounded to 110, giving Lefts 38, 148, 258, 368 and 478, with the
            ' last tab stretched to 609-23-478 = 108.
            If 标签集合.Count * 153 >= Me.Width - cmd新增页面.Width - 标签栏菜单.Width - 标签栏菜单.Left Then
                i标签宽度 = (Me.Width - Me.cmd新增页面.Width - 标签栏菜单.Width - 标签栏菜单.Left) / 标签集合.Count
                For i As Integer = 0 To 标签集合.Count - 1
                    If i = 0 Then   '第一个
                        标签集合.Item(i).Left = 标签栏菜单.Left + 标签栏菜单.Width
                        标签集合.Item(i).Width = i标签宽度
                    ElseIf i = 标签集合.Count - 1 Then  '最后一个
                        标签集合.Item(i).Left = 标签集合.Item(i - 1).Left + 标签集合.Item(i - 1).Width
                        标签集合.Item(i).Width = Me.Width - Me.cmd新增页面.Width - 标签集合.Item(i).Left
                    Else                                '中间
                        标签集合.Item(i).Left = 标签集合.Item(i - 1).Left + 标签集合.Item(i - 1).Width
                        标签集合.Item(i).Width = i标签宽度
                    End If
                Next
            Else
                For i As Integer = 0 To 标签集合.Count - 1
                    If i = 0 Then   '第一个
                        标签集合.Item(i).Left = 标签栏菜单.Left + 标签栏菜单.Width
                        标签集合.Item(i).Width = 153
                    Else                                '中间
                        标签集合.Item(i).Left = 标签集合.Item(i - 1).Left + 标签集合.Item(i - 1).Width
                        标签集合.Item(i).Width = 153
                    End If
                Next
            End If

            ' With no tabs the plus button goes back next to the menu, and the line is repainted
            ' as one unbroken border.
            If 标签集合.Count = 0 Then
                cmd新增页面.Left = 标签栏菜单.Right
                Me.PanelLine.Refresh()
            Else
                cmd新增页面.Left = 标签集合.Item(标签集合.Count - 1).Right
            End If
            Me.挂起布局 = False
        Catch ex As Exception

        End Try
    End Sub

#Region ":: 内部类 标签数组 ::"
    ''' <summary>
    ''' Holds the tabs and owns them: Add puts each tab into the container's controls, and Remove
    ''' takes it out and disposes it. Each tab's Index has to match its position in the list, and
    ''' its ID is never reused.
    ''' </summary>
    Friend Class 标签数组
        Inherits CollectionBase


#Region ":: 声明事件 ::"
        Event Click(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
        Event Close(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
        Event CloseAll(ByVal sender As Object, ByVal e As EventArgs)
        '标签按钮菜单－添加到日程
        Event 标签菜单_添加到日程(ByVal sender As Object, ByVal e As EventArgs, ByVal 标签 As 页标签控件)
        Event 标签上鼠标离开(ByVal sender As Object, ByVal e As EventArgs)
        Event 标签上鼠标移动(ByVal sender As Object, ByVal e As MouseEventArgs)
#End Region

        Private _所属标签栏 As 标签栏控件
        Private Container As System.Windows.Forms.Control
#Region ":: 新建 ::"
        Public Sub New(ByVal 容器 As System.Windows.Forms.Control, ByVal 所属标签栏 As 标签栏控件)
            Me.Container = 容器
            Me._所属标签栏 = 所属标签栏
        End Sub
#End Region

        ''' <summary>
        ''' Two passes: the first copies the colors into every tab, and the second refreshes them,
        ''' so no tab repaints before its colors are set.
        ''' </summary>
        Public Overloads Sub Refresh()
            For Each each属性 As Object In Me.List
                If TypeOf each属性 Is 页标签控件 Then
                    With DirectCast(each属性, 页标签控件)
                        .标签正常色渐变头色 = Me.标签正常色渐变头色
                        .标签正常色渐变尾色 = Me.标签正常色渐变尾色
                        .标签鼠标移动色渐变头色 = Me.标签鼠标移动色渐变头色
                        .标签鼠标移动色渐变尾色 = Me.标签鼠标移动色渐变尾色
                        .标签按下色渐变头色 = Me.标签按下色渐变头色
                        .标签按下色渐变尾色 = Me.标签按下色渐变尾色
                        .标签栏边框色 = Me.标签栏边框色
                    End With
                End If
            Next
            For Each each控件 As Object In Me.List
                If TypeOf each控件 Is 页标签控件 Then
                    each控件.Refresh()
                End If
            Next
        End Sub
        ''' <summary>
        ''' The text is kept in Tag and copied to Text by 初始化标签. The tab is added to the list before
        ''' 初始化标签 runs, so Count - 1 is its own position there.
        ''' </summary>
        Public Function Add(Optional ByVal 文字 As String = "") As 页标签控件
            '添加标签
            Dim a标签 As New 页标签控件
            With a标签
                .Tag = 文字
                .标签正常色渐变头色 = Me.标签正常色渐变头色
                .标签正常色渐变尾色 = Me.标签正常色渐变尾色
                .标签鼠标移动色渐变头色 = Me.标签鼠标移动色渐变头色
                .标签鼠标移动色渐变尾色 = Me.标签鼠标移动色渐变尾色
                .标签按下色渐变头色 = Me.标签按下色渐变头色
                .标签按下色渐变尾色 = Me.标签按下色渐变尾色
                .标签栏边框色 = Me.标签栏边框色
                .所属标签栏 = Me._所属标签栏
            End With
            Add = a标签
            List.Add(Add)
            Me.Container.Controls.Add(Add)
            初始化标签(Add)

        End Function
        Private Sub 初始化标签(ByVal a标签 As 页标签控件)
            a标签.设置色彩方案(a标签.渐变色彩方案Normaler)

            '设置标签的各个属性
            Me.最大ID += 1
            ' 最大ID only grows, so IDs stay unique after tabs close. If the tab with ID 2 is
            ' closed, the next tab still gets a new number, while Index values shift to close the
            ' gap.
            a标签.ID = Me.最大ID
            a标签.Index = Me.List.Count - 1
            a标签.Text = CType(a标签.Tag, String)
            ' A double-click (双击) is routed to 标签数组双击, which raises Close exactly as the close
            ' button does.
            AddHandler a标签.激活, AddressOf 标签数组Click
            AddHandler a标签.关闭, AddressOf 关闭标签Click
            AddHandler a标签.双击, AddressOf 标签数组双击
            AddHandler a标签.标签菜单_添加到日程, AddressOf 标签事件_添加到日程
            AddHandler a标签.鼠标移动, AddressOf MouseMove
            AddHandler a标签.鼠标离开, AddressOf MouseLeave
            AddHandler a标签.关闭所有页面, AddressOf 关闭所有标签Click
        End Sub
        ''' <summary>
        ''' 移除标签
        ''' </summary>
        ''' <param name="标签"></param>
        ''' <remarks></remarks>
        Public Sub Remove(ByVal 标签 As 页标签控件)
            Dim a标签 As 页标签控件
            '先更新每个标签的Index属性值
            For i As Integer = 标签.Index To Me.List.Count - 1
                ' Every tab from the removed one to the end has its Index lowered by one. Removing
                ' Index 1 of 4 turns the later Indexes 2 and 3 into 1 and 2, which are their
                ' positions once the tab leaves the list.
                Try
                    a标签 = CType(Me.List.Item(i), 页标签控件)
                    a标签.Index -= 1
                Catch ex As Exception

                End Try
            Next
            Try
                ' Failures while removing the tab from the list or the container are swallowed,
                ' and the dispose step still runs.
                Me.List.Remove(标签)
                Me.Container.Controls.Remove(标签)
            Catch ex As Exception

            End Try
            ' Dispose is in its own Try, so it is still attempted if the removal above failed.
            Try
                标签.Dispose()
            Catch ex As Exception

            End Try
        End Sub
        Public Function Count() As Integer
            Return Me.List.Count
        End Function
        ''' <summary>
        ''' Passes the position straight to the underlying list; the setter replaces only the list
        ''' entry and does not touch the container's controls or the tabs' Index values.
        ''' </summary>
        Default Public Property Item(ByVal Index As Integer) As 页标签控件
            Get
                Return CType(Me.List.Item(Index), 页标签控件)
            End Get
            Set(ByVal value As 页标签控件)
                Me.List.Item(Index) = value
            End Set
        End Property
#Region ":: 声明变量 ::"
        '最大标签ID值
        Private 最大ID As Integer = 0
        '标签正常颜色
        Friend 标签正常色渐变头色 As System.Drawing.Color
        '标签正常颜色
        Friend 标签正常色渐变尾色 As System.Drawing.Color
        '标签鼠标移动颜色
        Friend 标签鼠标移动色渐变头色 As System.Drawing.Color
        '标签鼠标移动颜色
        Friend 标签鼠标移动色渐变尾色 As System.Drawing.Color
        '标签按下颜色
        Friend 标签按下色渐变头色 As System.Drawing.Color
        '标签按下颜色
        Friend 标签按下色渐变尾色 As System.Drawing.Color
        '标签栏边框颜色
        Friend 标签栏边框色 As System.Drawing.Color
#End Region
        '当前选中的标签
        Private _当前标签 As 页标签控件
        ''' <summary>
        ''' Set only in 标签数组Click; PanelLine_Paint uses it to leave a gap in the top border under
        ''' this tab.
        ''' </summary>
        ReadOnly Property 当前标签() As 页标签控件
            Get
                Return Me._当前标签
            End Get
        End Property
        ''' <summary>
        ''' 指示标签已经点击，显示对应的控件
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub 标签数组Click(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)
            '更新当前标签
            Me._当前标签 = 标签
            '响应点击事件
            RaiseEvent Click(sender, e, 标签)
        End Sub
        Private Sub 关闭标签Click(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)

            RaiseEvent Close(sender, e, 标签)
        End Sub
        Private Sub 关闭所有标签Click(ByVal sender As Object, ByVal e As System.EventArgs)
            RaiseEvent CloseAll(sender, e)
        End Sub
        ''' <summary>
        ''' Double-clicking a tab closes it by raising the same Close event as the close button.
        ''' </summary>
        Private Sub 标签数组双击(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)

            RaiseEvent Close(sender, e, 标签)
        End Sub
        Sub 标签事件_添加到日程(ByVal sender As Object, ByVal e As System.EventArgs, ByVal 标签 As 页标签控件)
            RaiseEvent 标签菜单_添加到日程(sender, e, 标签)
        End Sub

        Private Sub MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            RaiseEvent 标签上鼠标移动(sender, e)
        End Sub

        Public Sub MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            RaiseEvent 标签上鼠标离开(sender, e)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' Both panels start at x 0 (Dock Fill and Dock Bottom), so a tab's Left maps directly onto the
    ''' line's coordinates. With the selected tab spanning 191 to 344, the top border runs from 0 to
    ''' 190 and from 344 to the end, which leaves the tab looking open into the line. If tabs exist
    ''' but none is selected, no top border is drawn; the bottom border is always drawn.
    ''' </summary>
    Private Sub PanelLine_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanelLine.Paint
        Using 边框笔 As New Pen(标签栏边框色)
            If 标签集合.Count > 0 Then
                '绘制Line左边的部分
                If 标签集合.当前标签 IsNot Nothing Then '<>null表示有标签处于选中状态
                    ''画出该标签左边的边框
                    e.Graphics.DrawLine(边框笔, 0, 0, 标签集合.当前标签.Left - 1, 0)
                    ''画出该标签右边的边框
                    e.Graphics.DrawLine(边框笔, 标签集合.当前标签.Right, 0, PanelLine.Width, 0)
                End If
            Else '标签集合 =0时
                e.Graphics.DrawLine(边框笔, 0, 0, PanelLine.Width, 0)
            End If
            e.Graphics.DrawLine(边框笔, 0, PanelLine.Height - 1, PanelLine.Width, PanelLine.Height - 1)
        End Using
    End Sub
End Class
#End Region
