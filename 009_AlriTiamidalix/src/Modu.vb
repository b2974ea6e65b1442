''' <summary>
''' Shares one background page form and one main form interface across the program.
''' </summary>
Module Modu
    Public 背景页面窗体 As 背景页面窗体
    Public 主窗体 As AlriTia.midalix.浏览器.扩展部件.浏览器部件接口类库.主窗体接口
End Module
