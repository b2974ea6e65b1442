' Models the b element, adding nothing beyond handing the tag "b" to the base.
Namespace Html
    ''' <summary>
    ''' b元素用来表示粗体字。
    ''' </summary>
    Public Class HTMLb元素
        Inherits HTML元素


        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("b", 所属文档)
        End Sub
    End Class
End Namespace
