''' <summary>
''' 背景页面窗体上的容器面板。
''' </summary>
Public Class XPanel
    Inherits Panel
End Class
