' Keeps the attributes of one element. Appending first stamps that element onto the attribute, so
' its later value changes can reach the document, and then reports the append. Removing one
' attribute or all of them is also reported. Each report happens only when the element and its
' document are both set.
Imports System.Collections.Generic

Namespace Xml
    ''' <summary>
    ''' 属性列表
    ''' </summary>
    Public Class Xml属性列表
        Inherits Xml节点列表

        Private _所属元素 As Xml节点


        ''' <summary>
        ''' 所属属性列表的新实例
        ''' </summary>
        Sub New(所属元素 As Xml节点)
            Me._所属元素 = 所属元素
        End Sub


        ''' <summary>
        ''' 添加属性
        ''' </summary>
        Public Function 追加属性(新属性 As Xml属性) As Xml属性
            新属性._所属元素 = Me._所属元素
            Dim 新增属性 As Xml属性 = Me.Add(新属性)
            If Not Me._所属元素 Is Nothing AndAlso Not Me._所属元素._所属文档 Is Nothing Then
                ' The appended attribute itself is reported here, while 除移所有 reports the owner
                ' element with 清空属性.
                Me._所属元素._所属文档.触发文档已被更新事件(新属性, Xml文档.文档更新类型.属性追加)
            End If
            Return 新增属性
        End Function


        ''' <summary>
        ''' 除移所有属性
        ''' </summary>
        Public Sub 除移所有()
            Me.RemoveAll()
            If Not Me._所属元素 Is Nothing AndAlso Not Me._所属元素._所属文档 Is Nothing Then
                Me._所属元素._所属文档.触发文档已被更新事件(Me._所属元素, Xml文档.文档更新类型.清空属性)
            End If
        End Sub

        ''' <summary>
        ''' 除移指定属性
        ''' </summary>
        Public Sub 除移(属性 As Xml属性)
            Me.List.Remove(属性)
            If Not Me._所属元素 Is Nothing AndAlso Not Me._所属元素._所属文档 Is Nothing Then
                Me._所属元素._所属文档.触发文档已被更新事件(属性, Xml文档.文档更新类型.属性除移)
            End If
        End Sub


        ''' <summary>
        ''' 获取所属元素
        ''' </summary>
        Public ReadOnly Property 所属元素 As Xml元素
            Get
                Return Me._所属元素
            End Get
        End Property

    End Class
End Namespace
