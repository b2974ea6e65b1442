Namespace Html
    ''' <summary>
    ''' HTML文档的操作类。它是HTML元素的入口。（所有文档内容都属于HTML文档的子节点。）
    ''' </summary>
    Public Class HTML文档
        Inherits HTML节点

#Region "定义事件"
        ''' <summary>
        ''' 节点追加、清空子节点、节点除移是节点操作所用的名称，与页面窗口所处理的名称含义相同。
        ''' </summary>
        Friend Enum 文档更新类型
            新添加的节点
            重构子节点
            重构父节点
            删除的节点
            替换节点
            节点属性更新
            节点内部代码更新
            子节点集有序号更新
            节点追加 = 新添加的节点
            清空子节点 = 重构子节点
            节点除移 = 删除的节点
        End Enum

        Friend Event 文档已被更新(被更新的节点 As HTML节点, 更新类型 As 文档更新类型)

        ''' <summary>
        ''' VB allows RaiseEvent only inside the declaring class, so other code reports changes
        ''' through this Friend method. With no handler attached, nothing happens.
        ''' </summary>
        Friend Sub 触发文档已被更新事件(被更新的节点 As HTML节点, 更新类型 As 文档更新类型)
            RaiseEvent 文档已被更新(被更新的节点, 更新类型)
        End Sub
#End Region

        ''' <summary>
        ''' HTML文档的新实例。文档属于它自己。
        ''' </summary>
        Public Sub New()
            ' The document does not exist yet when the base constructor runs, so it gets Nothing.
            ' The next line then makes 所属文档 point to the document itself.
            MyBase.New(Nothing)
            Me._所属文档 = Me
            Me._名称 = "#document"
        End Sub

        ''' <summary>
        ''' 文档对象没有副本，返回Nothing
        ''' </summary>
        Friend Overrides Function 副本() As HTML节点
            ' Code that copies nodes must expect Nothing when the node is the document itself.
            Return Nothing
        End Function

        ''' <summary>
        ''' 创建HTML元素；有专门元素类的标记返回该类的实例。
        ''' </summary>
        Public Function 创建元素(标记名称 As String) As HTML元素
            ' ToLower makes the match case-insensitive, so "DIV" and "div" both give HTMLdiv元素.
            ' Unknown tags such as "table" fall through to the generic element, which keeps the
            ' name exactly as it was passed.
            Select Case 标记名称.ToLower
                Case "a" : Return New HTMLa元素(Me)
                Case "area" : Return New HTMLarea元素(Me)
                Case "b" : Return New HTMLb元素(Me)
                Case "body" : Return New HTMLbody元素(Me)
                Case "div" : Return New HTMLdiv元素(Me)
                Case "form" : Return New HTMLform元素(Me)
                Case "html" : Return New HTMLhtml元素(Me)
                Case "img" : Return New HTMLimg元素(Me)
                Case "input" : Return New HTMLinput元素(Me)
                Case "map" : Return New HTMLmap元素(Me)
                Case "p" : Return New HTMLp元素(Me)
                Case "script" : Return New HTMLscript元素(Me)
                Case "span" : Return New HTMLspan元素(Me)
                Case Else : Return New HTML元素(标记名称, Me)
            End Select
        End Function

        ''' <summary>
        ''' 创建HTML文本
        ''' </summary>
        Public Function 创建文本(文本内容 As String) As HTML文本
            Return New HTML文本(文本内容, Me)
        End Function

        ''' <summary>
        ''' 创建HTML注释
        ''' </summary>
        ''' <param name="内容">不要以"&lt;!--"和"--&gt;"开头与结尾。</param>
        Public Function 创建注释(内容 As String) As HTML注释
            Return New HTML注释(内容, Me)
        End Function

        ''' <summary>
        ''' 创建HTML属性
        ''' </summary>
        Public Function 创建属性(名称 As String, Optional 值 As String = "", Optional 是否被显式地设置 As Boolean = False) As HTML属性
            ' With the defaults, the attribute is not marked as set. Pass True when it came from
            ' markup or script.
            Return New HTML属性(名称, Me, 值, 是否被显式地设置)
        End Function

        ''' <summary>
        ''' 通过HTML源码（文本）加载；去除文档声明（&lt;!DOCTYPE&gt;）后作为内部代码解析。
        ''' </summary>
        Public Overridable Sub 加载Html源码(源码 As String)
            ' Only the first occurrence of the declaration text is removed (start 1, count 1), so
            ' an identical string later in the source stays.
            Dim 文档声明 As String = Xml.Xml文档.获取Html文档声明(源码)
            ' An empty result means no declaration was found, and the source is used unchanged.
            If 文档声明 <> "" Then
                源码 = Replace(源码, 文档声明, "", 1, 1)
            End If
            Me.内部代码 = 源码
        End Sub

    End Class
End Namespace
