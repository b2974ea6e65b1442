''' <summary>
''' Strips characters Windows forbids in file names, e.g. "a:b?.txt" becomes "ab.txt".
''' </summary>
Public Class 字符处理类

    Public Shared Function 文件名不合适字符处理(ByVal PathAndFile As String) As String
        Return PathAndFile.Replace("\", "").Replace("/", "").Replace("*", "").Replace("?", "").Replace(":", "").Replace(Chr(34), "").Replace("<", "").Replace(">", "").Replace("|", "")
    End Function

End Class
