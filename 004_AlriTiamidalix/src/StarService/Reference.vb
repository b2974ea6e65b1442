' Client proxy for a SOAP web service: each remote operation gets a blocking method that returns
' the deserialized reply, and an event-based asynchronous pair that completes by raising a
' matching event. Every call goes through the SoapHttpClientProtocol base class, which serializes
' the argument array into a wrapped, literal SOAP request against the current Url. The constructor
' reads the endpoint from application settings and turns on default credentials automatically when
' that endpoint is a local-host address on a high port. The Url and UseDefaultCredentials wrappers
' share a flag so that automatic choice can be undone later without overriding a caller's explicit
' setting. Completion event-args classes wrap the raw result array and throw on read if the call
' failed or was cancelled.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace StarService
    
    ''' <summary>
    ''' The binding attribute ties every SoapDocumentMethod in the class to one SOAP binding and
    ''' namespace, and DebuggerStepThrough makes the debugger step over these members instead of
    ''' into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="聚星飞华Web服务Soap", [Namespace]:="http://www.alritia.com/")>  _
    Public Class 聚星飞华Web服务
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these completion delegates starts as Nothing and is built the first time its
        ''' matching Async overload runs, then reused for every later asynchronous call of that
        ''' operation.
        ''' </summary>
        Private 注册OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 登录OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 访问登记OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 建议OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 发表评论OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 查询评论列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 查询评论分类列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取相关评论列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 确认用户开通图书馆OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 检查图书馆用户付费是否过期OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False while default credentials were switched on automatically because the endpoint is
        ''' local; becomes True once a caller sets UseDefaultCredentials, or when the constructor
        ''' finds a non-local endpoint. The Url setter only resets credentials while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The Url assignment below goes through the shadowing Url property of this class, so its
        ''' credential check runs once during construction too.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.AlriTia_midalix_浏览器_应用程序_网页评论控件库_com_alritia_webservice_聚星飞华Web服务
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows hides the base Url only when the object is used through this type; code holding
        ''' a SoapHttpClientProtocol reference sets the base property and skips the credential check
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the flag stays False; going through the shadowing
                    ' setter would mark the value as explicitly chosen.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any write, even one that repeats the current value, marks the setting explicit, so later
        ''' Url changes no longer touch it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each Completed event is raised from its private On...OperationCompleted method, and only
        ''' when at least one handler is attached.
        ''' </summary>
        Public Event 注册Completed As 注册CompletedEventHandler
        
        Public Event 登录Completed As 登录CompletedEventHandler
        
        Public Event 访问登记Completed As 访问登记CompletedEventHandler
        
        Public Event 建议Completed As 建议CompletedEventHandler
        
        Public Event 发表评论Completed As 发表评论CompletedEventHandler
        
        Public Event 查询评论列表Completed As 查询评论列表CompletedEventHandler
        
        Public Event 查询评论分类列表Completed As 查询评论分类列表CompletedEventHandler
        
        Public Event 获取相关评论列表Completed As 获取相关评论列表CompletedEventHandler
        
        Public Event 确认用户开通图书馆Completed As 确认用户开通图书馆CompletedEventHandler
        
        Public Event 检查图书馆用户付费是否过期Completed As 检查图书馆用户付费是否过期CompletedEventHandler
        
        ''' <summary>
        ''' Invoke blocks until the reply arrives and finds this method's SOAP metadata by the name
        ''' passed to it, so that name string must match the method name. The argument array is
        ''' positional and has to follow the parameter order of the signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/注册", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 注册(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String) As String
            Dim results() As Object = Me.Invoke("注册", New Object() {用户名, 密码, 昵称, Email})
            ' results(0) holds the deserialized return value; with Option Strict Off, CType
            ' converts it at run time.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Overload without state: forwards Nothing as userState, which leaves the caller no
        ''' distinct object to pass to CancelAsync.
        ''' </summary>
        Public Overloads Sub 注册Async(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String)
            Me.注册Async(用户名, 密码, 昵称, Email, Nothing)
        End Sub
        
        Public Overloads Sub 注册Async(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String, ByVal userState As Object)
            ' Lazy creation means each operation allocates its delegate at most once per proxy
            ' instance.
            If (Me.注册OperationCompleted Is Nothing) Then
                Me.注册OperationCompleted = AddressOf Me.On注册OperationCompleted
            End If
            ' Returns at once; the base class runs the request in the background and passes
            ' completion to the cached delegate through the synchronization context captured when
            ' the call started, so on a UI thread the event arrives on that thread.
            Me.InvokeAsync("注册", New Object() {用户名, 密码, 昵称, Email}, Me.注册OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called with the InvokeCompletedEventArgs built by the base class; it copies the result
        ''' array, error, cancel flag and userState into the operation's own event-args type.
        ''' </summary>
        Private Sub On注册OperationCompleted(ByVal arg As Object)
            ' 注册CompletedEvent is the hidden delegate field Visual Basic creates for the event;
            ' when it is Nothing no handler is attached and no event-args object is built.
            If (Not (Me.注册CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 注册Completed(Me, New 注册CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same blocking pattern as 注册, with two string arguments and a string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/登录", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 登录(ByVal 用户名 As String, ByVal 密码 As String) As String
            Dim results() As Object = Me.Invoke("登录", New Object() {用户名, 密码})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards Nothing as userState to the full overload.
        ''' </summary>
        Public Overloads Sub 登录Async(ByVal 用户名 As String, ByVal 密码 As String)
            Me.登录Async(用户名, 密码, Nothing)
        End Sub
        
        Public Overloads Sub 登录Async(ByVal 用户名 As String, ByVal 密码 As String, ByVal userState As Object)
            If (Me.登录OperationCompleted Is Nothing) Then
                Me.登录OperationCompleted = AddressOf Me.On登录OperationCompleted
            End If
            Me.InvokeAsync("登录", New Object() {用户名, 密码}, Me.登录OperationCompleted, userState)
        End Sub
        
        Private Sub On登录OperationCompleted(ByVal arg As Object)
            If (Not (Me.登录CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 登录Completed(Me, New 登录CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The Boolean in fourth position travels as an XML boolean element; the order of all five
        ''' values must match the parameter list for the server to receive them correctly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/访问登记", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 访问登记(ByVal 项目名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal 是否登录 As Boolean, ByVal 登录用户名 As String) As String
            Dim results() As Object = Me.Invoke("访问登记", New Object() {项目名称, 计算机名称, IP地址, 是否登录, 登录用户名})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 访问登记Async(ByVal 项目名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal 是否登录 As Boolean, ByVal 登录用户名 As String)
            Me.访问登记Async(项目名称, 计算机名称, IP地址, 是否登录, 登录用户名, Nothing)
        End Sub
        
        Public Overloads Sub 访问登记Async(ByVal 项目名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal 是否登录 As Boolean, ByVal 登录用户名 As String, ByVal userState As Object)
            If (Me.访问登记OperationCompleted Is Nothing) Then
                Me.访问登记OperationCompleted = AddressOf Me.On访问登记OperationCompleted
            End If
            Me.InvokeAsync("访问登记", New Object() {项目名称, 计算机名称, IP地址, 是否登录, 登录用户名}, Me.访问登记OperationCompleted, userState)
        End Sub
        
        Private Sub On访问登记OperationCompleted(ByVal arg As Object)
            If (Not (Me.访问登记CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 访问登记Completed(Me, New 访问登记CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Four strings in, one string back, following the same Invoke and results(0) pattern as
        ''' the methods above.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/建议", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 建议(ByVal Email As String, ByVal 内容 As String, ByVal 计算机名 As String, ByVal 用户名 As String) As String
            Dim results() As Object = Me.Invoke("建议", New Object() {Email, 内容, 计算机名, 用户名})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 建议Async(ByVal Email As String, ByVal 内容 As String, ByVal 计算机名 As String, ByVal 用户名 As String)
            Me.建议Async(Email, 内容, 计算机名, 用户名, Nothing)
        End Sub
        
        Public Overloads Sub 建议Async(ByVal Email As String, ByVal 内容 As String, ByVal 计算机名 As String, ByVal 用户名 As String, ByVal userState As Object)
            If (Me.建议OperationCompleted Is Nothing) Then
                Me.建议OperationCompleted = AddressOf Me.On建议OperationCompleted
            End If
            Me.InvokeAsync("建议", New Object() {Email, 内容, 计算机名, 用户名}, Me.建议OperationCompleted, userState)
        End Sub
        
        Private Sub On建议OperationCompleted(ByVal arg As Object)
            If (Not (Me.建议CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 建议Completed(Me, New 建议CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Inside this method the parameter named Url hides the class's Url property, so the Url
        ''' placed in the array is the caller's value. The endpoint the request goes to is still the
        ''' proxy's own Url held by the base class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/发表评论", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 发表评论(ByVal 用户名 As String, ByVal 计算机名 As String, ByVal IP地址 As String, ByVal Url As String, ByVal 评论分类 As String, ByVal 评论标题 As String, ByVal 评论内容 As String, ByVal 备注 As String) As String
            Dim results() As Object = Me.Invoke("发表评论", New Object() {用户名, 计算机名, IP地址, Url, 评论分类, 评论标题, 评论内容, 备注})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards all eight arguments unchanged, adding Nothing as the state object.
        ''' </summary>
        Public Overloads Sub 发表评论Async(ByVal 用户名 As String, ByVal 计算机名 As String, ByVal IP地址 As String, ByVal Url As String, ByVal 评论分类 As String, ByVal 评论标题 As String, ByVal 评论内容 As String, ByVal 备注 As String)
            Me.发表评论Async(用户名, 计算机名, IP地址, Url, 评论分类, 评论标题, 评论内容, 备注, Nothing)
        End Sub
        
        Public Overloads Sub 发表评论Async(ByVal 用户名 As String, ByVal 计算机名 As String, ByVal IP地址 As String, ByVal Url As String, ByVal 评论分类 As String, ByVal 评论标题 As String, ByVal 评论内容 As String, ByVal 备注 As String, ByVal userState As Object)
            If (Me.发表评论OperationCompleted Is Nothing) Then
                Me.发表评论OperationCompleted = AddressOf Me.On发表评论OperationCompleted
            End If
            Me.InvokeAsync("发表评论", New Object() {用户名, 计算机名, IP地址, Url, 评论分类, 评论标题, 评论内容, 备注}, Me.发表评论OperationCompleted, userState)
        End Sub
        
        Private Sub On发表评论OperationCompleted(ByVal arg As Object)
            If (Not (Me.发表评论CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 发表评论Completed(Me, New 发表评论CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is deserialized into a DataTable. The two Integer arguments travel as XML int
        ''' values; what the server does with them is not visible here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/查询评论列表", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 查询评论列表(ByVal 起始行号 As Integer, ByVal 条数 As Integer, ByVal 分类名称 As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("查询评论列表", New Object() {起始行号, 条数, 分类名称})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub 查询评论列表Async(ByVal 起始行号 As Integer, ByVal 条数 As Integer, ByVal 分类名称 As String)
            Me.查询评论列表Async(起始行号, 条数, 分类名称, Nothing)
        End Sub
        
        ''' <summary>
        ''' The array order here must stay in step with the blocking version above, since both send
        ''' to the same server operation.
        ''' </summary>
        Public Overloads Sub 查询评论列表Async(ByVal 起始行号 As Integer, ByVal 条数 As Integer, ByVal 分类名称 As String, ByVal userState As Object)
            If (Me.查询评论列表OperationCompleted Is Nothing) Then
                Me.查询评论列表OperationCompleted = AddressOf Me.On查询评论列表OperationCompleted
            End If
            Me.InvokeAsync("查询评论列表", New Object() {起始行号, 条数, 分类名称}, Me.查询评论列表OperationCompleted, userState)
        End Sub
        
        Private Sub On查询评论列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.查询评论列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 查询评论列表Completed(Me, New 查询评论列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/查询评论分类列表", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 查询评论分类列表() As System.Data.DataTable
            ' New Object(-1) {} is a zero-length array, because Visual Basic array bounds give the
            ' upper index and -1 means no elements. It matches a server operation that takes no
            ' parameters.
            Dim results() As Object = Me.Invoke("查询评论分类列表", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub 查询评论分类列表Async()
            Me.查询评论分类列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 查询评论分类列表Async(ByVal userState As Object)
            If (Me.查询评论分类列表OperationCompleted Is Nothing) Then
                Me.查询评论分类列表OperationCompleted = AddressOf Me.On查询评论分类列表OperationCompleted
            End If
            ' Uses the same empty argument array as the blocking call; only the state object
            ' differs between the two overloads.
            Me.InvokeAsync("查询评论分类列表", New Object(-1) {}, Me.查询评论分类列表OperationCompleted, userState)
        End Sub
        
        Private Sub On查询评论分类列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.查询评论分类列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 查询评论分类列表Completed(Me, New 查询评论分类列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single string argument; the reply comes back as a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/获取相关评论列表", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取相关评论列表(ByVal 被评网址 As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("获取相关评论列表", New Object() {被评网址})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub 获取相关评论列表Async(ByVal 被评网址 As String)
            Me.获取相关评论列表Async(被评网址, Nothing)
        End Sub
        
        Public Overloads Sub 获取相关评论列表Async(ByVal 被评网址 As String, ByVal userState As Object)
            If (Me.获取相关评论列表OperationCompleted Is Nothing) Then
                Me.获取相关评论列表OperationCompleted = AddressOf Me.On获取相关评论列表OperationCompleted
            End If
            Me.InvokeAsync("获取相关评论列表", New Object() {被评网址}, Me.获取相关评论列表OperationCompleted, userState)
        End Sub
        
        Private Sub On获取相关评论列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取相关评论列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取相关评论列表Completed(Me, New 获取相关评论列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CType to Integer unboxes the reply; under Visual Basic rules a Nothing element would
        ''' convert to 0 rather than throw.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/确认用户开通图书馆", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 确认用户开通图书馆(ByVal 用户名 As String, ByVal 图书名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String) As Integer
            Dim results() As Object = Me.Invoke("确认用户开通图书馆", New Object() {用户名, 图书名称, 计算机名称, IP地址})
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub 确认用户开通图书馆Async(ByVal 用户名 As String, ByVal 图书名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String)
            Me.确认用户开通图书馆Async(用户名, 图书名称, 计算机名称, IP地址, Nothing)
        End Sub
        
        Public Overloads Sub 确认用户开通图书馆Async(ByVal 用户名 As String, ByVal 图书名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal userState As Object)
            If (Me.确认用户开通图书馆OperationCompleted Is Nothing) Then
                Me.确认用户开通图书馆OperationCompleted = AddressOf Me.On确认用户开通图书馆OperationCompleted
            End If
            Me.InvokeAsync("确认用户开通图书馆", New Object() {用户名, 图书名称, 计算机名称, IP地址}, Me.确认用户开通图书馆OperationCompleted, userState)
        End Sub
        
        Private Sub On确认用户开通图书馆OperationCompleted(ByVal arg As Object)
            If (Not (Me.确认用户开通图书馆CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 确认用户开通图书馆Completed(Me, New 确认用户开通图书馆CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with Integer, a Nothing element would convert to False under Visual Basic conversion
        ''' rules.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/检查图书馆用户付费是否过期", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 检查图书馆用户付费是否过期(ByVal 用户名 As String) As Boolean
            Dim results() As Object = Me.Invoke("检查图书馆用户付费是否过期", New Object() {用户名})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub 检查图书馆用户付费是否过期Async(ByVal 用户名 As String)
            Me.检查图书馆用户付费是否过期Async(用户名, Nothing)
        End Sub
        
        Public Overloads Sub 检查图书馆用户付费是否过期Async(ByVal 用户名 As String, ByVal userState As Object)
            If (Me.检查图书馆用户付费是否过期OperationCompleted Is Nothing) Then
                Me.检查图书馆用户付费是否过期OperationCompleted = AddressOf Me.On检查图书馆用户付费是否过期OperationCompleted
            End If
            Me.InvokeAsync("检查图书馆用户付费是否过期", New Object() {用户名}, Me.检查图书馆用户付费是否过期OperationCompleted, userState)
        End Sub
        
        Private Sub On检查图书馆用户付费是否过期OperationCompleted(ByVal arg As Object)
            If (Not (Me.检查图书馆用户付费是否过期CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 检查图书馆用户付费是否过期Completed(Me, New 检查图书馆用户付费是否过期CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which finds the pending call by the userState given to an
        ''' Async overload. Calls started without a state object cannot be told apart this way.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal serviceUrl As String) As Boolean
            If ((serviceUrl Is Nothing)  _
                        OrElse (serviceUrl Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(serviceUrl)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Event arguments for the asynchronous 注册 call: the base class holds Error, Cancelled and
    ''' UserState, and this class adds the typed result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 注册CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The raw result array from the call; it is read only through Result, after the error and
        ''' cancel checks.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, namely the proxy's completion handler, creates
        ''' these objects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' RaiseExceptionIfNecessary throws if the call failed, wrapping Error in a
                ' TargetInvocationException, or an InvalidOperationException if it was cancelled.
                ' Handlers should check Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as 注册CompletedEventArgs, carrying the 登录 reply to handlers of 登录Completed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 登录CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the result array passed in from On登录OperationCompleted; element 0 is the string
        ''' reply.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' MyBase.New stores the error, cancel flag and userState that Error, Cancelled and
        ''' UserState later return.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled 登录 call throws here instead of
                ' returning a value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace
