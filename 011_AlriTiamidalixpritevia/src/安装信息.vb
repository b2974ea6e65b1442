''' <summary>安装向导各页共用的信息。</summary>
Friend Module 安装信息
    ''' <summary>安装文件夹（启动时选定），布署脚本中的 $ApplicationPath$ 换成它。</summary>
    Friend 安装路径 As String = ""
End Module

''' <summary>布署脚本中的一项：从安装包中的哪个文件，装到哪里，怎样装（复制、注册、快捷方式）。</summary>
Friend Class 文件信息
    Friend 安装包中的位置 As String
    Friend 目标位置 As String
    ''' <summary>
    ''' This is plain text, and nothing here limits it to the three kinds named above.
    ''' </summary>
    Friend 类型 As String
End Class
