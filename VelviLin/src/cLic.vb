' Gathers licensing data: Windows registration values, a per-user registry code, and the licensee
' name kept in the CONFIGURATION/LIC record through cSystemInformation. Check sends machine
' identifiers to cSSTWeb for online validation. The cSystemConfiguration given to the constructor
' supplies the database connection and IDs, so it must be set before any database-backed property
' or Check is used. Licensee caches its decrypted value in mLicensee, and the LicenseeCode setter
' clears that cache. Dates can also be turned into short base-35 codes and back.
#Const Debugging = 1
#Const MyDebugging = 1
Imports VelviLin.UtilityFunctions
Friend Class cLIC
  'Windows WMI object
  Private mWMI As New cWMI

  'Class to validate against the web
  Private mSystemConfiguration As cSystemConfiguration

  'Licensee cache
  Private mLicensee As String = ""

  'Access to cryptographic functions
  Private mCrypto As New DESEncryption()

#Region "Properties"
  Friend ReadOnly Property WMI() As cWMI
    Get
      Return mWMI
    End Get
  End Property
  ''' <summary>
  ''' Read-only lookup in the local machine hive; gives an empty string when the key cannot be
  ''' opened or the value is absent, instead of throwing.
  ''' </summary>
  Public ReadOnly Property RegisteredOrganization() As String
    Get
      Dim rkey As Microsoft.Win32.RegistryKey
      Dim path As String
      Dim value As String

      path = "Software\\Microsoft\\Windows NT\\CurrentVersion"
      rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(path, False)
      value = ""
      If Not rkey Is Nothing Then
        value = CType(rkey.GetValue("RegisteredOrganization", ""), String)
        rkey.Close()
      End If
      Return value
    End Get
  End Property
  Public ReadOnly Property OSRegisteredOwner() As String
    Get
      Dim rkey As Microsoft.Win32.RegistryKey
      Dim path As String
      Dim value As String

      path = "Software\\Microsoft\\Windows NT\\CurrentVersion"
      rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(path, False)
      value = ""
      If Not rkey Is Nothing Then
        value = CType(rkey.GetValue("RegisteredOwner", ""), String)
        rkey.Close()
      End If
      Return value
    End Get
  End Property
  ''' <summary>
  ''' Shares the CONFIGURATION/LIC record with Licensee but reads and writes it as plain text, with
  ''' no Base64 or DES step.
  ''' </summary>
  Friend Property LicenseeCode() As String
    Get
      Dim mValue As String = ""
      Try
        Dim infoLicense As New cSystemInformation(mSystemConfiguration.DatabaseConnection)

        ' A found record returns its stored text and a missing record gives the demo label; any
        ' other status, or an exception shown in a message box, returns an empty string.
        Select Case infoLicense.ReadFromDatabase("CONFIGURATION", "LIC")
          Case dcSystemInformation.ReadStatus.RecordFound
            mValue = infoLicense.Value
          Case dcSystemInformation.ReadStatus.NoRecord
            mValue = "TelroTro Tools DEMO"
        End Select
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
      Return mValue
    End Get
    Set(ByVal Value As String)
      Dim infoLicense As New cSystemInformation(mSystemConfiguration.DatabaseConnection)
      infoLicense.Value = Value
      infoLicense.Key = "LIC"
      infoLicense.Section = "CONFIGURATION"
      infoLicense.Description = "Licensee"
      infoLicense.SaveToDatabase()
      ' Clearing the cache makes the next Licensee read reload from the database instead of
      ' returning the old name.
      mLicensee = "" 'Reset cache
    End Set
  End Property
  Friend Property Licensee() As String
    Get
      Try
        ' Only an empty cache triggers a read, so after one successful load the cached name is
        ' returned without touching the database.
        If mLicensee = "" Then
          Dim infoLicense As New cSystemInformation(mSystemConfiguration.DatabaseConnection)

          Select Case infoLicense.ReadFromDatabase("CONFIGURATION", "LIC")
            Case dcSystemInformation.ReadStatus.RecordFound
              ' The record holds Base64 text of the encrypted bytes, so decoding then decrypting
              ' reverses the setter. Bad Base64 or cipher text throws, is shown, and leaves the
              ' cache empty so the next read tries again.
              Dim mEncrypted() As Byte = System.Convert.FromBase64String(infoLicense.Value)
              Dim mClear As String = mCrypto.Decrypt(mEncrypted)
              mLicensee = mClear
            Case dcSystemInformation.ReadStatus.NoRecord
              ' With no record yet, the demo label is encrypted and saved so later reads find a
              ' record, and the clear label is cached directly.
              Dim EncDemo() As Byte = mCrypto.Encrypt("TelroTro Tools DEMO")
              Dim Encoded64 As String = System.Convert.ToBase64String(EncDemo)
              infoLicense.Value = Encoded64
              infoLicense.Key = "LIC"
              infoLicense.Section = "CONFIGURATION"
              infoLicense.Description = "Licensee"
              infoLicense.SaveToDatabase()
              mLicensee = "TelroTro Tools DEMO"
          End Select
        End If
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try

      Return mLicensee
    End Get
    Set(ByVal Value As String)
      Dim infoLicense As New cSystemInformation(mSystemConfiguration.DatabaseConnection)
      Dim mEncrypted() As Byte = mCrypto.Encrypt(Value)
      Dim Encoded64 As String = System.Convert.ToBase64String(mEncrypted)
      infoLicense.Value = Encoded64
      infoLicense.Key = "LIC"
      infoLicense.Section = "CONFIGURATION"
      infoLicense.Description = "Licensee"
      infoLicense.SaveToDatabase()
      mLicensee = Value
    End Set
  End Property
  Friend Property Code() As String
    Get
      Dim mValue As String = ""
      ' CreateSubKey opens or creates HKCU\SMS, so even reading the code can create that key; a
      ' missing Configuration subkey yields an empty string.
      Dim mRootKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")
      Dim mLicenseKey As Microsoft.Win32.RegistryKey = mRootKey.OpenSubKey("Configuration")
      If IsNothing(mLicenseKey) Then
        mValue = ""
      Else
        mValue = CType(mLicenseKey.GetValue("Code", ""), String)
      End If

      Return mValue
    End Get
    Set(ByVal Value As String)
      Try
        ' Both keys are created when missing, so the first save works on a fresh profile; any
        ' registry error is shown and swallowed.
        Dim mRootKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")
        Dim mLicenseKey As Microsoft.Win32.RegistryKey = mRootKey.CreateSubKey("Configuration")
        mLicenseKey.SetValue("Code", Value, Microsoft.Win32.RegistryValueKind.String)
        mLicenseKey.Close()
      Catch ex As Exception
        MsgBox(ex.Message)
      End Try
    End Set
  End Property
  Friend ReadOnly Property Version() As Integer
    Get
      'Version is 1.0 only
      Return 1
    End Get
  End Property
#End Region

#Region "Methods"

  Friend Sub Check(Optional ByVal QuietMode As Boolean = False)
    Dim mValidTo As Date
    Try
      Dim myValidator As New cSSTWeb(mSystemConfiguration)
      ' The drive letter is the first character of the Windows directory path; that volume's
      ' serial and the MAC address identify the machine to the validator.
      Dim mWindowsVolSN As String = mWMI.VolumeSerial(Mid(CType(mWMI.WindowsDirectory, String), 1, 1))
      Dim mMACAddress As String = mWMI.MACAddress
      myValidator.ValidateLicense(mMACAddress, _
        mWindowsVolSN, _
        mSystemConfiguration.DatabaseID, _
        System.Windows.Forms.Application.ProductName, _
        System.Windows.Forms.Application.ProductVersion.ToString, _
        mSystemConfiguration.LicenseeCode, _
        mSystemConfiguration.LicenseID _
        )
      Dim mCustomer As String = ""
      ' RegisteredLicensee fills mCustomer and mValidTo by reference; only a non-empty customer
      ' updates the configuration, clearing Licensee before LicenseeCode gets the returned name.
      myValidator.RegisteredLicensee(mCustomer, mValidTo)
      If mCustomer <> "" Then
        mSystemConfiguration.Licensee = ""
        mSystemConfiguration.LicenseeCode = mCustomer
      End If
    Catch ex As Exception
      MsgBox(ex.Message)
    End Try
  End Sub
  Friend ReadOnly Property WindowsVolSN() As String
    Get
      Return mWMI.VolumeSerial(Mid(CType(mWMI.WindowsDirectory, String), 1, 1))
    End Get
  End Property
  ''' <summary>
  ''' Maps characters awkward in file names to digits or underscores, e.g. "a:b.c" becomes "a3b_c".
  ''' Replacements yield only digits and underscores, which no later step touches, so order does not
  ''' matter; several characters map to "1", so the mapping cannot be reversed.
  ''' </summary>
  Private Function FileNameCleanup(ByVal value As String)
    value = value.Replace("<", "1")
    value = value.Replace(">", "2")
    value = value.Replace(":", "3")
    value = value.Replace("/", "4")
    value = value.Replace("\", "5")
    value = value.Replace("|", "6")
    value = value.Replace("?", "7")
    value = value.Replace("[", "8")
    value = value.Replace("]", "9")
    value = value.Replace("{", "1")
    value = value.Replace("}", "1")
    value = value.Replace("#", "1")
    value = value.Replace("~", "1")
    value = value.Replace("`", "1")
    value = value.Replace(",", "_")
    value = value.Replace("-", "0")
    value = value.Replace("=", "0")
    value = value.Replace(";", "0")
    value = value.Replace(".", "_")
    value = value.Replace(" ", "_")

    Return value
  End Function
#End Region

#Region "Instantiation"
  Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
    MyBase.New()
    mSystemConfiguration = systemConfiguration
  End Sub
#End Region

#Region "Labels and Dates"
  ''' <summary>
  ''' Writes the date as the eight digits ddMMyyyy, converts that decimal number to base 35, and
  ''' left-pads with zeros to at least six characters.
  ''' </summary>
  Friend Function GenEDateCode(ByVal value As Date) As String
    Dim mNumeric As String = Format(value, "ddMMyyyy")
    Dim mBase35 As String = mBases.ConvertBases(mNumeric, 10, 35)
    Do While Len(mBase35) < 6
      mBase35 = "0" & mBase35
    Loop

    Return mBase35
  End Function
  Friend Function ReDateCode(ByVal code As String) As Date
    ' The day's leading zero may be absent in base 10, so the digits are split from the right:
    ' last four are the year, the two before them the month, and whatever precedes them the day,
    ' which fits both seven and eight digits.
    Dim mNumeric As String = mBases.ConvertBases(code, 35, 10)
    ' The pieces are joined as month/day/year and converted with CType, which parses by the
    ' current culture's date format.
    Dim mDate As Date = CType( _
      Mid(mNumeric, Len(mNumeric) - 5, 2) & "/" & _
      Mid(mNumeric, 1, Len(mNumeric) - 6) & "/" & _
      Mid(mNumeric, Len(mNumeric) - 3, 4) _
      , Date)
    Return mDate
  End Function
#End Region

End Class
