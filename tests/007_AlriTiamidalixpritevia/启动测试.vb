Imports System.IO
Imports System.Xml
Imports Xunit

Public Class 启动测试

    <Fact>
    Public Sub 启动时读入配置_关闭时写回()
        Dim 窗体 As MainForm = 启动主窗体()
        Dim 应用程序菜单 As List(Of String) = 窗体.应用程序PToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList
        Dim 工具栏按钮 As List(Of String) = 窗体.工具栏.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text & "|" & CStr(i.Tag)).ToList
        Console.WriteLine(String.Join(",", 应用程序菜单))
        Console.WriteLine(String.Join(",", 工具栏按钮))
        Console.WriteLine(File.ReadAllText(配置文件))
        关闭主窗体(窗体)
        等待(1000)
        Console.WriteLine(File.ReadAllText(配置文件))
    End Sub
End Class
