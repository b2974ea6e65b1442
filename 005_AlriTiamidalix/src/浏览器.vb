''' <summary>
''' Exposes the editor control under this public name, with only a base constructor.
''' </summary>
Public Class 浏览器
    Inherits 编辑器

    Public Sub New()
        MyBase.New()
    End Sub
End Class
