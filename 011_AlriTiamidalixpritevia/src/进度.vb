Imports System.Runtime.InteropServices
Imports System.Xml
Public Class 进度
#Region "API"
    ' CreateLink（CreateShortcut.dll）与 regsvr32 由 WinApi.Windows函数 代替。
#End Region
    ''' <summary>布署脚本读出的各项。</summary>
    Friend Files As New List(Of 文件信息)
    ''' <summary>取消 was answered OK: the install loop stops there and ends the wizard.</summary>
    Private 已取消 As Boolean
    Private Sub Button取消_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button取消.Click
        If MessageBox.Show("确定要退出安装程序？", My.Application.Info.Title, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
            已取消 = True
        End If
    End Sub
    Private Sub 进度_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim 实际 As String
        Dim 路径 As String = ""
        实际 = ""
        Dim 当前类型 As String
        Dim xml As New XmlDocument
        xml.Load(My.Application.Info.DirectoryPath & "\Inc\布署脚本.stp")
        Dim i As Integer
        ' Only the root's first child is read; a missing attribute throws here, outside any Try.
        ' Comments and other non-element nodes carry no attributes and are skipped.
        For Each FileXML As XmlNode In xml.DocumentElement.ChildNodes.Item(0)
            If FileXML.NodeType <> XmlNodeType.Element Then Continue For
            ' Lets the cancel button respond during the install.
            Application.DoEvents()
            If FileXML.Attributes.GetNamedItem("类型").Value = "快捷方式" Then
                路径 = 转换路径(FileXML.Attributes.GetNamedItem("本地文件地址").Value)
            Else
                路径 = My.Application.Info.DirectoryPath & "\Inc\Files\" & FileXML.Attributes.GetNamedItem("本地文件地址").Value
            End If
            实际 = 转换路径(FileXML.Attributes.GetNamedItem("目标文件地址").Value)
            Files.Add(New 文件信息 With {.安装包中的位置 = 路径, .目标位置 = 实际, .类型 = FileXML.Attributes.GetNamedItem("类型").Value})
        Next
        For i = 0 To Files.Count - 1
            ' After cancel nothing more is installed.
            If 已取消 Then Exit For
            ' Any failure, including an unknown type, is swallowed and that entry is skipped.
            Try
                当前类型 = GetPath(Files(i).目标位置)
                If System.IO.Directory.Exists(当前类型) = False Then
                    IO.Directory.CreateDirectory(当前类型)
                End If
                If Files.Item(i).类型 = "复制" Then
                    IO.File.Copy(Files.Item(i).安装包中的位置, Files.Item(i).目标位置, True)
                ElseIf Files.Item(i).类型 = "注册" Then
                    IO.File.Copy(Files.Item(i).安装包中的位置, Files.Item(i).目标位置, True)
                    ' Registers the copy just made (regsvr32 stand-in in WinApi).
                    regsvr32(Files.Item(i).目标位置)
                ElseIf Files.Item(i).类型 = "快捷方式" Then
                    ' $StartMenuPath$ expands with a trailing backslash, so substituted paths may
                    ' hold doubled separators.
                    Dim _FILE As String = Replace(Files(i).安装包中的位置, "\\", "\")
                    Dim _Path As String = Replace(GetPath(_FILE), "\\", "\")
                    Dim _ShortCutPath As String = Replace(Files(i).目标位置, "\\", "\")
                    当前类型 = GetPath(_FILE)
                    If System.IO.Directory.Exists(当前类型) = False Then
                        IO.Directory.CreateDirectory(当前类型)
                    End If
                    当前类型 = GetPath(_ShortCutPath)
                    If System.IO.Directory.Exists(当前类型) = False Then
                        IO.Directory.CreateDirectory(当前类型)
                    End If
                    CreateLink(_Path, _FILE, _ShortCutPath)
                Else
                    Throw New Exception("文件类型错误！")
                End If
            Catch ex As Exception

            End Try
            ' Percent of entries processed, failed ones included: 3 entries give 33, 66, 100. An
            ' empty list skips the loop entirely.
            Progress.Value = Int((100 * (i + 1)) / Files.Count)
            Application.DoEvents()
        Next
        ' 进度 is closed here and not in the click, which runs inside DoEvents: DoEvents would take
        ' the quit message, and the message loop would keep running with no form open.
        If Not 已取消 Then 已完成.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Keeps the trailing backslash: "C:\A\b.dll" gives "C:\A\". Without a backslash the input
    ''' returns unchanged.
    ''' </summary>
    Private Function GetPath(ByVal s As String) As String
        Dim i As Integer
        For i = s.Length - 1 To 0 Step -1
            If s.Substring(i, 1) = "\" Then
                Return s.Substring(0, i + 1)
            End If
        Next
        Return s
    End Function

    Private Function 转换路径(ByVal s As String) As String
        s = Replace(s, "$ApplicationPath$", 安装路径)
        s = Replace(s, "$DesktopPath$", Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
        s = Replace(s, "$StartMenuPath$", Environment.GetFolderPath(Environment.SpecialFolder.Programs) & "\")
        Return s
    End Function
End Class
