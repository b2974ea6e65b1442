' Public module-level fields through which any code can reach these forms.
Imports System.Windows.Forms

Module Modu
Public Form资源存档中心 As Form资源存档中心
Public Form添加内容 As Form添加内容
Public Form添加文件 As Form添加文件
Public Form保存内容 As Form保存内容
End Module
