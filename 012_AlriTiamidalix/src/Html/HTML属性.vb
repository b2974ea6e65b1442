Namespace Html
    ''' <summary>
    ''' HTML属性类
    ''' </summary>
    Public Class HTML属性
        Inherits HTML节点

        Private _值 As String
        ''' <summary>
        ''' This is False for attributes created as defaults. It turns True once 值 is assigned, even
        ''' when the new text is the same.
        ''' </summary>
        Private _是否被显式地设置 As Boolean

        ''' <summary>
        ''' Both value and flag have defaults, so a call with only a name gives an empty attribute
        ''' that is not marked as explicitly set.
        ''' </summary>
        Friend Sub New(名称 As String, 所属文档 As HTML文档, Optional 值 As String = "", Optional 是否被显式地设置 As Boolean = False)
            MyBase.New(所属文档)
            Me._名称 = 名称
            Me._值 = 值
            Me._是否被显式地设置 = 是否被显式地设置
        End Sub

        ''' <summary>
        ''' 获取是否是在 HTML 文档中的标记中指定的，或者是通过脚本显式地设置的。
        ''' </summary>
        Public ReadOnly Property 是否被显式地设置 As Boolean
            Get
                Return Me._是否被显式地设置
            End Get
        End Property

        ''' <summary>
        ''' 获取或设置属性的值；设置过的属性即为显式地设置。
        ''' </summary>
        Public Property 值 As String
            Get
                Return Me._值
            End Get
            Set(value As String)
                ' The flag is only ever switched on, so assigning "" still marks the attribute as
                ' explicit.
                Me._是否被显式地设置 = True
                Me._值 = value
            End Set
        End Property

        Friend Overrides Function 副本() As HTML节点
            ' The copy reads the fields instead of going through 值's setter, so it keeps the
            ' original flag instead of becoming explicit.
            Return 所属文档.创建属性(Me.名称, Me._值, Me._是否被显式地设置)
        End Function

    End Class
End Namespace
