' Applies a black-and-yellow look to Form1 and checks whether a driver's device list matches this
' machine's hardware. Set_VID_DID_Flag removes a prefix from a scan line and splits the rest into
' fixed-width records. Each record ends in a comma or a period. GetIntString or GetVIDDIDString
' then searches DeviceList for each record, writing the shared VendorID and DeviceID as they go.
' Model_Name and CPU_Info read values from WMI, and Load_projectitem uses the CPU name to choose
' an ini file.
Imports System.Management

Partial Module Skin_Module

    Sub Form_skin()
        Form1.ShowIcon = False
        Form1.BackgroundImageLayout = ImageLayout.None
        Form1.BackColor = Color.Black
        Form1.ForeColor = Color.Yellow
    End Sub

    Function GetIntString(ByVal Temp_VIDDID As String)
        ' The result is the string "0" or "1", which callers compare against the number 1.
        Dim Check_Device As String = 0
        Dim strItem As String
        ' Only the first seven characters are used, because the eighth is the separator;
        ' "ABC1234," gives vendor "ABC" and device "1234".
        Temp_VIDDID = Temp_VIDDID.Substring(0, 7)
        VendorID = Temp_VIDDID.Substring(0, 3)
        DeviceID = Temp_VIDDID.Substring(3)

        For Each strItem In DeviceList
            ' Both parts must appear somewhere in the same entry, not necessarily next to each
            ' other, and scanning continues after a hit.
            If strItem Like "*" & VendorID & "*" And strItem Like "*" & DeviceID & "*" Then
                Check_Device = 1
            End If
        Next
        Return Check_Device
    End Function


    Function GetVIDDIDString(ByVal Temp_VIDDID As String) As Object
        Dim Check_Device As String = 0
        Dim strItem As String

        ' Here the record is nine characters: four for the vendor, four for the device, then the
        ' separator.
        Temp_VIDDID = Temp_VIDDID.Substring(0, 8)
        VendorID = Temp_VIDDID.Substring(0, 4)
        DeviceID = Temp_VIDDID.Substring(4)


        For Each strItem In DeviceList
            If strItem Like "*" & VendorID & "*" And strItem Like "*" & DeviceID & "*" Then
                Check_Device = 1
            End If
        Next
        Return Check_Device
    End Function
    Function Set_VID_DID_Flag(ByVal Scan_Line As String, ByVal SkipChar As Integer) As Object
        Dim VIDDID_Flag As String = 0
        Dim Temp_VIDDID As String
        Dim i As Integer

        ' SkipChar is the count of leading characters to drop before the record data begins.
        VIDDID_Info = Scan_Line.Substring(SkipChar)

        ' A line containing SpecialItem always counts as a match, without any device lookup.
        If VIDDID_Info Like "*SpecialItem*" Then
            VIDDID_Flag = 1
            Return VIDDID_Flag
        End If

        '-------------------V ID INT TYPE ----------------------------
        If VIDDID_Info Like "*INT*" Then
            ' A bad length only warns; the loop still reads every whole 8-character record and
            ' ignores any trailing remainder.
            If VIDDID_Info.Length Mod 8 <> 0 Then
                MsgBox(Scan_Line & " VIDDID Int type Error!!", MsgBoxStyle.Information)
            End If

            For i = 0 To VIDDID_Info.Length - 8 Step 8
                Temp_VIDDID = VIDDID_Info.Substring(i, 8)
                ' A comma means more records follow, so a match here does not stop the scan.
                If Temp_VIDDID.Substring(7) Like "," Then
                    If GetIntString(Temp_VIDDID) = 1 Then
                        VIDDID_Flag = 1
                    End If
                ElseIf Temp_VIDDID.Substring(7) Like "." Then
                    If GetIntString(Temp_VIDDID) = 1 Then
                        VIDDID_Flag = 1
                        Exit For
                    Else
                        Exit For
                    End If
                Else
                    ' An unknown separator warns but does not stop the loop.
                    MsgBox("Drvier VIDDID INT format incorrect!!", MsgBoxStyle.Information)
                End If
            Next
            Return VIDDID_Flag
        End If

        '-------------------VIDDID TYPE ----------------------------
        If VIDDID_Info.Length Mod 9 <> 0 Then
            MsgBox(Scan_Line & " VIDDID type Error!!", MsgBoxStyle.Information)
        End If

        For i = 0 To VIDDID_Info.Length - 9 Step 9
            Temp_VIDDID = VIDDID_Info.Substring(i, 9)
            If Temp_VIDDID.Substring(8) Like "," Then
                If GetVIDDIDString(Temp_VIDDID) = 1 Then
                    VIDDID_Flag = 1
                End If
            ElseIf Temp_VIDDID.Substring(8) Like "." Then
                If GetVIDDIDString(Temp_VIDDID) = 1 Then
                    VIDDID_Flag = 1
                    Exit For
                Else
                    Exit For
                End If
            Else
                MsgBox("Drvier VIDDID format incorrect!!", MsgBoxStyle.Information)
            End If
        Next

        Return VIDDID_Flag
    End Function

    Function Model_Name()
        Dim queryCollection As ManagementObjectCollection
        Dim mc As ManagementClass = New ManagementClass("Win32_ComputerSystem")
        queryCollection = mc.GetInstances()

        Dim m As ManagementObject
        For Each m In queryCollection
            ' If WMI returns several instances, the last one's value is kept.
            Get_ModelName = m("Model").ToString
        Next

        Return Get_ModelName
    End Function
    Function CPU_Info()
        Dim queryCollection As ManagementObjectCollection
        Dim mc As ManagementClass = New ManagementClass("Win32_Processor")
        queryCollection = mc.GetInstances()

        Dim m As ManagementObject
        For Each m In queryCollection
            ' On machines with several processors, the name of the last one returned is kept.
            Get_CPUInfo = m("Name").ToString
        Next

        Return Get_CPUInfo
    End Function

    Function Load_projectitem()

        Dim reader As System.IO.StreamReader

        If IO.File.Exists(Current_Drive & "\ProjectItem.ini") Then
            reader = New IO.StreamReader(Current_Drive & "\ProjectItem.ini")
        Else
            ' CPU_Info is queried again for each test. If the name contains neither word, reader
            ' stays Nothing.
            If CPU_Info() Like "*Core*" Then
                reader = New IO.StreamReader(Current_Drive & "\ProjectItem_Core.ini")
            ElseIf CPU_Info() Like "*Celeron*" Then
                reader = New IO.StreamReader(Current_Drive & "\ProjectItem_Celeron.ini")
            End If
        End If


        ' The caller receives an open reader, or Nothing, and must close it.
        Return reader
    End Function


End Module
