' Builds a pop-up menu as a borderless, topmost form that hosts a 界面页控件 page filled by a single
' list control, with no taskbar entry. Construction runs InitializeComponent and then 初始化, which
' creates the list from the page and sets up the form. 添加菜单项 appends icon buttons and re-stacks
' all of them on each call, and 显示 places the form at screen coordinates and shows it. Disposing
' the component also disposes the form.
Imports AlriTia.midalix.水晶界面类库.水晶控件

Namespace 公共
    Friend Class 菜单
        Inherits System.ComponentModel.Component

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New(ByVal container As System.ComponentModel.IContainer)
            MyClass.New()

            'Required for Windows.Forms Class Composition Designer support
            If (container IsNot Nothing) Then
                container.Add(Me)
            End If

        End Sub

        <System.Diagnostics.DebuggerNonUserCode()> _
        Public Sub New()
            MyBase.New()

            'This call is required by the Component Designer.
            InitializeComponent()
            初始化()
        End Sub

        'Component overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
                ' The form is never added to components, so it has to be disposed explicitly here.
                If disposing Then 菜单体.Dispose()
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Component Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Component Designer
        'It can be modified using the Component Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            components = New System.ComponentModel.Container()
        End Sub

        Private WithEvents 菜单体 As New System.Windows.Forms.Form

        Private WithEvents 界面页 As New 界面页控件

        Private WithEvents 菜单容器 As 列表逻辑控件
        ''' <summary>
        ''' The list is obtained from the page's 创建列表逻辑控件 before it is configured, and its settings
        ''' are applied between 闭锁布局 and 开放布局.
        ''' </summary>
        Private Sub 初始化()
            With 界面页
                .Left = 0
                .Top = 0
                .Dock = DockStyle.Fill
                菜单容器 = .创建列表逻辑控件()
            End With
            With 菜单容器
                .闭锁布局()
                .Left = 0
                .Top = 0
                .BackColor = Color.Red
                .ForeColor = Color.Blue
                .Font = New Font("宋体", 9)
                .不透明度 = 180
                .Name = "菜单"
                .开放布局(True)
            End With
            With 菜单体
                .ShowInTaskbar = False
                .StartPosition = FormStartPosition.Manual
                .AllowTransparency = True
                .Text = ""
                .ControlBox = False
                .FormBorderStyle = FormBorderStyle.None
                .TopMost = True
                .Controls.Add(界面页)
            End With
        End Sub

        ''' <summary>
        ''' The coordinates are in screen pixels; StartPosition Manual, set in 初始化, stops Show from
        ''' repositioning the form.
        ''' </summary>
        Friend Sub 显示(ByVal ScreenX As Integer, ByVal ScreenY As Integer)
            菜单体.Left = ScreenX
            菜单体.Top = ScreenY
            菜单体.Show()
        End Sub

        ''' <summary>
        ''' When OnClick is Nothing, the button is added without a handler. Every call re-runs the
        ''' layout for all items.
        ''' </summary>
        Friend Sub 添加菜单项(ByVal Text As String, Optional ByVal OnClick As 逻辑控件.ClickEventHandler = Nothing, Optional ByVal Icon As Image = Nothing)
            Dim tmp As 图标按钮逻辑控件 = 菜单容器.添加图标按钮(Text, Icon)

            If OnClick IsNot Nothing Then AddHandler tmp.Click, OnClick

            调整位置与尺寸()
        End Sub

        ''' <summary>
        ''' Stacks each icon button down from y=1 in a 150-pixel-wide form, making each one 147 wide
        ''' (150 minus Left*3, with Left at 1), then sizes the form to the stack plus 2. For
        ''' example, three buttons 20 pixels high get tops 1, 21 and 41, top ends at 61, and the
        ''' form becomes 63 high. Children of other types are left where they are.
        ''' </summary>
        Private Sub 调整位置与尺寸()
            Dim top As Integer = 1
            菜单容器.闭锁布局()
            菜单体.Width = 150
            For Each 控件 As 逻辑控件 In 菜单容器.子控件集
                If TypeOf (控件) Is 图标按钮逻辑控件 Then
                    With DirectCast(控件, 图标按钮逻辑控件)
                        .闭锁布局()
                        .Left = 1
                        .Top = top
                        .Width = 菜单体.Width - .Left * 3
                        top += .Height
                        .开放布局(False)
                    End With
                End If
            Next

            菜单体.Height = top + 2

            菜单容器.Width = 菜单体.Width
            菜单容器.Height = 菜单体.Height
            菜单容器.开放布局(True)
        End Sub
    End Class
End Namespace
