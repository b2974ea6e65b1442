''' <summary>
''' Declares the class, which has no members of its own in this body.
''' </summary>
Public Class 示忙框

End Class
