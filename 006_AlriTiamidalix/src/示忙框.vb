''' <summary>
''' Declares the public class 示忙框 with an empty body and no members.
''' </summary>
Public Class 示忙框

End Class
