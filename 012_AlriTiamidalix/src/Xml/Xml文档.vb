' Serves as the root node of an XML tree and as the factory for elements, attributes, text and
' comments, each created already bound to this document. Loading reads a file path, a stream or a
' string. It strips a leading <?...?> declaration found by 获取Xml文档声明 and hands the rest to the
' inherited 内部代码. Nodes report edits by calling 触发文档已被更新事件, which raises 文档已被更新 with the changed
' node and a 文档更新类型.
Imports System.Text
Imports System.IO

Namespace Xml
    ''' <summary>
    ''' Xml文档的操作类。它是Xml元素的入口。（所有文档内容都属于Xml文档的子节点。）
    ''' </summary>
    Public Class Xml文档
        Inherits Xml节点

        ''' <summary>
        ''' Code keeps the full text last read by 加载; Root keeps that text after the declaration is
        ''' removed.
        ''' </summary>
        Private Code As String = ""
        Private Root As String = ""


#Region "定义事件"
        Friend Enum 文档更新类型
            节点追加
            节点除移
            清空子节点
            属性追加
            属性除移
            清空属性
            属性值改变
            文本值改变
        End Enum

        ''' <summary>
        ''' Node classes raise this through 触发文档已被更新事件, because VB allows RaiseEvent only inside the
        ''' declaring class.
        ''' </summary>
        Friend Event 文档已被更新(被更新的节点 As Xml节点, 更新类型 As 文档更新类型)

        Friend Sub 触发文档已被更新事件(被更新的节点 As Xml节点, 更新类型 As 文档更新类型)
            RaiseEvent 文档已被更新(被更新的节点, 更新类型)
        End Sub
#End Region

        ''' <summary>
        ''' Xml文档的新实例。
        ''' </summary>
        Sub New()
            ' The document is its own owner, so members that reach it through 所属文档 work here as on
            ' any node.
            Me._所属文档 = Me
            Me._名称 = "#document"
        End Sub

        ''' <summary>
        ''' 无任何代码，返回空值
        ''' </summary>
        <Obsolete("文档对象不允许调用副本函数。返回值为Nothing")> _
        Public Overrides Function 副本() As Xml节点
            Return Nothing
        End Function


        ''' <summary>
        ''' 创建Xml节点。节点组成部分请参见索引
        ''' </summary>
        ''' <param name="节点类型">可为元素、属性、文本</param>
        ''' <returns>不能确定节点类型返回Nothing</returns>
        Public Function 创建节点(节点类型 As Xml节点类型, 名称 As String) As Xml节点
            ' For 文本 the name argument becomes the text content; for 属性 the value is "" and the
            ' attribute is not marked as explicitly set.
            Select Case 节点类型
                Case Xml节点类型.元素
                    Return 创建元素(名称)
                Case Xml节点类型.文本
                    Return 创建文本(名称)
                Case Xml节点类型.属性
                    Return 创建属性(名称)
                Case Else
                    Return Nothing
            End Select
        End Function

        ''' <summary>
        ''' 创建Xml文本
        ''' </summary>
        Public Function 创建文本(文本内容 As String) As Xml文本
            Return New Xml文本(文本内容, Me)
        End Function

        ''' <summary>
        ''' 创建Xml属性
        ''' </summary>
        Public Function 创建属性(名称 As String, Optional 值 As String = "", Optional 是否被显式地设置 As Boolean = False) As Xml属性
            Return New Xml属性(名称, Me, 值, 是否被显式地设置)
        End Function

        ''' <summary>
        ''' 创建Xml元素
        ''' </summary>
        Public Function 创建元素(名称 As String) As Xml元素
            Return New Xml元素(名称, Me)
        End Function

        ''' <summary>
        ''' 创建Xml注释
        ''' </summary>
        ''' <param name="内容">不要以"&lt;!--"和"--&gt;"开头与结尾。</param>
        Public Function 创建注释(内容 As String) As Xml注释
            Return New Xml注释(内容, Me)
        End Function


        ''' <summary>
        ''' 加载Xml源码
        ''' </summary>
        Public Overridable Sub 加载(Url As String)
            ' ReadAllText takes the whole file named by the path into Code.
            Me.Code = My.Computer.FileSystem.ReadAllText(Url)
            加载Xml源码(Me.Code)
        End Sub


        ''' <summary>
        ''' 加载Xml源码
        ''' </summary>
        Public Overridable Sub 加载(流 As System.IO.Stream)
            ' The stream is read from its current position to its end.
            Me.Code = New System.IO.StreamReader(流).ReadToEnd
            加载Xml源码(Me.Code)
        End Sub


        ''' <summary>
        ''' 通过Xml源码（文本）加载
        ''' </summary>
        Public Overridable Sub 加载Xml源码(Xml源码 As String)
            ' Replace with start 1 and count 1 removes only the first occurrence, so the same text
            ' later in the body is kept.
            Dim 搜索结果 As String = Me.获取Xml文档声明(Xml源码)
            '获取到Xml文档声明
            If 搜索结果 <> "" Then
                '去除Xml文档声明
                Me.Root = Replace(Xml源码, 搜索结果, "", 1, 1)
            Else
                '不包含Xml文档声明，将代码放入根节点
                Me.Root = Xml源码
            End If
            '作为内部代码
            Me.内部代码 = Me.Root
        End Sub


        ''' <summary>
        ''' 获取根元素
        ''' </summary>
        Public ReadOnly Property 根元素 As Xml元素
            Get
                ' Zero children or several top-level children give Nothing; a single child is cast
                ' to Xml元素.
                If Me.子节点集.Count = 1 Then
                    Return CType(Me.子节点集(0), Xml元素)
                Else
                    Return Nothing
                End If
            End Get
        End Property


        ''' <summary>
        ''' 获取Xml文档声明（XML的开头声明：&lt;?xml?&gt;，该声明指出XML的一些属性信息。）
        ''' </summary>
        Private Function 获取Xml文档声明(源码 As String, Optional 搜索起始位置 As Integer = 0, Optional ByRef 搜索结束位置 As Integer = -1) As String
            Dim 成功匹配到起始部分 As Boolean = False
            ' Sources shorter than "<?xml?>", which is seven characters, return "" at once.
            If 源码.Length >= "<?xml?>".Length Then
                ' The first "<?" sets the start and ends the scan. A "<" not followed by "?" also ends it.
                For 计数 As Integer = 0 To 源码.Length - 1
                    Dim 单个字符 As String = 源码.Substring(计数, 1)
                    '查找文档声明的开始部分：<?，表示Xml处理指令
                    If 单个字符 = "<" Then
                        If 源码.Substring(计数 + 1, 1) = "?" Then
                            '到此说明存在文档声明，没有继续往下则说明没有文档声明
                            成功匹配到起始部分 = True
                            搜索起始位置 = 计数
                            Exit For
                        Else
                            '不存在文档声明（文档类型定义）后退出
                            Exit For
                        End If
                    End If
                Next
                '如果发现起始部分，即<?，表示Xml处理指令，此时获取属性
                If 成功匹配到起始部分 Then
                    '从起始部分开始搜索，直到>，这样跳过了Xml、encoding、version等，碰到了待匹配的盒子内部的值<?xml?></?>中的>
                    搜索结束位置 = InStr(搜索起始位置 + 1, 源码, ">") - 1
                    ' InStr is 1-based and starts at index 搜索起始位置, so subtracting 1 gives the
                    ' 0-based index of the first ">". For "<?x?><a/>" the start is 0, InStr
                    ' returns 5, the end is 4 and Substring(0, 5) returns "<?x?>".
                    Return 源码.Substring(搜索起始位置, 搜索结束位置 - 搜索起始位置 + 1)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Function


        ''' <summary>
        ''' 获取DOCTYPE Declaration
        ''' </summary>
        Friend Shared Function 获取Html文档声明(源码 As String, Optional 搜索起始位置 As Integer = 0, Optional ByRef 搜索结束位置 As Integer = -1) As String
            Dim 成功匹配到起始部分 As Boolean = False
            If 源码.Length >= "<!DOCTYPE>".Length Then
                ' Unlike the XML scan, a match does not end the loop: each later "<!" that is not
                ' a comment moves the start, and the first other "<" stops the scan. For
                ' "<!DOCTYPE html><html>" the start stays 0, "<h" ends the scan and the result is
                ' "<!DOCTYPE html>".
                For 计数 As Integer = 0 To 源码.Length - 1
                    Dim 单个字符 As String = 源码.Substring(计数, 1)
                    '查找文档声明的开始部分：<!，另外，避免碰到注释声明<!--
                    If 单个字符 = "<" Then
                        ' A "<!" counts as a declaration start unless "--" follows it, which would
                        ' begin a comment. Mid gives "" past the end of the source.
                        If Mid(源码, 计数 + 2, 1) = "!" AndAlso Not Mid(源码, 计数 + 3, 2) = "--" Then
                            '到此说明存在文档声明，没有继续往下则说明没有文档声明
                            成功匹配到起始部分 = True
                            搜索起始位置 = 计数
                        Else
                            Exit For
                        End If
                    End If
                Next
                '如果发现起始部分，即<!，
                If 成功匹配到起始部分 Then
                    '从起始部分开始搜索，直到>
                    搜索结束位置 = InStr(搜索起始位置 + 1, 源码, ">") - 1
                    ' The end index is worked out as in 获取Xml文档声明, so the returned text includes
                    ' the closing ">".
                    Return 源码.Substring(搜索起始位置, 搜索结束位置 - 搜索起始位置 + 1)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Function

    End Class
End Namespace
