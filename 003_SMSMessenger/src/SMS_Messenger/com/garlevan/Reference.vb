' A SOAP client for one remote operation, Senderid, which sends one string and returns one string,
' either synchronously or through an event. Asynchronous calls go through InvokeAsync with a
' callback that is created once. That callback raises SenderidCompleted with a
' SenderidCompletedEventArgs whose Result surfaces any failure. Url and UseDefaultCredentials hide
' the base members so the class can track whether credentials were chosen by a caller. Default
' credentials are switched on automatically for a localhost endpoint and switched off again when
' the URL later moves elsewhere, unless a caller set them.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SMS_Messenger.com.garlevan
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="senderidSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class senderid
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first asynchronous call and reused by every later one.
        ''' </summary>
        Private SenderidOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Is false only when the constructor enabled credentials for a local URL and no caller has
        ''' assigned UseDefaultCredentials since.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Reads the URL the base constructor already holds. If there is none, the check
            ' returns False and the choice counts as explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' Must come after the assignment above, because the shadowing setter has just set
                ' the flag to true.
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
                ' The old URL is tested before it is replaced. Example: the old URL is on
                ' localhost port 8080, the flag is false, and the new value names a remote host,
                ' so credentials are cleared.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base member directly so the flag stays false.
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
                ' Once a caller assigns this, later Url changes leave the value alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event SenderidCompleted As SenderidCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Senderid", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Senderid(ByVal usercodexml As String) As String
            ' The first element of the results array is the response value.
            Dim results() As Object = Me.Invoke("Senderid", New Object() {usercodexml})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SenderidAsync(ByVal usercodexml As String)
            ' No user state is passed, so handlers receive Nothing in UserState.
            Me.SenderidAsync(usercodexml, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SenderidAsync(ByVal usercodexml As String, ByVal userState As Object)
            If (Me.SenderidOperationCompleted Is Nothing) Then
                Me.SenderidOperationCompleted = AddressOf Me.OnSenderidOperationCompleted
            End If
            Me.InvokeAsync("Senderid", New Object() {usercodexml}, Me.SenderidOperationCompleted, userState)
        End Sub
        
        Private Sub OnSenderidOperationCompleted(ByVal arg As Object)
            ' SenderidCompletedEvent is the event's backing field. It is Nothing when no handler
            ' is attached, and then no event args are built.
            If (Not (Me.SenderidCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SenderidCompleted(Me, New SenderidCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Throws for a string that is not an absolute URI, so a relative URL fails here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Example: localhost on port 80 is not local because 80 is below 1024. LOCALHOST on
            ' port 8080 matches because the comparison ignores case.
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
    Public Class SenderidCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Only this assembly constructs these args, from the InvokeCompletedEventArgs of the
        ''' finished call.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As String
            Get
                ' Throws instead of returning a value if the call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SenderidCompletedEventHandler(ByVal sender As Object, ByVal e As SenderidCompletedEventArgs)
    
End Namespace

Namespace SMS_Messenger.com.garlevan1
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub parsefileCompletedEventHandler(ByVal sender As Object, ByVal e As parsefileCompletedEventArgs)
    
End Namespace

Namespace SMS_Messenger.com.garlevan2
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.42")>  _
    Public Delegate Sub SmscreditleftCompletedEventHandler(ByVal sender As Object, ByVal e As SmscreditleftCompletedEventArgs)
    
End Namespace
