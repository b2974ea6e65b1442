' Shows one styled, top-docked label per added string and keeps a matching collection of those
' strings. Add builds each label, sets its colour schemes and picks its icon from the text's
' extension. Clear and Remove update the controls and the collection together.
Imports System.Collections.ObjectModel

Public Class 列表框

    ''' <summary>
    ''' Strings in the order they were added. Remove drops only the first entry equal to the
    ''' control's Text, so a duplicate string loses one copy.
    ''' </summary>
    Private _List As New Collection(Of String)
    Private g As Graphics
    Public Sub New()

        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    ''' <summary>
    ''' 序号 is stored in the label's Tag and is -1 when omitted.
    ''' </summary>
    Public Sub Add(ByVal s As String, Optional ByVal 序号 As Int32 = -1)
        Dim label As New 页标签控件
        Dim tbx As New TextBox
        Me._List.Add(s)
        label.BackColor = Me.BackColor
        label.Text = s
        label.AutoSize = False
        label.Dock = DockStyle.Top
        label.Tag = 序号
        label.Width = Me.Width
        label.能被按下 = False
        label.标签文字快捷菜单 = Me.ContextMenuStrip
        label.渐变色彩方案Hoter = New 页标签控件.渐变色彩(Color.FromArgb(255, 255, 255, 128), Color.LightPink, New PointF(0, 0), New PointF(0, label.Height))
        label.渐变色彩方案Normaler = New 页标签控件.渐变色彩(Color.LightGoldenrodYellow, Color.White, New PointF(0, 0), New PointF(0, label.Height))
        label.渐变色彩方案MouseEnterer = New 页标签控件.渐变色彩(Color.LightBlue, Color.LightGoldenrodYellow, New PointF(0, 0), New PointF(0, label.Height))
        label.标签按下色渐变头色 = Color.Pink
        label.标签按下色渐变尾色 = Color.Pink
        label.标签鼠标移动色渐变头色 = Color.LightPink
        label.标签鼠标移动色渐变尾色 = Color.LightPink
        label.标签正常色渐变头色 = Color.Ivory
        label.标签正常色渐变尾色 = Color.White
        label.标签栏边框色 = Color.Transparent

        ' Text ending in "." has nothing after the dot and gets the book icon. Otherwise the
        ' lower-cased part after the last dot is matched: "Index.HTML" gives "html" and the ie
        ' icon. "readme" has no dot, so the whole text is tested and it falls to the book icon.
        If Not s.EndsWith(".") Then
            Select Case s.Substring(GetLastPoint(s) + 1).ToLower
                Case "htm"
                    label.Icon = My.Resources.ie
                Case "html"
                    label.Icon = My.Resources.ie
                Case Else
                    label.Icon = My.Resources.书.ToBitmap
            End Select
        Else
            label.Icon = My.Resources.书.ToBitmap
        End If

        Me.Controls.Add(label)
    End Sub

    Public Sub Clear()
        ' Clears every child control, including ones not created by Add.
        Me.Controls.Clear()
        Me._List.Clear()
    End Sub
    ''' <summary>
    ''' The string removed is the control's current Text, so a label renamed after Add leaves its
    ''' old string in the collection.
    ''' </summary>
    Public Sub Remove(ByRef value As Control)
        Me.Controls.Remove(value)
        Me._List.Remove(value.Text)
    End Sub

    ''' <summary>
    ''' Scans backwards and returns the index of the last ".", or -1 when there is none; "a.b.htm"
    ''' gives 3.
    ''' </summary>
    Private Function GetLastPoint(ByVal s As String) As Integer
        For i As Integer = s.Length - 1 To 0 Step -1
            If s.Substring(i, 1) = "." Then
                Return i
            End If
        Next
        Return -1
    End Function

End Class
