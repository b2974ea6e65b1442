' 替身（stand-in）：SOAP 服务 EnglishChinese（英汉词典）。客户端见 007_AlriTiamidalixpritevia/src/cn/com/webxml/fy/Reference.vb；
' 007 只调用 Translator，取 DataSet 的表 Trans 的第一行（列 WordKey、Pron、Translation、Mp3）。
' 答案来自 数据\词表.txt（每行：单词<TAB>音标<TAB>词意，词意中各义项以“；”分开）。
' 不在词表里的词：Translation 为 "Not Found"；空词：Translation 为 "WordKey Empty"（007 把这两种显示为“未找到”）。
Imports System.IO

Friend Class EnglishChinese

    Public Function Translator(ByVal wordKey As String) As DataSet
        Dim 表 As New DataTable("Trans")
        For Each 列名 As String In {"WordKey", "Pron", "Translation", "Mp3"}
            表.Columns.Add(列名)
        Next
        Dim 单词 As String = If(wordKey, "").Trim
        If 单词 = "" Then
            表.Rows.Add(单词, "", "WordKey Empty", "")
        Else
            Dim 词条 As String() = File.ReadAllLines(Path.Combine(服务器.数据目录, "词表.txt")).Select(Function(行) 行.Split(ControlChars.Tab)).FirstOrDefault(Function(列) String.Equals(列(0), 单词, StringComparison.OrdinalIgnoreCase))
            If 词条 Is Nothing Then
                表.Rows.Add(单词, "", "Not Found", "")
            Else
                表.Rows.Add(词条(0), 词条(1), 词条(2), "")
            End If
        End If
        Dim 结果 As New DataSet("Dictionary")
        结果.Tables.Add(表)
        Return 结果
    End Function
End Class
