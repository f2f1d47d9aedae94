' Central settings object for the application: it keeps the ADODB connection and reads and writes
' settings in the current user's registry under SMS, in CONFIGURATION records accessed through
' cSystemInformation, and on the command line for the data file. Database-backed properties share
' one pattern: the getter reads a key and creates it with a default when absent, while the setter
' only updates a record that already exists. Chart settings are cached in RiskCache fields for 60
' seconds to limit database reads. A machine key is built by converting the processor ID and the
' C: volume serial to base 36 and interleaving them.
Imports ADODB

Public Class cSystemConfiguration

  ''' <summary>
  ''' Initial value of mDropDead, kept until activation assigns a new one through dte.
  ''' </summary>
  Private Const DBASE As Date = #8/18/2010 12:00:00 PM#

  Private mLicensee As String = "Northwind Aviation Office"
  Private mDbConnection As Connection
  Private mRiskArea As cRiskArea
  Private mPopUpURL As String = ""
  Private mDataFileName As String = ""
  ''' <summary>
  ''' Cache for RiskMatrixChart; its RiskAreaID records which area the cached value belongs to, so
  ''' only one area is cached at a time.
  ''' </summary>
  Private mRiskMatrixChart As RiskCache
  Private mRiskHazardChart As RiskCache
  Private mFormCollection As System.Windows.Forms.FormCollection
  Private mDropDead As DateTime = DBASE
  ''' <summary>
  ''' Field initializers run before the constructor body, so cLIC receives this instance while
  ''' mDbConnection and mSystemUser are still Nothing.
  ''' </summary>
  Private mLIC As New cLIC(Me)
  Private mDatabaseID As String
  ''' <summary>
  ''' Declared without a type, so it holds an Object from the registry or setter; the getter
  ''' compares it numerically with 1.
  ''' </summary>
  Private mLicenseID
  Private mSystemUser As cSystemUser

  Public ReadOnly Property DSNPassword() As String
    Get
      Return "YOUR_DSN_PASSWORD"
    End Get
  End Property

  Public ReadOnly Property DSNUserID() As String
    Get
      Return ""
    End Get
  End Property

  Public ReadOnly Property SystemUser() As cSystemUser
    Get
      Return mSystemUser
    End Get
  End Property

  ''' <summary>
  ''' Holds whatever FormCollection the caller assigns; nothing in this class fills it.
  ''' </summary>
  Public Property Forms() As System.Windows.Forms.FormCollection
    Get
      Return mFormCollection
    End Get
    Set(ByVal Value As System.Windows.Forms.FormCollection)
      mFormCollection = Value
    End Set
  End Property

  ''' <summary>
  ''' Licensee and LicenseeCode pass straight through to mLIC; this class keeps no copy of them.
  ''' </summary>
  Public Property Licensee() As String
    Get
      Return mLIC.Licensee
    End Get
    Set(ByVal Value As String)
      mLIC.Licensee = Value
    End Set
  End Property

  Public Property LicenseeCode() As String
    Get
      Return mLIC.LicenseeCode
    End Get
    Set(ByVal Value As String)
      mLIC.LicenseeCode = Value

    End Set
  End Property

  Public ReadOnly Property DropDead() As DateTime
    Get
      Return Me.mDropDead
    End Get
  End Property

  ''' <summary>
  ''' The only way to change DropDead; CDate accepts a Date or a date string, and an unparseable
  ''' string throws.
  ''' </summary>
  Friend WriteOnly Property dte() 'Called when activation is complete
    Set(ByVal Value)
      mDropDead = CDate(Value)
    End Set
  End Property

  Public Property LicenseID() As String
    Get
      Dim reg As Microsoft.Win32.RegistryKey
      Dim k As Microsoft.Win32.RegistryKey
      Dim e4 As Exception

      ' A value below 1 causes a registry read on every call; once a value of 1 or more is loaded
      ' it is returned without touching the registry. The key here is SMS\Configuration, not the
      ' per-assembly path used by the other settings.
      If mLicenseID < 1 Then
        Try
          reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")
          k = reg.OpenSubKey("Configuration")

          ' When Configuration is missing the setter is called with 0, which creates the key and
          ' stores "0" for the next read.
          If IsNothing(k) Then
            'This registry key does not exist. It needs to be created and a license issued.
            LicenseID = 0
          Else
            'Nope, it exists.
            mLicenseID = k.GetValue("LicenseID", 0)
          End If
        Catch e4
          MsgBox(e4.Message)
        End Try
      End If
      ' After a caught registry error the message is shown and the current field value is
      ' returned.
      Return mLicenseID
    End Get

    Set(ByVal Value As String)
      Dim reg As Microsoft.Win32.RegistryKey
      Dim reg2 As Microsoft.Win32.RegistryKey
      Dim e4 As Exception
      ' The field changes before the write, so a failed registry write still changes what this
      ' instance returns.
      mLicenseID = Value

      Try
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS")
        reg2 = reg.CreateSubKey("Configuration")
        ' Stored as a string value even when a number was passed.
        reg2.SetValue("LicenseID", Value, Microsoft.Win32.RegistryValueKind.String)
        reg2.Close()
      Catch e4
        MsgBox(e4.Message)
      End Try
    End Set

  End Property

  Public Property StartupPopUpDate() As Date
    Get
      Dim reg As Microsoft.Win32.RegistryKey
      Dim k As Microsoft.Win32.RegistryKey
      Dim e4 As Exception

      Try
        ' Stored per assembly under SMS\<assembly name>\Configuration in the current user's hive.
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
        k = reg.OpenSubKey("Configuration")

        ' A missing key returns Nothing, which for Date is Date.MinValue, and a missing value
        ' gives Date.MinValue too; after a caught exception the getter ends without Return and
        ' also yields the default Date.
        If IsNothing(k) Then
          'This registry key does not exist.
          Return Nothing
        Else
          'Nope, it exists.
          Return CDate(k.GetValue("NextStartPopUpChk", Date.MinValue))

        End If
      Catch e4
        MsgBox(e4.Message)
      End Try


    End Get

    Set(ByVal Value As Date)
      Dim reg As Microsoft.Win32.RegistryKey
      Dim reg2 As Microsoft.Win32.RegistryKey
      Dim e4 As Exception

      Try
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
        reg2 = reg.CreateSubKey("Configuration")
        ' ToShortDateString follows the current culture, and the getter parses the text back with
        ' CDate under the culture active at read time.
        reg2.SetValue("NextStartPopUpChk", Value.ToShortDateString, Microsoft.Win32.RegistryValueKind.String)
        reg2.Close()
      Catch e4
        MsgBox(e4.Message)
      End Try
    End Set
  End Property

  Public ReadOnly Property DataFileNameDefault() As String
    Get
      Dim e2 As Exception
      Dim e3 As Exception
      Dim myDocsFolder As String

      Try
        ' CommonApplicationData is shared by all users of the machine.
        myDocsFolder = Environment.GetFolderPath((Environment.SpecialFolder.CommonApplicationData))
        Try
          If (Not (System.IO.Directory.Exists(myDocsFolder & "\TelroTroTools"))) Then
            System.IO.Directory.CreateDirectory(myDocsFolder & "\TelroTroTools")
          End If
          ' If creating the folder throws, the empty inner Catch skips this line and the file name
          ' is built directly in the CommonApplicationData folder.
          myDocsFolder = myDocsFolder & "\TelroTroTools"
        Catch e3
        End Try
        Return myDocsFolder & "\SST.mdb"
      Catch e2
        MsgBox(e2.Message)
        Return ""
      End Try
    End Get
  End Property

  Public Property DataFileName() As String
    Get
      ' Element 0 is the executable path, so an upper bound of 1 means exactly one argument; with
      ' two or more arguments the command line is ignored.
      Dim Values() As String = Environment.GetCommandLineArgs
      Dim reg As Microsoft.Win32.RegistryKey
      Dim k As Microsoft.Win32.RegistryKey
      Dim e4 As Exception

      ' This check runs on every read, before the cached field is consulted, so an accepted
      ' argument replaces the field each time and a missing file prompts again.
      If Values.GetUpperBound(0) = 1 Then 'they passed a datafile in
        If System.IO.File.Exists(Values(1)) Then
          mDataFileName = Values(1)
        Else
          If MsgBox("Data file " & Values(1) & " cannot be found.  Continue with this file name?", MsgBoxStyle.YesNo + MsgBoxStyle.SystemModal) = MsgBoxResult.Yes Then
            ' A command-line file name is kept only in the field and is not written to the
            ' registry.
            mDataFileName = Values(1)
          End If

        End If
      End If

      ' Empty here means no argument was accepted and nothing was loaded earlier.
      If mDataFileName = "" Then
        Try
          reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
          k = reg.OpenSubKey("Configuration")
          ' A missing key makes the setter store the default path, creating the key for later
          ' runs; an existing key without a DataFile value returns the default without storing it.
          If IsNothing(k) Then
            'This registry key does not exist. It needs to be created.
            Me.DataFileName = DataFileNameDefault
          Else
            'Nope, it exists.
            mDataFileName = k.GetValue("DataFile", DataFileNameDefault)
          End If
        Catch e4
          MsgBox(e4.Message)
        End Try
      End If

      Return mDataFileName
    End Get
    Set(ByVal Value As String)

      Dim reg As Microsoft.Win32.RegistryKey
      Dim reg2 As Microsoft.Win32.RegistryKey
      Dim e4 As Exception

      ' Field set first so this instance uses the new name even when the registry write fails.
      mDataFileName = Value
      Try
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
        reg2 = reg.CreateSubKey("Configuration")
        reg2.SetValue("DataFile", Value, Microsoft.Win32.RegistryValueKind.String)
        reg2.Close()
      Catch e4
        MsgBox(e4.Message)
      End Try

    End Set
  End Property

  Public Property VersionCheckDate() As Date
    Get
      ' Database settings use cSystemInformation records addressed by section and key on the
      ' shared connection.
      Dim i As New cSystemInformation(mDbConnection)
      If i.ReadFromDatabase("CONFIGURATION", "VERSION_CHECK_DATE") = dcSystemInformation.ReadStatus.RecordFound Then
        Return i.Value
      Else
        ' The first read creates the record with today's UTC date as a short date string, then
        ' returns it converted to Date.
        i.Section = "CONFIGURATION"
        i.Key = "VERSION_CHECK_DATE"
        i.Value = Date.UtcNow.ToShortDateString
        i.SaveToDatabase()
        Return i.Value
      End If

    End Get

    Set(ByVal Value As Date)
      Dim i As New cSystemInformation(mDbConnection)
      ' Only an existing record is updated; before the getter has created it, assigning has no
      ' effect.
      If i.ReadFromDatabase("CONFIGURATION", "VERSION_CHECK_DATE") = dcSystemInformation.ReadStatus.RecordFound Then
        i.Value = Value
        i.Description = "Version Check"
        i.Key = "VERSION_CHECK_DATE"
        i.Section = "CONFIGURATION"
        i.SaveToDatabase()
      End If
    End Set
  End Property

  Public Property RiskHazardChart() As eRiskMatrixType
    Get
      Dim i As New cSystemInformation(mDbConnection)

      ' On a new RiskCache, TimeSet is DateTime.MinValue, so the elapsed seconds far exceed 60 and
      ' the database is read. A value cached at 10:00:00 has a difference of 60 at 10:01:00 and is
      ' still returned, and is reread from 10:01:01.
      If mRiskHazardChart.RiskMatrixChart = eRiskMatrixType.NotSet Or DateDiff(DateInterval.Second, mRiskHazardChart.TimeSet, Date.UtcNow) > 60 Then
        'We haven't done this yet, or it's time to check again
        If i.ReadFromDatabase("CONFIGURATION", "RISK_HAZARD_CHART") = dcSystemInformation.ReadStatus.RecordFound Then
          ' Inside Get, assigning to the property name sets the return value; it does not call the
          ' setter.
          RiskHazardChart = CInt(i.Value)
          mRiskHazardChart.RiskMatrixChart = CInt(i.Value)
        Else
          i.Section = "CONFIGURATION"
          i.Key = "RISK_HAZARD_CHART"
          ' A missing record is created with 0 and 0 is returned.
          i.Value = 0
          i.SaveToDatabase()
          RiskHazardChart = CInt(i.Value)
        End If
        mRiskHazardChart.TimeSet = Date.UtcNow
      Else
        Return mRiskHazardChart.RiskMatrixChart
      End If
      ' Copies the return value into the cache; with TimeSet stamped above, the next 60 seconds
      ' skip the database.
      mRiskHazardChart.RiskMatrixChart = RiskHazardChart
    End Get

    Set(ByVal Value As eRiskMatrixType)
      Dim i As New cSystemInformation(mDbConnection)
      ' The cache changes only when the record exists and the save does not report SaveFailed,
      ' keeping cache and database in step.
      If i.ReadFromDatabase("CONFIGURATION", "RISK_HAZARD_CHART") = dcSystemInformation.ReadStatus.RecordFound Then
        i.Value = CInt(Value)
        i.Description = "Risk Hazard Chart"
        i.Key = "RISK_HAZARD_CHART"
        i.Section = "CONFIGURATION"
        If i.SaveToDatabase <> dcSystemInformation.SaveStatus.SaveFailed Then
          mRiskHazardChart.RiskMatrixChart = Value
          mRiskHazardChart.TimeSet = Date.UtcNow
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Default makes this the class indexer, so config(area) reads the chart type for that risk area.
  ''' </summary>
  Default Public Property RiskMatrixChart(ByVal riskArea As cRiskArea) As eRiskMatrixType
    Get
      Dim i As New cSystemInformation(mDbConnection)

      ' Same 60 second cache rule as RiskHazardChart, for the area last read only. The database
      ' key has the risk area ID appended, for example RISK_MATRIX_CHART3 for area 3.
      If mRiskMatrixChart.RiskMatrixChart = eRiskMatrixType.NotSet Or mRiskMatrixChart.RiskAreaID <> riskArea.RiskAreaID Or DateDiff(DateInterval.Second, mRiskMatrixChart.TimeSet, Date.UtcNow) > 60 Then
        'We haven't done this yet, or it's time to check again
        If i.ReadFromDatabase("CONFIGURATION", "RISK_MATRIX_CHART" & riskArea.RiskAreaID) = dcSystemInformation.ReadStatus.RecordFound Then
          RiskMatrixChart = CInt(i.Value)
          mRiskMatrixChart.RiskMatrixChart = CInt(i.Value)
        Else
          i.Section = "CONFIGURATION"
          i.Key = "RISK_MATRIX_CHART" & riskArea.RiskAreaID
          i.Value = 0
          i.SaveToDatabase()
          RiskMatrixChart = CInt(i.Value)

        End If
        mRiskMatrixChart.TimeSet = Date.UtcNow
        ' Recording the area means a call for another area misses the cache, so alternating
        ' between two areas reads the database on every switch.
        mRiskMatrixChart.RiskAreaID = riskArea.RiskAreaID
      Else
        Return mRiskMatrixChart.RiskMatrixChart
      End If
      mRiskMatrixChart.RiskMatrixChart = RiskMatrixChart
    End Get

    Set(ByVal Value As eRiskMatrixType)
      Dim i As New cSystemInformation(mDbConnection)
      ' As with RiskHazardChart, only an existing record is updated, and the cache, area included,
      ' changes only when the save did not fail.
      If i.ReadFromDatabase("CONFIGURATION", "RISK_MATRIX_CHART" & riskArea.RiskAreaID) = dcSystemInformation.ReadStatus.RecordFound Then
        i.Value = CInt(Value)
        i.Description = "Risk Matrix Chart"
        i.Key = "RISK_MATRIX_CHART" & riskArea.RiskAreaID
        i.Section = "CONFIGURATION"
        If i.SaveToDatabase <> dcSystemInformation.SaveStatus.SaveFailed Then
          mRiskMatrixChart.RiskMatrixChart = Value
          mRiskMatrixChart.TimeSet = Date.UtcNow
          mRiskMatrixChart.RiskAreaID = riskArea.RiskAreaID
        End If
      End If

    End Set
  End Property

  Friend Property DatabaseVersion() As String
    Get
      Dim i As New cSystemInformation(mDbConnection)
      If i.ReadFromDatabase("CONFIGURATION", "DB_Version") = dcSystemInformation.ReadStatus.RecordFound Then
        Return i.Value
      Else
        i.Section = "CONFIGURATION"
        i.Key = "DB_Version"
        ' A new database therefore reports version 0 until the setter, which only updates the
        ' existing record, stores another value.
        i.Value = 0
        i.SaveToDatabase()
        Return i.Value
      End If

    End Get

    Set(ByVal Value As String)
      Dim i As New cSystemInformation(mDbConnection)
      If i.ReadFromDatabase("CONFIGURATION", "DB_Version") = dcSystemInformation.ReadStatus.RecordFound Then
        i.Value = Value
        i.Description = "Database Version"
        i.Key = "DB_Version"
        i.Section = "CONFIGURATION"
        i.SaveToDatabase()
      End If

    End Set
  End Property

  Public Sub DatabaseVersionCheck()
    ' Hands this instance, with its connection and settings, to DBVersionCheck.
    DBVersionCheck(Me)
  End Sub
  Public Sub CheckLIC()
    mLIC.Check(False)

  End Sub
  Public Property DatabaseID() As String
    Get
      ' Once non-empty the ID is cached for the life of this instance and the database is not read
      ' again.
      If mDatabaseID = "" Then

        Dim i As New cSystemInformation(mDbConnection)
        ' Ticks counts 100-nanosecond intervals from year 1, so the ID is a long decimal digit
        ' string taken from the current UTC time.
        Dim d As Date = Date.UtcNow
        If i.ReadFromDatabase("CONFIGURATION", "DatabaseID") = dcSystemInformation.ReadStatus.RecordFound Then
          ' A stored value that Val reads as 0, such as "0" or text starting with a non-digit, is
          ' replaced by a new tick ID unless the user name matches the one compared next, in which
          ' case the zero value is kept.
          If Val(i.Value) = 0 Then
            If UCase(My.User.Name) <> "EXAMPLEDOM\JDOE" Then
              i.Value = d.Ticks.ToString
              i.SaveToDatabase()
            End If
          End If
          mDatabaseID = i.Value
        Else
          i.Section = "CONFIGURATION"
          i.Key = "DatabaseID"
          i.Value = d.Ticks.ToString
          ' The first read on a new database creates the record with a tick ID.
          i.SaveToDatabase()
          mDatabaseID = i.Value
        End If
      End If
      Return mDatabaseID
    End Get
    Set(ByVal Value As String)
      Dim i As New cSystemInformation(mDbConnection)
      ' Only an existing record is overwritten, and mDatabaseID is not changed, so this instance
      ' keeps returning the ID it cached.
      If i.ReadFromDatabase("CONFIGURATION", "DatabaseID") = dcSystemInformation.ReadStatus.RecordFound Then
        i.Value = Value
        i.Description = "Database ID"
        i.Key = "DatabaseID"
        i.Section = "CONFIGURATION"
        i.SaveToDatabase()
      End If
    End Set
  End Property

  Public Property DatabaseConnection() As Connection
    Get
      Return mDbConnection
    End Get
    Set(ByVal Value As Connection)
      ' Replacing the connection does not rebuild objects already created on the old one, such as
      ' mSystemUser or a cached mRiskArea.
      mDbConnection = Value
    End Set
  End Property

  Public Sub CreateDatabase(ByVal fileName As String)
    CreateDatabaseX(fileName, True, Me)
  End Sub


  Public Property DefaultRiskArea() As cRiskArea
    Get
      Dim reg As Microsoft.Win32.RegistryKey
      Dim k As Microsoft.Win32.RegistryKey
      Dim e4 As Exception
      Dim s As ADODB.Recordset

      ' Resolved once per instance; later registry changes are not seen by this instance.
      If IsNothing(mRiskArea) Then
        mRiskArea = New cRiskArea(mDbConnection)
        Try
          reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
          k = reg.OpenSubKey("DefaultRiskArea")
          ' If the DefaultRiskArea subkey is missing, k is Nothing, this call throws and control
          ' reaches the fallback below; an existing key without the value gives -1.
          mRiskArea.RiskAreaID = k.GetValue("RiskAreaID", -1)
        Catch e4
          'If it blows up, use the first risk area in the file.
          s = New ADODB.Recordset
          ' Takes the first row returned for active areas; with no active area the ID stays at the
          ' value cRiskArea starts with.
          s.Open("Select RiskAreaID from RiskArea WHERE Inactive=0", mDbConnection)
          If Not s.EOF Then
            mRiskArea.RiskAreaID = s("RiskAreaID").Value
          End If
          s.Close()
          s = Nothing
          ' Saves the fallback through the setter so the next run finds the registry value.
          DefaultRiskArea = mRiskArea
        End Try
      End If

      Return mRiskArea

    End Get
    Set(ByVal Value As cRiskArea)
      Dim reg As Microsoft.Win32.RegistryKey
      Dim reg2 As Microsoft.Win32.RegistryKey
      Dim i As Microsoft.Win32.RegistryKey 'the registry key
      Dim e4 As Exception

      Try
        reg = Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SMS\" & My.Application.Info.AssemblyName)
        reg2 = reg.CreateSubKey("DefaultRiskArea")
        ' Written as a DWord under DefaultRiskArea, the subkey the getter reads.
        reg2.SetValue("RiskAreaID", Value.RiskAreaID, Microsoft.Win32.RegistryValueKind.DWord)
        reg2.Close()
        ' Creates SMS\Config beneath the assembly key, giving SMS\<assembly name>\SMS\Config.
        i = reg.CreateSubKey("SMS\Config")
        i.Close()
      Catch e4
        MsgBox(e4.Message)
      End Try


    End Set
  End Property

  Private Function GetHDSerial() As String
    ' Asks WMI for the volume serial number of drive C:; MachineKey treats the text as base 16.
    Dim oDisk As Management.ManagementObject = New Management.ManagementObject("Win32_LogicalDisk.DeviceID=""" & "C:" & """")
    Dim oPValue As Management.PropertyData = oDisk.Properties.Item("VolumeSerialNumber")
    Return oPValue.Value.ToString()
  End Function

  Private Function GetCPUId() As String
    Dim result As String = String.Empty
    ' Visits every processor instance but keeps only the first ProcessorId read.
    Dim Mc As New System.Management.ManagementClass("Win32_Processor")
    Dim Moc As System.Management.ManagementObjectCollection = Mc.GetInstances
    Dim temp As String = String.Empty
    For Each Mo As System.Management.ManagementObject In Moc
      If result = String.Empty Then result = Mo.Properties("ProcessorId").Value.ToString
    Next
    Return result
  End Function

  ''' <summary>
  ''' Both IDs are shortened to base 36 and interleaved one character at a time, stopping at the
  ''' shorter one; CPU "ABC" and disk "12" give "A1B2". If either conversion returns an empty string
  ''' the key is empty.
  ''' </summary>
  Friend Function MachineKey() As String

    'Returns a key derived from the CPU ID and the HD ID
    Dim processorId As String
    Dim diskID As String
    Dim cpuLen As Integer
    Dim hdLen As Integer
    Dim cpu36 As String
    Dim minLength As Integer
    Dim outStr As String
    Dim i As Integer


    processorId = GetCPUId()
    diskID = GetHDSerial()


    cpu36 = ConvertBases(processorId, 16, 36) 'make cpu smaller
    Dim hd36 As String = ConvertBases(diskID, 16, 36) 'make hd smaller
    hdLen = Len(hd36)
    cpuLen = Len(cpu36)
    outStr = ""
    minLength = System.Math.Min(hdLen, cpuLen)
    For i = 1 To minLength
      outStr = outStr & Mid(cpu36, i, 1)
      outStr = outStr & Mid(hd36, i, 1)
    Next
    Return outStr


  End Function

  ''' <summary>
  ''' Converts a digit string between bases 2 and 36 with integer digit arrays held least
  ''' significant first, so input length is not limited by Integer range. An empty string, an
  ''' out-of-range base or a pattern mismatch returns an empty string, and a caught exception shows
  ''' a message and returns an empty string.
  ''' </summary>
  Private Function ConvertBases(ByVal s As String, ByVal FromBase As Integer, ByVal ToBase As Integer) As String

    Dim n() As Integer
    Dim r() As Integer
    Dim p() As Integer
    Dim StartLength As Integer
    Dim LenFactor
    Dim indexA As Integer
    Dim outCount As Integer
    Dim j As Integer
    Dim index As Integer


    Try

      'input validation

      If String.IsNullOrEmpty(s) Then
        Return ""
      End If

      If (FromBase < 2 Or FromBase > 36 Or ToBase < 2 Or ToBase > 36) Then
        Return ""
      End If


      s = s.ToUpper
      ' The character class is the first FromBase symbols of the alphabet, "0123456789ABCDEF" for
      ' base 16.
      If Not System.Text.RegularExpressions.Regex.IsMatch(s, "^[" + "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(0, FromBase) + "]$*") Then
        Return ""
      End If


      'Ok, we're as good as we can get now. Move on.


      StartLength = s.Length
      ' The upper bound StartLength gives one element more than there are digits; that extra zero
      ' is read by the last pass of the outer loop, which runs to StartLength inclusive.
      ReDim n(StartLength)
      'Load the array 
      For indexA = s.Length - 1 To 0 Step -1
        ' Reverses the digits so n(0) is least significant; "1F" gives n = {15, 1, 0}.
        n((s.Length - (indexA + 1))) = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(s.Chars(indexA))
      Next

      ' Estimated output length in ToBase digits: two hex digits to base 36 give 2 * (16/36 + 1) ≈
      ' 2.89, which CInt rounds to 3, and r and p get 10 spare elements for carries.
      LenFactor = (StartLength * (FromBase / ToBase + 1))

      ReDim r(CInt(LenFactor + 10))
      ReDim p(CInt(LenFactor + 10))
      ' r holds FromBase raised to the current input position, written in ToBase digits; p
      ' accumulates the result.
      r(0) = 1
      indexA = 0
      For outCount = 0 To StartLength
        For j = 0 To CInt(LenFactor)
          ' Adds the digit times the current power into p, then carries any overflow past ToBase
          ' upward.
          p(j) = p(j) + r(j) * n(outCount)
          indexA = j
          While p(indexA) >= ToBase
            p(indexA + 1) = p(indexA + 1) + p(indexA) \ ToBase
            p(indexA) = p(indexA) Mod ToBase
            indexA += 1
          End While
        Next
        For j = 0 To CInt(LenFactor)
          ' Multiplies the power by FromBase for the next position; a carry pass from element 0
          ' follows.
          r(j) = r(j) * FromBase
        Next
        indexA = 0
        While r(indexA) >= ToBase
          r(indexA + 1) = r(indexA + 1) + r(indexA) \ ToBase
          r(indexA) = r(indexA) Mod ToBase
          indexA += 1
        End While
      Next outCount
      ' For "FF" from 16 to 36: n = {15, 15, 0}; pass 0 gives p(0) = 15 and r(0) = 16; pass 1
      ' makes p(0) = 255, carried to p(0) = 3 and p(1) = 7; the last pass adds 0. Reading p from
      ' the top gives "73", and 7 * 36 + 3 = 255.
      ConvertBases = String.Empty
      index = CInt(LenFactor)
      ' Skips zeros from the top; an all-zero value leaves nothing, and "0" is returned below.
      While index >= 0 AndAlso p(index) = 0
        index -= 1
      End While
      While index >= 0
        ConvertBases += "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Chars(p(index))
        index -= 1
      End While
      If String.IsNullOrEmpty(ConvertBases) Then
        Return "0"
      Else
        Return ConvertBases
      End If
    Catch e As Exception
      MsgBox(e.Message, MsgBoxStyle.SystemModal)
    End Try

    Return String.Empty

  End Function

  ''' <summary>
  ''' Same digit-array conversion as ConvertBases but without an exception handler, so errors reach
  ''' the caller.
  ''' </summary>
  Private Function ConvertBasesOLD(ByVal s As String, ByVal FromBase As Integer, ByVal ToBase As Integer) As String
    Dim n() As Integer
    Dim r() As Integer
    Dim p() As Integer
    Dim StartLength As Integer
    Dim LenFactor
    Dim indexA As Integer
    Dim outCount As Integer
    Dim j As Integer
    Dim index As Integer


    'input validation

    If String.IsNullOrEmpty(s) Then
      Return ""
    End If

    If FromBase < 2 Or FromBase > 36 Or ToBase < 2 Or ToBase > 36 Then
      Return ""
    End If

    s = s.ToUpper
    If Not System.Text.RegularExpressions.Regex.IsMatch(s, "^[" + "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Substring(0, FromBase) + "]$*") Then
      Return ""
    End If


    'Ok, we're as good as we can get now. Move on.

    StartLength = s.Length
    ReDim n(StartLength)
    'Load the array 
    For indexA = s.Length - 1 To 0 Step -1
      n((s.Length - (indexA + 1))) = "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".IndexOf(s.Chars(indexA))
    Next

    LenFactor = (StartLength * (FromBase / ToBase + 1))

    ReDim r(CInt(LenFactor + 10))
    ReDim p(CInt(LenFactor + 10))
    r(0) = 1
    indexA = 0
    For outCount = 0 To StartLength
      For j = 0 To CInt(LenFactor)
        p(j) = p(j) + r(j) * n(outCount)
        indexA = j
        While p(indexA) >= ToBase
          p(indexA + 1) = p(indexA + 1) + p(indexA) \ ToBase
          p(indexA) = p(indexA) Mod ToBase
          indexA += 1
        End While
      Next
      For j = 0 To CInt(LenFactor)
        r(j) = r(j) * FromBase
      Next
      indexA = 0
      While r(indexA) >= ToBase
        r(indexA + 1) = r(indexA + 1) + r(indexA) \ ToBase
        r(indexA) = r(indexA) Mod ToBase
        indexA += 1
      End While
    Next outCount
    ConvertBasesOLD = String.Empty
    index = CInt(LenFactor)
    While p(index) = 0
      index -= 1
    End While
    While index >= 0
      ConvertBasesOLD += "0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ".Chars(p(index))
      index -= 1
    End While
    If String.IsNullOrEmpty(ConvertBasesOLD) Then
      Return "0"
    Else
      Return ConvertBasesOLD
    End If
  End Function

  ''' <summary>
  ''' Exposes the licence object to code in the same assembly.
  ''' </summary>
  Friend ReadOnly Property Lic() As cLIC
    Get
      Return mLIC
    End Get
  End Property

  ''' <summary>
  ''' One cached chart setting: the value, the UTC time it was stored and, for the matrix chart, the
  ''' risk area it belongs to.
  ''' </summary>
  Public Structure RiskCache
    Dim RiskMatrixChart As eRiskMatrixType
    Dim TimeSet As DateTime
    Dim RiskAreaID As Long
  End Structure


  ''' <summary>
  ''' Stores the connection and shares it with the new cSystemUser; mLIC was already created by its
  ''' field initializer before this body runs.
  ''' </summary>
  Public Sub New(ByRef dbCn As ADODB.Connection)
    mDbConnection = dbCn

    mSystemUser = New cSystemUser(dbCn)
  End Sub

End Class
