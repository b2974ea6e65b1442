' Builds a panel of icon buttons, laid out as a vertical menu column or a horizontal toolbar row
' depending on the current style. Buttons come from an overridden factory that copies the list's
' style, foreground colour and font. 添加图标按钮 positions each new button after the previous one,
' using two running layout cursors. Mouse leave is passed on to any button still hovered.
Imports AlriTia.midalix.水晶界面类库.公共
Imports AlriTia.midalix.水晶界面类库.水晶控件.图标按钮逻辑控件

Namespace 水晶控件

    Friend Class 列表逻辑控件 : Inherits Panel逻辑控件

        Friend Property 样式 As 图标按钮样式
            Get
                Return _样式
            End Get
            Set(value As 图标按钮样式)
                ' Existing buttons get the new style, but their positions are not recalculated, so
                ' a list switched after buttons were added keeps its old layout.
                _样式 = value
                For Each 子控件 As 逻辑控件 In 子控件集
                    If TypeOf 子控件 Is 图标按钮逻辑控件 Then
                        CType(子控件, 图标按钮逻辑控件).样式 = value
                    End If
                Next 子控件
            End Set
        End Property
        Private _样式 As 图标按钮样式 = 图标按钮样式.菜单按钮

        Friend Function 添加图标按钮(ByVal Text As String, Optional ByVal Icon As Image = Nothing) As 图标按钮逻辑控件
            Dim myToolButton As 图标按钮逻辑控件 = 创建图标按钮逻辑控件()
            With myToolButton
                .闭锁布局()
                ' Menu buttons are 150×22 and stacked from Top 0, so the third one sits at Top 44.
                ' Toolbar buttons are 56×56 in a row starting at Left 2, so the second one sits at
                ' Left 58. The two cursors are independent, and switching styles continues from
                ' whatever the other cursor last held.
                Select Case _样式
                    Case 图标按钮样式.菜单按钮
                        .Left = 1
                        .Top = 从上数当前最大Bottom
                        .Width = 150
                        .Height = 22
                        从上数当前最大Bottom = .Top + .Height
                    Case 图标按钮样式.工具栏按钮
                        .Left = 从左数当前最大Right
                        .Top = 2
                        .Width = 56
                        .Height = 56
                        从左数当前最大Right = .Left + .Width
                End Select
                .正常渐变顶色 = Color.Transparent
                .正常渐变底色 = Color.Transparent
                .鼠标移动渐变顶色 = Color.FromArgb(240, Color.Pink.R, Color.Pink.G, Color.Pink.B)
                .鼠标移动渐变底色 = Color.FromArgb(80, Color.Pink.R, Color.Pink.G, Color.Pink.B)
                .Text = Text
                If Icon IsNot Nothing Then .Icon = Icon
                ' Two buttons with the same Text get the same Name.
                .Name = Text & "ToolButton"

                .开放布局(False)
            End With
            Return myToolButton
        End Function

        Friend Overrides Function 创建图标按钮逻辑控件() As 图标按钮逻辑控件
            ' Every button made here follows the list's style, colour and font at creation time.
            Dim 子控件 As 图标按钮逻辑控件 = MyBase.创建图标按钮逻辑控件()
            子控件.样式 = _样式
            子控件.ForeColor = Me.ForeColor
            子控件.Font = Me.Font

            Return 子控件
        End Function

        ''' <summary>
        ''' Running layout cursors: the next toolbar button's Left and the next menu button's Top.
        ''' Only 添加图标按钮 advances them, and nothing shown moves them back.
        ''' </summary>
        Private 从左数当前最大Right As Integer = 2
        Private 从上数当前最大Bottom As Integer = 0

        ''' <summary>
        ''' The base panel raises leave on a child only while the pointer is still inside the panel.
        ''' Leaving the whole list would otherwise leave a button highlighted, so this clears every
        ''' button still marked as hovered.
        ''' </summary>
        Friend Overrides Sub OnMouseLeave(ByVal e As System.Windows.Forms.MouseEventArgs)
            MyBase.OnMouseLeave(e)

            For Each 子控件 As 逻辑控件 In 子控件集
                If TypeOf 子控件 Is 图标按钮逻辑控件 AndAlso _
                        CType(子控件, 图标按钮逻辑控件).IsHover Then
                    子控件.OnMouseLeave(e)
                End If
            Next

        End Sub

    End Class
End Namespace
