' Stand-in for the WMI classes of System.Management that the programs call, for Mono, whose own
' System.Management throws NotImplementedException on every query. It answers from this machine:
' the hardware under the root given by the setting WMI_HARDWARE_ROOT (default "/", so a sample
' machine folder can stand in) and the running processes from /proc.
Imports System.IO
Imports System.Text.RegularExpressions

Namespace System.Management

    Public Class ManagementObject
        Private ReadOnly Values As Dictionary(Of String, Object)

        Friend Sub New(values As Dictionary(Of String, Object))
            Me.Values = values
        End Sub

        ''' <summary>
        ''' An unknown property name throws KeyNotFoundException from the dictionary here, where
        ''' System.Management throws ManagementException; this indexer only reads, while the real
        ''' one can also set a value.
        ''' </summary>
        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                Return Values(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementObjectCollection
        Implements IEnumerable

        Private ReadOnly Items As List(Of ManagementObject)

        Friend Sub New(items As List(Of ManagementObject))
            Me.Items = items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.GetEnumerator()
        End Function
    End Class

    Public Class ManagementClass
        Private ReadOnly ClassName As String

        ''' <summary>
        ''' The whole path is kept as the class name, so a path with a namespace such as
        ''' root\cimv2:Win32_BaseBoard ends in ArgumentException here, while System.Management
        ''' accepts it.
        ''' </summary>
        Public Sub New(path As String)
            ClassName = path
        End Sub

        Public Function GetInstances() As ManagementObjectCollection
            Return New ManagementObjectCollection(Machine.Instances(ClassName))
        End Function
    End Class

    ''' <summary>
    ''' Takes "SELECT ... FROM class", with an optional "WHERE Property='value'" (\' inside the
    ''' value stands for a quote), compared without regard to case as WMI does.
    ''' </summary>
    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(queryString As String)
            Query = queryString
        End Sub

        ''' <summary>
        ''' Only the class after FROM and one Property='value' test are read, so selected columns
        ''' and anything after that test are ignored and every property comes back; in
        ''' System.Management, WQL returns just the selected properties and a query it cannot parse
        ''' fails with ManagementException.
        ''' </summary>
        Public Function [Get]() As ManagementObjectCollection
            Dim m = Regex.Match(Query, "\bFROM\s+(\w+)(?:\s+WHERE\s+(\w+)\s*=\s*'((?:[^'\\]|\\.)*)')?", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("Unsupported query: " & Query)
            Dim found = Machine.Instances(m.Groups(1).Value)
            If m.Groups(2).Success Then
                Dim wanted = Regex.Unescape(m.Groups(3).Value)
                found = found.FindAll(Function(o) String.Equals(CStr(o(m.Groups(2).Value)), wanted, StringComparison.OrdinalIgnoreCase))
            End If
            Return New ManagementObjectCollection(found)
        End Function
    End Class

    ''' <summary>The facts of this machine, one list of property sets per WMI class.</summary>
    Friend Module Machine
        Private ReadOnly Property Root As String
            Get
                Return If(Environment.GetEnvironmentVariable("WMI_HARDWARE_ROOT"), "/")
            End Get
        End Property

        Private Function ReadFact(ParamArray parts As String()) As String
            Dim file = Path.Combine(Root, Path.Combine(parts))
            Return If(IO.File.Exists(file), IO.File.ReadAllText(file).Trim(), "")
        End Function

        Private Function Instance(ParamArray pairs As Object()) As ManagementObject
            Dim values As New Dictionary(Of String, Object)
            For i = 0 To pairs.Length - 1 Step 2
                values(CStr(pairs(i))) = pairs(i + 1)
            Next
            Return New ManagementObject(values)
        End Function

        Private Function Devices(bus As String) As String()
            Dim folder = Path.Combine(Root, "sys", "bus", bus, "devices")
            If Not Directory.Exists(folder) Then Return New String() {}
            Dim found = Directory.GetDirectories(folder)
            Array.Sort(found)
            Return found
        End Function

        ''' <summary>A sysfs hex value ("0x8086\n") as Windows writes it in an ID ("8086").</summary>
        Private Function Hex(device As String, name As String, digits As Integer) As String
            Dim value = ReadFact(device, name)
            If value.StartsWith("0x") Then value = value.Substring(2)
            Return value.ToUpperInvariant().PadLeft(digits, "0"c)
        End Function

        Public Function Instances(className As String) As List(Of ManagementObject)
            Dim found As New List(Of ManagementObject)
            Select Case className.ToLowerInvariant()
                ' One instance is given however many processors there are, where WMI gives one per
                ' socket.
                Case "win32_processor"
                    Dim name = ""
                    For Each line In ReadFact("proc", "cpuinfo").Split(ControlChars.Lf)
                        If line.StartsWith("model name") Then
                            name = line.Substring(line.IndexOf(":"c) + 1).Trim()
                            Exit For
                        End If
                    Next
                    found.Add(Instance("Name", name))
                Case "win32_computersystem"
                    found.Add(Instance("Model", ReadFact("sys", "class", "dmi", "id", "product_name"),
                                       "Manufacturer", ReadFact("sys", "class", "dmi", "id", "sys_vendor")))
                Case "win32_baseboard"
                    found.Add(Instance("Tag", "Base Board",
                                       "Manufacturer", ReadFact("sys", "class", "dmi", "id", "board_vendor"),
                                       "Product", ReadFact("sys", "class", "dmi", "id", "board_name")))
                Case "win32_operatingsystem"
                    found.Add(Instance("OSArchitecture", If(Environment.Is64BitOperatingSystem, "64-bit", "32-bit")))
                Case "win32_pnpentity"
                    For Each device In Devices("pci")
                        found.Add(Instance("DeviceID", "PCI\VEN_" & Hex(device, "vendor", 4) & "&DEV_" & Hex(device, "device", 4) &
                                           "&SUBSYS_" & Hex(device, "subsystem_device", 4) & Hex(device, "subsystem_vendor", 4) &
                                           "&REV_" & Hex(device, "revision", 2) & "\" & Path.GetFileName(device)))
                    Next
                    For Each device In Devices("usb")
                        If File.Exists(Path.Combine(device, "idVendor")) Then
                            found.Add(Instance("DeviceID", "USB\VID_" & Hex(device, "idVendor", 4) & "&PID_" & Hex(device, "idProduct", 4) &
                                               "\" & Path.GetFileName(device)))
                        End If
                    Next
                    For Each device In Devices("acpi")
                        Dim hid = ReadFact(device, "hid")
                        If hid <> "" Then
                            Dim uid = ReadFact(device, "uid")
                            found.Add(Instance("DeviceID", "ACPI\" & hid & "\" & If(uid = "", "0", uid)))
                        End If
                    Next
                Case "win32_process"
                    For Each process In Diagnostics.Process.GetProcesses()
                        found.Add(Instance("Name", ProcessName(process.Id)))
                    Next
                Case Else
                    Throw New ArgumentException("Unsupported WMI class: " & className)
            End Select
            Return found
        End Function

        ''' <summary>
        ''' The file name a process was started from: for a script, the script's own name rather
        ''' than its interpreter's, as "setup.exe" for a stand-in installer.
        ''' </summary>
        Private Function ProcessName(id As Integer) As String
            Try
                Dim comm = File.ReadAllText("/proc/" & id & "/comm").Trim()
                For Each arg In File.ReadAllText("/proc/" & id & "/cmdline").Split(ControlChars.NullChar)
                    Dim name = Path.GetFileName(arg.Replace("\"c, "/"c))
                    If name <> "" AndAlso name.StartsWith(comm) Then Return name
                Next
                Return comm
            Catch ex As IOException
                Return ""
            End Try
        End Function
    End Module

End Namespace
