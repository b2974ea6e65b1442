' Client proxy for a SOAP web service with four operations: one returns a string, one an XmlNode,
' one a byte array from five arguments, and one an array of Long from a single path string. Each
' operation has a blocking form and an Async form. The blocking form calls Invoke and casts the
' first result element. The Async form calls InvokeAsync with a callback created on first use, and
' that callback wraps the result in a typed event-args class and raises the matching Completed
' event. The endpoint URL comes from application settings. The Url and UseDefaultCredentials
' properties share a flag so that default credentials switched on automatically for a localhost
' endpoint are switched off again when the URL moves away, unless the caller chose them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LocalhostBooklibrary
    
    ''' <summary>
    ''' Every operation goes through the SoapHttpClientProtocol base, which builds document/literal
    ''' wrapped messages from each method's attributes. The method-name string passed to Invoke or
    ''' InvokeAsync must match the attributed method's name, because the base uses that name to find
    ''' the method's SOAP metadata.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="BookLibrarySoap", [Namespace]:="http://alritia.com/")>  _
    Public Class BookLibrary
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' One callback delegate per operation, created on the first async call and reused
        ''' afterwards, so repeated calls share one delegate.
        ''' </summary>
        Private 重新生成图书目录列表文件OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 加载图书目录列表文件OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取特定图书的特定页OperationCompleted As System.Threading.SendOrPostCallback
        
        Private 获取页长集合OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller assigns UseDefaultCredentials, or when the constructor's URL is not
        ''' local. The Url setter turns default credentials off by itself only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowing Url setter below, so the base URL is stored before the
            ' next line examines it.
            Me.Url = Global.AlriTia.midalix.浏览器.应用程序.图书馆控件库.My.MySettings.Default.AlriTia_midalix_浏览器_应用程序_图书馆控件库_LocalhostBooklibrary_BookLibrary
            ' Example: host localhost on port 8080 counts as local, so default credentials are
            ' switched on. Any other URL marks the choice as explicit and leaves credentials as
            ' the base set them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the line above, because the shadowing setter just set the flag
                ' to True. Resetting it marks this credential choice as automatic, so a later move
                ' to a remote URL can undo it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Turns credentials off only when leaving a local URL for a non-local one and no
                ' caller set them. Example: localhost:8080 to a remote host turns them off, while
                ' localhost:8080 to localhost:9090 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the explicit flag stays False.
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
                ' Any assignment through this property counts as an explicit choice, even one that
                ' repeats the current value, and stops the Url setter from changing credentials
                ' later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event 重新生成图书目录列表文件Completed As 重新生成图书目录列表文件CompletedEventHandler
        
        '''<remarks/>
        Public Event 加载图书目录列表文件Completed As 加载图书目录列表文件CompletedEventHandler
        
        '''<remarks/>
        Public Event 获取特定图书的特定页Completed As 获取特定图书的特定页CompletedEventHandler
        
        '''<remarks/>
        Public Event 获取页长集合Completed As 获取页长集合CompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/重新生成图书目录列表文件", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 重新生成图书目录列表文件() As String
            ' The operation takes no parameters, so an empty argument array is sent. Element 0 of
            ' the response array holds the return value.
            Dim results() As Object = Me.Invoke("重新生成图书目录列表文件", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub 重新生成图书目录列表文件Async()
            ' Passes Nothing as user state, so a Completed handler cannot tell overlapping calls
            ' apart by their state.
            Me.重新生成图书目录列表文件Async(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub 重新生成图书目录列表文件Async(ByVal userState As Object)
            ' Binds the completion callback once. The base posts to it when the call finishes.
            If (Me.重新生成图书目录列表文件OperationCompleted Is Nothing) Then
                Me.重新生成图书目录列表文件OperationCompleted = AddressOf Me.On重新生成图书目录列表文件OperationCompleted
            End If
            Me.InvokeAsync("重新生成图书目录列表文件", New Object(-1) {}, Me.重新生成图书目录列表文件OperationCompleted, userState)
        End Sub
        
        Private Sub On重新生成图书目录列表文件OperationCompleted(ByVal arg As Object)
            ' Raises the event only when a handler is attached. Without one, the result and any
            ' error go nowhere.
            If (Not (Me.重新生成图书目录列表文件CompletedEvent) Is Nothing) Then
                ' The cast expects the base to pass InvokeCompletedEventArgs to this callback.
                ' Results, Error, Cancelled and UserState are handed on to the typed args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 重新生成图书目录列表文件Completed(Me, New 重新生成图书目录列表文件CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/加载图书目录列表文件", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 加载图书目录列表文件() As System.Xml.XmlNode
            ' Same pattern as the string operation, with the response element deserialized as an
            ' XmlNode.
            Dim results() As Object = Me.Invoke("加载图书目录列表文件", New Object(-1) {})
            Return CType(results(0),System.Xml.XmlNode)
        End Function
        
        '''<remarks/>
        Public Overloads Sub 加载图书目录列表文件Async()
            Me.加载图书目录列表文件Async(Nothing)
        End Sub
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取特定图书的特定页", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取特定图书的特定页(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' Arguments are boxed in declared order, and that order must match this method's
            ' parameter list, which the base uses to build the request elements. The return value
            ' travels as base64 text and arrives here already decoded into bytes.
            Dim results() As Object = Me.Invoke("获取特定图书的特定页", New Object() {图书相对路径, 首端位置, 末端位置, 用户名, 页码})
            Return CType(results(0),Byte())
        End Function
        
        '''<remarks/>
        Public Overloads Sub 获取特定图书的特定页Async(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer)
            Me.获取特定图书的特定页Async(图书相对路径, 首端位置, 末端位置, 用户名, 页码, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub 获取特定图书的特定页Async(ByVal 图书相对路径 As String, ByVal 首端位置 As Long, ByVal 末端位置 As Long, ByVal 用户名 As String, ByVal 页码 As Integer, ByVal userState As Object)
            If (Me.获取特定图书的特定页OperationCompleted Is Nothing) Then
                Me.获取特定图书的特定页OperationCompleted = AddressOf Me.On获取特定图书的特定页OperationCompleted
            End If
            ' Sends the same five values in the same order as the blocking form, along with the
            ' cached callback and the caller's state.
            Me.InvokeAsync("获取特定图书的特定页", New Object() {图书相对路径, 首端位置, 末端位置, 用户名, 页码}, Me.获取特定图书的特定页OperationCompleted, userState)
        End Sub
        
        Private Sub On获取特定图书的特定页OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取特定图书的特定页CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取特定图书的特定页Completed(Me, New 获取特定图书的特定页CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://alritia.com/获取页长集合", RequestNamespace:="http://alritia.com/", ResponseNamespace:="http://alritia.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function 获取页长集合(ByVal 图书相对路径 As String) As Long()
            ' The single path argument is sent. The first response element is cast to a Long
            ' array.
            Dim results() As Object = Me.Invoke("获取页长集合", New Object() {图书相对路径})
            Return CType(results(0),Long())
        End Function
        
        '''<remarks/>
        Public Overloads Sub 获取页长集合Async(ByVal 图书相对路径 As String)
            Me.获取页长集合Async(图书相对路径, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub 获取页长集合Async(ByVal 图书相对路径 As String, ByVal userState As Object)
            If (Me.获取页长集合OperationCompleted Is Nothing) Then
                Me.获取页长集合OperationCompleted = AddressOf Me.On获取页长集合OperationCompleted
            End If
            ' Uses the cached callback, so completion arrives through the matching Completed
            ' event.
            Me.InvokeAsync("获取页长集合", New Object() {图书相对路径}, Me.获取页长集合OperationCompleted, userState)
        End Sub
        
        Private Sub On获取页长集合OperationCompleted(ByVal arg As Object)
            If (Not (Me.获取页长集合CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent 获取页长集合Completed(Me, New 获取页长集合CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base, which cancels the pending call registered under this
            ' userState. The Completed event then reports it as cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A null or empty URL means there is no endpoint, so it is not treated as local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' System.Uri needs an absolute URL here; a relative or malformed one throws
            ' UriFormatException.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 重新生成图书目录列表文件CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response array from the base. Element 0 holds the operation's return value.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only the proxy builds these. The error and cancelled flag go to
        ''' AsyncCompletedEventArgs, which Result checks before reading.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws TargetInvocationException wrapping the error if the call failed, or
                ' InvalidOperationException if it was cancelled, so a failed call never yields a
                ' value.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class 加载图书目录列表文件CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response. Element 0 is the XmlNode the service returned.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As System.Xml.XmlNode
            Get
                ' Throws on error or cancellation before casting, the same as the string variant.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),System.Xml.XmlNode)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class 获取特定图书的特定页CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response. Element 0 is the decoded byte array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Byte()
            Get
                ' Throws on error or cancellation instead of returning bytes from a failed call.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Class 获取页长集合CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw response. Element 0 is the Long array.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As Long()
            Get
                ' Throws on error or cancellation before the cast, so callers should read Error or
                ' Cancelled first if they want to avoid exceptions.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Long())
            End Get
        End Property
    End Class
End Namespace
