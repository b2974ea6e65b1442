Namespace 水晶控件
    Partial Friend Class 表格布局逻辑控件

        ''' <summary>
        ''' 行是表格的子控件，并记入行集合（设置表格规格、设置行高、Item 都按行集合取行）。
        ''' </summary>
        Private Function 创建行逻辑控件() As 行逻辑控件
            创建行逻辑控件 = 添加子控件(New 行逻辑控件)
            行集合.Add(创建行逻辑控件)
        End Function

        Partial Private Class 行逻辑控件

            ''' <summary>
            ''' 单元格是行的子控件，并记入单元格集合。
            ''' </summary>
            Private Function 创建单元格逻辑控件() As 单元格逻辑控件
                创建单元格逻辑控件 = 添加子控件(New 单元格逻辑控件)
                单元格集合.Add(创建单元格逻辑控件)
            End Function

        End Class
    End Class
End Namespace
