' Lays out driver entries on the main form, checks driver entries against the detected device
' list, and opens a project item file chosen for this machine. Change_Location moves a shared
' Page_X/Page_Y cursor down one row per call and starts a new column at set Driver_Count values.
' Set_VID_DID_Flag cuts the text after "VIDDID:" into chunks and asks GetIntString or
' GetVIDDIDString whether a chunk's vendor and device parts both occur in one DeviceList entry.
' Load_projectitem uses the WMI processor name when no ProjectItem.ini exists.
Imports System.IO
Imports System.Management
Imports System.Windows.Forms.Label
Imports System.Reflection
Partial Module Skin_Module

    Dim Page_X As Integer
    Dim Page_Y As Integer
    Dim SkipChar As Integer

    Dim Get_ModelName As String
    Dim VIDDID_Info As String
    Dim VendorID As String
    Dim DeviceID As String
    Public Get_CPUInfo As String

    Public Sub Change_Location()
        ' At counts five apart the cursor moves 290 right and 300 up, undoing five 60-pixel row
        ' steps, so each column holds five entries.
        If Driver_Count = 26 Then
            Page_X += 290
            Page_Y -= 300
        ElseIf Driver_Count = 21 Then
            Page_X += 290
            Page_Y -= 300
        ElseIf Driver_Count = 16 Then
            Page_X += 290
            Page_Y -= 300
        ElseIf Driver_Count = 11 Then
            Page_X += 290
            Page_Y -= 300
        ElseIf Driver_Count = 6 Then
            Page_X += 290
            Page_Y -= 300
        End If

        ' Runs on every call, including the column-change ones.
        Page_Y += 60
    End Sub

    Public Sub Form_skin()
        Form1.ShowIcon = False
        Form1.BackgroundImage = My.Resources.NORRANO
        Form1.BackgroundImageLayout = ImageLayout.None
        Form1.BackColor = Color.Black
        Form1.ForeColor = Color.Yellow
    End Sub

    Public Sub Web_Check_Button(OS_Name As String)

        ' The label is created only when the argument is exactly "ok".
        If OS_Name = "ok" Then
            Dim Web_Check_Button As New Label
            Web_Check_Button.Visible = True
            Web_Check_Button.Name = "WebCheck_Button"
            Web_Check_Button.Text = "Check Update"
            Web_Check_Button.Font = New Font("Arial", 10)

            Web_Check_Button.Location = New Point(500, 100)
            Web_Check_Button.AutoSize = True
            Form1.Controls.Add(Web_Check_Button)
            AddHandler Web_Check_Button.Click, AddressOf Web_Check_Button_click
        End If

    End Sub


    ''' <summary>
    ''' Reads only the first seven characters: three for the vendor and four for the device, so
    ''' "ABC1234," gives "ABC" and "1234". Both must appear in the same DeviceList entry, in any
    ''' position. Also overwrites the shared VendorID and DeviceID fields.
    ''' </summary>
    Function GetIntString(Temp_VIDDID As String)
        Dim Check_Device As String = 0
        Temp_VIDDID = Temp_VIDDID.Substring(0, 7)
        VendorID = Temp_VIDDID.Substring(0, 3)
        DeviceID = Temp_VIDDID.Substring(3)
        For Each strItem As String In DeviceList
            If (strItem Like "*" & VendorID & "*") And (strItem Like "*" & DeviceID & "*") Then
                Check_Device = 1
            End If
        Next

        Return (Check_Device)
    End Function


    ''' <summary>
    ''' Same check with eight characters split four and four, so "AAAA1111," gives "AAAA" and
    ''' "1111".
    ''' </summary>
    Function GetVIDDIDString(Temp_VIDDID As String)
        Dim Check_Device As String = 0
        Temp_VIDDID = Temp_VIDDID.Substring(0, 8)
        VendorID = Temp_VIDDID.Substring(0, 4)
        DeviceID = Temp_VIDDID.Substring(4)
        For Each strItem As String In DeviceList
            If (strItem Like "*" & VendorID & "*") And (strItem Like "*" & DeviceID & "*") Then
                Check_Device = 1
            End If
        Next

        Return (Check_Device)
    End Function

    Public Function Set_VID_DID_Flag(Scan_Line As String, SkipChar As Integer)
        Dim Show_Flag As String = 0
        ' If "VIDDID:" is absent, IndexOf returns -1 and the text is taken from index 6.
        VIDDID_Info = Scan_Line.Substring(Scan_Line.IndexOf("VIDDID:") + 7)

        ' A SpecialItem entry is shown without any device check.
        If VIDDID_Info Like "*SpecialItem*" Then
            Show_Flag = 1
            Return Show_Flag
        End If

        If VIDDID_Info Like "*INT*" Then
            Dim Temp_VIDDID As String
            ' A bad length only warns. The loop still reads each whole chunk and ignores the
            ' leftover characters.
            If VIDDID_Info.Length Mod 8 <> 0 Then MsgBox(Scan_Line + " VIDDID Int type Error!!", MsgBoxStyle.Information)
            ' Each INT chunk is 8 characters wide. The loop stops at the chunk ending in ".", or
            ' after the last whole chunk.
            For INTNum As Integer = 0 To VIDDID_Info.Length - 8 Step 8

                Temp_VIDDID = VIDDID_Info.Substring(INTNum, 8)
                ' The eighth character is the separator: "," means more chunks follow, and "."
                ' marks the last one.
                If Temp_VIDDID.Substring(7) Like "," Then
                    If GetIntString(Temp_VIDDID) = 1 Then Show_Flag = 1
                Else
                    If Temp_VIDDID.Substring(7) Like "." Then
                        If GetIntString(Temp_VIDDID) = 1 Then Show_Flag = 1
                        Exit For
                    Else
                        ' A chunk with any other separator only warns, and the loop goes on to the
                        ' next chunk.
                        MsgBox("Drvier VIDDID INT format incorrect!!", MsgBoxStyle.Information)
                    End If
                End If

            Next
            Return Show_Flag
        End If


        Dim Temp_VIDDID_Chunk As String

        ' For example, "AAAA1111,BBBB2222." has length 18, which gives two nine-character chunks.
        If VIDDID_Info.Length Mod 9 <> 0 Then MsgBox(Scan_Line + " VIDDID type Error!!", MsgBoxStyle.Information)


        ' Any single matching chunk makes the item shown. Later chunks are still read until the
        ' "." chunk, or the last whole chunk.
        For VIDDID_Chunk_Num As Integer = 0 To VIDDID_Info.Length - 9 Step 9

            Temp_VIDDID_Chunk = VIDDID_Info.Substring(VIDDID_Chunk_Num, 9)

            If Temp_VIDDID_Chunk.Substring(8) Like "," Then
                If GetVIDDIDString(Temp_VIDDID_Chunk) = 1 Then
                    Show_Flag = 1
                End If
            Else
                If Temp_VIDDID_Chunk.Substring(8) Like "." Then
                    If GetVIDDIDString(Temp_VIDDID_Chunk) = 1 Then
                        Show_Flag = 1
                    End If
                    Exit For
                Else
                    MsgBox("Drvier VIDDID format incorrect!!", MsgBoxStyle.Information)
                End If
            End If

        Next
        Return Show_Flag

    End Function

    Public Function Model_Name()

        Dim Model_Query As ManagementClass = New ManagementClass("Win32_ComputerSystem")
        Dim Model_Collection As ManagementObjectCollection = Model_Query.GetInstances()

        For Each Model As ManagementObject In Model_Collection
            ' With several instances the last one wins. With none, the value from an earlier call
            ' is returned.
            Get_ModelName = Model("Model").ToString()
        Next
        Return Get_ModelName
    End Function
    Public Function CPU_Info()

        Dim Info_Query As ManagementClass = New ManagementClass("Win32_Processor")
        Dim Info_Collection As ManagementObjectCollection = Info_Query.GetInstances()

        For Each Info As ManagementObject In Info_Collection
            ' Stored in the public field, so other code can read the last name without a new WMI
            ' query.
            Get_CPUInfo = Info("Name").ToString()
        Next
        Return Get_CPUInfo
    End Function

    Public Function Load_projectitem()
        ' Each CPU_Info call runs a new WMI query. The function returns Nothing when no file or
        ' processor name matches. Otherwise the caller must close the returned reader.
        If File.Exists(Current_Drive + "\ProjectItem.ini") = True Then
            Return New StreamReader(Current_Drive + "\ProjectItem.ini")
        ElseIf CPU_Info() Like "*Core*" Then
            Return New StreamReader(Current_Drive + "\ProjectItem_Core.ini")
        ElseIf CPU_Info() Like "*Celeron*" Then
            Return New StreamReader(Current_Drive + "\ProjectItem_Celeron.ini")
        End If
        Return Nothing
    End Function

End Module
