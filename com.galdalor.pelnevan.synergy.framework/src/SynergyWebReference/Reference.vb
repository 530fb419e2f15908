Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SynergyWebReference
    
    ''' <summary>
    ''' Client proxy for the Publish SOAP operation. Publish blocks and returns the ServiceResponse,
    ''' while PublishAsync starts the same call and later raises PublishCompleted with a
    ''' PublishCompletedEventArgs. The credential members keep UseDefaultCredentials tied to whether
    ''' the service address is local.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30128.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="SynergyServicesHttpBinding", [Namespace]:="http://service.raptor.mustang.galdalor.com")>  _
    Public Class SynergyServices
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first PublishAsync and reused for every later asynchronous call.
        ''' </summary>
        Private PublishOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' False only while default credentials were switched on automatically for a local address.
        ''' Any assignment through the UseDefaultCredentials property sets it to True.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            Me.Url = "http://synergytool.example/raptor/RaptorServices"
            ' A local address, meaning localhost on port 1024 or above, turns on default
            ' credentials automatically. The built-in address is not local, so it is marked as
            ' explicit and left alone.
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
                ' When the current address is local, its credentials were set automatically, and
                ' the new address is not local, default credentials are turned off before the
                ' change. Writing through MyBase keeps the explicit flag False.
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
        Public Event PublishCompleted As PublishCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("", RequestNamespace:="http://service.raptor.mustang.galdalor.com", ResponseNamespace:="http://service.raptor.mustang.galdalor.com", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Publish(ByVal Solution As String, ByVal PartnerId As String) As <System.Xml.Serialization.XmlElementAttribute("out")> ServiceResponse
            ' Invoke sends both parameters, in this order, as a wrapped literal Publish request.
            ' The first result is the response element named "out".
            Dim results() As Object = Me.Invoke("Publish", New Object() {Solution, PartnerId})
            Return CType(results(0),ServiceResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub PublishAsync(ByVal Solution As String, ByVal PartnerId As String)
            ' Forwards with Nothing as the user state.
            Me.PublishAsync(Solution, PartnerId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub PublishAsync(ByVal Solution As String, ByVal PartnerId As String, ByVal userState As Object)
            If (Me.PublishOperationCompleted Is Nothing) Then
                Me.PublishOperationCompleted = AddressOf Me.OnPublishOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context, so when the call starts
            ' on a Windows Forms UI thread, the callback and PublishCompleted run back on that
            ' thread.
            Me.InvokeAsync("Publish", New Object() {Solution, PartnerId}, Me.PublishOperationCompleted, userState)
        End Sub
        
        Private Sub OnPublishOperationCompleted(ByVal arg As Object)
            ' Nothing is built when no handler is attached. The results, error, cancellation flag
            ' and user state are copied from the framework's arguments.
            If (Not (Me.PublishCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent PublishCompleted(Me, New PublishCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with the same userState object.
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing address counts as not local.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Text that is not an absolute URI makes the Uri constructor throw UriFormatException.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold: localhost on port 8080 is local, while localhost on the
            ' default HTTP port 80 is not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30128.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.raptor.mustang.galdalor.com")>  _
    Public Class ServiceResponse
        
        ''' <summary>
        ''' Backing value for the FailureDetails element, which may arrive as nil and then stays
        ''' Nothing.
        ''' </summary>
        Private failureDetailsField As String
        
        ''' <summary>
        ''' SUCCESS or FAIL, as sent by the service.
        ''' </summary>
        Private statusField As ReturnStatus
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public Property FailureDetails() As String
            Get
                Return Me.failureDetailsField
            End Get
            Set
                Me.failureDetailsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As ReturnStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30128.1"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class PublishCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Raw results array from the invocation; element 0 holds the response.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        '''<remarks/>
        Public ReadOnly Property Result() As ServiceResponse
            Get
                ' Throws if the call failed or was cancelled: a TargetInvocationException wraps
                ' Error, and a cancelled call gives InvalidOperationException. Check Error and
                ' Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ServiceResponse)
            End Get
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30128.1")>  _
    Public Delegate Sub PublishCompletedEventHandler(ByVal sender As Object, ByVal e As PublishCompletedEventArgs)
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30128.1"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://service.raptor.mustang.galdalor.com")>  _
    Public Enum ReturnStatus
        
        '''<remarks/>
        SUCCESS = 0
        
        '''<remarks/>
        FAIL = 1
    End Enum
    
End Namespace
