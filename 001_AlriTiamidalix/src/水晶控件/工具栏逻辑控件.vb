' Sets the inherited 样式 to the toolbar layout when constructed and adds nothing else.
Namespace 水晶控件
''' <summary>
''' 表示一个工具栏逻辑控件,继承自列表控件
''' </summary>
''' <remarks></remarks>
Friend Class 工具栏逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.水晶控件.列表逻辑控件

    Friend Sub New()
        Me.样式 = 图标按钮逻辑控件.图标按钮样式.工具栏按钮
    End Sub
End Class
End Namespace
