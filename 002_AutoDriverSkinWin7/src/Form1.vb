' On load, the form picks a driver item ini file based on the processor name that WMI reports,
' reads the file's PlatformName entry, keeps the first characters of the OS version and checks for
' an InstallRun key under HKLM\SOFTWARE. These results feed Check_Current_OSVersion and
' InstallWindow.RegString2CheckBox. When the key exists, Install_All_drivers runs at once.
' IsPlatformX64 and Check_OSArchitecture report OS bitness separately, through the native system
' info call and through WMI. The form fields carry the values set during load.
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft
Imports Microsoft.Win32

Public Class Form1
    Inherits System.Windows.Forms.Form

    Dim OS_Driver_File_Path As String
    Dim GetOSVersion As String
    Dim Scan_Line As String = ""
    Dim SkipChar As Integer
    Dim Platform_Name As String
    ''' <summary>
    ''' Folder of the running executable; every ini path below is built from it.
    ''' </summary>
    Dim Current_Drive As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)

    Private Const PROCESSOR_ARCHITECTURE_INTEL As Integer = 0

    ''' <summary>
    ''' Sequential layout mirrors the native SYSTEM_INFO so GetNativeSystemInfo can fill it by
    ''' reference.
    ''' </summary>
    <StructLayoutAttribute(LayoutKind.Sequential)> _
Structure SYSTEM_INFO
        Public wProcessorArchitecture As Short
        Public wReserved As Short
        Public dwPageSize As Integer
        Public lpMinimumApplicationAddress As IntPtr
        Public lpMaximumApplicationAddress As IntPtr
        Public dwActiveProcessorMask As IntPtr
        Public dwNumberOfProcessors As Integer
        Public dwProcessorType As Integer
        Public dwAllocationGranularity As Integer
        Public wProcessorLevel As Short
        Public wProcessorRevision As Short
    End Structure
    <DllImportAttribute("kernel32.dll", EntryPoint:="GetNativeSystemInfo" _
    , SetLastError:=True, CharSet:=CharSet.Auto)> _
    Public Shared Sub GetNativeSystemInfo(ByRef lpSystemInfo As Form1.SYSTEM_INFO)
    End Sub

    Private Const PROCESSOR_ARCHITECTURE_IA64 As Integer = 6
    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Integer = 9
    Private Const PROCESSOR_ARCHITECTURE_UNKNOWN As Integer = &HFFFF


    Public ReadOnly Property OSMajorVersion() As Integer
        Get
            On Error Resume Next

            Return Environment.OSVersion.Version.Major
        End Get
    End Property

    Public ReadOnly Property OSMinorVersion() As Integer
        Get
            On Error Resume Next

            Return Environment.OSVersion.Version.Minor
        End Get
    End Property
    Public Sub Check_OSArchitecture()
        Dim objWMIService As Object
        Dim colOperatingSystems As IEnumerable
        Dim objOperatingSystem As Object
        ' Late-bound WMI moniker; shows one message box per Win32_OperatingSystem instance with
        ' its OSArchitecture string.
        objWMIService = GetObject("winmgmts:")
        colOperatingSystems = objWMIService.InstancesOf("Win32_OperatingSystem")
        For Each objOperatingSystem In colOperatingSystems
            MsgBox(objOperatingSystem.OSArchitecture)
        Next
    End Sub


    Public Shared Function IsPlatformX64() As Boolean
        Dim systemInfo As SYSTEM_INFO
        Dim isX64 As Boolean = False
        Dim oInfo As System.OperatingSystem = System.Environment.OSVersion
        ' GetNativeSystemInfo is only called from version 5.1 on, so older systems return False
        ' without it; for example, 6.1 passes through Major > 5.
        If (oInfo.Version.Major > 5) Or (oInfo.Version.Major = 5 And oInfo.Version.Minor >= 1) Then
            GetNativeSystemInfo(systemInfo)
            ' Only IA64 (6) and AMD64 (9) count as 64-bit; any other architecture code leaves
            ' isX64 False.
            Select Case systemInfo.wProcessorArchitecture
                Case Form1.PROCESSOR_ARCHITECTURE_IA64
                    isX64 = True
                Case Form1.PROCESSOR_ARCHITECTURE_AMD64
                    isX64 = True
            End Select
        End If
        Return isX64
    End Function
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        Dim Path As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        ChDir(Path)

        Form_skin()
        AutoSize = True
        Text = "Driver DVD - A55"
        Dim Pos_X As Integer
        Dim Pos_Y As Integer
        ' Screens up to 800x600 get manual placement with scrolling, while larger screens center
        ' the form; for example, a 1920-wide screen and a 600-wide form give X = 660.
        If Screen.PrimaryScreen.Bounds.Width <= 800 And Screen.PrimaryScreen.Bounds.Height <= 600 Then
            StartPosition = FormStartPosition.Manual
            AutoScroll = True
        Else
            AutoSize = True
            Pos_X = CInt((Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2)
            Pos_Y = CInt((Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2)
            Me.Location = New Point(Pos_X, Pos_Y)
        End If
        Dim ItemFile_Name As String
        ItemFile_Name = "ProjectItem.ini"
        Dim SearchProcess As New Management.ManagementObjectSearcher("Select * From Win32_Processor")

        Dim moItem As ManagementObject
        Dim processorName As String
        ' On each pass, the loop stops if the currently chosen file exists; otherwise the name is
        ' replaced by the processor match. With one "Core" CPU and no ProjectItem.ini, the result
        ' is ProjectItem_Core.ini, whose existence is checked after the loop.
        For Each moItem In SearchProcess.Get
            processorName = moItem("Name").ToString
            If System.IO.File.Exists(Current_Drive + "\" + ItemFile_Name) Then
                Exit For
            ElseIf processorName Like "*Core*" Then
                ItemFile_Name = "ProjectItem_Core.ini"
            ElseIf processorName Like "*Celeron*" Then
                ItemFile_Name = "ProjectItem_Celeron.ini"
            Else
                ItemFile_Name = "ProjectItem.ini"
            End If
        Next
        OS_Driver_File_Path = Current_Drive + "\" + ItemFile_Name
        ' A missing item file ends the process after a message, so the steps below can assume the
        ' file is readable.
        If System.IO.File.Exists(OS_Driver_File_Path) Then
            ''open the seleted ini file
            My.Computer.FileSystem.OpenTextFileReader(OS_Driver_File_Path).Close()
        Else
            MsgBox("Driver CD Lost File or not a valid file or directory")
            System.Environment.Exit(System.Environment.ExitCode)
        End If
        Dim srReader As New System.IO.StreamReader(Current_Drive + "\" + ItemFile_Name)

        Do
            Scan_Line = srReader.ReadLine()
            ' Reads from index 13 for length minus 14 characters; a 20-character line yields
            ' indices 13 through 18. If several lines match, the last one wins.
            If Scan_Line Like "PlatformName*" Then
                SkipChar = (Scan_Line.Length() - 14)
                Platform_Name = Scan_Line.Substring(13, SkipChar)
            End If

        Loop Until Scan_Line Is Nothing
        srReader.Close()

        GetOSVersion = My.Computer.Info.OSVersion.ToString()
        ' Keeps the first three characters of the version string, for example "6.1" from
        ' "6.1.7601.65536".
        GetOSVersion = GetOSVersion.Substring(0, 3)

        Dim SoftwareKey As RegistryKey

        ' SOFTWARE is opened with write access but only used to probe for the InstallRun subkey,
        ' then closed before that result is checked.
        SoftwareKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim InstallRun_CheckExist As RegistryKey
        InstallRun_CheckExist = SoftwareKey.OpenSubKey("InstallRun", False)
        SoftwareKey.Close()

        ' The presence of HKLM\SOFTWARE\InstallRun sets OneKeyInstallRun_Flag to 1, which later
        ' triggers Install_All_drivers without user action.
        If InstallRun_CheckExist Is Nothing Then
            OneKeyInstallRun_Flag = 0
        Else
            InstallRun_CheckExist.Close()
            OneKeyInstallRun_Flag = 1
        End If
        Check_Current_OSVersion(GetOSVersion)

        ' The OS version check and checkbox setup run before the automatic install, so both happen
        ' whether or not the flag is set.
        InstallWindow.RegString2CheckBox()
        If OneKeyInstallRun_Flag = 1 Then
            Install_All_drivers()
        End If
    End Sub

End Class
