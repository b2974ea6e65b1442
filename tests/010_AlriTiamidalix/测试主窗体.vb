Imports System.Xml
Imports AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库

''' <summary>
''' 测试用的主窗体：记下部件对它的调用；保存Config 把 XML 存到 配置文件（主程序存到它的 Config 文件）。
''' 010、008、013、014 的测试共用这一个文件。
''' </summary>
Public Class 测试主窗体
    Inherits Form
    Implements 主窗体接口

    ''' <summary>
    ''' Public lists that the tests read to see which calls the parts made.
    ''' </summary>
    Public 打开的页面 As New List(Of String)
    Public 删除的按钮 As New List(Of String)
    ''' <summary>
    ''' Path that 保存Config writes to. Tests set it together with XML.
    ''' </summary>
    Public 配置文件 As String
    Public 日程表对象 As Object

    Public Property 当前版本名称 As String Implements 主窗体接口.当前版本名称
    Public Property p缓存用户名 As String Implements 主窗体接口.p缓存用户名
    Public Property XML As XmlDocument Implements 主窗体接口.XML
    Public Property 官方域名 As String Implements 主窗体接口.官方域名
    Public Property a聚星飞华Web服务 As StarService.聚星飞华Web服务 Implements 主窗体接口.a聚星飞华Web服务
    Public ReadOnly Property 当前用户 As String Implements 主窗体接口.当前用户
    Public Property 工具栏自定义按钮已更新 As Boolean Implements 主窗体接口.工具栏自定义按钮已更新

    Public ReadOnly Property 日程表 As Object Implements 主窗体接口.日程表
        Get
            Return 日程表对象
        End Get
    End Property

    ''' <summary>
    ''' Only the Url is recorded. IsSelected and Title are ignored.
    ''' </summary>
    Public Sub 打开新页面(Optional Url As String = "", Optional IsSelected As Boolean = False, Optional Title As String = "") Implements 主窗体接口.打开新页面
        打开的页面.Add(Url)
    End Sub

    Public Sub 保存Config() Implements 主窗体接口.保存Config
        ' XML and 配置文件 must both be set before any part calls this.
        XML.Save(配置文件)
    End Sub

    Public Function 登录() As Boolean Implements 主窗体接口.登录
        ' Login and registration always report failure, so no part proceeds as signed in.
        Return False
    End Function

    Public Function 注册() As Boolean Implements 主窗体接口.注册
        Return False
    End Function

    Public Sub 发送错误信息(ex As Exception, Optional 附言 As String = "") Implements 主窗体接口.发送错误信息
    End Sub

    Public Sub 删除自定义按钮(Caption As String, Url As String) Implements 主窗体接口.删除自定义按钮
        删除的按钮.Add(Caption & "|" & Url)
    End Sub

    ''' <summary>
    ''' 引发控件的受保护事件方法（如 OnClick、OnMouseDown），如同用户操作。
    ''' </summary>
    Public Shared Sub 引发(ByVal 控件 As Object, ByVal 方法 As String, ByVal e As EventArgs)
        控件.GetType().GetMethod(方法, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic, Nothing, New Type() {e.GetType()}, Nothing).Invoke(控件, New Object() {e})
    End Sub

    ''' <summary>
    ''' 等类型名为 窗体类型名 的窗体（模态对话框）打开后，替用户作答（填值、设 DialogResult）。
    ''' </summary>
    Public Shared Sub 答复对话框(ByVal 窗体类型名 As String, ByVal 答复 As Action(Of Form))
        ' The timer polls every 50 ms. Its ticks run from the message loop, which an open modal
        ' dialog keeps pumping.
        Dim 计时器 As New Timer With {.Interval = 50}
        AddHandler 计时器.Tick, Sub()
                                 ' Matches on the simple type name, for example "MessageBoxForm",
                                 ' not the full name.
                                 Dim 对话框 = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = 窗体类型名)
                                 ' The timer is stopped before answering, so 答复 runs only once
                                 ' even if the dialog stays open for a moment.
                                 If 对话框 IsNot Nothing Then
                                     计时器.Stop()
                                     答复(对话框)
                                 End If
                             End Sub
        计时器.Start()
    End Sub

    ''' <summary>
    ''' 点对话框上写着 文字 的可见按钮；没有这样的按钮时点第一个可见按钮（如只有“确定”时）。
    ''' </summary>
    Public Shared Sub 点按钮(ByVal 对话框 As Form, ByVal 文字 As String)
        ' Searches every nested control, not just the form's direct children. Hidden buttons are
        ' skipped.
        Dim 按钮 = 所有控件(对话框).OfType(Of Button)().Where(Function(b) b.Visible).ToList()
        ' The two-argument If falls back to the first visible button when no text matches. First
        ' throws if there are no visible buttons at all.
        Dim 要点的 As Button = If(按钮.FirstOrDefault(Function(b) b.Text = 文字), 按钮.First())
        要点的.PerformClick()
    End Sub

    ''' <summary>
    ''' Yields depth-first, each control before its own children, in Controls order.
    ''' </summary>
    Private Shared Iterator Function 所有控件(ByVal 父 As Control) As IEnumerable(Of Control)
        For Each c As Control In 父.Controls
            Yield c
            For Each 子 In 所有控件(c)
                Yield 子
            Next
        Next
    End Function
End Class
