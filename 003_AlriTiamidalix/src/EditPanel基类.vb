''' <summary>
''' 列表框的基类：放置列表项控件的面板，按 LayoutStyle 排列它们，并记下被按下（SelectedItem）
''' 和被双击的列表项。列表项自己的子控件上的鼠标操作也算作该列表项的操作。
''' </summary>
Public Class EditPanel
    Inherits Panel

    Public Enum PanelLayoutStyle
        ''' <summary>列表项按添加顺序自上而下排列</summary>
        Vertical
        ''' <summary>列表项按添加顺序自上而下排列</summary>
        index列表_竖向
    End Enum

    Private _LayoutStyle As PanelLayoutStyle = PanelLayoutStyle.Vertical
    ''' <summary>
    ''' Set by the handlers attached in 跟踪鼠标 and cleared in OnControlRemoved. It always holds a
    ''' direct item, never one of the item's own child controls, because every handler captures the
    ''' item rather than the sender.
    ''' </summary>
    Private _SelectedItem As Control

    ''' <summary>
    ''' sender 是被双击的列表项
    ''' </summary>
    Public Shadows Event DoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)

    Public Sub New()
        ' Items are stacked with Dock = Top, so AutoScroll lets items below the panel's height be
        ' scrolled into view.
        Me.AutoScroll = True
    End Sub

    Public Property LayoutStyle() As PanelLayoutStyle
        Get
            Return _LayoutStyle
        End Get
        Set(ByVal value As PanelLayoutStyle)
            _LayoutStyle = value
            PerformLayout()
        End Set
    End Property

    ''' <summary>
    ''' 最近被鼠标按下的列表项；移除后为 Nothing
    ''' </summary>
    Public ReadOnly Property SelectedItem() As Control
        Get
            Return _SelectedItem
        End Get
    End Property

    ''' <summary>
    ''' Handlers are attached once, when the item is added. The recursion only walks the child
    ''' controls that exist at that moment.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        ' 停靠按子控件序号倒序进行，新项放到序号 0，才能排在已有各项的下面
        e.Control.Dock = DockStyle.Top
        Controls.SetChildIndex(e.Control, 0)
        跟踪鼠标(e.Control, e.Control)
    End Sub

    Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
        MyBase.OnControlRemoved(e)
        ' Only the selected item itself clears the selection. Removing any other item leaves
        ' SelectedItem unchanged.
        If e.Control Is _SelectedItem Then _SelectedItem = Nothing
    End Sub

    ''' <summary>
    ''' Walks c and all its current descendants, attaching handlers that close over 列表项. For
    ''' example, double-clicking a Label inside item A sets SelectedItem to A and raises DoubleClick
    ''' with sender A.
    ''' </summary>
    Private Sub 跟踪鼠标(ByVal 列表项 As Control, ByVal c As Control)
        AddHandler c.MouseDown, Sub(sender As Object, e As MouseEventArgs) _SelectedItem = 列表项
        AddHandler c.MouseDoubleClick, Sub(sender As Object, e As MouseEventArgs)
                                           _SelectedItem = 列表项
                                           ' The MouseEventArgs passed on is the original one, so
                                           ' its coordinates are relative to the control that was
                                           ' clicked, which may be a child of the item.
                                           RaiseEvent DoubleClick(列表项, e)
                                       End Sub
        For Each 子控件 As Control In c.Controls
            跟踪鼠标(列表项, 子控件)
        Next
    End Sub

End Class
