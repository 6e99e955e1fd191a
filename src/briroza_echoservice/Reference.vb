' A SOAP client for an echo service whose endpoint address is read from the application settings.
' Each remote operation has a blocking method that calls Invoke and unpacks the first reply
' element. Each operation also has a pair of Async overloads that call InvokeAsync and later raise
' a matching Completed event through a private callback. Url and UseDefaultCredentials shadow the
' base properties and share one flag. Default credentials are switched on automatically only for a
' localhost endpoint on port 1024 or above, and are switched off again when the URL moves away,
' unless a caller set them. The EventArgs classes carry typed results, and the delegates fix each
' event's signature.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace briroza_echoservice
    
    ''' <summary>
    ''' The binding attribute supplies the SOAP binding name and namespace that Invoke uses.
    ''' Per-instance state is the five cached completion callbacks plus the credentials flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="echoserviceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class echoservice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This field and the next four each stay Nothing until the first Async call for their
        ''' operation. That call fills the field, and every later call reuses the same delegate
        ''' instead of creating a new one.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private echo_usesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private donationware_downloadOperationCompleted As System.Threading.SendOrPostCallback
        
        Private donationware_download_totalOperationCompleted As System.Threading.SendOrPostCallback
        
        Private donationware_download_countriesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically for a local endpoint.
        ''' True once any caller has assigned UseDefaultCredentials, or when the configured endpoint
        ''' was not local. Only the False state lets the Url setter clear the credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning through the shadowed Url property runs its setter, so the credentials rule
            ' applies even to the initial address.
            Me.Url = My.MySettings.Default.compute_ipv6_briroza_echoservice_echoservice
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which sets the flag to True,
                ' so the next line must come after it to mark the choice as automatic; swapped,
                ' the flag would end up True.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a remote endpoint the flag is True from the start, so later Url changes
                ' never touch the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three tests must hold before credentials are cleared. Example: the flag is
                ' False, and the old URL is localhost on port 8080. A new URL on another host at
                ' port 80 turns default credentials off. A new URL at localhost port 5000 leaves
                ' them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is replaced only after the old value has been used in the test
                ' above.
                MyBase.Url = value
            End Set
        End Property
        
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment counts as explicit, even one that repeats the current value, and
                ' it stops the Url setter from clearing credentials later.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' These events are raised only from the private On...OperationCompleted methods. Those
        ''' methods run when InvokeAsync posts the finished call back through the cached callback.
        ''' </summary>
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event echo_usesCompleted As echo_usesCompletedEventHandler
        
        Public Event donationware_downloadCompleted As donationware_downloadCompletedEventHandler
        
        Public Event donationware_download_totalCompleted As donationware_download_totalCompletedEventHandler
        
        Public Event donationware_download_countriesCompleted As donationware_download_countriesCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' New Object(-1) {} is a zero-length array, so the request carries no parameters.
            ' Invoke throws if the service returns a fault, and element 0 of the reply is the
            ' returned string.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' userState travels with the call into the completion args, and CancelAsync uses it to
        ''' pick this call out. The one-argument overload above passes Nothing.
        ''' </summary>
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' Reads the event's implicit backing field, so no EventArgs object is built when no
            ' handler is attached.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is kept. HelloWorldCompletedEventArgs.Result takes
                ' element 0 only when a handler reads it.
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/echo_uses", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub echo_uses(ByVal ds As DataSet, ByVal pass As String)
            ' The DataSet and pass are sent as wrapped parameters in this order. The operation
            ' returns nothing, so Invoke's result array is discarded.
            Me.Invoke("echo_uses", New Object() {ds, pass})
        End Sub
        
        Public Overloads Sub echo_usesAsync(ByVal ds As DataSet, ByVal pass As String)
            Me.echo_usesAsync(ds, pass, Nothing)
        End Sub
        
        Public Overloads Sub echo_usesAsync(ByVal ds As DataSet, ByVal pass As String, ByVal userState As Object)
            If (Me.echo_usesOperationCompleted Is Nothing) Then
                Me.echo_usesOperationCompleted = AddressOf Me.Onecho_usesOperationCompleted
            End If
            Me.InvokeAsync("echo_uses", New Object() {ds, pass}, Me.echo_usesOperationCompleted, userState)
        End Sub
        
        Private Sub Onecho_usesOperationCompleted(ByVal arg As Object)
            If (Not (Me.echo_usesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no return value the handler gets plain AsyncCompletedEventArgs. A failure
                ' reaches it only through e.Error, and a cancellation through e.Cancelled.
                RaiseEvent echo_usesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/donationware_download", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub donationware_download(ByVal _apps As String, ByVal pass As String)
            ' Sends _apps and pass in that order. The reply has no value to unpack, so the call
            ' only succeeds or throws.
            Me.Invoke("donationware_download", New Object() {_apps, pass})
        End Sub
        
        Public Overloads Sub donationware_downloadAsync(ByVal _apps As String, ByVal pass As String)
            Me.donationware_downloadAsync(_apps, pass, Nothing)
        End Sub
        
        Public Overloads Sub donationware_downloadAsync(ByVal _apps As String, ByVal pass As String, ByVal userState As Object)
            If (Me.donationware_downloadOperationCompleted Is Nothing) Then
                Me.donationware_downloadOperationCompleted = AddressOf Me.Ondonationware_downloadOperationCompleted
            End If
            ' Same lazy callback and userState handling as the other Async methods, with the two
            ' string parameters in the same order as the blocking call.
            Me.InvokeAsync("donationware_download", New Object() {_apps, pass}, Me.donationware_downloadOperationCompleted, userState)
        End Sub
        
        Private Sub Ondonationware_downloadOperationCompleted(ByVal arg As Object)
            If (Not (Me.donationware_downloadCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent donationware_downloadCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/donationware_download_total", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function donationware_download_total(ByVal _apps As String, ByVal pass As String) As Integer
            Dim results() As Object = Me.Invoke("donationware_download_total", New Object() {_apps, pass})
            ' The first reply element is unboxed to Integer. CType turns a Nothing element into 0
            ' rather than throwing.
            Return CType(results(0),Integer)
        End Function
        
        Public Overloads Sub donationware_download_totalAsync(ByVal _apps As String, ByVal pass As String)
            Me.donationware_download_totalAsync(_apps, pass, Nothing)
        End Sub
        
        Public Overloads Sub donationware_download_totalAsync(ByVal _apps As String, ByVal pass As String, ByVal userState As Object)
            If (Me.donationware_download_totalOperationCompleted Is Nothing) Then
                Me.donationware_download_totalOperationCompleted = AddressOf Me.Ondonationware_download_totalOperationCompleted
            End If
            Me.InvokeAsync("donationware_download_total", New Object() {_apps, pass}, Me.donationware_download_totalOperationCompleted, userState)
        End Sub
        
        Private Sub Ondonationware_download_totalOperationCompleted(ByVal arg As Object)
            If (Not (Me.donationware_download_totalCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw results to donationware_download_totalCompletedEventArgs, whose
                ' Result performs the Integer conversion.
                RaiseEvent donationware_download_totalCompleted(Me, New donationware_download_totalCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/donationware_download_countries", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function donationware_download_countries(ByVal _apps As String, ByVal pass As String) As String
            Dim results() As Object = Me.Invoke("donationware_download_countries", New Object() {_apps, pass})
            ' Same calling convention as donationware_download_total, but the first reply element
            ' is returned as a String, and Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub donationware_download_countriesAsync(ByVal _apps As String, ByVal pass As String)
            Me.donationware_download_countriesAsync(_apps, pass, Nothing)
        End Sub
        
        Public Overloads Sub donationware_download_countriesAsync(ByVal _apps As String, ByVal pass As String, ByVal userState As Object)
            If (Me.donationware_download_countriesOperationCompleted Is Nothing) Then
                Me.donationware_download_countriesOperationCompleted = AddressOf Me.Ondonationware_download_countriesOperationCompleted
            End If
            Me.InvokeAsync("donationware_download_countries", New Object() {_apps, pass}, Me.donationware_download_countriesOperationCompleted, userState)
        End Sub
        
        Private Sub Ondonationware_download_countriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.donationware_download_countriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args let a handler read e.Result as a String instead of casting the
                ' raw array.
                RaiseEvent donationware_download_countriesCompleted(Me, New donationware_download_countriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base implementation. It cancels the pending call started with the
            ' same userState, whose completion then arrives with Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only for a localhost host, compared without case, on port 1024 or higher. For
        ''' example, localhost on port 8080 gives True. Localhost with no port uses the scheme
        ''' default of 80 and gives False, and any other host gives False whatever its port.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw. Through the Url
            ' setter and the constructor, a bad settings value therefore fails here.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' Holds the reply array from InvokeAsync alongside the error, cancellation and userState kept
    ''' by the base class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, so a handler never reads element 0
                ' of an array that may hold no reply.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class donationware_download_totalCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Same guard as HelloWorldCompletedEventArgs.Result. Element 0 is unboxed to Integer, with
        ''' Nothing giving 0.
        ''' </summary>
        Public ReadOnly Property Result() As Integer
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Integer)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class donationware_download_countriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' The guard runs before the cast, so a faulted or cancelled call surfaces as an
                ' exception here rather than as a Nothing string.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' In each delegate, sender is the echoservice instance that raised the event. The two
    ''' operations without a return value use the plain AsyncCompletedEventArgs type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub echo_usesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub donationware_downloadCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub donationware_download_totalCompletedEventHandler(ByVal sender As Object, ByVal e As donationware_download_totalCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub donationware_download_countriesCompletedEventHandler(ByVal sender As Object, ByVal e As donationware_download_countriesCompletedEventArgs)
    
End Namespace
