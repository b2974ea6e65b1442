Namespace 水晶控件
''' <summary>
''' 表示一个流布局逻辑容器
''' </summary>
''' <remarks></remarks>
Friend Class 流布局逻辑控件
    Inherits AlriTia.midalix.水晶界面类库.水晶控件.Panel逻辑控件
End Class
End Namespace
