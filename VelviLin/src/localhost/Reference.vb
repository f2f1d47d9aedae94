' Wraps a SOAP web service in a client class built on SoapHttpClientProtocol, together with the
' XML data types and completion-event classes that its calls produce. Each remote operation is
' offered in two ways. A blocking method passes its arguments to Invoke and casts the first
' element of the returned array. A pair of Async overloads starts InvokeAsync and later raises a
' typed event with the results. The shadowed Url and UseDefaultCredentials properties share one
' flag, which decides whether default credentials are dropped when the endpoint moves off
' localhost. VersionPacket and License are the structured replies, and the EventArgs classes give
' checked access to the raw result array.
Namespace localhost

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="TelroTroWebServiceSoap", [Namespace]:="http://tempuri.org/")>  _
    Public Class TelroTroWebService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' One callback per operation is kept in these fields. Each is created on the first Async
        ''' call for its operation and reused after that, so repeated calls do not allocate a new
        ''' delegate.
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
        ''' This flag is false only when the constructor turned on default credentials for a
        ''' localhost URL. Any assignment through the UseDefaultCredentials property below sets it
        ''' to true, and so does starting with a URL that is not local. The Url setter reads it to
        ''' decide whether it may switch those credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            MyBase.New
            ' Me.Url resolves to the shadowed property below, so this first assignment already
            ' runs the credential check in that setter.
            Me.Url = My.MySettings.Default.TelroTroTools_localhost_TelroTroWebService
            ' For example, a URL with host localhost and port 8080 passes the test, because the
            ' host matches and 8080 is at least 1024, so default credentials are enabled.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Because this property is Shadows and not an override, the credential logic runs only
        ''' when the proxy is used through this class's own type; through a base-class reference,
        ''' the base Url is set directly.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly so that the explicit flag stays
                    ' false.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' Any assignment here, even of the current value, marks the credentials as caller-chosen,
        ''' so later Url changes no longer switch them off.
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
        ''' Each of these events is raised by the matching private On...OperationCompleted method,
        ''' once per finished Async call, on the context that InvokeAsync captured.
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
        ''' The operation name given to Invoke, the SOAP action and the wrapped literal style must
        ''' all agree with the service; renaming the method without also changing the string would
        ''' break the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/FindSalesTax", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindSalesTax(ByVal total As Double) As Double
            ' Invoke blocks until the response arrives and returns its parts as an array, with the
            ' return value in slot 0; SOAP faults and transport errors surface as exceptions from
            ' this call.
            Dim results() As Object = Me.Invoke("FindSalesTax", New Object() {total})
            Return CType(results(0),Double)
        End Function

        Public Overloads Sub FindSalesTaxAsync(ByVal total As Double)
            ' The single-argument overload passes Nothing as userState, so such calls cannot be
            ' told apart or cancelled one by one through CancelAsync.
            Me.FindSalesTaxAsync(total, Nothing)
        End Sub

        Public Overloads Sub FindSalesTaxAsync(ByVal total As Double, ByVal userState As Object)
            If (Me.FindSalesTaxOperationCompleted Is Nothing) Then
                Me.FindSalesTaxOperationCompleted = AddressOf Me.OnFindSalesTaxOperationCompleted
            End If
            ' InvokeAsync returns at once. When the call ends, the callback receives an
            ' InvokeCompletedEventArgs carrying the results, any error, the cancel state and the
            ' userState passed in here.
            Me.InvokeAsync("FindSalesTax", New Object() {total}, Me.FindSalesTaxOperationCompleted, userState)
        End Sub

        Private Sub OnFindSalesTaxOperationCompleted(ByVal arg As Object)
            ' FindSalesTaxCompletedEvent is the backing field Visual Basic creates for the event.
            ' If nothing is subscribed, the result of the call, including any error, is silently
            ' dropped.
            If (Not (Me.FindSalesTaxCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw result array is handed on without checking; the typed Result property is
                ' what enforces the error and cancel checks.
                RaiseEvent FindSalesTaxCompleted(Me, New FindSalesTaxCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/DbTest", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DbTest(ByRef err As String) As String
            ' err goes out as an input value, and the response carries its updated value back in
            ' slot 1.
            Dim results() As Object = Me.Invoke("DbTest", New Object() {err})
            ' The ByRef argument is overwritten with the returned value before the main string
            ' result in slot 0 is returned.
            err = CType(results(1),String)
            Return CType(results(0),String)
        End Function

        ''' <summary>
        ''' Unlike DbTest, the Async overloads take err by value, so the returned value is available
        ''' only through DbTestCompletedEventArgs.err.
        ''' </summary>
        Public Overloads Sub DbTestAsync(ByVal err As String)
            Me.DbTestAsync(err, Nothing)
        End Sub

        Public Overloads Sub DbTestAsync(ByVal err As String, ByVal userState As Object)
            If (Me.DbTestOperationCompleted Is Nothing) Then
                Me.DbTestOperationCompleted = AddressOf Me.OnDbTestOperationCompleted
            End If
            Me.InvokeAsync("DbTest", New Object() {err}, Me.DbTestOperationCompleted, userState)
        End Sub

        Private Sub OnDbTestOperationCompleted(ByVal arg As Object)
            If (Not (Me.DbTestCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DbTestCompleted(Me, New DbTestCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/CurrentVersion", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrentVersion(ByVal software As String) As VersionPacket
            Dim results() As Object = Me.Invoke("CurrentVersion", New Object() {software})
            ' The reply element is read into a VersionPacket by its public properties; any field
            ' absent from the reply keeps its default value.
            Return CType(results(0),VersionPacket)
        End Function

        Public Overloads Sub CurrentVersionAsync(ByVal software As String)
            Me.CurrentVersionAsync(software, Nothing)
        End Sub

        Public Overloads Sub CurrentVersionAsync(ByVal software As String, ByVal userState As Object)
            If (Me.CurrentVersionOperationCompleted Is Nothing) Then
                Me.CurrentVersionOperationCompleted = AddressOf Me.OnCurrentVersionOperationCompleted
            End If
            Me.InvokeAsync("CurrentVersion", New Object() {software}, Me.CurrentVersionOperationCompleted, userState)
        End Sub

        Private Sub OnCurrentVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.CurrentVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CurrentVersionCompleted(Me, New CurrentVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisteredLicensee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisteredLicensee(ByVal licenseID As Long) As License
            ' licenseID is sent as a Long here, whereas ValidateLicense sends its licenseID as a
            ' String.
            Dim results() As Object = Me.Invoke("RegisteredLicensee", New Object() {licenseID})
            Return CType(results(0),License)
        End Function

        Public Overloads Sub RegisteredLicenseeAsync(ByVal licenseID As Long)
            Me.RegisteredLicenseeAsync(licenseID, Nothing)
        End Sub

        Public Overloads Sub RegisteredLicenseeAsync(ByVal licenseID As Long, ByVal userState As Object)
            If (Me.RegisteredLicenseeOperationCompleted Is Nothing) Then
                Me.RegisteredLicenseeOperationCompleted = AddressOf Me.OnRegisteredLicenseeOperationCompleted
            End If
            Me.InvokeAsync("RegisteredLicensee", New Object() {licenseID}, Me.RegisteredLicenseeOperationCompleted, userState)
        End Sub

        Private Sub OnRegisteredLicenseeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisteredLicenseeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisteredLicenseeCompleted(Me, New RegisteredLicenseeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterLicensee", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterLicensee(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String) As Long
            ' The 17 values are placed into the array in the same order as the parameters, and the
            ' wrapped request depends on that order, so adding or moving a parameter means
            ' changing this array and both Async overloads in step.
            Dim results() As Object = Me.Invoke("RegisterLicensee", New Object() {companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion})
            Return CType(results(0),Long)
        End Function

        Public Overloads Sub RegisterLicenseeAsync(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String)
            Me.RegisterLicenseeAsync(companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion, Nothing)
        End Sub

        Public Overloads Sub RegisterLicenseeAsync(ByVal companyName As String, ByVal addressLine1 As String, ByVal addressLine2 As String, ByVal addressLine3 As String, ByVal city As String, ByVal state As String, ByVal postalcode As String, ByVal country As String, ByVal firstname As String, ByVal lastname As String, ByVal email As String, ByVal phonenumber As String, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal userState As Object)
            If (Me.RegisterLicenseeOperationCompleted Is Nothing) Then
                Me.RegisterLicenseeOperationCompleted = AddressOf Me.OnRegisterLicenseeOperationCompleted
            End If
            Me.InvokeAsync("RegisterLicensee", New Object() {companyName, addressLine1, addressLine2, addressLine3, city, state, postalcode, country, firstname, lastname, email, phonenumber, macAddress, windowsVolSN, databaseID, software, softwareVersion}, Me.RegisterLicenseeOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterLicenseeOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterLicenseeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterLicenseeCompleted(Me, New RegisterLicenseeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ValidateLicense", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidateLicense(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String) As License
            ' All seven arguments are strings. A License object comes back, whose LicenseeEncrypt
            ' value has the same shape as the licenseeEncrypt argument sent here.
            Dim results() As Object = Me.Invoke("ValidateLicense", New Object() {macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID})
            Return CType(results(0),License)
        End Function

        Public Overloads Sub ValidateLicenseAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String)
            Me.ValidateLicenseAsync(macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID, Nothing)
        End Sub

        Public Overloads Sub ValidateLicenseAsync(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As String, ByVal userState As Object)
            If (Me.ValidateLicenseOperationCompleted Is Nothing) Then
                Me.ValidateLicenseOperationCompleted = AddressOf Me.OnValidateLicenseOperationCompleted
            End If
            Me.InvokeAsync("ValidateLicense", New Object() {macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID}, Me.ValidateLicenseOperationCompleted, userState)
        End Sub

        Private Sub OnValidateLicenseOperationCompleted(ByVal arg As Object)
            If (Not (Me.ValidateLicenseCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateLicenseCompleted(Me, New ValidateLicenseCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/StartUpHttp", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartUpHttp(ByVal licenseHash As String, ByVal databaseID As String) As String
            ' Both arguments are sent as strings, and the string reply is taken from slot 0
            ' unchanged.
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
            Me.InvokeAsync("StartUpHttp", New Object() {licenseHash, databaseID}, Me.StartUpHttpOperationCompleted, userState)
        End Sub

        Private Sub OnStartUpHttpOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartUpHttpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent StartUpHttpCompleted(Me, New StartUpHttpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/RegisterHttp", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RegisterHttp(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String) As String
            ' The same identifying strings used by ValidateLicense (macAddress, windowsVolSN,
            ' databaseID, software) are sent here, and a plain string is returned.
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
            Me.InvokeAsync("RegisterHttp", New Object() {macAddress, windowsVolSN, databaseID, software}, Me.RegisterHttpOperationCompleted, userState)
        End Sub

        Private Sub OnRegisterHttpOperationCompleted(ByVal arg As Object)
            If (Not (Me.RegisterHttpCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RegisterHttpCompleted(Me, New RegisterHttpCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' This forwards to the base class, which cancels the pending Async call started with an
        ''' equal userState. Its completion event then reports Cancelled, and reading Result throws.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Returns true only for a host named localhost, compared without regard to case, on a port
        ''' of 1024 or above. Example: localhost on port 80 gives false, while LOCALHOST on port
        ''' 49152 gives true. A numeric loopback address does not match, because only the host text
        ''' is compared.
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

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class VersionPacket

        Private mandantoryField As Date

        Private versionMajorField As Integer

        Private versionMinorField As Integer

        Private versionRevisonField As Integer

        Private versionBuildField As Integer

        Private popUpURLField As String

        Private nextCheckDateField As Date

        ''' <summary>
        ''' Mandantory holds a Date, not a Boolean. Its spelling, like VersionRevison, is also the
        ''' XML element name, so correcting it would stop the value from binding to the service's
        ''' reply.
        ''' </summary>
        Public Property Mandantory() As Date
            Get
                Return Me.mandantoryField
            End Get
            Set
                Me.mandantoryField = value
            End Set
        End Property

        ''' <summary>
        ''' The version is split into four separate integers, Major, Minor, Revison and Build, and
        ''' no combined version value is built here.
        ''' </summary>
        Public Property VersionMajor() As Integer
            Get
                Return Me.versionMajorField
            End Get
            Set
                Me.versionMajorField = value
            End Set
        End Property

        Public Property VersionMinor() As Integer
            Get
                Return Me.versionMinorField
            End Get
            Set
                Me.versionMinorField = value
            End Set
        End Property

        Public Property VersionRevison() As Integer
            Get
                Return Me.versionRevisonField
            End Get
            Set
                Me.versionRevisonField = value
            End Set
        End Property

        Public Property VersionBuild() As Integer
            Get
                Return Me.versionBuildField
            End Get
            Set
                Me.versionBuildField = value
            End Set
        End Property

        ''' <summary>
        ''' PopUpURL is kept as a plain string; nothing here checks whether it is a well-formed URI.
        ''' </summary>
        Public Property PopUpURL() As String
            Get
                Return Me.popUpURLField
            End Get
            Set
                Me.popUpURLField = value
            End Set
        End Property

        ''' <summary>
        ''' Date properties absent from the reply stay at Date.MinValue, so callers comparing
        ''' NextCheckDate should allow for that.
        ''' </summary>
        Public Property NextCheckDate() As Date
            Get
                Return Me.nextCheckDateField
            End Get
            Set
                Me.nextCheckDateField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "2.0.50727.3082"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/")>  _
    Public Class License

        Private dropDeadField As Date

        Private licenseeEncryptField As String

        Public Property DropDead() As Date
            Get
                Return Me.dropDeadField
            End Get
            Set
                Me.dropDeadField = value
            End Set
        End Property

        ''' <summary>
        ''' The string is stored and returned unchanged; nothing in this class interprets it.
        ''' </summary>
        Public Property LicenseeEncrypt() As String
            Get
                Return Me.licenseeEncryptField
            End Get
            Set
                Me.licenseeEncryptField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class FindSalesTaxCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        ''' <summary>
        ''' This constructor is Friend, so only code in the same assembly, namely
        ''' OnFindSalesTaxOperationCompleted, builds these objects.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As Double
            Get
                ' RaiseExceptionIfNecessary throws TargetInvocationException wrapping Error when
                ' the call failed, or InvalidOperationException when it was cancelled, so the
                ' results array is never read in those cases.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),Double)
            End Get
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "2.0.50727.3053"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class DbTestCompletedEventArgs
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

        ''' <summary>
        ''' This reads slot 1, the same slot DbTest copies into its ByRef err argument; like Result,
        ''' it throws first if the call failed or was cancelled.
        ''' </summary>
        Public ReadOnly Property err() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class

End Namespace
