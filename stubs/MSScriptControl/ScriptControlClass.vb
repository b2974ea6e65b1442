' 替身（stand-in）：Microsoft Script Control（COM 脚本控件）在这里没有，脚本引擎也不重建。
' 只有 009 所调用的成员：记下语言、加入的对象和代码，不执行脚本。

Public Class ScriptControlClass

    ''' <summary>脚本语言名（如 "JScript"、"VBScript"）。</summary>
    Public Property Language As String = ""

    ''' <summary>以名称加入的对象。</summary>
    Public ReadOnly Property 对象 As New Dictionary(Of String, Object)

    ''' <summary>已加入的代码。</summary>
    Public ReadOnly Property 代码 As New List(Of String)

    ''' <summary>
    ''' AddMembers is ignored here, unlike the real control.
    ''' </summary>
    Public Sub AddObject(ByVal Name As String, ByVal [Object] As Object, Optional ByVal AddMembers As Boolean = False)
        对象(Name) = [Object]
    End Sub

    Public Sub AddCode(ByVal Code As String)
        代码.Add(Code)
    End Sub

End Class
