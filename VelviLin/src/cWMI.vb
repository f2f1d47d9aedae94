' Gathers hardware and operating-system details of the local machine through WMI. The constructor
' runs the operating-system, computer-system and network-adapter queries once and stores the
' results in fields. The read-only properties then return those values and never query again.
' VolumeSerial, MotherBoardSerialNumber, ProcessorId, CurrentUser and Network instead query on
' each call and return an empty string on any exception.
Imports System.Management
Public Class cWMI


    Dim objOS As ManagementObjectSearcher
    Dim objCS As ManagementObjectSearcher
    Dim objMgmt As ManagementObject
    Dim m_strComputerName As String
    Dim m_strManufacturer As String
    Dim m_StrModel As String
    Dim m_strOSName As String
    Dim m_strOSVersion As String
    Dim m_strSystemType As String
    Dim m_strTPM As String
    Dim m_strWindowsDir As String
    Dim mMACAddress As String = String.Empty
    Dim mWorkgroup As String = ""

    ''' <summary>
    ''' There is no exception handling here, so a failed WMI query propagates out of New. When a
    ''' query returns several instances, each one overwrites the fields, leaving the values of the
    ''' last.
    ''' </summary>
    Public Sub New()

        Dim objMC As ManagementClass
        Dim objMOC As ManagementObjectCollection
        Dim objMO As ManagementObject
        Dim blnIPEnabled As Boolean
        objOS = New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
        objCS = New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
        Dim p As ManagementObject

        'Operating System
        For Each p In objOS.Get

            m_strOSName = p("name").ToString
            m_strOSVersion = p("version").ToString
            m_strComputerName = p("csname").ToString
            m_strWindowsDir = p("windowsdirectory").ToString

        Next

        'Computer Info
        For Each objMgmt In objCS.Get

            m_strManufacturer = objMgmt("manufacturer").ToString
            m_StrModel = objMgmt("model").ToString
            m_strSystemType = objMgmt("systemtype").ToString
            m_strTPM = objMgmt("totalphysicalmemory").ToString

        Next

        ' Create an instance of the MC object
        objMC = New ManagementClass("Win32_NetworkAdapterConfiguration")
        ' Store all the instances of the Manamgement Object
        objMOC = objMC.GetInstances()
        ' Keeps the MAC address of the first adapter with IPEnabled set and skips later adapters
        ' once it is found. With no IP-enabled adapter the address stays empty.
        For Each objMO In objMOC
            ' Quit the loop if the MAC has already been retrieved
            If mMACAddress.Equals(String.Empty) Then
                ' Check if the IPEnabled flag is true
                blnIPEnabled = CBool(objMO("IPEnabled"))
                If blnIPEnabled Then
                    ' Access the MACAddress property

                    mMACAddress = objMO("MacAddress").ToString
                End If
                ' Disposed only while the search is still running; adapters after the match are
                ' not disposed here.
                objMO.Dispose()
            End If
            ' Removes separators, e.g. 00:1A:2B:3C:4D:5E becomes 001A2B3C4D5E. It runs on every
            ' pass but changes nothing once the colons are gone.
            mMACAddress = mMACAddress.Replace(":", String.Empty)
        Next

    End Sub


    Public ReadOnly Property ComputerName()
        Get
            Return m_strComputerName
        End Get
    End Property

    Public ReadOnly Property WorkGroup() As String
        Get
            Return mWorkgroup
        End Get
    End Property

    Public ReadOnly Property Manufacturer()
        Get
            Return m_strManufacturer

        End Get
    End Property

    Public ReadOnly Property Model()
        Get
            Return m_StrModel
        End Get
    End Property
    Public ReadOnly Property OsName()
        Get
            Return m_strOSName
        End Get
    End Property
    Public ReadOnly Property OSVersion()
        Get
            Return m_strOSVersion
        End Get
    End Property
    Public ReadOnly Property SystemType()
        Get
            Return m_strSystemType
        End Get
    End Property
    Public ReadOnly Property TotalPhysicalMemory()
        Get
            Return m_strTPM
        End Get
    End Property
    Public ReadOnly Property WindowsDirectory()
        Get
            Return m_strWindowsDir
        End Get
    End Property
    Public ReadOnly Property MACAddress() As String
        Get
            Return mMACAddress
        End Get
    End Property
    ''' <summary>
    ''' Takes a bare drive letter, so "D" becomes the WMI path win32_logicaldisk.deviceid="D:". A
    ''' missing drive or any other failure returns an empty string.
    ''' </summary>
    Friend Function VolumeSerial(Optional strDriveLetter As String = "C") As String
        Try
            Dim disk As ManagementObject = New ManagementObject(String.Format("win32_logicaldisk.deviceid=""{0}:""", strDriveLetter))
            disk.Get()

            Return disk("VolumeSerialNumber").ToString()

        Catch ex As Exception

            Return ""

        End Try

    End Function
    Friend Function MotherBoardSerialNumber() As String

        Try
            Dim m_result As String = String.Empty
            Dim query As SelectQuery = New SelectQuery("Win32_BaseBoard")

            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
            Dim info As ManagementObject
            ' If several boards are reported, the serial of the last one is returned; if none are
            ' reported, an empty string is returned.
            For Each info In search.Get()
                m_result = info("SerialNumber").ToString
            Next
            Return m_result
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Friend Function ProcessorId() As String
        Try
            Dim m_result As String = String.Empty
            Dim query As SelectQuery = New SelectQuery("Win32_processor")
            Dim search As ManagementObjectSearcher = New ManagementObjectSearcher(query)
            Dim info As ManagementObject
            ' On machines reporting several processors, the last processor's ID is returned.
            For Each info In search.Get()
                m_result = info("processorId").ToString
            Next
            Return m_result
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Friend Function CurrentUser() As String
        Try
            Dim user As System.Security.Principal.WindowsIdentity = System.Security.Principal.WindowsIdentity.GetCurrent()
            Return user.Name
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Friend Function Network() As String
        Try
            ' Built from the computer name captured in the constructor. Any exception while
            ' creating it or reading DomainName returns an empty string.
            Dim netInf As NetworkInformation = New NetworkInformation(CType(Me.ComputerName, String))
            Return netInf.DomainName

        Catch ex As Exception
            Return ""
        End Try
    End Function
End Class
