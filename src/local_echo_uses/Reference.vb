' A SOAP client for an echo service with two operations, HelloWorld and echo_uses, whose endpoint
' address comes from the application settings. Each operation has a blocking call through Invoke
' and Async overloads that finish by raising a Completed event from a private callback. The
' shadowed Url and UseDefaultCredentials properties share a flag. Default credentials turned on
' automatically for a localhost endpoint on port 1024 or above are dropped when the URL moves
' elsewhere, unless a caller assigned them.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace local_echo_uses
    
    ''' <summary>
    ''' Instance state is the two lazily created completion callbacks and the credentials flag that
    ''' links the constructor, Url and UseDefaultCredentials.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="echoserviceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class echoservice
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first HelloWorldAsync call and reused afterwards.
        ''' echo_usesOperationCompleted below follows the same rule.
        ''' </summary>
        Private HelloWorldOperationCompleted As System.Threading.SendOrPostCallback
        
        Private echo_usesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only when the constructor enabled credentials for a local endpoint. Any assignment
        ''' to UseDefaultCredentials sets it to True for good.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.compute_ipv6_echo_uses_echoservice
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' The shadowed property sets the flag to True, so the next line has to run after
                ' it to record the choice as automatic.
                Me.UseDefaultCredentials = true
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
                ' Example: the flag is False and the old URL is localhost on port 8080. Moving to
                ' another host clears default credentials, while moving to localhost on port 5000
                ' keeps them.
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
                ' Once set, the Url setter can no longer clear the caller's choice.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event HelloWorldCompleted As HelloWorldCompletedEventHandler
        
        Public Event echo_usesCompleted As echo_usesCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/HelloWorld", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HelloWorld() As String
            ' Sends an empty parameter array. The reply's first element is the returned string,
            ' and a service fault makes Invoke throw.
            Dim results() As Object = Me.Invoke("HelloWorld", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub HelloWorldAsync()
            Me.HelloWorldAsync(Nothing)
        End Sub
        
        Public Overloads Sub HelloWorldAsync(ByVal userState As Object)
            ' The delegate is built once per instance. userState is passed unchanged to the
            ' completion args and to CancelAsync matching.
            If (Me.HelloWorldOperationCompleted Is Nothing) Then
                Me.HelloWorldOperationCompleted = AddressOf Me.OnHelloWorldOperationCompleted
            End If
            Me.InvokeAsync("HelloWorld", New Object(-1) {}, Me.HelloWorldOperationCompleted, userState)
        End Sub
        
        Private Sub OnHelloWorldOperationCompleted(ByVal arg As Object)
            ' Skips building args when no handler is attached to HelloWorldCompleted.
            If (Not (Me.HelloWorldCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent HelloWorldCompleted(Me, New HelloWorldCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/echo_uses", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub echo_uses(ByVal ds As DataSet, ByVal pass As String)
            ' The DataSet and pass go out in this order, and the empty reply is discarded.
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
                ' With no result to carry, errors and cancellation reach the handler only through
                ' e.Error and e.Cancelled.
                RaiseEvent echo_usesCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call started with this userState. Its event then fires with
            ' Cancelled set.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Localhost on port 8080 gives True, while localhost on the default port 80, or any
            ' other host, gives False. A malformed URL makes the Uri constructor throw.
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
    Public Class HelloWorldCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, before element 0 of the reply is
                ' read.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' The handler's sender is the echoservice instance that raised HelloWorldCompleted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub echo_usesCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
