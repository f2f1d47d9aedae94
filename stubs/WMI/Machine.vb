' Stands in for the WMI provider behind System.Management: builds the instances of the WMI classes
' the library queries from this Linux machine's own facts (/etc/os-release, host name, /proc,
' /sys, network interfaces). The root filesystem plays the system drive C:.
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Text.RegularExpressions

Namespace System.Management

    Friend Module Machine

        ''' <summary>The instances of a class that meet every "Prop = value" condition (WHERE
        ''' clause joined by AND, or the keys of an object path joined by commas).</summary>
        Function Find(className As String, conditions As String) As List(Of ManagementObject)
            Dim all As New List(Of PropertyDataCollection)
            Select Case className.ToLowerInvariant()
                Case "win32_operatingsystem" : all.Add(OperatingSystem())
                Case "win32_computersystem" : all.Add(ComputerSystem())
                Case "win32_networkadapterconfiguration" : all.AddRange(Adapters())
                Case "win32_logicaldisk" : all.Add(SystemDisk())
                Case "win32_processor" : all.AddRange(Processors())
                Case "win32_baseboard" : all.Add(Props("SerialNumber", If(ReadLine("/sys/class/dmi/id/board_serial"), MachineId().ToUpperInvariant())))
                Case Else : Throw New ManagementException("Invalid class")
            End Select
            Dim found As New List(Of ManagementObject)
            For Each p As PropertyDataCollection In all
                Dim ok As Boolean = True
                For Each c As Match In Regex.Matches(If(conditions, ""), "(\w+)\s*=\s*(?:'([^']*)'|""([^""]*)""|([^\s,]+))")
                    Dim v As Object = p(c.Groups(1).Value).Value
                    ok = ok AndAlso v IsNot Nothing AndAlso String.Equals(v.ToString(), c.Groups(2).Value & c.Groups(3).Value & c.Groups(4).Value, StringComparison.OrdinalIgnoreCase)
                Next
                If ok Then found.Add(New ManagementObject(p))
            Next
            Return found
        End Function

        Private Function Props(ParamArray nameValues() As Object) As PropertyDataCollection
            Dim p As New PropertyDataCollection()
            For i As Integer = 0 To nameValues.Length - 1 Step 2
                p.Add(CStr(nameValues(i)), nameValues(i + 1))
            Next
            Return p
        End Function

        Private Function OperatingSystem() As PropertyDataCollection
            Dim os As New Dictionary(Of String, String)
            For Each line As String In If(File.Exists("/etc/os-release"), File.ReadAllLines("/etc/os-release"), New String() {})
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 Then os(line.Substring(0, eq)) = line.Substring(eq + 1).Trim(""""c, "'"c)
            Next
            Dim name As String = If(os.ContainsKey("PRETTY_NAME"), os("PRETTY_NAME"), Environment.OSVersion.Platform.ToString())
            Dim version As String = If(os.ContainsKey("VERSION_ID"), os("VERSION_ID"), Environment.OSVersion.Version.ToString())
            Return Props("Name", name, "Version", version, "CSName", Environment.MachineName, "WindowsDirectory", "C:\")
        End Function

        Private Function ComputerSystem() As PropertyDataCollection
            Dim memory As ULong = 0
            Dim m As Match = Regex.Match(If(ReadText("/proc/meminfo"), ""), "^MemTotal:\s+(\d+)\s*kB", RegexOptions.Multiline)
            If m.Success Then memory = CULng(m.Groups(1).Value) * 1024UL
            Dim arch As String = Runtime.InteropServices.RuntimeInformation.OSArchitecture.ToString().ToUpperInvariant()
            ' DomainRole 0 is a standalone workstation, 1 a member of a Windows domain.
            Dim role As UShort = If(String.Equals(Environment.UserDomainName, Environment.MachineName, StringComparison.OrdinalIgnoreCase), 0US, 1US)
            Return Props("Name", Environment.MachineName,
                         "Manufacturer", If(ReadLine("/sys/class/dmi/id/sys_vendor"), ""),
                         "Model", If(ReadLine("/sys/class/dmi/id/product_name"), ""),
                         "SystemType", If(arch = "X64", "x64", arch) & "-based PC",
                         "TotalPhysicalMemory", memory,
                         "DomainRole", role)
        End Function

        ''' <summary>One configuration per interface that has a hardware address; loopback and
        ''' address-less tunnels are not adapters.</summary>
        Private Function Adapters() As List(Of PropertyDataCollection)
            Dim list As New List(Of PropertyDataCollection)
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                Dim mac() As Byte = nic.GetPhysicalAddress().GetAddressBytes()
                If nic.NetworkInterfaceType = NetworkInterfaceType.Loopback OrElse mac.Length = 0 Then Continue For
                Dim ipEnabled As Boolean = nic.OperationalStatus = OperationalStatus.Up AndAlso nic.GetIPProperties().UnicastAddresses.Count > 0
                list.Add(Props("Index", CUInt(list.Count), "Description", nic.Name, "IPEnabled", ipEnabled,
                               "MACAddress", BitConverter.ToString(mac).Replace("-"c, ":"c)))
            Next
            Return list
        End Function

        ''' <summary>The root filesystem as C:. Its serial is the first 8 hex digits of the
        ''' filesystem UUID (from udev's database), or of the machine id when that is not known.</summary>
        Private Function SystemDisk() As PropertyDataCollection
            Dim uuid As String = Nothing
            Dim root As Match = Regex.Match(If(ReadText("/proc/self/mountinfo"), ""), "^\S+ \S+ (\d+:\d+) \S+ / ", RegexOptions.Multiline)
            If root.Success Then
                Dim udev As Match = Regex.Match(If(ReadText("/run/udev/data/b" & root.Groups(1).Value), ""), "^E:ID_FS_UUID=(\S+)", RegexOptions.Multiline)
                If udev.Success Then uuid = udev.Groups(1).Value
            End If
            Dim hex As String = Regex.Replace(If(uuid, MachineId()), "[^0-9A-Fa-f]", "").ToUpperInvariant().PadRight(8, "0"c)
            Return Props("DeviceID", "C:", "VolumeSerialNumber", hex.Substring(0, 8))
        End Function

        ''' <summary>One processor per physical package in /proc/cpuinfo. On x86 the ProcessorId is
        ''' rebuilt as CPUID leaf 1 gives it: EDX feature bits (from the flags) then EAX signature.</summary>
        Private Function Processors() As List(Of PropertyDataCollection)
            Dim edxFlags() As String = Split("fpu vme de pse tsc msr pae mce cx8 apic - sep mtrr pge mca cmov pat pse36 pn clflush - dts acpi mmx fxsr sse sse2 ss ht tm ia64 pbe")
            Dim list As New List(Of PropertyDataCollection)
            Dim packages As New HashSet(Of String)
            For Each block As String In Regex.Split(If(ReadText("/proc/cpuinfo"), ""), "\n\s*\n")
                Dim f As New Dictionary(Of String, String)
                For Each m As Match In Regex.Matches(block, "^([^:\n]*?)\s*:[ \t]*(.*)$", RegexOptions.Multiline)
                    f(m.Groups(1).Value) = m.Groups(2).Value.Trim()
                Next
                If f.Count = 0 OrElse Not packages.Add(If(f.ContainsKey("physical id"), f("physical id"), "0")) Then Continue For
                Dim id As String
                If f.ContainsKey("cpu family") AndAlso f.ContainsKey("model") AndAlso f.ContainsKey("stepping") Then
                    Dim family As Integer = CInt(f("cpu family")), model As Integer = CInt(f("model"))
                    Dim eax As UInteger = CUInt(CInt(f("stepping")) Or (model And 15) << 4 Or Math.Min(family, 15) << 8 Or (model >> 4) << 16 Or Math.Max(family - 15, 0) << 20)
                    Dim edx As UInteger = 0
                    Dim flags() As String = Split(If(f.ContainsKey("flags"), f("flags"), ""))
                    For bit As Integer = 0 To 31
                        If Array.IndexOf(flags, edxFlags(bit)) >= 0 Then edx = edx Or (1UI << bit)
                    Next
                    id = edx.ToString("X8") & eax.ToString("X8")
                Else
                    id = MachineId().ToUpperInvariant().Substring(0, 16)
                End If
                list.Add(Props("DeviceID", "CPU" & list.Count, "Name", If(f.ContainsKey("model name"), f("model name"), ""), "ProcessorId", id))
            Next
            Return list
        End Function

        ''' <summary>The 32-hex-digit machine id, or a hash of the host name on a machine without one.</summary>
        Private Function MachineId() As String
            Dim id As String = If(ReadLine("/etc/machine-id"), ReadLine("/var/lib/dbus/machine-id"))
            If id IsNot Nothing AndAlso id.Length >= 16 Then Return id
            Using md5 As Security.Cryptography.MD5 = Security.Cryptography.MD5.Create()
                Return BitConverter.ToString(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(Environment.MachineName))).Replace("-", "")
            End Using
        End Function

        Private Function ReadText(path As String) As String
            Try
                Return File.ReadAllText(path)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        ''' <summary>The first line of a file, or Nothing when it is unreadable or blank.</summary>
        Private Function ReadLine(path As String) As String
            Dim s As String = ReadText(path)
            If s Is Nothing Then Return Nothing
            s = s.Split(ControlChars.Lf)(0).Trim()
            Return If(s = "", Nothing, s)
        End Function

    End Module

End Namespace
