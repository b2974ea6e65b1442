' Lays out a grid of panels: rows are stacked top to bottom, and each row holds cells placed left
' to right. Rows and cells are chained to their neighbours through 前一行/后一行 and 前一单元格/后一单元格. Each
' position is derived from the previous neighbour, and the gap between two neighbours is the
' thicker of their two facing borders, so a change in size is pushed along the chain. Every
' geometry change is wrapped in a 闭锁布局/开放布局 pair.
Imports AlriTia.midalix.水晶界面类库.公共
Namespace 水晶控件
    Partial Friend Class 表格布局逻辑控件
        Inherits Panel逻辑控件
        '非设计属性
        Private Const 内边框粗常数 As Integer = 1
        ''' <summary>
        ''' Tail of the row chain: 添加行 links each new row after it and then makes that row the new
        ''' tail.
        ''' </summary>
        Private p前一行 As 行逻辑控件 = Nothing
        Private 行集合 As New Collections.ObjectModel.Collection(Of 行逻辑控件)
        Friend Property 边框粗 As 边距
        ''' <summary>
        ''' Walks rows 1..行数 and columns 1..列数, both one-based. A row or cell is created when its
        ''' collection holds fewer items than the current index, and an existing one is resized
        ''' instead. Items beyond the requested counts are left untouched.
        ''' </summary>
        Friend Sub 设置表格规格(ByVal 行数 As Integer, ByVal 列数 As Integer, _
                                            ByVal 行高 As Integer, ByVal 列宽 As Integer)
            For 循环行数 As Integer = 1 To 行数
                Dim 行 As 行逻辑控件
                If 行集合.Count < 循环行数 Then
                    行 = 添加行(行高)
                Else
                    行 = 行集合(循环行数 - 1)
                    行.闭锁布局()
                    行.Height = 行高
                    ' Existing cells take the full row height. Only the row directly after this
                    ' one is moved.
                    For Each 现有单元格 As 单元格逻辑控件 In 行.单元格集合
                        现有单元格.闭锁布局()
                        现有单元格.Height = 行.Height
                        现有单元格.开放布局()
                    Next
                    行.开放布局()
                    If 行.后一行 IsNot Nothing Then
                        行.后一行.闭锁布局()
                        行.后一行.Top = 下一行Top(行, 行.后一行.边框粗.上)
                        行.后一行.开放布局()
                    End If
                End If
                ' Existing cells get the new width, and only their immediate right neighbour is
                ' shifted.
                For 循环列数 As Integer = 1 To 列数
                    Dim 单元格 As 单元格逻辑控件
                    If 行.单元格集合.Count < 循环列数 Then
                        单元格 = 行.添加单元格(列宽)
                    Else
                        单元格 = 行.单元格集合(循环列数 - 1)
                        单元格.闭锁布局()
                        单元格.Width = 列宽
                        单元格.开放布局()
                        If 单元格.后一单元格 IsNot Nothing Then
                            单元格.后一单元格.闭锁布局()
                            单元格.后一单元格.Left = 下一单元格Left(单元格, 单元格.后一单元格.边框粗.左)
                            单元格.后一单元格.开放布局()
                        End If
                    End If
                Next
            Next
        End Sub
        ''' <summary>
        ''' 行序号 is one-based. Every later row is repositioned in order, because each Top reads the
        ''' row before it. Example: with three rows and 行序号 = 1, row index 0 is resized and the loop
        ''' moves indices 1 and 2.
        ''' </summary>
        Friend Sub 设置行高(ByVal 行序号 As Integer, ByVal 行高 As Integer)
            With 行集合(行序号 - 1)
                .闭锁布局()
                .Height = 行高
                For Each 单元格 In .单元格集合
                    单元格.闭锁布局()
                    单元格.Height = .Height
                    单元格.开放布局()
                Next
                .开放布局()
            End With
            For 循环序号 As Integer = 行序号 To 行集合.Count - 1
                With 行集合(循环序号)
                    .闭锁布局()
                    .Top = 下一行Top(行集合(循环序号 - 1), .边框粗.上)
                    .开放布局()
                End With
            Next
        End Sub
        ''' <summary>
        ''' Applies the width at one-based 列序号 in every row, then shifts that row's later cells, so
        ''' the column stays aligned across rows.
        ''' </summary>
        Friend Sub 设置列宽(ByVal 列序号 As Integer, ByVal 列宽 As Integer)
            For Each 行 In 行集合
                With 行.单元格集合(列序号 - 1)
                    .闭锁布局()
                    .Width = 列宽
                    .开放布局()
                End With
                For 循环序号 As Integer = 列序号 To 行.单元格集合.Count - 1
                    With 行.单元格集合(循环序号)
                        .闭锁布局()
                        .Left = 下一单元格Left(行.单元格集合(循环序号 - 1), .边框粗.左)
                        .开放布局()
                    End With
                Next
            Next
        End Sub
        ''' <summary>
        ''' The indices are zero-based here. An out-of-range row or column is caught and returns
        ''' Nothing.
        ''' </summary>
        Default Friend ReadOnly Property Item(ByVal 行数 As Integer, ByVal 列数 As Integer) As Panel逻辑控件
            Get
                Try
                    Return 行集合(行数).单元格集合(列数)
                Catch ex As Exception
                    Return Nothing
                End Try
            End Get
        End Property
        ''' <summary>
        ''' Places the new row under p前一行, or at its own top border when it is the first row. The
        ''' row spans the table width less its side borders. It is not added to 行集合 here.
        ''' </summary>
        Private Function 添加行(ByVal Height As Integer) As 行逻辑控件
            Dim 行 As 行逻辑控件 = 创建行逻辑控件()
            If p前一行 IsNot Nothing Then p前一行.后一行 = 行
            With 行
                .闭锁布局()
                .前一行 = p前一行
                .Left = .边框粗.左
                If .前一行 IsNot Nothing Then
                    .Top = 下一行Top(.前一行, .边框粗.上)
                Else
                    .Top = .边框粗.上
                End If
                .Width = Width - .边框粗.左 - .边框粗.右
                .Height = Height
                .开放布局()
            End With
            p前一行 = 行
            Return 行
        End Function
        ''' <summary>
        ''' Example: Top 1, Height 20, bottom border 1 and next top border 1 give 1 + 20 + max(1, 1)
        ''' = 22.
        ''' </summary>
        Private Shared Function 下一行Top(ByVal 本行 As 行逻辑控件, ByVal 下一行上边框粗 As Integer) As Integer
            Return 本行.Top + 本行.Height + Math.Max(本行.边框粗.下, 下一行上边框粗)
        End Function
        ''' <summary>
        ''' Example: Left 1, Width 50 and both facing borders 1 give 52.
        ''' </summary>
        Private Shared Function 下一单元格Left(ByVal 本单元格 As 单元格逻辑控件, ByVal 下一单元格左边框粗 As Integer) As Integer
            Return 本单元格.Left + 本单元格.Width + Math.Max(本单元格.边框粗.右, 下一单元格左边框粗)
        End Function
        '共有函数
        Friend Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            竖滚动条不可见 = True
        End Sub

        Partial Private Class 行逻辑控件
            Inherits Panel逻辑控件
            '非设计属性
            Private p前一单元格 As 单元格逻辑控件 = Nothing
            Friend 单元格集合 As New Collections.ObjectModel.Collection(Of 单元格逻辑控件)
            '设计属性
            Friend Property 序号 As Integer
            Friend Property 前一行 As 行逻辑控件 = Nothing
            Friend Property 后一行 As 行逻辑控件 = Nothing
            ''' <summary>
            ''' Rows have only top and bottom borders, so a row's Left is 0 and its width equals the
            ''' table's.
            ''' </summary>
            Friend Property 边框粗 As New 边距 With {.上 = 内边框粗常数, .下 = 内边框粗常数, .右 = 0, .左 = 0}
            '共有函数
            Friend Function 添加单元格(ByVal Width As Integer) As 单元格逻辑控件
                ' The cell goes right of p前一单元格, or at its own left border when it is the first
                ' cell. Its height is this row's Height minus the cell's top and bottom borders,
                ' which are 0 by default. The cell is not added to 单元格集合 here.
                Dim 单元格 As 单元格逻辑控件 = 创建单元格逻辑控件()
                If p前一单元格 IsNot Nothing Then p前一单元格.后一单元格 = 单元格
                With 单元格
                    .闭锁布局()
                    .前一单元格 = p前一单元格
                    If .前一单元格 IsNot Nothing Then
                        .Left = 下一单元格Left(.前一单元格, .边框粗.左)
                    Else
                        .Left = .边框粗.左
                    End If
                    .Top = .边框粗.上
                    .Width = Width
                    .Height = Height - .边框粗.上 - .边框粗.下
                    .开放布局()
                End With
                p前一单元格 = 单元格
                Return 单元格
            End Function
            Friend Overrides Sub OnLoad(ByVal e As EventArgs)
                MyBase.OnLoad(e)
                竖滚动条不可见 = True
            End Sub
        End Class
        Private Class 单元格逻辑控件
            Inherits 流布局逻辑控件
            '设计属性
            Friend Property 序号 As Integer
            Friend Property 前一单元格 As 单元格逻辑控件 = Nothing
            Friend Property 后一单元格 As 单元格逻辑控件 = Nothing
            Friend Property 边框粗 As New 边距 With {.上 = 0, .下 = 0, .右 = 内边框粗常数, .左 = 内边框粗常数}
            '共有函数
            Friend Overrides Sub OnLoad(ByVal e As EventArgs)
                MyBase.OnLoad(e)
                竖滚动条不可见 = True
            End Sub
        End Class
    End Class
End Namespace
