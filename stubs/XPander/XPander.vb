' Stand-in for a third-party expandable caption-panel library that NuGet does not serve.
' Plain panels: a caption bar with the text on top, the content below; a list stacks its panels
' and gives the rest of its height to the expanded one. Only the members the designers set.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Windows.Forms

    Public Enum PanelStyle
        Office2003
        Xp
        Flat
    End Enum

    Public Enum ColorScheme
        Custom
        Blue
    End Enum

    Public Enum CaptionStyle
        Flat
        ColorBackground
    End Enum

    ''' <summary>A panel with a caption bar showing its Text.</summary>
    Public Class Panel
        Inherits Global.System.Windows.Forms.Panel

        Protected Const 标题高度 As Integer = 25

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
            Padding = New Padding(1, 标题高度, 1, 1)
        End Sub

        Public Property PanelStyle As PanelStyle
        Public Property ColorScheme As ColorScheme
        Public Property BorderColor As Color = SystemColors.ControlDark
        Public Property InnerBorderColor As Color = Color.White
        Public Property ShowBorder As Boolean = True
        Public Property Image As Image
        Public Property CaptionFont As Font = New Font("Microsoft YaHei", 8.0!, FontStyle.Bold)
        Public Property CaptionForeColor As Color = SystemColors.ControlText
        Public Property CollapsedCaptionForeColor As Color = SystemColors.ControlText
        Public Property CloseIconForeColor As Color = SystemColors.ControlText
        Public Property ColorCaptionGradientBegin As Color = SystemColors.Control
        Public Property ColorCaptionGradientMiddle As Color = SystemColors.Control
        Public Property ColorCaptionGradientEnd As Color = SystemColors.ControlDark
        Public Property ColorContentPanelGradientBegin As Color = Color.Empty
        Public Property ColorContentPanelGradientEnd As Color = Color.Empty
        Public Property LinearGradientMode As LinearGradientMode = LinearGradientMode.Vertical

        <Browsable(True), EditorBrowsable(EditorBrowsableState.Always)>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
                Invalidate()
            End Set
        End Property

        Protected ReadOnly Property 标题区 As Rectangle
            Get
                Return New Rectangle(0, 0, Math.Max(Width, 1), 标题高度)
            End Get
        End Property

        Protected Overridable ReadOnly Property 标题头色 As Color
            Get
                Return ColorCaptionGradientBegin
            End Get
        End Property

        Protected Overridable ReadOnly Property 标题尾色 As Color
            Get
                Return ColorCaptionGradientEnd
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim 区 = 标题区
            Using 刷 As New LinearGradientBrush(区, 底色(标题头色), 底色(标题尾色), LinearGradientMode)
                e.Graphics.FillRectangle(刷, 区)
            End Using
            Dim 左 = 4
            If Image IsNot Nothing Then
                e.Graphics.DrawImage(Image, 左, (标题高度 - 16) \ 2, 16, 16)
                左 += 20
            End If
            TextRenderer.DrawText(e.Graphics, Text, CaptionFont, New Rectangle(左, 0, 区.Width - 左, 区.Height), CaptionForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            If ShowBorder Then
                Using 笔 As New Pen(底色(BorderColor))
                    e.Graphics.DrawRectangle(笔, 0, 0, Width - 1, Height - 1)
                End Using
            End If
        End Sub

        Private Shared Function 底色(ByVal 色 As Color) As Color
            If 色.IsEmpty OrElse 色.A = 0 Then Return SystemColors.Control
            Return 色
        End Function
    End Class

    ''' <summary>A caption panel inside an XPanderPanelList; a click on the caption expands it.</summary>
    Public Class XPanderPanel
        Inherits Panel

        Public Property IsClosable As Boolean = True
        Public Property ColorFlatCaptionGradientBegin As Color = SystemColors.Control
        Public Property ColorFlatCaptionGradientEnd As Color = SystemColors.ControlLight

        Private _Expand As Boolean
        Public Property Expand As Boolean
            Get
                Return _Expand
            End Get
            Set(ByVal value As Boolean)
                _Expand = value
                If Parent IsNot Nothing Then Parent.PerformLayout()
            End Set
        End Property

        Protected Overrides ReadOnly Property 标题头色 As Color
            Get
                If PanelStyle = PanelStyle.Flat Then Return ColorFlatCaptionGradientBegin
                Return MyBase.标题头色
            End Get
        End Property

        Protected Overrides ReadOnly Property 标题尾色 As Color
            Get
                If PanelStyle = PanelStyle.Flat Then Return ColorFlatCaptionGradientEnd
                Return MyBase.标题尾色
            End Get
        End Property

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            Dim 列表 = TryCast(Parent, XPanderPanelList)
            If 列表 IsNot Nothing AndAlso 标题区.Contains(e.Location) Then 列表.Expand(Me)
        End Sub
    End Class

    ''' <summary>Stacks its XPanderPanels top to bottom; the expanded one gets the height the captions leave.</summary>
    Public Class XPanderPanelList
        Inherits Global.System.Windows.Forms.Panel

        Public Property PanelStyle As PanelStyle
        Public Property ColorScheme As ColorScheme
        Public Property CaptionStyle As CaptionStyle
        Public Property GradientBackground As Color

        Public ReadOnly Property XPanderPanels As XPanderPanelCollection

        Public Sub New()
            XPanderPanels = New XPanderPanelCollection(Me)
        End Sub

        Public Sub Expand(ByVal 面板 As XPanderPanel)
            For Each 项 As XPanderPanel In XPanderPanels
                项.Expand = 项 Is 面板
            Next
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            Dim 面板们 = XPanderPanels.ToList()
            Dim 余高 = Math.Max(0, ClientSize.Height - 25 * 面板们.Count)
            Dim Y = 0
            For Each 项 In 面板们
                Dim 高 = 25 + If(项.Expand, 余高, 0)
                项.SetBounds(0, Y, ClientSize.Width, 高)
                Y += 高
            Next
        End Sub
    End Class

    ''' <summary>The XPanderPanels of a list: its child controls of that type.</summary>
    Public Class XPanderPanelCollection
        Implements IEnumerable(Of XPanderPanel)

        Private ReadOnly 列表 As XPanderPanelList

        Friend Sub New(ByVal 列表 As XPanderPanelList)
            Me.列表 = 列表
        End Sub

        Public Sub Add(ByVal 面板 As XPanderPanel)
            列表.Controls.Add(面板)
        End Sub

        Public Sub Clear()
            For Each 项 In Me.ToList()
                列表.Controls.Remove(项)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return 列表.Controls.OfType(Of XPanderPanel)().Count()
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal 序号 As Integer) As XPanderPanel
            Get
                Return 列表.Controls.OfType(Of XPanderPanel)().ElementAt(序号)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of XPanderPanel) Implements IEnumerable(Of XPanderPanel).GetEnumerator
            Return 列表.Controls.OfType(Of XPanderPanel)().GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
