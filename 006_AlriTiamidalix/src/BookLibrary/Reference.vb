' Wraps four remote SOAP operations behind a client proxy, each with a blocking call and an
' event-based asynchronous pair. Two operations take no arguments and return a string and an
' XmlNode; one sends a path string, two Long bounds, a user string and an Integer and receives
' bytes; one sends a path string and receives a Long array. Each async call stores a lazily
' created callback, starts InvokeAsync, and on completion wraps the base results in a matching
' CompletedEventArgs class before raising the operation's event. The endpoint URL and the
' credential flag share state, so changing Url can switch off default credentials that the
' constructor enabled.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace BookLibrary
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BookLibrarySoap", [Namespace]:="http://alritia.com/")>  _
    Partial Public Class BookLibrary
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each of these four callbacks is created on the first async call for its operation and
        ''' reused afterwards, so InvokeAsync always receives the same delegate instance.
        ''' </summary>
        Private 重新生成图书目录列表文件OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 加载图书目录列表文件OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取特定图书的特定页OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取页长集合OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials has been set through this class's property or the
        ''' endpoint started out non-local; while false, the Url setter may turn default credentials
        ''' off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint comes from application settings, so the proxy targets that address
            ' unless Url is reassigned after construction.
            Me.Url = Global.AlriTia.midalix.浏览器.应用程序.图书馆控件库.My.MySettings.Default.图书馆类库_BookLibrary_BookLibrary
            ' Default credentials are enabled only for a localhost endpoint on a port of 1024 or
            ' above, and the flag stays false so a later move to a remote URL can undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marking a remote endpoint as explicit means later Url changes never touch
                ' UseDefaultCredentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The check reads MyBase.Url before the new value is stored; for example, moving
                ' from localhost on port 8080 to a remote host, with the credentials never set by
                ' hand, turns default credentials off.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even of the current value, pins the credentials so the Url
                ' setter leaves them alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event 重新生成图书目录列表文件Completed As 重新生成图书目录列表文件CompletedEventHandler
        
        Public Event 加载图书目录列表文件Completed As 加载图书目录列表文件CompletedEventHandler
        
        Public Event 获取特定图书的特定页Completed As 获取特定图书的特定页CompletedEventHandler
        
        Public Event 获取页长集合Completed As 获取页长集合CompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/重新生成图书目录列表文件", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 重新生成图书目录列表文件() As String
            ' The empty argument array matches an operation with no parameters; element 0 of the
            ' returned array carries the response value.
            Dim results() As Object = Me.Invoke("重新生成图书目录列表文件", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub 重新生成图书目录列表文件Async()
            Me.重新生成图书目录列表文件Async(Nothing)
        End Sub
        
        Public Overloads Sub 重新生成图书目录列表文件Async(ByVal userState As Object)
            ' Binding the delegate here instead of in the constructor means operations that are
            ' never called asynchronously never allocate one.
            If (Me.重新生成图书目录列表文件OperationCompleted Is Nothing) Then
                Me.重新生成图书目录列表文件OperationCompleted = AddressOf Me.On重新生成图书目录列表文件OperationCompleted
            End If
            ' userState is handed back in the completion event and is also the key CancelAsync
            ' uses to find this call, so concurrent calls need distinct states.
            Me.InvokeAsync("重新生成图书目录列表文件", New Object(-1) {}, Me.重新生成图书目录列表文件OperationCompleted, userState)
        End Sub
        
        Private Sub On重新生成图书目录列表文件OperationCompleted(ByVal arg As Object)
            ' With no handler attached the completion is dropped, including any error or
            ' cancellation it carries.
            If (Not (Me.重新生成图书目录列表文件CompletedEvent) Is Nothing) Then
                ' The base class always passes InvokeCompletedEventArgs here, so the cast copies
                ' its results, error, cancellation flag and user state into the typed event args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 重新生成图书目录列表文件Completed(Me, New 重新生成图书目录列表文件CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/加载图书目录列表文件", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 加载图书目录列表文件() As System.Xml.XmlNode
            Dim results() As Object = Me.Invoke("加载图书目录列表文件", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        Public Overloads Sub 加载图书目录列表文件Async()
            Me.加载图书目录列表文件Async(Nothing)
        End Sub
        
        Public Overloads Sub 加载图书目录列表文件Async(ByVal userState As Object)
            If (Me.加载图书目录列表文件OperationCompleted Is Nothing) Then
                Me.加载图书目录列表文件OperationCompleted = AddressOf Me.On加载图书目录列表文件OperationCompleted
            End If
            Me.InvokeAsync("加载图书目录列表文件", New Object(-1) {}, Me.加载图书目录列表文件OperationCompleted, userState)
        End Sub
        
        Private Sub On加载图书目录列表文件OperationCompleted(ByVal arg As Object)
            If (Not (Me.加载图书目录列表文件CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 加载图书目录列表文件Completed(Me, New 加载图书目录列表文件CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取特定图书的特定页", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取特定图书的特定页(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Argument order in the array must match the parameter order of the remote operation,
            ' because the wrapped SOAP body is built positionally from it; the byte result travels
            ' as base64Binary.
            Dim results() As Object = Me.Invoke("获取特定图书的特定页", New Object() {图书相对路径, 首端位置, 末端位置, 用户名, 页码})
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub 获取特定图书的特定页Async(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer)
            Me.获取特定图书的特定页Async(图书相对路径, 首端位置, 末端位置, 用户名, 页码, Nothing)
        End Sub
        
        Public Overloads Sub 获取特定图书的特定页Async(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer, ByVal userState As Object)
            If (Me.获取特定图书的特定页OperationCompleted Is Nothing) Then
                Me.获取特定图书的特定页OperationCompleted = AddressOf Me.On获取特定图书的特定页OperationCompleted
            End If
            ' The five arguments are packed in the same order as the blocking call, so both paths
            ' send identical requests.
            Me.InvokeAsync("获取特定图书的特定页", New Object() {图书相对路径, 首端位置, 末端位置, 用户名, 页码}, Me.获取特定图书的特定页OperationCompleted, userState)
        End Sub
        
        Private Sub On获取特定图书的特定页OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取特定图书的特定页CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取特定图书的特定页Completed(Me, New 获取特定图书的特定页CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取页长集合", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取页长集合(ByVal 图书相对路径 As String) As Long()
            ' The response element is read back as a Long array; a single path string is the only
            ' input.
            Dim results() As Object = Me.Invoke("获取页长集合", New Object() {图书相对路径})
            Return CType(results(0),Long())
        End Function
        
        Public Overloads Sub 获取页长集合Async(ByVal 图书相对路径 As String)
            Me.获取页长集合Async(图书相对路径, Nothing)
        End Sub
        
        Public Overloads Sub 获取页长集合Async(ByVal 图书相对路径 As String, ByVal userState As Object)
            If (Me.获取页长集合OperationCompleted Is Nothing) Then
                Me.获取页长集合OperationCompleted = AddressOf Me.On获取页长集合OperationCompleted
            End If
            ' The path string is the only request value; the Long array arrives later through the
            ' event's Result.
            Me.InvokeAsync("获取页长集合", New Object() {图书相对路径}, Me.获取页长集合OperationCompleted, userState)
        End Sub
        
        Private Sub On获取页长集合OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取页长集合CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取页长集合Completed(Me, New 获取页长集合CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancellation, which aborts the pending call started with the same
        ''' userState and reports it as cancelled.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Nothing is answered with false before parsing; any other string goes through New Uri,
        ''' which throws for a relative or malformed address.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold: localhost on port 8080 gives true, localhost on port 80
            ' gives false, and a loopback IP address on 8080 gives false because only the host
            ' name text is compared.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class 重新生成图书目录列表文件CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the response values of the finished call; index 0 is the string the operation
        ''' returned.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Reading Result after a failed or cancelled call throws instead of returning a
                ' value, so handlers should check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class 加载图书目录列表文件CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Stores the completed call's values, with the returned XmlNode at index 0.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Xml.XmlNode
            Get
                ' Throws if the call failed or was cancelled, so the cast below only runs on a
                ' successful response.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlNode)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class 获取特定图书的特定页CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Keeps the completed call's values; index 0 is the decoded byte array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Accessing Result rethrows the call's failure or reports cancellation before the
                ' byte array is cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class 获取页长集合CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Retains the completed call's values, where index 0 is the Long array sent back by the
        ''' service.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long()
            Get
                ' Failure or cancellation surfaces here as an exception, so the Long array is read
                ' only after a successful call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long())
            End Get
        End Property
    End Class
    
End Namespace
