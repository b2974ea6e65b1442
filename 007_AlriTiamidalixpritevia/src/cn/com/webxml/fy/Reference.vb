Option Strict Off
Option Explicit On

Imports System

Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cn.com.webxml.fy
    
    ''' <summary>
    ''' Client proxy for the EnglishChinese SOAP service. Every operation has a blocking form, an
    ''' async form, and a Completed event that carries its result.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="EnglishChineseSoap", [Namespace]:="http://WebXml.com.cn/")>  _
    Public Class EnglishChinese
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each callback below is created on the first async call of its operation and reused
        ''' afterwards.
        ''' </summary>
        Private TranslatorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TranslatorStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TranslatorReferStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private TranslatorSentenceStringOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SuggestWordOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMp3OperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen credentials, or when the configured URL is not local.
        ''' While it is true, Url changes leave UseDefaultCredentials alone.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The assignment to Me.Url goes through the shadowing setter below. At that moment
        ''' useDefaultCredentialsSetExplicitly still holds its default of False.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The endpoint is read from application settings.
            Me.Url = My.MySettings.Default.pritevia_cn_com_webxml_fy_EnglishChinese
            ' A localhost service on port 1024 or higher gets the current Windows credentials.
            ' This does not count as the caller's choice, so a later switch to a remote URL can
            ' undo it.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowing UseDefaultCredentials setter, which
                ' sets the flag to True. The next line must come after it to put the flag back to
                ' False. Otherwise the automatic choice would look explicit, and the Url setter
                ' could never revoke it.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local URL the flag is pinned to True at once. After that, no later Url
                ' change, to a local or a remote address, clears UseDefaultCredentials
                ' automatically.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Because this property is declared Shadows, the credential check below runs only when the
        ''' object is referenced as EnglishChinese. Code that holds it as SoapHttpClientProtocol or
        ''' another base type sets MyBase.Url directly and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are turned off only when moving from a local URL to a non-local one,
                ' and only if they were set automatically. This keeps the localhost credentials
                ' from carrying over to a remote host.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes to MyBase rather than Me so the flag stays False. Going through
                    ' Me.UseDefaultCredentials would mark the setting as explicit. Example: the
                    ' old URL is localhost on port 8080, the flag is False and the new URL is
                    ' another host, so credentials are turned off. If the old URL was localhost on
                    ' port 80, it never counted as local, so nothing changes.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The old URL has to be tested above, before this assignment overwrites it.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows has the same effect here as on Url. An assignment made through a base-type
        ''' reference bypasses this setter and leaves the flag untouched.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' Any explicit assignment, true or false, pins the choice against later Url
                ' changes.
                MyBase.UseDefaultCredentials = value
                ' After construction, nothing writes False to this flag, so once it is True it
                ' stays True for the life of the object.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of these events is raised only from its matching On...OperationCompleted method,
        ''' that is, only after an ...Async call. The blocking methods never raise them.
        ''' </summary>
        Public Event TranslatorCompleted As TranslatorCompletedEventHandler
        
        Public Event TranslatorStringCompleted As TranslatorStringCompletedEventHandler
        
        Public Event TranslatorReferStringCompleted As TranslatorReferStringCompletedEventHandler
        
        Public Event TranslatorSentenceStringCompleted As TranslatorSentenceStringCompletedEventHandler
        
        Public Event SuggestWordCompleted As SuggestWordCompletedEventHandler
        
        Public Event GetMp3Completed As GetMp3CompletedEventHandler
        
        ''' <summary>
        ''' The attribute sets the SOAPAction value and the namespaces of the wrapped request and
        ''' response elements, and these must match the service contract. Invoke finds this metadata
        ''' by the method name it is given, so the string passed to Invoke has to match the method
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/Translator", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Translator(ByVal wordKey As String) As System.Data.DataSet
            ' Invoke blocks the calling thread until the response arrives or a SOAP or network
            ' exception is thrown. results(0) holds the return value.
            Dim results() As Object = Me.Invoke("Translator", New Object() {wordKey})
            ' A null result passes through as Nothing. A value of another type makes CType throw.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The one-argument overload passes Nothing as userState, so the completion handler sees
        ''' UserState as Nothing. It cannot tell such calls apart by that value.
        ''' </summary>
        Public Overloads Sub TranslatorAsync(ByVal wordKey As String)
            Me.TranslatorAsync(wordKey, Nothing)
        End Sub
        
        Public Overloads Sub TranslatorAsync(ByVal wordKey As String, ByVal userState As Object)
            If (Me.TranslatorOperationCompleted Is Nothing) Then
                ' Only the first async Translator call creates the delegate; every later call
                ' reuses the same one.
                Me.TranslatorOperationCompleted = AddressOf Me.OnTranslatorOperationCompleted
            End If
            ' This returns at once. Completion is posted through the SynchronizationContext that
            ' was current when the call began, so in Windows Forms the handlers run on the UI
            ' thread.
            Me.InvokeAsync("Translator", New Object() {wordKey}, Me.TranslatorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this once the async call finishes and passes an
        ''' InvokeCompletedEventArgs as arg. The cast below relies on that type.
        ''' </summary>
        Private Sub OnTranslatorOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result is dropped silently, including any error.
            If (Not (Me.TranslatorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation travel in the event args instead of being thrown here.
                RaiseEvent TranslatorCompleted(Me, New TranslatorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as Translator, except the response is a string array instead of a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/TranslatorString", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TranslatorString(ByVal wordKey As String) As String()
            ' This is the blocking form: Invoke returns the deserialized response parts, and
            ' element 0 is the string array.
            Dim results() As Object = Me.Invoke("TranslatorString", New Object() {wordKey})
            ' If the response has no array, the result is Nothing rather than an empty array, so
            ' callers must handle both.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' This passes Nothing as userState; it works the same way as the other single-argument
        ''' async overloads.
        ''' </summary>
        Public Overloads Sub TranslatorStringAsync(ByVal wordKey As String)
            Me.TranslatorStringAsync(wordKey, Nothing)
        End Sub
        
        Public Overloads Sub TranslatorStringAsync(ByVal wordKey As String, ByVal userState As Object)
            ' The delegate is created lazily on the first call, the same way as for Translator.
            If (Me.TranslatorStringOperationCompleted Is Nothing) Then
                Me.TranslatorStringOperationCompleted = AddressOf Me.OnTranslatorStringOperationCompleted
            End If
            ' Completion goes to OnTranslatorStringOperationCompleted through the cached delegate.
            Me.InvokeAsync("TranslatorString", New Object() {wordKey}, Me.TranslatorStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnTranslatorStringOperationCompleted(ByVal arg As Object)
            ' Without a TranslatorStringCompleted subscriber, the result and any error of this
            ' call are discarded.
            If (Not (Me.TranslatorStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array is passed on unchanged; TranslatorStringCompletedEventArgs
                ' casts element 0 to a string array only when Result is read.
                RaiseEvent TranslatorStringCompleted(Me, New TranslatorStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction and the name passed to Invoke differ from the other operations only in
        ''' the operation name; the request carries the one wordKey value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/TranslatorReferString", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TranslatorReferString(ByVal wordKey As String) As String()
            Dim results() As Object = Me.Invoke("TranslatorReferString", New Object() {wordKey})
            ' A null response becomes Nothing; a response of another type makes CType throw
            ' InvalidCastException.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub TranslatorReferStringAsync(ByVal wordKey As String)
            Me.TranslatorReferStringAsync(wordKey, Nothing)
        End Sub
        
        Public Overloads Sub TranslatorReferStringAsync(ByVal wordKey As String, ByVal userState As Object)
            ' The same lazy setup as the other operations; each operation has its own delegate
            ' field, so their callbacks never mix.
            If (Me.TranslatorReferStringOperationCompleted Is Nothing) Then
                Me.TranslatorReferStringOperationCompleted = AddressOf Me.OnTranslatorReferStringOperationCompleted
            End If
            Me.InvokeAsync("TranslatorReferString", New Object() {wordKey}, Me.TranslatorReferStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnTranslatorReferStringOperationCompleted(ByVal arg As Object)
            ' Results are dropped silently when no handler is attached to
            ' TranslatorReferStringCompleted.
            If (Not (Me.TranslatorReferStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TranslatorReferStringCompleted(Me, New TranslatorReferStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This binding works the same way: document/literal, wrapped, with wordKey as the single
        ''' request part.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/TranslatorSentenceString", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TranslatorSentenceString(ByVal wordKey As String) As String()
            Dim results() As Object = Me.Invoke("TranslatorSentenceString", New Object() {wordKey})
            ' Element 0 of the response is cast to a string array; Nothing passes through as
            ' Nothing.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub TranslatorSentenceStringAsync(ByVal wordKey As String)
            Me.TranslatorSentenceStringAsync(wordKey, Nothing)
        End Sub
        
        Public Overloads Sub TranslatorSentenceStringAsync(ByVal wordKey As String, ByVal userState As Object)
            ' The completion delegate is created once and reused, the same as for the other
            ' operations.
            If (Me.TranslatorSentenceStringOperationCompleted Is Nothing) Then
                Me.TranslatorSentenceStringOperationCompleted = AddressOf Me.OnTranslatorSentenceStringOperationCompleted
            End If
            Me.InvokeAsync("TranslatorSentenceString", New Object() {wordKey}, Me.TranslatorSentenceStringOperationCompleted, userState)
        End Sub
        
        Private Sub OnTranslatorSentenceStringOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached; otherwise any error from the
            ' call goes unseen.
            If (Not (Me.TranslatorSentenceStringCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent TranslatorSentenceStringCompleted(Me, New TranslatorSentenceStringCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This wraps the same single wordKey parameter as the translator operations; only the
        ''' SOAPAction and the operation name differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/SuggestWord", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SuggestWord(ByVal wordKey As String) As String()
            Dim results() As Object = Me.Invoke("SuggestWord", New Object() {wordKey})
            ' The cast to a string array throws if the service returns another type; Nothing
            ' passes through.
            Return CType(results(0),String())
        End Function
        
        Public Overloads Sub SuggestWordAsync(ByVal wordKey As String)
            Me.SuggestWordAsync(wordKey, Nothing)
        End Sub
        
        Public Overloads Sub SuggestWordAsync(ByVal wordKey As String, ByVal userState As Object)
            ' The completion delegate is created lazily on the first SuggestWordAsync call.
            If (Me.SuggestWordOperationCompleted Is Nothing) Then
                Me.SuggestWordOperationCompleted = AddressOf Me.OnSuggestWordOperationCompleted
            End If
            Me.InvokeAsync("SuggestWord", New Object() {wordKey}, Me.SuggestWordOperationCompleted, userState)
        End Sub
        
        Private Sub OnSuggestWordOperationCompleted(ByVal arg As Object)
            ' Without a SuggestWordCompleted subscriber, the finished call leaves no trace.
            If (Not (Me.SuggestWordCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SuggestWordCompleted(Me, New SuggestWordCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The audio travels base64-encoded in the XML and arrives as raw bytes. The encoding grows
        ''' the payload by a third: every 3 bytes become 4 characters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://WebXml.com.cn/GetMp3", RequestNamespace:="http://WebXml.com.cn/", ResponseNamespace:="http://WebXml.com.cn/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMp3(ByVal Mp3 As String) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' The Mp3 string is the only request part and is sent as given.
            Dim results() As Object = Me.Invoke("GetMp3", New Object() {Mp3})
            ' Worked size: a 3,000-byte clip travels as 4,000 base64 characters and is decoded
            ' back to 3,000 bytes before this cast. A null response returns Nothing.
            Return CType(results(0),Byte())
        End Function
        
        Public Overloads Sub GetMp3Async(ByVal Mp3 As String)
            Me.GetMp3Async(Mp3, Nothing)
        End Sub
        
        Public Overloads Sub GetMp3Async(ByVal Mp3 As String, ByVal userState As Object)
            ' The callback for GetMp3 is cached in its own field, the same as for the other
            ' operations.
            If (Me.GetMp3OperationCompleted Is Nothing) Then
                Me.GetMp3OperationCompleted = AddressOf Me.OnGetMp3OperationCompleted
            End If
            Me.InvokeAsync("GetMp3", New Object() {Mp3}, Me.GetMp3OperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMp3OperationCompleted(ByVal arg As Object)
            ' The bytes are dropped when no GetMp3Completed handler is attached.
            If (Not (Me.GetMp3CompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The byte array stays inside the results array until a handler reads Result.
                RaiseEvent GetMp3Completed(Me, New GetMp3CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels only the pending call that was started with this same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' If a Completed event arrives for a cancelled call, its Cancelled flag is True, and
            ' reading Result throws instead of returning data.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL counts as remote.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' For a missing URL, the constructor therefore takes the non-local branch, and the
                ' Url setter treats it as remote on either side of a change.
                Return false
            End If
            ' A relative or malformed URL throws UriFormatException here, and the exception
            ' propagates out of the constructor or the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' The default ports for http (80) and https (443) are both below 1024, so URLs on
            ' standard ports never count as local, even on localhost.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Result holder for TranslatorCompleted. The classes below follow the same pattern, each with
    ''' its own result type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TranslatorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' This holds the response parts handed over by the completion callback; only element 0 is
        ''' read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The constructor is Friend, so instances come only from this assembly, here from
        ''' OnTranslatorOperationCompleted.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                ' Throws if the call failed or was cancelled, so handlers should check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' Because the exception check runs first, this cast is reached only for a call
                ' that succeeded and was not cancelled.
                Return CType(Me.results(0),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This result holder matches TranslatorStringCompleted; only the type of Result differs from
    ''' the Translator version.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TranslatorStringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' It is created only by OnTranslatorStringOperationCompleted, which passes the error,
        ''' cancel flag and userState on to the base class.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' This throws when Error is set or Cancelled is True; on success it does nothing.
                Me.RaiseExceptionIfNecessary
                ' A null array in the response becomes Nothing here.
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This holder carries the TranslatorReferString response to TranslatorReferStringCompleted
    ''' handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TranslatorReferStringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Reading Result after a failed or cancelled call throws rather than returning
                ' Nothing.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This holder carries the TranslatorSentenceString response to its Completed handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TranslatorSentenceStringCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' The check comes before the cast, so a failed call never reaches results(0).
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This holder carries the SuggestWord response to SuggestWordCompleted handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SuggestWordCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String()
            Get
                ' Reading Result rethrows the call's failure as an exception.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' This holder carries the decoded GetMp3 audio bytes to GetMp3Completed handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetMp3CompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Byte()
            Get
                ' Handlers that read Result on a cancelled download get an exception, not an empty
                ' array.
                Me.RaiseExceptionIfNecessary
                ' The bytes are returned as decoded from base64; a null response gives Nothing.
                Return CType(Me.results(0),Byte())
            End Get
        End Property
    End Class
End Namespace
