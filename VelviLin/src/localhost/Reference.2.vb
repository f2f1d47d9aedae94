' Wraps a SOAP web service in a client class whose eight operations each come as a blocking call
' and an event-based asynchronous pair. The localhost classes carry an asynchronous call's outcome
' to event handlers. A blocking call passes its arguments to the base Invoke and casts the first
' element of the returned array. An asynchronous call hands the same array to InvokeAsync with a
' cached per-operation callback, which wraps the base class's completion data and raises the
' matching public event. A private flag ties the default-credentials setting to whether the
' configured endpoint is a local development server.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace localhost
    
    ''' <summary>
    ''' Carries the outcome of CurrentVersionAsync to CurrentVersionCompleted handlers; every class
    ''' in this namespace follows the same shape and differs only in the type Result casts to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CurrentVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Array from InvokeCompletedEventArgs.Results, kept as received; element 0 is the
        ''' service's return value, and it is only indexed after the error check in Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in the same assembly, the client's completion handlers, can build
        ''' one; exception, cancelled and userState go to AsyncCompletedEventArgs, which exposes
        ''' them as Error, Cancelled and UserState.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As VersionPacket
            Get
                ' Throws when the operation was cancelled or failed, with Error wrapped in a
                ' TargetInvocationException, so a handler that reads Result without checking Error
                ' or Cancelled first gets an exception rather than a default value; it must run
                ' before the array is indexed.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),VersionPacket)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for RegisteredLicenseeAsync; Result yields the License the service returned
    ''' for the requested licence ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisteredLicenseeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As License
            Get
                Me.RaiseExceptionIfNecessary
                ' Same check-then-cast order as the other classes; a Nothing element casts to
                ' Nothing rather than throwing.
                Return CType(Me.results(0),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for RegisterLicenseeAsync, whose service call returns a Long.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterLicenseeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Long
            Get
                Me.RaiseExceptionIfNecessary
                ' Unboxes the Long that the service call placed in element 0, matching the Long
                ' returned by the blocking RegisterLicensee.
                Return CType(Me.results(0),Long)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for ValidateLicenseAsync; Result has the same License type as the blocking
    ''' ValidateLicense.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ValidateLicenseCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As License
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),License)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for StartUpHttpAsync; the string result is passed through without
    ''' interpretation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class StartUpHttpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing element yields Nothing here, so handlers must allow for a missing
                ' string even when Error is Nothing.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion data for RegisterHttpAsync, shaped like the StartUpHttp class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class RegisterHttpCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
End Namespace

Namespace TelroTroWebService
    
    ''' <summary>
    ''' Client proxy whose base SoapHttpClientProtocol does the XML serialization and HTTP
    ''' transport; each operation's SoapDocumentMethodAttribute sets its SOAPAction, namespaces and
    ''' document-literal wrapped style, so the arguments are sent inside one element named after the
    ''' operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TelroTroWebServiceSoap", [Namespace]:="http://tempuri.org/"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class TelroTroWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' This and the following seven fields each hold one operation's completion callback,
        ''' created on that operation's first asynchronous call and reused for every later call.
        ''' </summary>
        Private FindSalesTaxOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DbTestOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CurrentVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisteredLicenseeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterLicenseeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidateLicenseOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartUpHttpOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RegisterHttpOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials were chosen deliberately, by the caller or by the constructor for
        ''' a non-local endpoint; false only while default credentials were switched on
        ''' automatically for a local endpoint, which is the only state in which the Url setter may
        ''' switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        Public Sub New()
            MyBase.New
            ' The endpoint is read from application settings once, here; later changes to that
            ' setting do not reach an instance that already exists.
            Me.Url = Global.VelviLin.My.MySettings.Default.TelroTroTools_TelroTroWebService_TelroTroWebService
            ' Example: a settings URL whose host is LocalHost and whose port is 8080 counts as
            ' local, so the current Windows credentials are sent; the same host on port 80 does
            ' not count, and neither does any other host.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Goes through the shadowed setter, which marks the flag true, so the reset on the
                ' next line must come after it to record that this choice was automatic.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the credentials setting is left at the base default but
                ' treated as explicit, so no later Url change will alter it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows rather than Overrides: only assignments made through a TelroTroWebService
        ''' reference run the credential check, while one made through a base-type reference sets
        ''' the URL without it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' The old URL is tested before it is replaced; default credentials are dropped
                ' only when moving from a local endpoint to a non-local one and they had been
                ' switched on automatically. Example: old host LocalHost on port 8080, flag false,
                ' new host elsewhere, so they are turned off. If the caller had set
                ' UseDefaultCredentials itself, the flag is true and the value is kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays false; going through the
                    ' shadowed setter would mark the choice as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any assignment through this class, even of the value already in effect,
        ''' marks the credential choice as explicit and stops the Url setter from changing it.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from the completion callbacks through the synchronization context InvokeAsync
        ''' captured, so a handler attached from a form runs on that form's thread.
        ''' </summary>
        Public Event FindSalesTaxCompleted As FindSalesTaxCompletedEventHandler
        
        Public Event DbTestCompleted As DbTestCompletedEventHandler
        
        Public Event CurrentVersionCompleted As CurrentVersionCompletedEventHandler
        
        Public Event RegisteredLicenseeCompleted As RegisteredLicenseeCompletedEventHandler
        
        Public Event RegisterLicenseeCompleted As RegisterLicenseeCompletedEventHandler
        
        Public Event ValidateLicenseCompleted As ValidateLicenseCompletedEventHandler
        
        Public Event StartUpHttpCompleted As StartUpHttpCompletedEventHandler
        
        Public Event RegisterHttpCompleted As RegisterHttpCompletedEventHandler
        
        ''' <summary>
        ''' Invoke looks this method up by the name string to read its SOAP attribute and parameter
        ''' list, so the string must match the method name and the argument array must follow the
        ''' parameter order; a SOAP fault or transport failure surfaces as an exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindSalesTax", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindSalesTax(ByVal total As Double) As Double
            Dim results() As Object = Me.Invoke("FindSalesTax", New Object() {total})
            ' Unboxes the Double the base class deserialized into element 0.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Overload without a state object; handlers then see UserState as Nothing.
        ''' </summary>
        Public Overloads Sub FindSalesTaxAsync(ByVal total As Double)
            Me.FindSalesTaxAsync(total, Nothing)
        End Sub
        
        Public Overloads Sub FindSalesTaxAsync(ByVal total As Double, ByVal userState As Object)
            ' The delegate is built once and cached, so repeated calls reuse one callback instead
            ' of allocating a new one each time.
            If (Me.FindSalesTaxOperationCompleted Is Nothing) Then
                Me.FindSalesTaxOperationCompleted = AddressOf Me.OnFindSalesTaxOperationCompleted
            End If
            ' Returns at once; the reply, fault or cancellation arrives later through
            ' OnFindSalesTaxOperationCompleted.
            Me.InvokeAsync("FindSalesTax", New Object() {total}, Me.FindSalesTaxOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' arg is the InvokeCompletedEventArgs the base class builds for the finished call; it is
        ''' unwrapped into the operation's own event-args type.
        ''' </summary>
        Private Sub OnFindSalesTaxOperationCompleted(ByVal arg As Object)
            ' FindSalesTaxCompletedEvent is the hidden delegate behind the event; testing it skips
            ' building event args when no handler is attached.
            If (Not (Me.FindSalesTaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent FindSalesTaxCompleted(Me, New FindSalesTaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' err is sent to the service and then overwritten with the value the response returns for
        ''' it; if Invoke throws, err keeps what the caller passed in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DbTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DbTest(ByRef err As String) As String
            Dim results() As Object = Me.Invoke("DbTest", New Object() {err})
            ' Element 1 holds the returned err because element 0 is always the method's return
            ' value, with ByRef values following in parameter order.
            err = CType(results(1),String)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' err is taken ByVal here, so the returned value is never written back to a caller's
        ''' variable; it only travels in the completion's results array.
        ''' </summary>
        Public Overloads Sub DbTestAsync(ByVal err As String)
            Me.DbTestAsync(err, Nothing)
        End Sub
        
        Public Overloads Sub DbTestAsync(ByVal err As String, ByVal userState As Object)
            If (Me.DbTestOperationCompleted Is Nothing) Then
                Me.DbTestOperationCompleted = AddressOf Me.OnDbTestOperationCompleted
            End If
            ' Same array layout as the blocking call, so the completion's results have the same
            ' two elements.
            Me.InvokeAsync("DbTest", New Object() {err}, Me.DbTestOperationCompleted, userState)
        End Sub
        
        Private Sub OnDbTestOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached, as for every other operation.
            If (Not (Me.DbTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DbTestCompleted(Me, New DbTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the software name and returns the VersionPacket the service deserializes from its
        ''' reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrentVersion(ByVal software As String) As VersionPacket
            Dim results() As Object = Me.Invoke("CurrentVersion", New Object() {software})
            Return CType(results(0),VersionPacket)
        End Function
        
        Public Overloads Sub CurrentVersionAsync(ByVal software As String)
            Me.CurrentVersionAsync(software, Nothing)
        End Sub
        
        Public Overloads Sub CurrentVersionAsync(ByVal software As String, ByVal userState As Object)
            If (Me.CurrentVersionOperationCompleted Is Nothing) Then
                Me.CurrentVersionOperationCompleted = AddressOf Me.OnCurrentVersionOperationCompleted
            End If
            ' The software name travels as the only argument; the reply surfaces as
            ' CurrentVersionCompletedEventArgs.Result.
            Me.InvokeAsync("CurrentVersion", New Object() {software}, Me.CurrentVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CurrentVersionCompleted(Me, New CurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' licenseID is sent as a Long here, while ValidateLicense sends its licence ID as a
        ''' String; each must keep the type its own service operation expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisteredLicensee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisteredLicensee(ByVal licenseID As Long) As localhost.License
            Dim results() As Object = Me.Invoke("RegisteredLicensee", New Object() {licenseID})
            Return CType(results(0),localhost.License)
        End Function
        
        Public Overloads Sub RegisteredLicenseeAsync(ByVal licenseID As Long)
            Me.RegisteredLicenseeAsync(licenseID, Nothing)
        End Sub
        
        Public Overloads Sub RegisteredLicenseeAsync(ByVal licenseID As Long, ByVal userState As Object)
            If (Me.RegisteredLicenseeOperationCompleted Is Nothing) Then
                Me.RegisteredLicenseeOperationCompleted = AddressOf Me.OnRegisteredLicenseeOperationCompleted
            End If
            ' The completion is wrapped in RegisteredLicenseeCompletedEventArgs, whose Result is
            ' this method's License.
            Me.InvokeAsync("RegisteredLicensee", New Object() {licenseID}, Me.RegisteredLicenseeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisteredLicenseeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisteredLicenseeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisteredLicenseeCompleted(Me, New RegisteredLicenseeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The seventeen values are serialized strictly by position, so reordering parameters
        ''' without reordering the array sends each value under the wrong element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterLicensee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterLicensee(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String) As Long
            Dim results() As Object = Me.Invoke("RegisterLicensee", New Object() {companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion})
            ' The Long the service returns for the new registration.
            Return CType(results(0),Long)
        End Function
        
        Public Overloads Sub RegisterLicenseeAsync(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String)
            ' Forwards all seventeen values unchanged with a Nothing state object.
            Me.RegisterLicenseeAsync(companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion, Nothing)
        End Sub
        
        Public Overloads Sub RegisterLicenseeAsync(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal userState As Object)
            If (Me.RegisterLicenseeOperationCompleted Is Nothing) Then
                Me.RegisterLicenseeOperationCompleted = AddressOf Me.OnRegisterLicenseeOperationCompleted
            End If
            ' The argument array must stay identical in order to the blocking call's array so both
            ' paths send the same request.
            Me.InvokeAsync("RegisterLicensee", New Object() {companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion}, Me.RegisterLicenseeOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterLicenseeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterLicenseeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterLicenseeCompleted(Me, New RegisterLicenseeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends the machine, database and software identifiers together with licenseeEncrypt and
        ''' licenseID, all as strings, and returns the service's License for them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ValidateLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateLicense(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String) As localhost.License
            Dim results() As Object = Me.Invoke("ValidateLicense", New Object() {macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID})
            Return CType(results(0),localhost.License)
        End Function
        
        Public Overloads Sub ValidateLicenseAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String)
            Me.ValidateLicenseAsync(macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID, Nothing)
        End Sub
        
        Public Overloads Sub ValidateLicenseAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String, ByVal userState As Object)
            If (Me.ValidateLicenseOperationCompleted Is Nothing) Then
                Me.ValidateLicenseOperationCompleted = AddressOf Me.OnValidateLicenseOperationCompleted
            End If
            ' The completion surfaces as ValidateLicenseCompletedEventArgs, whose Result throws if
            ' the call failed.
            Me.InvokeAsync("ValidateLicense", New Object() {macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID}, Me.ValidateLicenseOperationCompleted, userState)
        End Sub
        
        Private Sub OnValidateLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidateLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateLicenseCompleted(Me, New ValidateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends licenseHash and databaseID in that order and returns the service's string reply
        ''' unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StartUpHttp", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartUpHttp(ByVal licenseHash As String, ByVal databaseID As String) As String
            Dim results() As Object = Me.Invoke("StartUpHttp", New Object() {licenseHash, databaseID})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub StartUpHttpAsync(ByVal licenseHash As String, ByVal databaseID As String)
            Me.StartUpHttpAsync(licenseHash, databaseID, Nothing)
        End Sub
        
        Public Overloads Sub StartUpHttpAsync(ByVal licenseHash As String, ByVal databaseID As String, ByVal userState As Object)
            If (Me.StartUpHttpOperationCompleted Is Nothing) Then
                Me.StartUpHttpOperationCompleted = AddressOf Me.OnStartUpHttpOperationCompleted
            End If
            ' The completion surfaces as StartUpHttpCompletedEventArgs with the same string
            ' result.
            Me.InvokeAsync("StartUpHttp", New Object() {licenseHash, databaseID}, Me.StartUpHttpOperationCompleted, userState)
        End Sub
        
        Private Sub OnStartUpHttpOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartUpHttpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartUpHttpCompleted(Me, New StartUpHttpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends four identifiers in the order macAddress, windowsVolSN, databaseID, software; the
        ''' reply is a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterHttp", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterHttp(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String) As String
            Dim results() As Object = Me.Invoke("RegisterHttp", New Object() {macAddress, windowsVolSN, databaseID, software})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub RegisterHttpAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String)
            Me.RegisterHttpAsync(macAddress, windowsVolSN, databaseID, software, Nothing)
        End Sub
        
        Public Overloads Sub RegisterHttpAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal userState As Object)
            If (Me.RegisterHttpOperationCompleted Is Nothing) Then
                Me.RegisterHttpOperationCompleted = AddressOf Me.OnRegisterHttpOperationCompleted
            End If
            ' Completion surfaces through RegisterHttpCompleted, wrapped in
            ' RegisterHttpCompletedEventArgs.
            Me.InvokeAsync("RegisterHttp", New Object() {macAddress, windowsVolSN, databaseID, software}, Me.RegisterHttpOperationCompleted, userState)
        End Sub
        
        Private Sub OnRegisterHttpOperationCompleted(ByVal arg As Object)
            ' Skips building event args when no handler is attached.
            If (Not (Me.RegisterHttpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterHttpCompleted(Me, New RegisterHttpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Shadows makes the protected base method public; it cancels the pending call started with
        ''' the same userState object, whose completion then reports Cancelled, so reading its
        ''' Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL points at a local development server; the constructor uses it, and
        ''' so does the Url setter for both the old and the new URL.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A missing URL never counts as local, so no Uri is built for it.
                Return false
            End If
            ' A relative or malformed string makes the Uri constructor throw, so a bad settings
            ' value fails in the constructor or in the Url setter.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Without an explicit port, Port is the scheme default, 80 for http or 443 for https,
            ' so such URLs are never local; the host is compared as text ignoring case, so
            ' LOCALHOST matches but a numeric loopback address does not.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
