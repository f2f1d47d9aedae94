' Wraps calls to a remote licensing web service and keeps a short-lived validation code in the
' current user's registry. Each public method creates a fresh service proxy and copies the reply
' into local structures, ByRef arguments or a return value; most calls set a 10-second timeout and
' fall back to empty results when the call throws. ValidateLicense reads the stored code through
' the Code property and decodes its two six-character date halves with ReDateCode. It contacts the
' service only when the first date is near or past. The cSystemConfiguration given to the
' constructor supplies license IDs and receives the resulting drop-dead date.
Imports System.Data.Odbc
Imports System.Web.Services.Protocols
Imports System.Web.Services

Public Class cSSTWeb

    Private SSTService As TelroTroWebService.TelroTroWebService
    ''' <summary>
    ''' Local copy of the service's version reply, so callers work with this structure rather than
    ''' the proxy's type.
    ''' </summary>
    Public Structure VersionPacket
        Dim Mandantory As DateTime
        Dim VersionMajor As Integer
        Dim VersionMinor As Integer
        Dim VersionRevison As Integer
        Dim VersionBuild As Integer
        Dim PopUpURL As String
        Dim NextCheckDate As DateTime
    End Structure

    Public Structure ContactInfo
        Dim CompanyName As String
        Dim AddressLine1 As String
        Dim AddressLine2 As String
        Dim AddressLine3 As String
        Dim City As String
        Dim State As String
        Dim PostalCode As String
        Dim Country As String
        Dim FirstName As String
        Dim LastName As String
        Dim EMail As String
        Dim PhoneNumber As String
    End Structure

    ''' <summary>
    ''' Copies each field of the reply for the named software into a local VersionPacket. No Timeout
    ''' is set here and no exception is caught, so a failed call propagates to the caller.
    ''' </summary>
    Public Function GetCurrentRelease(ByVal software As String) As VersionPacket
        SSTService = New TelroTroWebService.TelroTroWebService()

        Dim vp As localhost.VersionPacket

        vp = SSTService.CurrentVersion(software)

        GetCurrentRelease.VersionBuild = vp.VersionBuild
        GetCurrentRelease.VersionMajor = vp.VersionMajor
        GetCurrentRelease.VersionMinor = vp.VersionMinor
        GetCurrentRelease.VersionRevison = vp.VersionRevison


        GetCurrentRelease.PopUpURL = vp.PopUpURL
        GetCurrentRelease.Mandantory = vp.Mandantory
        GetCurrentRelease.NextCheckDate = vp.NextCheckDate

    End Function

    Public Function DbTest() As Boolean

        SSTService = New TelroTroWebService.TelroTroWebService()

        Dim Result As Boolean

        Dim sqlError As String = ""
        ' Timeout is in milliseconds, so the call gives up after 10 seconds.
        SSTService.Timeout = 10000
        Dim rs As String
        rs = SSTService.DbTest(sqlError)

        MsgBox(rs)

    End Function

    Private mDropDead As DateTime

    ''' <summary>
    ''' Fills both ByRef arguments from the service using the configured LicenseID. When the service
    ''' returns an empty licensee, the fixed string below is used instead. On any exception,
    ''' licensee becomes "" and dropdead becomes Nothing, which for a DateTime is its minimum value.
    ''' </summary>
    Public Sub RegisteredLicensee(ByRef licensee As String, ByRef dropdead As DateTime)

        SSTService = New TelroTroWebService.TelroTroWebService()

        Dim sqlError As String = ""

        SSTService.Timeout = 10000

        Try

            Dim lic As localhost.License

            lic = SSTService.RegisteredLicensee(mSystemConfiguration.LicenseID)

            If lic.LicenseeEncrypt <> "" Then

                licensee = lic.LicenseeEncrypt

                dropdead = lic.DropDead

            Else
                licensee = "lzyrwxJu8VZwDLmRiKZvTk0pNe5nZ0cH"
                dropdead = lic.DropDead

            End If


        Catch ex As Exception
            licensee = ""
            dropdead = Nothing

        End Try


    End Sub

    ''' <summary>
    ''' Returns the service's text for the registration pop-up, or "" when the call throws.
    ''' </summary>
    Public Function RegisterPopUp(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String) As String

        Dim rs As String = ""

        Try

            SSTService = New TelroTroWebService.TelroTroWebService()

            SSTService.Timeout = 10000

            rs = SSTService.RegisterHttp(macAddress, _
                                         windowsVolSN, _
                                         databaseID, _
                                         software)

        Catch ex As Exception
            rs = ""
        End Try

        Return rs

    End Function

    ''' <summary>
    ''' Follows the same pattern as RegisterPopUp, but the request is keyed by the configured
    ''' licensee code and license ID.
    ''' </summary>
    Public Function StartUpPopUp() As String

        Dim rs As String = ""

        Try

            SSTService = New TelroTroWebService.TelroTroWebService()

            SSTService.Timeout = 10000

            rs = SSTService.StartUpHttp(mSystemConfiguration.LicenseeCode, mSystemConfiguration.LicenseID)


        Catch ex As Exception
            rs = ""
        End Try

        Return rs

    End Function


    ''' <summary>
    ''' Flattens the ContactInfo into the service's argument list. A result below 1 is shown in a
    ''' message box and is still returned to the caller.
    ''' </summary>
    Public Function RegisterWorkstation(ByVal contact As ContactInfo, ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String) As Long

        SSTService = New TelroTroWebService.TelroTroWebService()

        Dim rs As Long = 0

        rs = SSTService.RegisterLicensee(contact.CompanyName, contact.AddressLine1, contact.AddressLine2, contact.AddressLine3, contact.City, contact.State, contact.PostalCode, contact.Country, contact.FirstName, contact.LastName, contact.EMail, contact.PhoneNumber, macAddress, windowsVolSN, databaseID, software, softwareVersion)

        If rs < 1 Then MsgBox(rs)

        Return rs

    End Function

    ''' <summary>
    ''' In the stored code, characters 1–6 hold a recheck date and characters 7–12 hold the
    ''' drop-dead date, each produced by GenEDateCode.
    ''' </summary>
    Public Sub ValidateLicense(ByVal macAddress As String, ByVal windowsVolSN As String, ByVal databaseID As String, ByVal software As String, ByVal softwareVersion As String, ByVal licenseeEncrypt As String, ByVal licenseID As Long)

        Dim ecode As String = Me.Code

        Dim dateEcode As DateTime

        If ecode = "" Then

            ' With no stored code, the recheck date is set to yesterday, which forces the service
            ' call below.
            dateEcode = Date.UtcNow.AddDays(-1)

        Else

            dateEcode = ReDateCode(Mid(ecode, 1, 6))

        End If

        ' The service is contacted when the recheck date is past or less than four hours away;
        ' otherwise the drop-dead half of the stored code is used without a call.
        If ecode = "" Or dateEcode <= Date.UtcNow.AddHours(4) Then


            Try

                SSTService = New TelroTroWebService.TelroTroWebService

                Dim lic As localhost.License

                lic = SSTService.ValidateLicense(macAddress, windowsVolSN, databaseID, software, softwareVersion, licenseeEncrypt, licenseID)

                mSystemConfiguration.dte() = lic.DropDead

                ' The new recheck date is two days ahead, unless drop-dead comes sooner. Example:
                ' drop-dead is one day from now, so now+2 days is later and the code becomes
                ' (drop-dead minus 1 day) followed by drop-dead.
                If Date.UtcNow.AddDays(2) > mSystemConfiguration.DropDead Then

                    Me.Code = GenEDateCode(mSystemConfiguration.DropDead.AddDays(-1)) & GenEDateCode(mSystemConfiguration.DropDead)

                Else

                    Me.Code = GenEDateCode(Date.UtcNow.AddDays(2)) & GenEDateCode(mSystemConfiguration.DropDead)

                End If

            Catch ex As Exception

                ' When the call fails, the error is shown and the drop-dead date falls back to the
                ' second half of the last stored code, at 14:00, if a code exists.
                MsgBox(ex.Message)

                Dim code As String = Me.Code        'For now there is no Connection so use the last Ecode

                If code <> "" Then mSystemConfiguration.dte() = ReDateCode(Mid(code, 7, 6)) & " 14:00"

            End Try

        Else

            mSystemConfiguration.dte() = ReDateCode(Mid(ecode, 7, 6)) & " 14:00"                'Use the Enrollment Code

        End If

    End Sub

    Private mSystemConfiguration As cSystemConfiguration

    Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
        mSystemConfiguration = systemConfiguration
    End Sub

    ''' <summary>
    ''' Reads and writes the string value "Code" under HKCU\SMS\Configuration. The getter returns ""
    ''' when the Configuration subkey is absent. Because it calls CreateSubKey on SMS, even a read
    ''' creates the SMS key.
    ''' </summary>
    Friend Property Code() As String
        Get
            Dim ecode As String = ""

            Dim reg As Microsoft.Win32.RegistryKey
            Dim key As Microsoft.Win32.RegistryKey

            reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")

            key = reg.OpenSubKey("Configuration")

            If IsNothing(key) Then

                ecode = ""

            Else
                ecode = key.GetValue("Code", "")

            End If

            Return ecode

        End Get
        Set(ByVal value As String)

            Try

                Dim regSub As Microsoft.Win32.RegistryKey
                Dim key As Microsoft.Win32.RegistryKey

                regSub = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")

                key = regSub.CreateSubKey("Configuration")

                key.SetValue("Code", value, Microsoft.Win32.RegistryValueKind.String)
                key.Close()

            Catch ex As Exception

                MsgBox(ex.Message)

            End Try

        End Set
    End Property

    ''' <summary>
    ''' Formats the date as ddMMyyyy and converts that decimal string to base 35 with
    ''' mBases.ConvertBases. It then left-pads the result with zeros to six characters, the fixed
    ''' width ValidateLicense relies on when it slices the stored code.
    ''' </summary>
    Friend Function GenEDateCode(ByVal value As DateTime) As String

        Dim s, g, u As String

        s = Format(value, "ddMMyyyy")

        u = mBases.ConvertBases(s, 10, 35)

        Do While Len(u) < 6

            u = "0" & u

        Loop

        Return u


    End Function

    Friend Function ReDateCode(ByVal code As String) As DateTime

        Dim u As String

        u = mBases.ConvertBases(code, 35, 10)

        ' Splits the decimal digits from the right: the last four are the year, the two before
        ' them the month, and the rest is the day, so a one- or two-digit day both work. Example:
        ' "5032024" yields "03/5/2024", which CDate parses under the current culture.
        Return CDate(Mid(u, Len(u) - 5, 2) & "/" & Mid(u, 1, Len(u) - 6) & "/" & Mid(u, Len(u) - 3, 4))

    End Function

  
End Class
