Imports Xunit

Public Class 网页评论测试

    '在替身服务器上为 网址 发表一条评论
    Private Shared Sub 发表(ByVal 分类 As String, ByVal 标题 As String, ByVal 网址 As String, ByVal 用户 As String, ByVal 内容 As String)
        pritevia替身服务器.服务器.启动()
        ' Each post goes through the Web service to the server started just above, with a fixed
        ' user address of 127.0.0.1.
        Call New StarService.聚星飞华Web服务().发表评论(用户, "电脑", "127.0.0.1", 网址, 分类, 标题, 内容, "")
    End Sub

    '把控件放在窗体上显示（触发 Load），做完 动作 后关闭窗体
    Private Shared Sub 显示(ByVal 控件 As Control, ByVal 动作 As Action)
        Using 窗体 As New Form With {.Size = New Size(900, 650)}
            控件.Dock = DockStyle.Fill
            窗体.Controls.Add(控件)
            窗体.Show()
            ' DoEvents lets Load and other pending messages run before the test's actions inspect
            ' the control.
            Application.DoEvents()
            动作()
        End Using
    End Sub

    <Fact>
    Public Sub 生成控件按地址返回控件()
        ' Both "app:view" and an empty address give a 网页评论控件. An app:listview address gives a
        ' 评论板群控件 that keeps the full address. A plain http address gives Nothing.
        Assert.IsType(Of 网页评论控件)(聚星飞华应用接口.生成控件("app:view"))
        Assert.IsType(Of 网页评论控件)(聚星飞华应用接口.生成控件(""))
        Dim 群 = Assert.IsType(Of 评论板群控件)(聚星飞华应用接口.生成控件("app:listview*viewedurl=http://a/"))
        Assert.Equal("app:listview*viewedurl=http://a/", 群.Url)
        Assert.Null(聚星飞华应用接口.生成控件("http://a/"))
    End Sub

    <Fact>
    Public Sub 列出分类与评论_排序后双击打开该行的评论页()
        发表("测试分类甲", "标题一", "http://甲.example/1", "张三", "内容一")
        发表("测试分类甲", "标题二", "http://甲.example/2", "李四", "内容二")
        发表("测试分类乙", "标题三", "http://乙.example/3", "王五", "内容三")
        Dim 控件 As New 网页评论控件
        Dim 打开的 As New List(Of String)
        AddHandler 控件.打开新页面, Sub(url, 新窗口) 打开的.Add(url)
        显示(控件, Sub()
                       Assert.Contains("测试分类甲", 控件.ListBox分类列表.Items.Cast(Of Object).Select(Function(项) CStr(项)))
                       控件.ListBox分类列表.SelectedItem = "测试分类甲"
                       Application.DoEvents()
                       Dim 表格 = 控件.DataGrid评论
                       Assert.Equal(2, 表格.Rows.Cast(Of DataGridViewRow).Count(Function(行) Not 行.IsNewRow))
                       '按标题升序：第 0 行是 标题一（服务器给的是最新的在前）
                       表格.Sort(表格.Columns("评论标题"), System.ComponentModel.ListSortDirection.Ascending)
                       Assert.Equal("标题一", 表格.Rows(0).Cells("评论标题").Value)
                       ' OnCellDoubleClick is protected and is invoked through reflection on cell
                       ' (0,0). After sorting, that row is 标题一, so the opened address shows the
                       ' handler reads the sorted row and not the row's original position.
                       GetType(DataGridView).GetMethod("OnCellDoubleClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(表格, {New DataGridViewCellEventArgs(0, 0)})
                   End Sub)
        Assert.Equal({"app:listview*viewedurl=http://甲.example/1"}, 打开的)
    End Sub

    <Fact>
    Public Sub 评论板群列出该网址的评论()
        发表("测试分类丙", "好", "http://丙.example/", "赵六", "第一条")
        发表("测试分类丙", "也好", "http://丙.example/", "钱七", "第二条")
        发表("测试分类丙", "别处", "http://丁.example/", "孙八", "不相关")
        Dim 控件 = DirectCast(聚星飞华应用接口.生成控件("app:listview*viewedurl=http://丙.example/"), 评论板群控件)
        显示(控件, Sub()
                       Dim 板们 = 控件.Panel评论板群.Controls.Cast(Of 评论板).ToList()
                       ' Ordering the boards by Top and then reversing them puts the lowest board
                       ' first. The earliest post, 赵六, ends up at the bottom, and the post for the
                       ' other address does not appear.
                       Assert.Equal({"赵六", "钱七"}, 板们.OrderBy(Function(板) 板.Top).Select(Function(板) 板.LinkLabel用户名.Text).Reverse())
                       Assert.Equal({"第一条", "第二条"}, 板们.OrderBy(Function(板) 板.Top).Select(Function(板) 板.TextBox评论.Text).Reverse())
                       Assert.StartsWith("发表时间：", 板们(0).Label评论时间.Text)
                   End Sub)
    End Sub
End Class
