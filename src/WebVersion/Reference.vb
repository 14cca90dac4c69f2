' Provides a SOAP client for a remote operation that takes no arguments and returns a version
' string, either as a blocking call or asynchronously through a completion event. The constructor
' reads the endpoint from application settings. When that endpoint is localhost on port 1024 or
' above, it switches on default credentials implicitly. The shadowing Url setter switches them
' back off when moving away from such an endpoint, unless a caller has set UseDefaultCredentials
' itself. Async calls pass through a lazily created callback that wraps the raw results in an
' event-args object whose Result property rethrows any failure.
Option Strict On
Option Explicit On


Namespace WebVersion
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="CALNETIXServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Partial Public Class CALNETIXService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused by every later one.
        ''' </summary>
        Private GetCALNETIXVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The Url setter may clear credentials only while this is false, which happens only after
        ''' the constructor saw a local endpoint.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.CALNETIX_WebVersion_CALNETIXService
            ' For example, localhost on port 8080 counts as local, while port 80 or any other host
            ' name does not.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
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
                ' Example: with the implicit local setup, changing from localhost:5000 to a remote
                ' host clears default credentials, while changing to another localhost port of
                ' 1024 or more keeps them.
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
                ' Marks the choice as the caller's, so later Url changes never undo it.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event GetCALNETIXVersionCompleted As GetCALNETIXVersionCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/GetCALNETIXVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCALNETIXVersion() As String
            ' The empty array matches the operation's lack of parameters, and the first result
            ' element holds the returned string.
            Dim results() As Object = Me.Invoke("GetCALNETIXVersion", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub GetCALNETIXVersionAsync()
            Me.GetCALNETIXVersionAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCALNETIXVersionAsync(ByVal userState As Object)
            ' The delegate is built only once per proxy instance.
            If (Me.GetCALNETIXVersionOperationCompleted Is Nothing) Then
                Me.GetCALNETIXVersionOperationCompleted = AddressOf Me.OnGetCALNETIXVersionOperationCompleted
            End If
            Me.InvokeAsync("GetCALNETIXVersion", New Object(-1) {}, Me.GetCALNETIXVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCALNETIXVersionOperationCompleted(ByVal arg As Object)
            ' The event-args object is built only when a handler is attached.
            If (Not (Me.GetCALNETIXVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCALNETIXVersionCompleted(Me, New GetCALNETIXVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A non-empty string that is not an absolute URI makes this constructor throw instead
            ' of returning false.
            Dim wsUri As System.Uri = New System.Uri(url)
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
    Partial Public Class GetCALNETIXVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw result array from the async invocation, read only through Result.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws when the call failed or was cancelled, so results(0) is read only after
                ' success.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub GetCALNETIXVersionCompletedEventHandler(ByVal sender As Object, ByVal e As GetCALNETIXVersionCompletedEventArgs)
End Namespace
