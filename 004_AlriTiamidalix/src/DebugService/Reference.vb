' Wraps a SOAP web service in a client class whose seven operations each come in a blocking form
' and an event-based asynchronous form, with one result-carrying event-args class per operation. A
' blocking call packs its arguments into an object array, passes it to the base Invoke, and casts
' the first returned element to String or DataTable. An asynchronous call passes the same array to
' InvokeAsync with a completion delegate created on first use. When the reply arrives, that
' delegate raises the matching Completed event with a typed args object whose Result rethrows any
' failure. The shadowing Url and UseDefaultCredentials properties share one flag that decides
' whether leaving a localhost endpoint also turns default credentials off.
Namespace DebugService
    
    ''' <summary>
    ''' The binding namespace given here is the same one each operation attribute below uses for its
    ''' request and response elements, so they must stay in step.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="聚星飞华Web服务Soap", [Namespace]:="http://www.alritia.com/")>  _
    Public Class 聚星飞华Web服务
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One completion delegate per operation. Each stays Nothing until that operation's first
        ''' asynchronous call creates it, and is then reused for every later call.
        ''' </summary>
        Private 注册OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 登录OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 访问登记OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 建议OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 发表评论OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 查询评论列表OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 查询评论分类列表OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has assigned UseDefaultCredentials, or when the constructor found a
        ''' non-local endpoint. While it is False, the Url setter may switch default credentials off
        ''' by itself.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigns through the shadowing Url property below, so its credential rule runs on the
            ' address read from the application settings.
            Me.Url = Global.AlriTia.midalix.浏览器.应用程序.网页评论控件库.My.MySettings.Default.AlriTia_midalix_浏览器_应用程序_网页评论控件库_localhost_聚星飞华Web服务
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowing setter, which marks the choice as explicit. The
                ' next line clears that mark so a later move to a remote address can still drop
                ' the credentials. Swapping the two lines would pin default credentials on.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credential setting counts as fixed, so later Url
                ' changes leave it alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because this property shadows rather than overrides, code that reaches the object
        ''' through a SoapHttpClientProtocol-typed reference sets the base Url directly and skips
        ''' the credential rule.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the old address is localhost on port 8080, credentials were
                ' auto-enabled, and the new address names another host. All three tests hold, so
                ' default credentials go off. Going from localhost port 8080 to localhost port
                ' 9090 fails the third test, and they stay on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False and the
                    ' rule can apply again later.
                    MyBase.UseDefaultCredentials = false
                End If
                ' When the first two tests pass, the new value has already been parsed as a Uri. A
                ' malformed value then throws before anything is stored.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any assignment, even of the current value, marks the credentials as the caller's
                ' choice. After that, the Url setter never changes them.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each event is raised only by its matching On…OperationCompleted method. The handler
        ''' check happens at completion, so handlers attached after the call starts still receive
        ''' the result.
        ''' </summary>
        Public Event 注册Completed As 注册CompletedEventHandler
        
        Public Event 登录Completed As 登录CompletedEventHandler
        
        Public Event 访问登记Completed As 访问登记CompletedEventHandler
        
        Public Event 建议Completed As 建议CompletedEventHandler
        
        Public Event 发表评论Completed As 发表评论CompletedEventHandler
        
        Public Event 查询评论列表Completed As 查询评论列表CompletedEventHandler
        
        Public Event 查询评论分类列表Completed As 查询评论分类列表CompletedEventHandler
        
        ''' <summary>
        ''' The SOAPAction and the wrapped literal parameters come from this attribute. Invoke finds
        ''' the attribute by the method name it is given, so the string in the body must equal this
        ''' function's name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/注册", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 注册(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String) As String
            ' Array order must match the parameter order. The service's single return value comes
            ' back as element 0.
            Dim results() As Object = Me.Invoke("注册", New Object() {用户名, 密码, 昵称, Email})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 注册Async(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String)
            ' Forwards with Nothing as userState. Use the longer overload to get a token that
            ' CancelAsync can target.
            Me.注册Async(用户名, 密码, 昵称, Email, Nothing)
        End Sub
        
        Public Overloads Sub 注册Async(ByVal 用户名 As String, ByVal 密码 As String, ByVal 昵称 As String, ByVal Email As String, ByVal userState As Object)
            ' Created on first use and kept, so every later call reuses the same delegate.
            If (Me.注册OperationCompleted Is Nothing) Then
                Me.注册OperationCompleted = AddressOf Me.On注册OperationCompleted
            End If
            ' Returns at once. The reply is delivered later through the delegate above, with
            ' userState passed back unchanged.
            Me.InvokeAsync("注册", New Object() {用户名, 密码, 昵称, Email}, Me.注册OperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs built by the base class. Its Results, Error,
        ''' Cancelled and UserState are copied into the typed args so handlers can read Result
        ''' without casting.
        ''' </summary>
        Private Sub On注册OperationCompleted(ByVal arg As Object)
            ' 注册CompletedEvent is the hidden field behind the event. When no handler is attached,
            ' the reply, including any error, is dropped without notice.
            If (Not (Me.注册CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 注册Completed(Me, New 注册CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/登录", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 登录(ByVal 用户名 As String, ByVal 密码 As String) As String
            ' Same pattern as 注册, with two string arguments. The returned String is passed through
            ' exactly as the service sends it.
            Dim results() As Object = Me.Invoke("登录", New Object() {用户名, 密码})
            Return CType(results(0),String)
        End Function
        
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/访问登记", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 访问登记(ByVal 项目名称 As String, ByVal 计算机名称 As String, ByVal IP地址 As String, ByVal 是否登录 As Boolean, ByVal 登录用户名 As String) As String
            ' The Boolean is boxed into the array alongside the strings and is serialized as an
            ' XML boolean element.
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/建议", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 建议(ByVal Email As String, ByVal 内容 As String, ByVal 计算机名 As String, ByVal 用户名 As String) As String
            ' Four strings in the order of the parameter list. Reordering the array would send
            ' each value under the wrong element name.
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/发表评论", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 发表评论(ByVal 用户名 As String, ByVal 计算机名 As String, ByVal IP地址 As String, ByVal Url As String, ByVal 评论分类 As String, ByVal 评论标题 As String, ByVal 评论内容 As String, ByVal 备注 As String) As String
            ' Eight arguments in a fixed order. The parameter named Url is only a call argument
            ' and does not touch the Url property that selects the endpoint.
            Dim results() As Object = Me.Invoke("发表评论", New Object() {用户名, 计算机名, IP地址, Url, 评论分类, 评论标题, 评论内容, 备注})
            Return CType(results(0),String)
        End Function
        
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
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/查询评论列表", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 查询评论列表(ByVal 起始行号 As Integer, ByVal 条数 As Integer) As System.Data.DataTable
            ' Both integers are sent as given, with no range check. Casting element 0 to DataTable
            ' means a Nothing reply returns Nothing rather than an empty table.
            Dim results() As Object = Me.Invoke("查询评论列表", New Object() {起始行号, 条数})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub 查询评论列表Async(ByVal 起始行号 As Integer, ByVal 条数 As Integer)
            Me.查询评论列表Async(起始行号, 条数, Nothing)
        End Sub
        
        Public Overloads Sub 查询评论列表Async(ByVal 起始行号 As Integer, ByVal 条数 As Integer, ByVal userState As Object)
            If (Me.查询评论列表OperationCompleted Is Nothing) Then
                Me.查询评论列表OperationCompleted = AddressOf Me.On查询评论列表OperationCompleted
            End If
            Me.InvokeAsync("查询评论列表", New Object() {起始行号, 条数}, Me.查询评论列表OperationCompleted, userState)
        End Sub
        
        Private Sub On查询评论列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.查询评论列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 查询评论列表Completed(Me, New 查询评论列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.alritia.com/查询评论分类列表", RequestNamespace:="http://www.alritia.com/", ResponseNamespace:="http://www.alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 查询评论分类列表() As System.Data.DataTable
            ' New Object(-1) {} is a zero-length array, which is how a call with no parameters is
            ' passed to Invoke.
            Dim results() As Object = Me.Invoke("查询评论分类列表", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Overloads Sub 查询评论分类列表Async()
            ' With no arguments to send, only userState distinguishes the two overloads.
            Me.查询评论分类列表Async(Nothing)
        End Sub
        
        Public Overloads Sub 查询评论分类列表Async(ByVal userState As Object)
            If (Me.查询评论分类列表OperationCompleted Is Nothing) Then
                Me.查询评论分类列表OperationCompleted = AddressOf Me.On查询评论分类列表OperationCompleted
            End If
            Me.InvokeAsync("查询评论分类列表", New Object(-1) {}, Me.查询评论分类列表OperationCompleted, userState)
        End Sub
        
        Private Sub On查询评论分类列表OperationCompleted(ByVal arg As Object)
            If (Not (Me.查询评论分类列表CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 查询评论分类列表Completed(Me, New 查询评论分类列表CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class. A cancelled call still raises its Completed event with
        ''' Cancelled set, and reading Result there throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an address counts as a local development endpoint. That decision drives
        ''' both the constructor's credential default and the Url setter's rule.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Is compares references, so only Nothing or the String.Empty instance itself returns
            ' False before parsing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' The Uri constructor throws UriFormatException for a relative or malformed address,
            ' and that exception reaches whichever caller ran the check.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Carries the raw reply array of one completed 注册 call. The error, cancel flag and userState
    ''' are kept by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 注册CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Copied by reference from the InvokeCompletedEventArgs. It may be Nothing when the call
        ''' failed or was cancelled.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws TargetInvocationException wrapping Error when the call failed, or
                ' InvalidOperationException when it was cancelled. Handlers should test Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the service's return value, cast to the same type the synchronous
                ' 注册 returns.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as 注册CompletedEventArgs, holding the reply of a 登录 call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 登录CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Failure or cancellation surfaces here as an exception rather than as a Nothing
                ' result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as 注册CompletedEventArgs, holding the reply of a 访问登记 call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 访问登记CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as 注册CompletedEventArgs, holding the reply of a 建议 call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 建议CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same shape as 注册CompletedEventArgs, holding the reply of a 发表评论 call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 发表评论CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same as the other args classes except that Result is a DataTable.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 查询评论列表CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast returns Nothing when the service sent no table. Handlers should check
                ' for that before using rows.
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Holds the DataTable reply of the parameterless 查询评论分类列表 call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 查询评论分类列表CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataTable
            Get
                ' As in the other args classes, an error or cancellation throws here before
                ' element 0 is read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Data.DataTable)
            End Get
        End Property
    End Class
    
End Namespace
