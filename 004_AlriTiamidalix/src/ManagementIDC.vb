' Turns a control name into a new control or its runtime type. An empty or Nothing name falls back
' to "app:view". The prefix match ignores case, and "app:listview" does not start with "app:view",
' so both names are told apart. A list-view name also becomes the new control's Url. Any other
' name yields Nothing.
Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库Version_1_0

''' <summary>
''' 函数集合
''' </summary>
Public Class 聚星飞华应用接口
    ''' <summary>
    ''' 生成一组控件
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function 生成控件(Optional ByVal 控件名称 As String = "") As Control
        If 控件名称 = "" Then 控件名称 = "app:view"

        If 控件名称.ToLower.StartsWith("app:view") Then
            Return New 网页评论控件
        ElseIf 控件名称.ToLower.StartsWith("app:listview") Then
            Dim 评论板 As New 评论板群控件

            评论板.Url = 控件名称

            Return 评论板
        Else
            Return Nothing
        End If

    End Function
    ''' <summary>
    ''' 获取一个业务逻辑类型
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function 类型(Optional ByVal 控件名称 As String = "") As Type
        If 控件名称 = "" Then 控件名称 = "app:view"

        If 控件名称.ToLower.StartsWith("app:view") Then
            ' Creates an instance only to read its type, so each call runs that control's
            ' constructor.
            Return (New 网页评论控件).GetType
        ElseIf 控件名称.ToLower.StartsWith("app:listview") Then
            Return (New 评论板群控件).GetType

        Else
            Return Nothing
        End If

    End Function
End Class
