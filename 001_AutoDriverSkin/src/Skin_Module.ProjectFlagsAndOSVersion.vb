' Reads the project file to learn which Windows editions the driver package supports and which
' product options are switched on, then maps the running Windows to one edition label and either
' draws the driver skin for it or warns that it is unsupported. Check_Current_OSVersion calls
' Collecte_Support_OS itself on every run, so the Support_ flags are refreshed before they are
' tested. Get_Flags is independent of that path and fills the Brix, BP and OneKeyInstall flags.
' All of these procedures share module-level state (Scan_Line, SkipChar, SetOSVersion and the
' flags) instead of passing values. Two WMI helpers read the motherboard's manufacturer and
' product name.
Imports System.IO

Partial Module Skin_Module

    ''' <summary>
    ''' Set only by Get_Flags; it stays 0 until that runs and keeps its last value if the project
    ''' file has no Brix_Product line before OneKeyInstall.
    ''' </summary>
    Private Brix_Flag As Integer
    ''' <summary>
    ''' Set by Get_Flags from the OneKeyInstall line, which is also the line that ends that scan.
    ''' </summary>
    Private OneKeyInstall_Flag As Integer

    ''' <summary>
    ''' Reads the project file up to the line "Collecte_OS_End", or to its end, and sets a
    ''' Support_ flag for each edition marker it finds. Flags are only ever set to 1, never
    ''' cleared, so a later call keeps any flag set by an earlier one.
    ''' </summary>
    Sub Collecte_Support_OS()
        Try
            Dim MyReader As StreamReader

            ' Each call gets a new reader, so the scan always starts from the top of the project
            ' file.
            MyReader = Load_projectitem()

            ' ReadLine returns Nothing at end of file, and Like treats Nothing as an empty string,
            ' so that last pass matches no marker and sets no flag. Markers after the
            ' Collecte_OS_End line are never read.
            Do
                Scan_Line = MyReader.ReadLine()
                ' A pattern with no wildcard must match the whole line, so a marker with extra
                ' text or trailing spaces on its line is not counted.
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
                ElseIf Scan_Line Like "Win10x64End" Then
                    Support_Win10x64 = 1
                ElseIf Scan_Line Like "Win10x86End" Then
                    Support_Win10x86 = 1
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
            ' Flags set before the error stay set, and Check_Current_OSVersion carries on with
            ' them after this message.
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Scans the project file once, reading "Key:value" lines for Brix_Product, ModelBP and
    ''' OneKeyInstall. When a key appears more than once before OneKeyInstall, the last one wins.
    ''' There is no Try here, so a read error reaches the caller.
    ''' </summary>
    Sub Get_Flags()
        Dim Condition_flag As Integer
        Dim MyReader As StreamReader
        Condition_flag = 0
        MyReader = Load_projectitem()
        Do
            Scan_Line = MyReader.ReadLine
            If Scan_Line Like "*Brix_Product*" Then
                ' The value is taken at a fixed offset, which assumes the key starts the line
                ' followed by a colon. For "Brix_Product:1", SkipChar is 13 and Substring(13) is
                ' "1".
                SkipChar = "Brix_Product:".Length
                ' Only a value of exactly "1" turns the flag on. Values such as "0", "" or "1 "
                ' with a trailing space all give 0.
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    Brix_Flag = 1
                Else
                    Brix_Flag = 0
                End If
            End If
            If Scan_Line Like "*ModelBP*" Then
                SkipChar = "ModelBP:".Length
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    BP_flag = 1
                Else
                    BP_flag = 0
                End If
            End If

            ' Reading stops after the OneKeyInstall line, or at the end of the file. A Brix_Product
            ' or ModelBP line placed after it is never read.
            If Scan_Line Like "*OneKeyInstall*" Then
                SkipChar = "OneKeyInstall:".Length
                If Scan_Line.Substring(SkipChar) Like "1" Then
                    OneKeyInstall_Flag = 1
                Else
                    OneKeyInstall_Flag = 0
                End If
                Condition_flag = 1
            End If
        Loop Until Condition_flag = 1 OrElse Scan_Line Is Nothing
        MyReader.Close()

    End Sub

    Sub Install_All_drivers()
        InstallWindow.Install_All_driver()
    End Sub
    Function Check_Current_OSVersion(ByVal GetOSVersion As String) As String
        Dim CurrentOSVersion As String

        ' The support flags must be current before any branch below tests them.
        Collecte_Support_OS()
        ' This is the display name of the OS, for example "Microsoft Windows 8.1 Pro". It is
        ' matched with wildcards below to tell server editions from client editions within the
        ' same version number.
        CurrentOSVersion = My.Computer.Info.OSFullName

        ' For a version string not listed here, nothing is drawn, no message is shown, and
        ' SetOSVersion keeps whatever value an earlier call left in it.
        Select Case GetOSVersion
            Case "6.0" 'win2008/vista
                If CurrentOSVersion Like "*Server 2008*" Then
                    SetOSVersion = "Win2008"
                    If Support_Win2008 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                Else
                    ' The bitness of Windows, not of this process, so a 32-bit process on 64-bit
                    ' Windows takes the x64 entry.
                    If Environment.Is64BitOperatingSystem Then
                        ' Both bitness branches give "WinVista", so a 6.0 client system is always
                        ' checked against Support_WinVista.
                        SetOSVersion = "WinVista"
                        If Support_WinVista = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    Else
                        SetOSVersion = "WinVista"
                        If Support_WinVista = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    End If

                End If
            Case "6.1" 'win2008r2/win7
                If CurrentOSVersion Like "*Server 2008 R2*" Then
                    SetOSVersion = "Win2008R2"
                    If Support_Win2008R2 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                Else
                    If Environment.Is64BitOperatingSystem Then
                        SetOSVersion = "Win7x64"
                        If Support_Win7x64 = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    Else
                        SetOSVersion = "Win7x86"
                        If Support_Win7x86 = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
            Case "6.2" 'win2012/win8
                ' R2 is tested first because "*Server 2012*" also matches R2 names. Reversing the
                ' order would label a 2012 R2 server as "Win2012".
                If CurrentOSVersion Like "*Server 2012*" And CurrentOSVersion Like "*R2*" Then
                    SetOSVersion = "Win2012R2"
                    If Support_Win2012R2 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Server 2012*" Then
                    SetOSVersion = "Win2012"
                    If Support_Win2012 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 8.1*" And Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8.1x64"
                    If Support_Win8_1x64 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 8.1*" And Not Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8.1x86"
                    If Support_Win8_1x86 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 8*" And Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8x64"
                    If Support_Win8x64 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 8*" And Not Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win8x86"
                    If Support_Win8x86 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 10*" And Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win10x64"
                    If Support_Win10x64 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                ElseIf CurrentOSVersion Like "*Windows 10*" And Not Environment.Is64BitOperatingSystem Then
                    SetOSVersion = "Win10x86"
                    If Support_Win10x86 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                End If
            Case "6.3" 'win2012R2/win8.1
                ' Here, unlike under 6.2, a "Server 2012" name without "R2" falls through to the
                ' 8.1 client labels.
                If CurrentOSVersion Like "*Server 2012 R2*" Then
                    SetOSVersion = "Win2012R2"
                    If Support_Win2012R2 = 1 Then
                        Draw_Driver_SKin(SetOSVersion)
                    Else
                        MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                    End If
                Else
                    If Environment.Is64BitOperatingSystem Then
                        SetOSVersion = "Win8.1x64"
                        If Support_Win8_1x64 = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    Else
                        SetOSVersion = "Win8.1x86"
                        If Support_Win8_1x86 = 1 Then
                            Draw_Driver_SKin(SetOSVersion)
                        Else
                            MsgBox("Driver not support " & SetOSVersion, MsgBoxStyle.Exclamation)
                        End If
                    End If
                End If
        End Select


        ' The label is returned whether or not the edition is supported, so the caller cannot tell
        ' from the result alone whether the skin was drawn.
        Return SetOSVersion
    End Function


    ''' <summary>
    ''' Uses late-bound WMI through GetObject, so member names such as InstancesOf and Manufacturer
    ''' are resolved only at run time.
    ''' </summary>
    Private Function GetManufacturer() As String
        Dim objWMIService As Object
        Dim objItems As Object
        Dim strObject As String
        Dim strTag As String
        objWMIService = GetObject("winmgmts:")
        strObject = "Win32_BaseBoard"
        ' Builds the object path Win32_BaseBoard.Tag="Base Board", which picks the board instance
        ' whose key property Tag is "Base Board".
        strTag = strObject & ".Tag=""Base Board"""
        objItems = objWMIService.InstancesOf(strObject)
        ' Surrounding spaces are trimmed from the returned value.
        Return objItems(strTag).Manufacturer.ToString.Trim
    End Function

    ''' <summary>
    ''' Uses the same WMI lookup as GetManufacturer but returns the board's Product property, which
    ''' is its model name.
    ''' </summary>
    Private Function GetMotherBoardInfo() As String
        Dim objWMIService As Object
        Dim objItems As Object
        Dim strObject As String
        Dim strTag As String
        objWMIService = GetObject("winmgmts:")
        strObject = "Win32_BaseBoard"
        strTag = strObject & ".Tag=""Base Board"""
        objItems = objWMIService.InstancesOf(strObject)
        Return objItems(strTag).Product.ToString.Trim
    End Function

End Module
