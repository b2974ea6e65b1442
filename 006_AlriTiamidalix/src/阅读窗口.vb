''' <summary>
''' Declares the public class 阅读窗口 with an empty body and no members.
''' </summary>
Public Class 阅读窗口

End Class
