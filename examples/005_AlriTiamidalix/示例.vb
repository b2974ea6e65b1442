Imports System.IO
Imports AlriTia.midalix.浏览器.内核.浏览器控件库

Module 示例
    Sub Main()
        Dim 窗体 As New Form With {.Text = "浏览器示例", .ClientSize = New Size(480, 360)}
        Dim 浏览器1 As New 浏览器 With {.Dock = DockStyle.Fill}
        窗体.Controls.Add(浏览器1)
        ' Navigation waits for Shown so the browser control already exists. The page file is
        ' looked up next to the executable.
        AddHandler 窗体.Shown, Sub() 浏览器1.转向(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "示例页面.htm"))
        Application.Run(窗体)
    End Sub
End Module
