Imports AlriTia.midalix.水晶界面类库.公共

Namespace 水晶控件
    Partial Friend Class Panel逻辑控件

        ''' <summary>
        ''' 与界面页控件的工厂相同：子控件以本面板为父控件、用本面板的句柄，并加入子控件集（集合顺序即绘制与分派顺序）。
        ''' </summary>
        Protected Function 添加子控件(Of T As 逻辑控件)(ByVal 子控件 As T) As T
            子控件.父控件 = Me
            子控件.Handle = Me.Handle
            ' 父控件 and Handle are set before the add, so the child is fully wired by the time it
            ' joins the collection.
            Me.子控件集.Add(子控件)
            ' The same instance is returned, typed as T, so callers can configure the concrete
            ' control without a cast.
            Return 子控件
        End Function

        ''' <summary>
        ''' Each factory builds a new control and passes it through 添加子控件, so the control comes back
        ''' already tied to this panel. Callers can then set its properties straight away, because a
        ''' visible control's Refresh calls 父控件.Refresh.
        ''' </summary>
        Friend Overridable Function 创建标签逻辑控件() As 标签逻辑控件 Implements 容器.创建标签逻辑控件
            Return 添加子控件(New 标签逻辑控件)
        End Function
        Friend Overridable Function 创建按钮逻辑控件() As 按钮逻辑控件 Implements 容器.创建按钮逻辑控件
            Return 添加子控件(New 按钮逻辑控件)
        End Function
        Friend Overridable Function 创建图标按钮逻辑控件() As 图标按钮逻辑控件 Implements 容器.创建图标按钮逻辑控件
            Return 添加子控件(New 图标按钮逻辑控件)
        End Function
        Friend Overridable Function 创建工具栏逻辑控件() As 工具栏逻辑控件 Implements 容器.创建工具栏逻辑控件
            Return 添加子控件(New 工具栏逻辑控件)
        End Function
        Friend Overridable Function 创建列表逻辑控件() As 列表逻辑控件 Implements 容器.创建列表逻辑控件
            Return 添加子控件(New 列表逻辑控件)
        End Function
        Friend Overridable Function 创建表格逻辑控件() As 表格布局逻辑控件 Implements 容器.创建表格逻辑控件
            Return 添加子控件(New 表格布局逻辑控件)
        End Function
        Friend Overridable Function 创建Panel逻辑控件() As Panel逻辑控件 Implements 容器.创建Panel逻辑控件
            Return 添加子控件(New Panel逻辑控件)
        End Function
        Friend Overridable Function 创建Picture逻辑控件() As Picture逻辑控件 Implements 容器.创建Picture逻辑控件
            Return 添加子控件(New Picture逻辑控件)
        End Function
        Friend Overridable Function 创建竖滚动条逻辑控件() As 竖滚动条逻辑控件 Implements 容器.创建竖滚动条逻辑控件
            Return 添加子控件(New 竖滚动条逻辑控件)
        End Function
        ''' <summary>
        ''' The classic-style button lives in another namespace but is attached in the same way as
        ''' the others.
        ''' </summary>
        Friend Overridable Function 创建经典Button逻辑控件() As 经典风格控件.经典Button逻辑控件 Implements 容器.创建经典Button逻辑控件
            Return 添加子控件(New 经典风格控件.经典Button逻辑控件)
        End Function

    End Class
End Namespace
