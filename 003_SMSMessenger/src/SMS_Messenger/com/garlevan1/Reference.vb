' Wraps a SOAP web service with one operation, parsefile, which sends a string and returns a
' string, either by a blocking call or by the event-based asynchronous pattern. The constructor
' points the proxy at a fixed endpoint. Url and UseDefaultCredentials hide the base properties so
' a private flag can tell whether default credentials were switched on automatically for a local
' endpoint or chosen by the caller. Asynchronous calls pass a lazily created callback to
' InvokeAsync. That callback wraps the base completion data in parsefileCompletedEventArgs and
' raises parsefileCompleted, whose Result rethrows any failure before returning the reply.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMS_Messenger.com.garlevan1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SendSmsSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class SendSms
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback given to InvokeAsync; built on the first asynchronous call and
        ''' reused for every later one.
        ''' </summary>
        Private parsefileOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were turned on automatically for a local endpoint;
        ''' any set through UseDefaultCredentials makes it True, which stops the Url setter from
        ''' undoing the caller's choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Assigned through the shadowed Url setter, then classified: only a localhost address
            ' on port 1024 or above turns default credentials on.
            Me.Url = "http://sms-gateway.example/"
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must follow the property set above, because setting UseDefaultCredentials
                ' through the shadowed property marks the choice as explicit.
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
                ' Moving from a local endpoint to a non-local one drops default credentials only
                ' when they were inferred; e.g. going from localhost port 8080 to a remote host
                ' turns them off, while an explicit caller setting is kept.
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
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event parsefileCompleted As parsefileCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/parsefile", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function parsefile(ByVal writexml As String) As String
            ' Blocks until the reply arrives; Invoke returns the response values in order, and the
            ' single string reply sits at index 0.
            Dim results() As Object = Me.Invoke("parsefile", New Object() {writexml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub parsefileAsync(ByVal writexml As String)
            ' A Nothing user state means the completion cannot be told apart from other pending
            ' calls that also used Nothing.
            Me.parsefileAsync(writexml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub parsefileAsync(ByVal writexml As String, ByVal userState As Object)
            ' Created once so repeated asynchronous calls share the same callback instance.
            If (Me.parsefileOperationCompleted Is Nothing) Then
                Me.parsefileOperationCompleted = AddressOf Me.OnparsefileOperationCompleted
            End If
            Me.InvokeAsync("parsefile", New Object() {writexml}, Me.parsefileOperationCompleted, userState)
        End Sub
        
        Private Sub OnparsefileOperationCompleted(ByVal arg As Object)
            ' With no handler attached the result is discarded and no event arguments are built.
            If (Not (Me.parsefileCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent parsefileCompleted(Me, New parsefileCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' True only when the host equals localhost, ignoring case, and the port is 1024 or above;
        ''' Nothing and empty input return False before parsing, while any other non-absolute string
        ''' makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class parsefileCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Response values from the completed call; element 0 holds the string reply.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws if the call failed or was cancelled, so results is read only after a
                ' successful completion.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
