' Models an XML attribute: a name, a string value, the element it hangs on and a flag for explicit
' setting. Setting 值 raises the document's update event with 属性值改变, but only when the owner
' element and its document are both set.
Namespace Xml
    ''' <summary>
    ''' Xml属性类
    ''' </summary>
    Public Class Xml属性
        Inherits Xml节点

        Private _值 As String
        Private _是否被显式地设置 As Boolean = False

        ''' <summary>
        ''' Assigned by Xml属性列表.追加属性; stays Nothing for an attribute never appended, and then 值
        ''' raises no event.
        ''' </summary>
        Friend _所属元素 As Xml节点


        ''' <summary>
        ''' Xml属性新的实例
        ''' </summary>
        Sub New()

        End Sub

        Protected Friend Sub New(名称 As String, 所属文档 As Xml文档, Optional 值 As String = "", Optional 是否被显式地设置 As Boolean = False)
            Me._名称 = 名称
            Me._所属文档 = 所属文档
            Me._值 = 值
            Me._是否被显式地设置 = 是否被显式地设置
        End Sub


        ''' <summary>
        ''' 获取给定属性是否属于绑定元素。 
        ''' </summary>
        Public Overridable ReadOnly Property 所属元素 As Xml元素
            Get
                Return Me._所属元素
            End Get
        End Property


        ''' <summary>
        ''' 获取是否是在 XML 文档中的标记中指定的，或者是通过脚本显式地设置的。
        ''' </summary>
        Public Overridable ReadOnly Property 是否被显式地设置 As Boolean
            Get
                Return Me._是否被显式地设置
            End Get
        End Property


        ''' <summary>
        ''' 获取或设置节点的值。
        ''' </summary>
        Public Overridable Property 值 As String
            Get
                Return Me._值
            End Get
            Set(value As String)
                Dim 之前的值 As String = Me._值
                ' Any assignment, even of an unchanged value, marks the attribute as explicitly
                ' set.
                Me._是否被显式地设置 = True
                Me._值 = value
                If Not Me._所属元素 Is Nothing AndAlso Not Me._所属元素._所属文档 Is Nothing Then
                    Me._所属元素._所属文档.触发文档已被更新事件(Me, Xml文档.文档更新类型.属性值改变)
                End If
            End Set
        End Property


        ''' <summary>
        ''' 获取其副本
        ''' </summary>
        Public Overrides Function 副本() As Xml节点
            ' The copy keeps name, value and flag, but its owner element is Nothing until it is
            ' appended to a list.
            Return 所属文档.创建属性(Me.名称, Me.值, Me.是否被显式地设置)
        End Function

    End Class


End Namespace
