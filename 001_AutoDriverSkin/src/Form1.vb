' Starts a driver installer: on load the form skins and centers itself, picks an INI file by
' processor name, reads its PlatformName entry, takes a short OS version string and checks a
' registry key. It then calls Check_Current_OSVersion, InstallWindow.RegString2CheckBox and, if
' the key exists, Skin_Module.Install_All_drivers. The load handler sets the fields and
' OneKeyInstallRun_Flag before those calls. IsPlatformX64 reads the native processor architecture
' through GetNativeSystemInfo.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Win32
Imports System.IO
Imports System.Drawing.Imaging
Public Class Form1
    ''' <summary>
    ''' Field order and sizes must match the native SYSTEM_INFO, because GetNativeSystemInfo fills
    ''' this by reference; the IntPtr fields change size with process bitness.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
Public Structure SYSTEM_INFO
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
    Dim OS_Driver_File_Path As String
    Dim GetOSVersion As String
    Dim Scan_Line As String = ""
    Dim SkipChar As Integer
    Dim Platform_Name As String
    ''' <summary>
    ''' Folder of the running executable; every INI path is built from it.
    ''' </summary>
    Dim Current_Drive As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    Private Const PROCESSOR_ARCHITECTURE_INTEL As Integer = 0
    Private Const PROCESSOR_ARCHITECTURE_IA64 As Integer = 6
    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Integer = 9
    Private Const PROCESSOR_ARCHITECTURE_UNKNOWN As Integer = 65535

    Public Declare Auto Sub GetNativeSystemInfo Lib "kernel32.dll" (ByRef lpSystemInfo As SYSTEM_INFO)

    Public ReadOnly Property OSMajorVersion() As Integer
        Get
            On Error Resume Next
            Return System.Environment.OSVersion.Version.Major
        End Get
    End Property
    Public ReadOnly Property OSMinorVersion() As Integer
        Get
            On Error Resume Next
            Return System.Environment.OSVersion.Version.Minor
        End Get
    End Property

    Public Sub Check_OSArchitecture()
        Dim ws As Object
        For Each ws In GetObject("winmgmts:").InstancesOf("Win32_OperatingSystem")
            MsgBox(ws.OSArchitecture)
        Next
    End Sub


    Public Shared Function IsPlatformX64() As Boolean

        Dim si As SYSTEM_INFO = New SYSTEM_INFO()

        Dim os As OperatingSystem = Environment.OSVersion

        Dim isSys64 As Boolean = False

        ' Only runs on version 5.1 or later; for example, 5.0 skips the call and returns False,
        ' while 6.1 calls it.
        If os.Version.Major > 5 Or (os.Version.Major = 5 And os.Version.Minor >= 1) Then
            GetNativeSystemInfo(si)
            ' Only IA64 (6) and AMD64 (9) count as 64-bit; Intel, unknown and any other value
            ' leave False.
            Select Case si.wProcessorArchitecture
                Case PROCESSOR_ARCHITECTURE_IA64, PROCESSOR_ARCHITECTURE_AMD64
                    isSys64 = True
            End Select

        End If

        Return isSys64

    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Dim dirPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        ChDir(dirPath)
        Skin_Module.Form_skin()
        AutoSize = True
        Me.Text = "Driver DVD - A76"
        ' The / yields a Double that is rounded to Integer, so a 1920-wide screen and a 501-wide
        ' form give 709.5, rounded to 710.
        Dim x_cor As Integer = (Screen.PrimaryScreen.Bounds.Width - Me.Width) / 2
        Dim y_cor As Integer = (Screen.PrimaryScreen.Bounds.Height - Me.Height) / 2
        Me.Location = New Point(x_cor, y_cor)

        Dim fname = "ProjectItem.ini"
        Dim P_name As String

        Dim mySearcher As New Management.ManagementObjectSearcher("Select * From Win32_Processor")
        ' If the current fname exists in the folder, the loop stops and keeps it; otherwise the
        ' name is chosen per processor, so with several CPUs the last one decides. For example,
        ' "Intel Core i5" with no ProjectItem.ini gives ProjectItem_Core.ini.
        For Each cpu_information As Management.ManagementObject In mySearcher.Get()
            P_name = cpu_information("Name").ToString
            If IO.File.Exists(Current_Drive & "\" & fname) = True Then
                Exit For
            Else
                If P_name Like "*Core*" Then
                    fname = "ProjectItem_Core.ini"
                ElseIf P_name Like "*Celeron*" Then
                    fname = "ProjectItem_Celeron.ini"
                Else
                    fname = "ProjectItem.ini"
                End If
            End If
        Next

        OS_Driver_File_Path = Current_Drive & "\" & fname
        ' Exits the process when the file is absent, so the reads below can assume it exists.
        If IO.File.Exists(OS_Driver_File_Path) Then
            My.Computer.FileSystem.OpenTextFileReader(OS_Driver_File_Path).Close()
        Else
            MsgBox("Driver CD Lost File or not a valid file or directory")
            Environment.Exit(Environment.ExitCode)
        End If
        Dim InstallConfigFile = New System.IO.StreamReader(Current_Drive & "\" & fname)
        Do
            Scan_Line = InstallConfigFile.ReadLine
            If Scan_Line Like "PlatformName*" Then
                ' Drops the first 13 characters and the last one; "PlatformName=A76X" (length 17)
                ' gives Substring(13, 3) = "A76". A later matching line overwrites an earlier one.
                SkipChar = Scan_Line.Length - 14
                Platform_Name = Scan_Line.Substring(13, SkipChar)
            End If
        Loop Until Scan_Line Is Nothing
        InstallConfigFile.Close()

        ' Only writes matching file paths to debug output.
        Dim strFiles() As String = Directory.GetFiles(Current_Drive & "\", fname, SearchOption.TopDirectoryOnly)
        Dim i2 As Integer
        For i2 = 0 To strFiles.Length - 1
            Debug.WriteLine(strFiles(i2))
        Next i2

        GetOSVersion = My.Computer.Info.OSVersion.ToString
        ' Keeps the first three characters, for example "6.1.7601" becomes "6.1", which
        ' Check_Current_OSVersion receives.
        GetOSVersion = GetOSVersion.Substring(0, 3)

        Dim regSoft, regRun As RegistryKey
        ' SOFTWARE under HKLM is opened writable, but only the presence of the InstallRun subkey
        ' sets the flag: 1 if present, 0 if not.
        regSoft = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        regRun = regSoft.OpenSubKey("InstallRun", False)
        regSoft.Close()
        If regRun Is Nothing Then
            OneKeyInstallRun_Flag = 0
        Else
            regRun.Close()
            OneKeyInstallRun_Flag = 1
        End If

        Call Check_Current_OSVersion(GetOSVersion)
        Call InstallWindow.RegString2CheckBox()
        ' Flag 1 installs all drivers right after the checkboxes are set.
        If OneKeyInstallRun_Flag = 1 Then
            Call Skin_Module.Install_All_drivers()
        End If
    End Sub

End Class
