' Wraps a SOAP web service with two operations, each callable either synchronously through Invoke
' or asynchronously through InvokeAsync. For asynchronous calls, a SendOrPostCallback, created on
' first use, turns the base class's completion into a typed event. The constructor reads the
' endpoint from application settings and turns on default credentials when that endpoint is
' localhost on a port of 1024 or higher. The shadowed Url and UseDefaultCredentials properties
' share a flag, so that moving away from such an endpoint undoes only that automatic choice. The
' event args for the first operation expose its four string results, and each getter first
' rethrows the call's error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace GTL
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GTLSoap", [Namespace]:="http://licencias.example/LicReg")>  _
    Public Class GTL
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        Private _AOperationCompleted As System.Threading.SendOrPostCallback
        
        Private _BOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials count as chosen, either by a caller or by the constructor for a
        ''' non-local endpoint; false only while the constructor's automatic choice for a local
        ''' endpoint stands.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' Assigning Me.Url runs the shadowed setter below rather than the base property
            ' directly.
            Me.Url = Global.ElviLin.My.MySettings.Default.ElviLin_GTL_GTL
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed UseDefaultCredentials setter on the line above has just set the
                ' flag to true, so it must be reset afterwards to mark the credentials as
                ' automatic.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Marking the choice as explicit here means later Url changes never switch
                ' credentials off for this instance.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' This only undoes the constructor's automatic credentials; for example, moving
                ' from localhost on port 8080 to another host with the flag still false turns them
                ' off, while an explicit caller choice is kept. MyBase is used so the flag stays
                ' unchanged.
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
                ' Any caller assignment, true or false, protects the value from the Url setter's
                ' reset.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        Public Event _ACompleted As _ACompletedEventHandler
        
        Public Event _BCompleted As _BCompletedEventHandler
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/LicReg/_A", RequestNamespace:="http://licencias.example/LicReg", ResponseNamespace:="http://licencias.example/LicReg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub _A(ByVal a As String, ByVal b As String, ByVal c As String, ByRef d As String, ByRef e As String, ByRef f As String, ByRef g As String)
            ' All seven values are sent, including the current values of the ByRef ones. The four
            ' results come back in order and overwrite d, e, f and g, while a, b and c are only
            ' sent.
            Dim results() As Object = Me.Invoke("_A", New Object() {a, b, c, d, e, f, g})
            d = CType(results(0),String)
            e = CType(results(1),String)
            f = CType(results(2),String)
            g = CType(results(3),String)
        End Sub
        
        Public Overloads Sub _AAsync(ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal e As String, ByVal f As String, ByVal g As String)
            Me._AAsync(a, b, c, d, e, f, g, Nothing)
        End Sub
        
        Public Overloads Sub _AAsync(ByVal a As String, ByVal b As String, ByVal c As String, ByVal d As String, ByVal e As String, ByVal f As String, ByVal g As String, ByVal userState As Object)
            ' The callback is created once and then reused by every later asynchronous call on
            ' this instance.
            If (Me._AOperationCompleted Is Nothing) Then
                Me._AOperationCompleted = AddressOf Me.On_AOperationCompleted
            End If
            Me.InvokeAsync("_A", New Object() {a, b, c, d, e, f, g}, Me._AOperationCompleted, userState)
        End Sub
        
        Private Sub On_AOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the completion is dropped, so its results and any error are
            ' never surfaced.
            If (Not (Me._ACompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent _ACompleted(Me, New _ACompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://licencias.example/LicReg/_B", RequestNamespace:="http://licencias.example/LicReg", ResponseNamespace:="http://licencias.example/LicReg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub _B()
            ' An empty argument array means nothing is sent and nothing is read back.
            Me.Invoke("_B", New Object(-1) {})
        End Sub
        
        Public Overloads Sub _BAsync()
            Me._BAsync(Nothing)
        End Sub
        
        Public Overloads Sub _BAsync(ByVal userState As Object)
            If (Me._BOperationCompleted Is Nothing) Then
                Me._BOperationCompleted = AddressOf Me.On_BOperationCompleted
            End If
            Me.InvokeAsync("_B", New Object(-1) {}, Me._BOperationCompleted, userState)
        End Sub
        
        Private Sub On_BOperationCompleted(ByVal arg As Object)
            If (Not (Me._BCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This operation has no results, so the plain AsyncCompletedEventArgs carries only
                ' the error, the cancellation flag and the user state.
                RaiseEvent _BCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base class, which cancels the pending asynchronous call started with the
        ''' same userState.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing returns false before any parsing is attempted.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw, and that exception
            ' leaves the constructor or the Url setter unhandled.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub _ACompletedEventHandler(ByVal sender As Object, ByVal e As _ACompletedEventArgs)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class _ACompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the response values in the order the operation returned them; index 0 to 3 map to
        ''' d, e, f and g.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property d() As String
            Get
                ' Throws if the call failed or was cancelled, so a getter never hands back a value
                ' from a call that did not succeed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property e() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        Public ReadOnly Property f() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),String)
            End Get
        End Property
        
        Public ReadOnly Property g() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(3),String)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    Public Delegate Sub _BCompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
    
End Namespace
