Imports System.Reflection
Imports Xunit

''' <summary>
''' 页面右键菜单“翻译选定文字”选中一个单词时，主窗体给自己发查词消息，查到的词意显示在词典卡片上
''' （EnglishChinese 服务由替身服务器提供）。
''' </summary>
Public Class 查词测试
    Inherits 窗体测试

    ''' <summary>
    ''' Invokes the private handler with the sender, the selected text and a screen point, then
    ''' waits for the lookup. The last Form显示词意 is taken, so a card from an earlier call is not
    ''' picked up.
    ''' </summary>
    Private Shared Function 翻译选定文字(ByVal 文字 As String) As Form
        pritevia替身服务器.服务器.启动()
        Dim 窗体 As MainForm = 启动主窗体()
        GetType(MainForm).GetMethod("多页面_页面右键菜单_翻译选定文字", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(窗体, New Object() {窗体, 文字, New Point(200, 150)})
        等待(1500)
        Return Application.OpenForms.Cast(Of Form).Last(Function(f) f.Name = "Form显示词意")
    End Function

    <Fact>
    Public Sub 选中的单词在卡片上显示词意()
        ' The spaces around the word are trimmed before the lookup.
        Dim 卡片 As Form = 翻译选定文字(" hello ")
        Assert.Equal("hello", 卡片.Controls("单词").Text)
        Assert.Contains("你好", 卡片.Controls("词意").Text)
        ' The card opens at the point that was passed to the handler.
        Assert.Equal(New Point(200, 150), 卡片.Location)
    End Sub

    <Fact>
    Public Sub 词表里没有的单词显示未找到()
        Dim 卡片 As Form = 翻译选定文字("qwertyuiop")
        ' An unknown word puts a fixed "not found" text in the meaning label.
        Assert.Equal("词意：未找到", 卡片.Controls("词意").Text)
    End Sub
End Class
