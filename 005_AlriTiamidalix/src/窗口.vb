''' <summary>
''' 放在控件上的子窗口（页面窗口的基类）。
''' </summary>
Friend Class 窗口
    Inherits 窗口基

    Friend Sub New(父窗口句柄 As IntPtr)
        创建窗口(父窗口句柄)
    End Sub
End Class
