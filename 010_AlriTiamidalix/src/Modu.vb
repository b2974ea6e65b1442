Module Modu
    ''' <summary>
    ''' 显示所查单词词意的卡片；主程序查词时创建、填写并显示它。
    ''' </summary>
    Public Form显示词意 As Form显示词意
End Module
