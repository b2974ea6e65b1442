Partial Friend Class 日程控制器

    ''' <summary>
    ''' 一条日程，即配置中 &lt;Schedule&gt; 下的一个 &lt;Item&gt;：延迟间隔时间对应“再次提醒时间间隔”（分钟），已完成对应“已终结”。
    ''' </summary>
    Public Class 日程项
        Public 序号 As String
        Public 提醒日期时间 As Date
        Public 延迟间隔时间 As Integer
        Public 文字内容 As String
        Public 链接 As String
        Public 已完成 As Boolean
        Public 类型 As String
    End Class

    Partial Friend Class 日程事件参数
        ''' <summary>到时的日程</summary>
        Public Property 日程项 As 日程控制器.日程项
    End Class

    ''' <summary>
    ''' 最近一次 日程时间已到 所带的参数，显示提醒窗口 读它。
    ''' </summary>
    Private 当前日程事件参数 As 日程事件参数

    ''' <summary>
    ''' 各窗口只开一个，由 初始化Form… 创建或沿用。
    ''' </summary>
    Friend Shared Form添加日程 As Form添加日程
    Friend Shared Form日程管理 As Form日程管理
    Friend Shared Form延迟日程 As Form延迟日程
End Class
