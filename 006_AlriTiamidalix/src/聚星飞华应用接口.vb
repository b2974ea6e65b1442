Option Strict On
Imports System.Windows.Forms

Public Class 聚星飞华应用接口
#Region " 控件生成 "
    ''' <summary>
    ''' 根据名称生成控件
    ''' </summary>
    ''' <param name="控件名称"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function 生成控件(Optional ByVal 控件名称 As String = "") As Control
        If 控件名称 = "" Then 控件名称 = "http://图书馆"
        If 控件名称.ToLower.StartsWith("http://图书馆") Then
            Dim 控件 As New 图书馆控件
            控件.Url = 控件名称
            Return 控件
        ElseIf 控件名称.ToLower.StartsWith("book://") Then
            Dim 句柄名称 As String = 控件名称.Trim.Replace("book:/", "").Replace("/", "\")
            ' InStr is 1-based, so this is the 0-based index of ##, or -1 when absent: for \a\b##5
            ' it is 4, giving path \a\b and page Val("5") = 5.
            Dim 页码 As Integer = InStr(句柄名称, "##") - 1
            If 页码 > 0 Then
                Dim 控件 As New 阅读控件
                控件.当前图书相对路径 = 句柄名称.Substring(0, 页码)
                控件.初始页码 = CInt(Val(句柄名称.Substring(页码 + 2)))
                Return 控件
            Else
                Dim 控件 As New 阅读控件
                控件.当前图书相对路径 = 句柄名称
                控件.初始页码 = 1
                Return 控件
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' 根据名称获取类型
    ''' </summary>
    ''' <param name="控件名称"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function 类型(Optional ByVal 控件名称 As String = "") As System.Type
        If 控件名称 = "" Then 控件名称 = "http://图书馆"
        If 控件名称.ToLower.StartsWith("http://图书馆") Then
            Dim 控件 As New 图书馆控件
            Return 控件.GetType
        ElseIf 控件名称.ToLower.StartsWith("book://") Then
            ' 'book:/图书类型/图书名称/章节名称
            Dim 控件 As New 阅读控件
            Return 控件.GetType
        End If
        ' Any other name gives Nothing, matching 生成控件.
        Return Nothing
    End Function
#End Region
End Class
