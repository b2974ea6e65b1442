' Declares what a host surface must supply to logic controls: a factory method for each logic
' control kind, redraw requests for everything or for one control, the clip area and cursor, and
' painting of a child control with a supplied Graphics.
Namespace 公共


    Friend Interface 容器

        Function 创建标签逻辑控件() As 水晶控件.标签逻辑控件
        Function 创建按钮逻辑控件() As 水晶控件.按钮逻辑控件
        Function 创建图标按钮逻辑控件() As 水晶控件.图标按钮逻辑控件
        Function 创建工具栏逻辑控件() As 水晶控件.工具栏逻辑控件
        Function 创建列表逻辑控件() As 水晶控件.列表逻辑控件
        Function 创建表格逻辑控件() As 水晶控件.表格布局逻辑控件
        Function 创建Panel逻辑控件() As 水晶控件.Panel逻辑控件
        Function 创建Picture逻辑控件() As 水晶控件.Picture逻辑控件
        Function 创建竖滚动条逻辑控件() As 水晶控件.竖滚动条逻辑控件
        Function 创建经典Button逻辑控件() As 经典风格控件.经典Button逻辑控件

        Function 创建COM逻辑控件(ByVal ClassId As String) As COM逻辑控件
        Function 创建CLR逻辑控件(ByVal 程序集 As String, ByVal 类名 As String) As CLR逻辑控件

        Sub Refresh()
        Sub Refresh(ByVal 刷新控件 As 控件)
        Property 当前刷新控件() As 控件
        ReadOnly Property ClipRectangle() As System.Drawing.Rectangle
        Property Cursor() As System.Windows.Forms.Cursor

        ''' <summary>
        ''' The animation parameter is optional and defaults to Nothing, so callers may paint a
        ''' child without passing any animation state.
        ''' </summary>
        Sub 显示逻辑控件外观(ByVal 子控件 As 控件, ByVal 真实Graphics As System.Drawing.Graphics, _
                                    ByVal 绝对位置 As System.Drawing.Rectangle, _
                                    Optional ByVal 动画参数 As 逻辑控件.控件动画参数 = Nothing)
    End Interface


End Namespace
