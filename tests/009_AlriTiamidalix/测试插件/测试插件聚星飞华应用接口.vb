Imports AlriTia.midalix.浏览器.应用程序.pritevia应用程序控件接口类库

''' <summary>
''' 插件入口：生成控件 为地址生成页面上的控件。
''' </summary>
Public Class 测试插件聚星飞华应用接口
    ''' <summary>地址里带“无控件”时不生成控件。</summary>
    Public Shared Function 生成控件(ByVal Url As String) As Control
        ' String.Contains is ordinal, so only this exact substring yields Nothing.
        If Url.Contains("无控件") Then Return Nothing
        ' Text holds the requested address.
        Return New 测试插件控件 With {.Text = Url}
    End Function
End Class

''' <summary>
''' 插件页面上的控件：关闭本页面 由测试引发。
''' </summary>
Public Class 测试插件控件
    Inherits UserControl
    Implements 聚星飞华控件接口基

    ''' <summary>
    ''' Declared to satisfy the interface. Only 关闭本页面 has a raiser here, 请求关闭.
    ''' </summary>
    Public Event 打开新页面(ByVal Url As String, ByVal 是否新窗口打开 As Boolean) Implements 聚星飞华控件接口基.打开新页面
    Public Event 关闭本页面() Implements 聚星飞华控件接口基.关闭本页面

    Public Sub 请求关闭()
        RaiseEvent 关闭本页面()
    End Sub
End Class
