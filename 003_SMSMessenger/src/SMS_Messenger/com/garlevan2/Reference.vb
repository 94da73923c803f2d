' Wraps a SOAP web service with one operation, Smscreditleft, which sends a user-code string and
' returns a string, either synchronously or through the event-based asynchronous pattern. Unlike a
' proxy that sets its own address, the constructor leaves Url at the base default and only decides
' whether default credentials should be inferred for it. Shadowed Url and UseDefaultCredentials
' properties share a flag recording whether that credential choice was explicit. Asynchronous
' completions are routed through one cached callback into SmscreditleftCompletedEventArgs, whose
' Result rethrows errors or cancellation before returning the reply string.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMS_Messenger.com.garlevan2
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SmscreditsSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Smscredits
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Callback passed to InvokeAsync; assigned on the first asynchronous call and kept for the
        ''' lifetime of the proxy.
        ''' </summary>
        Private SmscreditleftOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Tracks whether UseDefaultCredentials was set by a caller (True) or inferred from a local
        ''' endpoint (False); only the inferred case is reversed when Url changes.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Checks the base default Url; a localhost endpoint on port 1024 or above enables
            ' default credentials as an inferred setting.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Reset after the property set, since the shadowed setter just marked the choice
                ' as explicit.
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
                ' Clears default credentials only when all three hold: the old address was local,
                ' the credential choice was inferred, and the new address is not local.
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
                ' Once set here, later Url changes leave the credential setting alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event SmscreditleftCompleted As SmscreditleftCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Smscreditleft", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Smscreditleft(ByVal usercodexml As String) As String
            ' Synchronous round trip; the single string reply is the first element of the returned
            ' array.
            Dim results() As Object = Me.Invoke("Smscreditleft", New Object() {usercodexml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SmscreditleftAsync(ByVal usercodexml As String)
            Me.SmscreditleftAsync(usercodexml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SmscreditleftAsync(ByVal usercodexml As String, ByVal userState As Object)
            ' Lazy creation avoids building a delegate for proxies that only use the blocking
            ' call.
            If (Me.SmscreditleftOperationCompleted Is Nothing) Then
                Me.SmscreditleftOperationCompleted = AddressOf Me.OnSmscreditleftOperationCompleted
            End If
            Me.InvokeAsync("Smscreditleft", New Object() {usercodexml}, Me.SmscreditleftOperationCompleted, userState)
        End Sub
        
        Private Sub OnSmscreditleftOperationCompleted(ByVal arg As Object)
            ' Skips all work when nobody has subscribed to SmscreditleftCompleted.
            If (Not (Me.SmscreditleftCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Carries results, error, cancellation flag and user state over so the handler can
                ' match the reply to its request.
                RaiseEvent SmscreditleftCompleted(Me, New SmscreditleftCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns False for Nothing or empty input without parsing; otherwise True only for
        ''' localhost, in any letter case, with port 1024 or higher, and a non-absolute string
        ''' throws from the Uri constructor.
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
    Public Class SmscreditleftCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Rethrows the call's exception, or signals cancellation, before the results array
                ' is touched.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace
