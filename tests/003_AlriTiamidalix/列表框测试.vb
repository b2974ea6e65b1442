Imports Xunit
Imports System.Reflection

Public Class 列表框测试

    Private Shared Sub 双击(ByVal c As Control)
        ' OnMouseDoubleClick is protected, so it is invoked through reflection to raise a
        ' two-click event at (5,5) on the given control.
        GetType(Control).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(c, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
    End Sub

    <Fact>
    Public Sub 添加的项自上而下排列_双击报告该项()
        Using 窗体 As New Form, 列表 As New 列表框
            列表.LayoutStyle = EditPanel.PanelLayoutStyle.Vertical
            列表.Dock = DockStyle.Fill
            窗体.Controls.Add(列表)
            窗体.Show()
            列表.Add("甲.htm", 1)
            列表.Add("乙.txt", 2)
            ' The most recently added item sits at Controls(0). After layout, however, the first
            ' added item 甲 is drawn above it.
            Dim 甲 = DirectCast(列表.Controls(1), 页标签控件)
            Dim 乙 = DirectCast(列表.Controls(0), 页标签控件)
            Assert.Equal("乙.txt", 乙.Text)
            列表.PerformLayout()
            Assert.True(甲.Top < 乙.Top)

            Dim 报告的项 As Object = Nothing
            ' The sender is the item's 页标签控件, not the list. Double-clicking its 标签文字 both reports
            ' and selects that item.
            AddHandler 列表.DoubleClick, Sub(sender As Object, e As MouseEventArgs) 报告的项 = sender
            双击(乙.标签文字)
            Assert.Same(乙, 报告的项)
            Assert.Same(乙, 列表.SelectedItem)
            ' The Tag holds the number that was passed to Add.
            Assert.Equal(2, 列表.SelectedItem.Tag)

            列表.Remove(列表.SelectedItem)
            Assert.Null(列表.SelectedItem)
            Assert.Equal(1, 列表.Controls.Count)
        End Using
    End Sub

    <Fact>
    Public Sub 空文本和无扩展名也能添加()
        Using 列表 As New 列表框
            列表.Add("")
            列表.Add("说明")
            列表.Add("结尾.")
            Assert.Equal(3, 列表.Controls.Count)
            ' Controls(0) is the last item added, "结尾.", and an item added without a number gets
            ' the Tag -1.
            Assert.Equal(-1, 列表.Controls(0).Tag)
        End Using
    End Sub

End Class
