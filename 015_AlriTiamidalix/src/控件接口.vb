''' <summary>
''' 应用程序控件与浏览器之间的接口：多页面控件加载应用程序集，取得 生成控件 返回的控件并处理这些事件。
''' </summary>
Public Interface 聚星飞华控件接口基
    Event 打开新页面(ByVal Url As String, ByVal 是否新窗口打开 As Boolean)
    Event 关闭本页面()
End Interface

Public Interface 聚星飞华控件接口Version_1_0
    Inherits 聚星飞华控件接口基
    ''' <summary>
    ''' Because the parameter is ByRef, a handler can write the answer back, and the code raising
    ''' the event reads 是否成功登录 after it returns.
    ''' </summary>
    Event 登录(ByRef 是否成功登录 As Boolean)
    Event 获取登录状态(ByRef 是否已经登录 As Boolean, ByRef 用户名 As String)
    Event 设置全屏(ByVal 是否设置全屏 As Boolean)
    Event 更新页面地址(ByVal Url As String)
End Interface
