Imports System.IO
Imports Xunit

''' <summary>按向导自带的 Inc\布署脚本.stp 安装到临时文件夹；桌面由 XDG_DESKTOP_DIR 指到另一个临时文件夹。</summary>
Public Class 安装向导测试
    Implements IDisposable

    ''' <summary>
    ''' Every test gets its own GUID folder, holding both the desktop and the install target.
    ''' </summary>
    Private ReadOnly 临时文件夹 As String = Path.Combine(Path.GetTempPath, "安装向导测试" & Guid.NewGuid.ToString("N"))
    Private ReadOnly 桌面 As String = Path.Combine(临时文件夹, "桌面")
    ''' <summary>
    ''' This folder is not created here. The cancel test relies on it still not existing afterwards.
    ''' </summary>
    Private ReadOnly 安装文件夹 As String = Path.Combine(临时文件夹, "pritevia")
    Private ReadOnly 向导 As 向导执行者

    Public Sub New()
        Directory.CreateDirectory(桌面)
        向导 = 向导执行者.新建(安装文件夹, 桌面)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deleting recursively removes the installed files and the desktop shortcut together.
        Directory.Delete(临时文件夹, True)
    End Sub

    <Fact>
    Public Sub 按脚本复制注册并建快捷方式然后显示已完成()
        Dim 转到已完成页 As Boolean
        ' 脚本中的注释被跳过，三项依次读入
        Assert.Equal({"复制", "注册", "快捷方式"}, 向导.安装(转到已完成页))
        Assert.True(转到已完成页)

        ' The installed files must be byte-for-byte copies of the ones shipped under Inc\Files
        ' next to the test assembly.
        Dim 安装包 As String = Path.Combine(Path.GetDirectoryName(GetType(安装向导测试).Assembly.Location), "Inc", "Files")
        Assert.Equal(File.ReadAllBytes(Path.Combine(安装包, "说明.txt")), File.ReadAllBytes(Path.Combine(安装文件夹, "说明.txt")))
        Assert.Equal(File.ReadAllBytes(Path.Combine(安装包, "WinApi.dll")), File.ReadAllBytes(Path.Combine(安装文件夹, "WinApi.dll")))
        ' The shortcut opens the installed 说明.txt with xdg-open, quoting the path.
        Assert.Contains("Exec=xdg-open """ & 安装文件夹 & "/说明.txt""", File.ReadAllText(Path.Combine(桌面, "pritevia 说明.desktop")))
    End Sub

    <Fact>
    Public Sub 取消时先询问确定后不再安装并结束程序()
        Dim 程序已结束 As Boolean
        ' A non-Nothing title shows that the confirmation dialog did appear.
        Assert.NotNull(向导.取消(程序已结束))
        Assert.True(程序已结束)
        ' After confirming cancel, neither the install folder nor any desktop file exists.
        Assert.False(Directory.Exists(安装文件夹))
        Assert.Empty(Directory.GetFiles(桌面))
    End Sub

    <Fact>
    Public Sub 安装时进度页已在屏幕上()
        Assert.True(向导.安装时页在屏幕上())
    End Sub
End Class
