' Reads a project-item text stream to set OS-support and product flags, then maps the running
' Windows version to a skin name and draws that skin only when the matching support flag is set.
' Collecte_Support_OS and Get_Flags each take a reader from Load_projectitem and scan it line by
' line, writing results into module-level fields that the rest of the module reads.
' Check_Current_OSVersion calls Collecte_Support_OS first, so its flag checks see the scanned
' values. The DisplayDriverInfo overloads reduce a path to the name of one of its folders, and two
' WMI helpers read the baseboard manufacturer and product.
Option Strict Off
Option Explicit On
Imports System.Resources
Partial Module Skin_Module

    'collecte_support_OS

    ' Function: DisplayDriverInfo
    ' Parameters: DriverPath - Driver Path
    ' Description: Get Current Driver Path Name
    Function DisplayDriverInfo(ByVal DriverPath As String)
        ' Parent path and then name gives the immediate folder name, e.g. "C:\Drv\LAN\setup.exe"
        ' becomes "C:\Drv\LAN" and then "LAN".
        DriverPath = My.Computer.FileSystem.GetParentPath(DriverPath)
        DriverPath = My.Computer.FileSystem.GetName(DriverPath)
        Return DriverPath
    End Function
    ''' <summary>
    ''' Walks up UpperPath levels before taking the name, e.g. UpperPath 2 on "C:\Drv\LAN\setup.exe"
    ''' gives "C:\Drv" and then "Drv"; UpperPath 1 matches the single-argument overload, and 0 or
    ''' less skips the loop and returns "setup.exe".
    ''' </summary>
    Function DisplayDriverInfo(ByVal DriverPath As String, ByVal UpperPath As Integer)

        Dim loopIndex As Integer
        For loopIndex = 1 To UpperPath
            DriverPath = My.Computer.FileSystem.GetParentPath(DriverPath)
        Next

        DriverPath = My.Computer.FileSystem.GetName(DriverPath)
        Return DriverPath
    End Function
    Public Sub Collecte_Support_OS()
        Try
            Dim MyReader As System.IO.StreamReader
            MyReader = Load_projectitem()
            Do
                Scan_Line = MyReader.ReadLine()


                ' Like with no wildcards needs the whole line to match, and with no Option Compare
                ' statement the match is case-sensitive. The flags here are only ever set to 1,
                ' never cleared, so a value of 1 from an earlier scan or assignment stays.
                If Scan_Line Like "Win2008End" Then
                    Support_Win2008 = 1
                ElseIf Scan_Line Like "WinVistaEnd" Then
                    Support_WinVista = 1
                ElseIf Scan_Line Like "Win2008R2End" Then
                    Support_Win2008R2 = 1
                ElseIf Scan_Line Like "Win7x64End" Then
                    Support_Win7x64 = 1
                ElseIf Scan_Line Like "Win7x86End" Then
                    Support_Win7x86 = 1
                ElseIf Scan_Line Like "Win2012End" Then
                    Support_Win2012 = 1
                ElseIf Scan_Line Like "Win8x64End" Then
                    Support_Win8x64 = 1
                ElseIf Scan_Line Like "Win8x86End" Then
                    Support_Win8x86 = 1
                ElseIf Scan_Line Like "Win2012R2End" Then
                    Support_Win2012R2 = 1

                ElseIf Scan_Line Like "*Win8*" And Scan_Line Like "*1x64*" Then
                    Support_Win8_1x64 = 1
                ElseIf Scan_Line Like "*Win8*" And Scan_Line Like "*1x86*" Then
                    Support_Win8_1x86 = 1
                End If

            Loop Until Scan_Line = "Collecte_OS_End" OrElse Scan_Line Is Nothing
            MyReader.Close()
        Catch ex As Exception
            ' The error is shown and swallowed, so the caller goes on with whatever flags were set
            ' before the failure.
            MsgBox(ex.Message) '將錯誤顯示出來。 
        End Try
    End Sub
    Public Sub Get_Flags()
        ' Set to 1 when the OneKeyInstall line is reached, which ends the loop.
        Dim Break_Flag As Integer
        Break_Flag = 0
        Dim MyReader As System.IO.StreamReader
        MyReader = Load_projectitem()

        Do
            Scan_Line = MyReader.ReadLine()

            'get Brix_Flag
            If Scan_Line Like "*Brix_Product*" Then
                ' The value is taken as the text after the key's length, which assumes the key
                ' starts the line; "Brix_Product:1" gives "1" and flag 1, while "Brix_Product:1 "
                ' gives "1 ", which fails the match and gives 0.
                SkipChar = "Brix_Product:".Length
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    Brix_Flag = 1
                Else
                    Brix_Flag = 0
                End If
            End If
            'get BP_flag
            If Scan_Line Like "*ModelBP*" Then
                SkipChar = "ModelBP:".Length
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    BP_flag = 1
                Else
                    BP_flag = 0
                End If
            End If


            If Scan_Line Like "*OneKeyInstall*" Then
                SkipChar = "OneKeyInstall:".Length
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    OneKeyInstall_Flag = 1
                Else
                    OneKeyInstall_Flag = 0
                End If
                ' The OneKeyInstall line ends the scan, as does the end of the file, so Brix_Product
                ' and ModelBP lines are only seen if they come before it.
                Break_Flag = 1
            End If
        Loop Until Break_Flag = 1 OrElse Scan_Line Is Nothing
        MyReader.Close()
    End Sub

    ' Function:Install_All_drivers
    ' Parameters: Nothing
    ' Description: install all drivers
    Public Sub Install_All_drivers()
        ' Delegates to InstallWindow, which does the installing.
        InstallWindow.Install_All_driver()
    End Sub
    ''' <summary>
    ''' GetOSVersion is expected as a "major.minor" string. A value matching no Case leaves
    ''' SetOSVersion unchanged, so the previous value is returned.
    ''' </summary>
    Public Function Check_Current_OSVersion(ByVal GetOSVersion As String) As String
        Dim OSVersion, OSFullName As String

        ' Rescans the project item so the support flags are current before any of the checks
        ' below.
        Collecte_Support_OS()


        ' Get OS Full Name
        OSFullName = My.Computer.Info.OSFullName
        OSVersion = GetOSVersion
        ' 根據作業系統及版本戴入對應的Skin
        ' Windows 2008
        Select Case OSVersion
            ' Version 6.0 is shared by Vista and Server 2008, so the OS full name decides between
            ' them.
            Case "6.0"
                If OSFullName Like "*Server 2008*" Then
                    SetOSVersion = "Win2008"

                    If (Support_Win2008 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                Else
                    ' The bitness of Windows, not of this process; both branches set the same skin
                    ' name "WinVista".
                    If Environment.Is64BitOperatingSystem Then
                        ' Windows Vista 64bit skin
                        SetOSVersion = "WinVista"
                        If (Support_WinVista = 1) Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else

                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If

                    Else
                        ' Windows Vista 32bit skin
                        SetOSVersion = "WinVista"
                        If (Support_WinVista = 1) Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else

                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If

                    End If
                End If

            Case "6.1"
                ' Like is case-sensitive here, so the full name must contain exactly "Server 2008
                ' R2".
                If OSFullName Like "*Server 2008 R2*" Then

                    ' Windows 2008 R2
                    SetOSVersion = "Win2008R2"
                    If (Support_Win2008R2 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                Else
                    If Environment.Is64BitOperatingSystem Then

                        ' Windows 7 64bit
                        SetOSVersion = "Win7x64"
                        If (Support_Win7x64 = 1) Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If

                    Else

                        ' Windows 7 32bit
                        SetOSVersion = "Win7x86"
                        If (Support_Win7x86 = 1) Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If

                    End If
                End If

            Case "6.2"
                ' Order matters: R2 is tested before plain "Server 2012", and "Windows 8.1" before
                ' "Windows 8", because "Windows 8.1" also matches "*Windows 8*". A 6.2 name
                ' matching none of these branches sets nothing.
                If OSFullName Like "*Server 2012*" And OSFullName Like "*R2*" Then
                    ' Windows 2012 R2
                    SetOSVersion = "Win2012R2"
                    If (Support_Win2012R2 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                ElseIf OSFullName Like "*Server 2012*" Then
                    ' Windows 2012
                    SetOSVersion = "Win2012"
                    If (Support_Win2012 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                ElseIf OSFullName Like "*Windows 8.1*" And Environment.Is64BitOperatingSystem Then
                    ' Skin names use a dot ("Win8.1x64") while the flags use an underscore; the
                    ' dotted string is what reaches Draw_Driver_SKin and is returned.
                    SetOSVersion = "Win8.1x64"
                    If (Support_Win8_1x64 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf OSFullName Like "*Windows 8.1*" And Not Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8.1x86"
                    If (Support_Win8_1x86 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                ElseIf OSFullName Like "*Windows 8*" And Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8x64"
                    If (Support_Win8x64 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                ElseIf OSFullName Like "*Windows 8*" And Not Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8x86"
                    If (Support_Win8x86 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If

                End If

            Case "6.3"
                ' Under 6.3 any name that is not "Server 2012 R2" is treated as Windows 8.1,
                ' chosen by OS bitness alone.
                If OSFullName Like "*Server 2012 R2*" Then
                    SetOSVersion = "Win2012R2"
                    If (Support_Win2012R2 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf Environment.Is64BitOperatingSystem Then
                    ' Windows 8.1 64bit
                    SetOSVersion = "Win8.1x64"
                    If (Support_Win8_1x64 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                Else
                    ' Windows 8.1 32bit
                    SetOSVersion = "Win8.1x86"
                    If (Support_Win8_1x86 = 1) Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                End If

        End Select
        ' The skin name is returned whether or not the skin was drawn; for an unsupported OS the
        ' message is shown and the name is still returned.
        Return SetOSVersion
    End Function
    Private Function GetManufacturer() As String
        Dim objWMIService As Object
        ' Binds to WMI through a late-bound object, which Option Strict Off permits.
        objWMIService = GetObject("winmgmts:")
        Dim instance As String = "Win32_BaseBoard"
        ' Builds the WMI object path Win32_BaseBoard.Tag="Base Board" to index the instance
        ' collection directly.
        Dim path As String = instance + ".Tag=""Base Board"""
        Return objWMIService.InstancesOf(instance)(path).Manufacturer.ToString().Trim()
    End Function
    Private Function GetMotherBoardInfo() As String
        Dim objWMIService As Object
        objWMIService = GetObject("winmgmts:")
        Dim instance As String = "Win32_BaseBoard"
        Dim path As String = instance + ".Tag=""Base Board"""
        ' Same lookup as GetManufacturer, but reads the Product property.
        Return objWMIService.InstancesOf(instance)(path).Product.ToString().Trim()
    End Function
End Module
