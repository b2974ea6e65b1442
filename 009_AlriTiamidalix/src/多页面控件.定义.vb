Imports System.Threading
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 多页面控件的另一半：字段、色彩、枚举、消息号与嵌套的数据类。
''' </summary>
Partial Friend Class 多页面控件

    '当前选中的页面（由选择页面的线程写入）
    Private p当前页面 As 页面窗体
    '执行选择页面的线程
    Private t选择页面 As Thread
    '页面区域在屏幕上的位置和尺寸（由页面窗体.刷新尺寸及位置写入）
    Friend 页位置 As Point
    Friend 页尺寸 As Size
    '最近一次提交给主窗口的错误
    Friend 当前错误信息 As Exception
    '页面无响应时盖在页面区域上的提示页
    Private 提示信息页面窗体 As New 提示信息页面窗体

    '标签色彩（Refresh 时交给标签栏）
    Friend 标签正常色渐变头色 As Color = Color.Tan
    ''' <summary>
    ''' These defaults equal the ones 页标签控件 starts with, so tabs look unchanged when these values
    ''' are first handed to the bar.
    ''' </summary>
    Friend 标签正常色渐变尾色 As Color = Color.White
    Friend 标签鼠标移动色渐变头色 As Color = Color.LightGoldenrodYellow
    Friend 标签鼠标移动色渐变尾色 As Color = Color.LightGoldenrodYellow
    ''' <summary>
    ''' Alpha 255 makes this color opaque, with full red and green and blue at 128.
    ''' </summary>
    Friend 标签按下色渐变头色 As Color = Color.FromArgb(255, 255, 255, 128)
    Friend 标签按下色渐变尾色 As Color = Color.LightSalmon
    Friend 标签栏边框色 As Color = Color.Brown

    '页面线程与本控件之间的消息（WndProc 按这些号分派）
    Private Const WM_点击后新页面打开 As Integer = 20018
    ''' <summary>
    ''' Numbers above WM_USER (1024) stay clear of system messages, and each must stay unique
    ''' because WndProc picks the action by number alone.
    ''' </summary>
    Private Const WM_打开新页面 As Integer = 20019
    Private Const WM_关闭指定页面 As Integer = 20020
    Private Const WM_更新页面地址 As Integer = 20021

    ''' <summary>
    ''' 标签栏方位
    ''' </summary>
    Friend Enum enum标签栏方位
        顶部 = 0
        左侧 = 1
        底部 = 2
        右侧 = 3
        标签栏_上方 = 顶部
    End Enum

    ''' <summary>
    ''' 页面类型
    ''' </summary>
    Friend Enum enum页面类型
        ''' <summary>
        ''' These members have no explicit values, so they count 0 to 3 in order, and inserting one
        ''' renumbers those after it.
        ''' </summary>
        Web浏览器页面
        应用程序页面
        网页
        下载管理
    End Enum

    ''' <summary>
    ''' 应用程序（插件）信息：Url 以此开头的地址在应用程序页面中打开。
    ''' </summary>
    Friend Class 应用程序信息
        Public Property 名称 As String
        Public Property 路径 As String
        Public Property Url As String
        Public Property 在开始菜单中显示 As Boolean
    End Class

    ''' <summary>
    ''' 取网站图标的线程参数
    ''' </summary>
    Private Class FavorLink
        ''' <summary>
        ''' Both values travel in one object because a thread start passes a single argument.
        ''' </summary>
        Public Index As Integer
        Public Url As String
    End Class

    Partial Friend Class 多页面控件事件参数
        Public 页面 As 页面窗体
    End Class

    Partial Friend Class 页面关闭事件参数
        Public Property Url As String
        Public Property Title As String
    End Class

    Partial Friend Class 页面数组

        ''' <summary>
        ''' This set, 20100 to 20102, sits apart from the outer class's 20018 to 20021, so the two
        ''' cannot be mistaken.
        ''' </summary>
        Private Const WM_结束当前窗体线程 As Integer = 20100
        Private Const WM_结束窗体时关闭标签 As Integer = 20101
        Private Const WM_结束窗体时不关闭标签 As Integer = 20102

        Friend 主窗体 As 主窗体接口
        '正在添加的页面的地址（Add 写入，页面线程读取）
        Private p附加数据 As String
        Private UrlWillGo As String
        Private aWeb浏览器页面 As Web浏览器页面窗体
        Private Web页面WillGo As Web浏览器页面窗体
        Private a应用程序页面 As 应用程序页面窗体
        Private aHandle As IntPtr

        ''' <summary>
        ''' 应用程序页面没能生成（没有相符的应用程序、类型或控件）：不留下页面，并让等待中的 Add 返回 Nothing。
        ''' </summary>
        Private Sub 应用程序页面添加失败(ByVal Args As 线程参数)
            ' The page is cleared before the flag is set, so a waiter that resumes on the flag
            ' already sees Nothing.
            Args.线程对象.页面窗体 = Nothing
            同步Web浏览器页面 = True
        End Sub

    End Class

End Class
