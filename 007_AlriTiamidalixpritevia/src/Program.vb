Imports AlriTia.midalix.浏览器.内核
Imports AlriTia.midalix.浏览器.内核扩展标记
Imports System.Reflection
Imports System.Drawing.Text
Imports System.Text
Imports System.CodeDom


''' <summary>
''' Turns script text into an in-memory assembly and then calls one public static method in it by
''' reflection. Settings come from a fixed configuration file first, and tags inside the script text
''' override them. Failures are reported through 出现错误 rather than thrown.
''' </summary>
Public Class 脚本执行器
    Private _程序集 As Assembly
    Private _脚本设置 As 脚本设置
    Private 源代码 As String
    Private 引用列表 As ArrayList
    Private 语言列表 As Hashtable
    Private _等待用户行为 As Boolean
    ''' <summary>
    ''' Holds one language entry from the configuration. For languages other than C# and VB, 程序集 is
    ''' the assembly path to load and 代码提供者名称 is the full type name to create from it.
    ''' </summary>
    Public Structure 语言信息
        Public 语言名称, 程序集, 代码提供者名称 As String
        Public Sub New(ByVal _语言名称 As String, ByVal _程序集 As String, ByVal _代码提供者名称 As String)
            语言名称 = _语言名称
            程序集 = _程序集
            代码提供者名称 = _代码提供者名称
        End Sub
    End Structure
    Public Structure 脚本设置
        Public 默认脚本语言 As String
        Public 等待用户动作 As Boolean
        Public 程序入口点 As String
        Public Sub New(ByVal _默认脚本语言 As String, ByVal _等待用户动作 As Boolean, ByVal _程序入口点 As String)
            默认脚本语言 = _默认脚本语言
            等待用户动作 = _等待用户动作
            程序入口点 = _程序入口点
        End Sub
    End Structure
    Public Delegate Sub 委托_出现错误(ByVal 错误信息 As String, ByVal ex As Exception)
    Public Event 出现错误 As 委托_出现错误
    ''' <summary>
    ''' 运行脚本 returns this when no assembly is loaded, when no type has the entry method, or when a
    ''' call fails. A script method that itself returns -1 looks the same to the caller.
    ''' </summary>
    Public Const 无返回值或错误的返回值 As Integer = -1
    Public Sub New()
    End Sub
    ''' <summary>
    ''' 创建脚本 must run first, because it fills 源代码, 引用列表 and _脚本设置, which 创建程序集 reads.
    ''' </summary>
    Private Sub 创建程序集生成器(ByVal 源代码 As String)
        创建脚本(源代码)
        _程序集 = 创建程序集()
    End Sub
    Private Function 创建程序集() As Reflection.Assembly
        Dim result As Reflection.Assembly
        Dim cp As Compiler.CodeDomProvider
        Dim 语言信息 As 语言信息
        Dim cr As Compiler.CompilerResults
        Dim ce As Compiler.CompilerError
        Dim cps As Compiler.CompilerParameters
        Dim obj As Object
        If 源代码 = "" Then
            RaiseEvent 出现错误("错误：没有可用的脚本！" & vbCrLf, Nothing)
            Return Nothing
        End If
        语言信息 = 语言列表(_脚本设置.默认脚本语言)
        cp = Nothing
        If 语言信息.语言名称 = "C#" Then
            cp = New Microsoft.CSharp.CSharpCodeProvider
        ElseIf 语言信息.语言名称 = "VB" Then
            cp = New Microsoft.VisualBasic.VBCodeProvider
        Else
            cp = 后期绑定语言提供者(语言信息)
            If cp Is Nothing Then
                Throw New Exception("无法从" & 语言信息.代码提供者名称 & "创建代码提供者！")
            End If
        End If
        ' Compiles a library held in memory with no debug information. mscorlib and System are
        ' always referenced, ahead of the configured and script-declared references.
        cps = New Compiler.CompilerParameters
        cps.CompilerOptions = "/target:library /optimize"
        cps.GenerateExecutable = False
        cps.GenerateInMemory = True
        cps.IncludeDebugInformation = False
        cps.ReferencedAssemblies.Add("mscorlib.dll")
        cps.ReferencedAssemblies.Add("System.dll")
        For Each obj In 引用列表
            cps.ReferencedAssemblies.Add(obj)
        Next
        cr = cp.CompileAssemblyFromSource(cps, New String() {源代码})
        ' Each compiler error is raised as its own event. Returning Nothing makes the public load
        ' methods return False.
        If cr.Errors.HasErrors Then
            For Each ce In cr.Errors
                RaiseEvent 出现错误("编译错误：" & ce.ErrorText & vbCrLf, Nothing)
            Next
            Return Nothing
        End If
        result = cr.CompiledAssembly
        Return result
    End Function
    ''' <summary>
    ''' Assembly.CreateInstance returns Nothing when the type name is not found, and the caller
    ''' turns that into an exception.
    ''' </summary>
    Private Function 后期绑定语言提供者(ByVal _语言信息 As 语言信息) As Compiler.CodeDomProvider
        Dim a As Reflection.Assembly
        Dim result As Compiler.CodeDomProvider
        a = Assembly.LoadFrom(_语言信息.程序集)
        result = a.CreateInstance(_语言信息.代码提供者名称)
        Return result
    End Function
    ''' <summary>
    ''' The parameter holds the script text itself, not a path. The Element node type makes the
    ''' reader parse the string as an XML fragment.
    ''' </summary>
    Private Sub 创建脚本(ByVal 源代码文件 As String)
        Dim parser As System.Xml.XmlTextReader = Nothing
        Dim ctx As System.Xml.XmlParserContext
        Dim tmp As String
        ' State is reset and reloaded from the configuration before parsing, so any tag in the
        ' script overrides the configured default.
        Try
            源代码 = ""
            引用列表 = New ArrayList
            _脚本设置 = New 脚本设置
            从配置文件中加载默认设置()
        Catch ex As Exception
            ' Configuration failures are rethrown and reach the caller's compile-error handler.
            Throw New Exception("错误：加载配置文件出错！", ex)
        End Try
        Try
            ctx = New System.Xml.XmlParserContext(Nothing, Nothing, Nothing, System.Xml.XmlSpace.None)
            parser = New System.Xml.XmlTextReader(源代码文件, System.Xml.XmlNodeType.Element, ctx)
            Do While parser.Read
                Select Case parser.Name.ToLower
                    Case "reference"
                        引用列表.Add(parser.GetAttribute("assembly"))
                    Case "language"
                        _脚本设置.默认脚本语言 = parser.GetAttribute("name")
                        ' entryPoint is read only when the tag has exactly two attributes, as in
                        ' <language name="VB" entryPoint="Run"/>. An empty value keeps the
                        ' configured entry point.
                        If parser.AttributeCount = 2 Then
                            tmp = parser.GetAttribute("entryPoint")
                            If Not String.IsNullOrEmpty(tmp) Then
                                _脚本设置.程序入口点 = tmp
                            End If
                        End If
                    Case "waitforuseraction"
                        ' Boolean.Parse accepts only true or false, in any letter case. Other
                        ' values throw, and the catch below reports a parse error, leaving the
                        ' settings read so far in place.
                        _脚本设置.等待用户动作 = Boolean.Parse(parser.GetAttribute("value"))
                    ' ReadElementString returns the element's text content and moves the reader
                    ' past the element.
                    Case "scriptcode"
                        源代码 = parser.ReadElementString("scriptCode").Trim
                End Select
            Loop
        Catch ex As Exception
            ' Parse errors are raised but not rethrown, so compilation still runs with whatever
            ' was read.
            RaiseEvent 出现错误("错误：脚本解析错误！", ex)
        Finally
            If parser IsNot Nothing Then
                parser.Close()
            End If
        End Try
    End Sub
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining Or Runtime.CompilerServices.MethodImplOptions.NoOptimization)>
    Private Sub 从配置文件中加载默认设置()
        Dim ra, lp As Xml.XmlNodeList
        Dim n1, n2, n3 As Xml.XmlNode
        Dim settings As New Xml.XmlDocument
        Dim tmp3 As List(Of String)
        语言列表 = New Hashtable
        tmp3 = New List(Of String)
        settings.Load(My.Application.Info.DirectoryPath & "\ConfigDLL\脚本执行器配置文件.dll")
        ra = settings.DocumentElement.GetElementsByTagName("ReferencedAssemblies")
        lp = settings.DocumentElement.GetElementsByTagName("SupportedLanguages")
        For Each n1 In ra.Item(0).ChildNodes
            If n1.Name.ToLower = "assembly" Then
                tmp3.Add(n1.Attributes("name").Value)
            End If
        Next
        引用列表.AddRange(tmp3.ToArray)
        tmp3 = Nothing
        For Each n2 In lp.Item(0).ChildNodes
            If n2.Name.ToLower = "language" Then
                语言列表.Add(n2.Attributes("name").Value, New 语言信息(n2.Attributes("name").Value, n2.Attributes("assembly").Value, n2.Attributes("codeProviderName").Value))
            End If
        Next
        语言列表.Add("C#", New 语言信息("C#", "", ""))
        语言列表.Add("VB", New 语言信息("VB", "", ""))
        n3 = settings.DocumentElement.GetElementsByTagName("Setting").Item(0)
        _脚本设置.默认脚本语言 = n3.Attributes("defaultLanguage").Value
        _脚本设置.程序入口点 = n3.Attributes("entryPoint").Value
        ' Any letter case of "true" enables the flag; every other value disables it.
        _脚本设置.等待用户动作 = n3.Attributes("waitForUserAction").Value.ToLower = "true"
    End Sub
    ''' <summary>
    ''' A zero-length string skips compilation and returns True, leaving any earlier assembly
    ''' loaded. A Nothing argument throws on Length and returns False through the outer handler.
    ''' </summary>
    Public Function 从字符串加载脚本(ByVal 脚本代码 As String) As Boolean
        Dim er As Integer = -1
        Try
            If 脚本代码.Length > 0 Then
                Try
                    创建程序集生成器(脚本代码)
                    If _程序集 Is Nothing Then Return False
                Catch ex As Exception
                    RaiseEvent 出现错误("错误：脚本编译错误！", ex)
                    Return False
                End Try
            End If
        Catch ex As Exception
            RaiseEvent 出现错误("错误：脚本运行时错误！", ex)
            Return False
        End Try
        Return True
    End Function
    Public Function 从文件加载脚本(ByVal 脚本文件 As String) As Boolean
        Dim er As Integer = -1
        Dim sr As String
        Try
            ' The file is decoded with the system's default ANSI code page.
            sr = My.Computer.FileSystem.ReadAllText(脚本文件, System.Text.Encoding.Default)
            If sr.Length > 0 Then
                Try
                    创建程序集生成器(sr)
                    If _程序集 Is Nothing Then Return False
                Catch ex As Exception
                    RaiseEvent 出现错误("错误：脚本编译错误！", ex)
                    Return False
                End Try
            End If
        Catch ex As Exception
            RaiseEvent 出现错误("错误：脚本运行时错误！", ex)
            Return False
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Runs the first public static method it finds whose name matches the entry point. Obj is
    ''' passed as the target, but Invoke ignores it for static methods. Parameters must match the
    ''' method's signature, or Invoke throws and the catch reports a runtime error.
    ''' </summary>
    Public Function 运行脚本(ByVal Obj As Object, ByVal ParamArray Parameters() As Object) As Object
        Dim ms As Reflection.Module()
        Dim tl As Type()
        Dim t As Type
        Dim m As Reflection.MethodInfo
        Dim o As Object
        If Not _程序集 Is Nothing Then
            Try
                ms = _程序集.GetModules(False)
                ' Only types in the first module are searched.
                tl = ms(0).GetTypes
                For Each t In tl
                    ' If the name is overloaded, GetMethod throws an ambiguity exception, which
                    ' the catch below reports.
                    m = t.GetMethod(_脚本设置.程序入口点, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
                    If Not m Is Nothing Then
                        o = m.Invoke(Obj, Parameters)
                        Return o
                    End If
                Next
                RaiseEvent 出现错误(".Net脚本引挈无法找到" & _脚本设置.程序入口点 & "。", Nothing)
            Catch ex As Exception
                RaiseEvent 出现错误("错误：脚本运行时错误！", ex)
            End Try
        End If
        Return 无返回值或错误的返回值
    End Function
    Public Function 运行脚本() As Object
        ' Passing Nothing as the ParamArray makes Parameters Nothing, which Invoke treats as an
        ' empty argument list.
        Return 运行脚本(Nothing, Nothing)
    End Function
End Class

Namespace cn.com.webxml.fy

    ''' <summary>
    ''' Each delegate handles the completion event of one asynchronous service call. The matching
    ''' event-args type carries that call's result to the handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetMp3CompletedEventHandler(ByVal sender As Object, ByVal e As GetMp3CompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub SuggestWordCompletedEventHandler(ByVal sender As Object, ByVal e As SuggestWordCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TranslatorCompletedEventHandler(ByVal sender As Object, ByVal e As TranslatorCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TranslatorReferStringCompletedEventHandler(ByVal sender As Object, ByVal e As TranslatorReferStringCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TranslatorSentenceStringCompletedEventHandler(ByVal sender As Object, ByVal e As TranslatorSentenceStringCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub TranslatorStringCompletedEventHandler(ByVal sender As Object, ByVal e As TranslatorStringCompletedEventArgs)
End Namespace
