Namespace Html
    ''' <summary>
    ''' area 标签定义图像映射中的区域（图像映射指带有可点击区域的图像）。<br />
    ''' map 标签与 area 标签连用，用于图像映射。
    ''' </summary>
    Public Class HTMLmap元素
        Inherits HTML元素


        ''' <summary>
        ''' Friend constructor with the tag "map". name is a raw string and is not checked for
        ''' uniqueness.
        ''' </summary>
        Friend Sub New(所属文档 As HTML文档)
            MyBase.New("map", 所属文档)
        End Sub

        ''' <summary>
        ''' 规定 map 的名称。
        ''' </summary>
        Public Property name As String

    End Class
End Namespace
