' 替身（stand-in）：SOAP 服务 聚星飞华Web服务（用户注册/登录、访问登记、建议、网页评论、图书馆计费）。
' 方法名和参数名就是 SOAP 消息里的元素名（客户端见 004_AlriTiamidalix/src/StarService/Reference.vb）；数据只在内存里。
' 计费只答未付费/已过期；只有测试自己的调用（服务器.vb 的 /test/paid）经 设为已付费 把某用户标为已付费。
Friend Class 聚星飞华Web服务

    Private Class 用户信息
        Public 密码, 昵称, Email As String
    End Class

    Private Shared ReadOnly 锁 As New Object
    Private Shared ReadOnly 用户表 As New Dictionary(Of String, 用户信息)
    Private Shared ReadOnly 已付费用户 As New HashSet(Of String)
    Private Shared ReadOnly 登记记录 As New List(Of String())
    Private Shared ReadOnly 建议记录 As New List(Of String())
    ''' <summary>评论表：每行一条评论，按发表顺序。</summary>
    Private Shared ReadOnly 评论表 As DataTable = 新评论表()

    Private Shared Function 新评论表() As DataTable
        Dim 表 As New DataTable("评论")
        For Each 列名 As String In {"评论标题", "Url", "评论人", "评论时间", "评论分类", "评论内容", "计算机名", "IP地址", "备注"}
            表.Columns.Add(列名)
        Next
        表.Columns("评论时间").DataType = GetType(Date)
        Return 表
    End Function

    ''' <summary>用户名与密码都对时为真（即时通迅服务器也用它）。</summary>
    Public Shared Function 核对用户(ByVal 用户名 As String, ByVal 密码 As String) As Boolean
        SyncLock 锁
            Return 用户名 IsNot Nothing AndAlso 用户表.ContainsKey(用户名) AndAlso 用户表(用户名).密码 = 密码
        End SyncLock
    End Function

    Public Shared Sub 设为已付费(ByVal 用户名 As String)
        SyncLock 锁
            已付费用户.Add(用户名)
        End SyncLock
    End Sub

    ''' <summary>已付费且未过期（图书馆的页面请求也用它）。</summary>
    Friend Shared Function 是否已付费(ByVal 用户名 As String) As Boolean
        SyncLock 锁
            Return 用户名 IsNot Nothing AndAlso 已付费用户.Contains(用户名)
        End SyncLock
    End Function

    Public Function 注册(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String) As String
        If String.IsNullOrWhiteSpace(用户名) Then Return "用户名不能为空！"
        SyncLock 锁
            If 用户表.ContainsKey(用户名) Then Return "用户名“" & 用户名 & "”已被注册，请换一个。"
            用户表.Add(用户名, New 用户信息 With {.密码 = 密码, .昵称 = 昵称, .Email = Email})
        End SyncLock
        Return "注册成功！"
    End Function

    Public Function 登录(ByVal 用户名 As String, ByVal 密码 As String) As String
        Return If(核对用户(用户名, 密码), "登录成功！", "用户名或密码错误！")
    End Function

    Public Function 访问登记(ByVal 项目名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal 是否登录 As Boolean, ByVal 登录用户名 As String) As String
        SyncLock 锁
            登记记录.Add({项目名称, 计算机名称, IP地址, 是否登录.ToString, 登录用户名, Now.ToString("s")})
        End SyncLock
        Return "登记成功！"
    End Function

    Public Function 建议(ByVal Email As String, ByVal 内容 As String, ByVal 计算机名 As String, ByVal 用户名 As String) As String
        SyncLock 锁
            建议记录.Add({Email, 内容, 计算机名, 用户名, Now.ToString("s")})
        End SyncLock
        Return "发送成功！"
    End Function

    Public Function 发表评论(ByVal 用户名 As String, ByVal 计算机名 As String, ByVal IP地址 As String, ByVal Url As String, ByVal 评论分类 As String, ByVal 评论标题 As String, ByVal 评论内容 As String, ByVal 备注 As String) As String
        If String.IsNullOrWhiteSpace(评论分类) Then Return "请选择评论分类！"
        SyncLock 锁
            评论表.Rows.Add(评论标题, Url, 用户名, Now, 评论分类.Trim, 评论内容, 计算机名, IP地址, 备注)
        End SyncLock
        Return "发表成功！"
    End Function

    ''' <summary>列 分类名称：评论里出现过的分类，按首次出现的顺序。</summary>
    Public Function 查询评论分类列表() As DataTable
        Dim 表 As New DataTable("分类")
        表.Columns.Add("分类名称")
        SyncLock 锁
            For Each 分类 As String In 评论表.AsEnumerable.Select(Function(行) 行.Field(Of String)("评论分类")).Distinct
                表.Rows.Add(分类)
            Next
        End SyncLock
        Return 表
    End Function

    ''' <summary>该分类的评论，最新的在前，从第 起始行号 行（从 0 起）取 条数 行。</summary>
    Public Function 查询评论列表(ByVal 起始行号 As Integer, ByVal 条数 As Integer, ByVal 分类名称 As String) As DataTable
        Return 选出评论(Function(行) 行.Field(Of String)("评论分类") = 分类名称, 起始行号, 条数)
    End Function

    ''' <summary>对该网址的所有评论，最新的在前。</summary>
    Public Function 获取相关评论列表(ByVal 被评网址 As String) As DataTable
        Return 选出评论(Function(行) 行.Field(Of String)("Url") = 被评网址, 0, Integer.MaxValue)
    End Function

    Private Function 选出评论(ByVal 条件 As Func(Of DataRow, Boolean), ByVal 起始行号 As Integer, ByVal 条数 As Integer) As DataTable
        Dim 表 As DataTable = 评论表.Clone
        SyncLock 锁
            For Each 行 As DataRow In 评论表.AsEnumerable.Where(条件).Reverse.Skip(起始行号).Take(条数)
                表.ImportRow(行)
            Next
        End SyncLock
        For Each 列名 As String In {"评论分类", "计算机名", "IP地址", "备注"}
            表.Columns.Remove(列名)
        Next
        Return 表
    End Function

    ''' <summary>大于 0：已开通；未付费的用户得 0。</summary>
    Public Function 确认用户开通图书馆(ByVal 用户名 As String, ByVal 图书名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String) As Integer
        Return If(是否已付费(用户名), 1, 0)
    End Function

    Public Function 检查图书馆用户付费是否过期(ByVal 用户名 As String) As Boolean
        Return Not 是否已付费(用户名)
    End Function
End Class
