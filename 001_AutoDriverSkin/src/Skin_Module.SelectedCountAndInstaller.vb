' Counts how many items the user has picked, and launches package installers one at a time.
' SelectedCheck_Count walks a fixed series of form check boxes, each paired with a string flag. It
' adds one to the module-level CheckedCount for each box that is ticked and whose flag is exactly
' "1"; the chipset box alone counts on its tick. File_Wait_and_Exit picks a launch style from the
' text of one path. For executables, installer packages and batch or appx files it holds the
' calling thread until the started process ends, so calls made in a loop run strictly in sequence.
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Management
Partial Module Skin_Module
    ''' <summary>
    ''' Adds to CheckedCount rather than starting from zero. The field is not reset here, so the
    ''' result is whatever it held before plus this pass's hits, and a second call without clearing
    ''' it counts the ticked items again. Declared without an As clause, the function hands the
    ''' count back as Object. Example: CheckedCount starts at 0, chipset is ticked, Intel LAN is
    ''' ticked with its flag "1", and AHCI is ticked with its flag "0"; the result is 2.
    ''' </summary>
    Public Function SelectedCheck_Count()
        ' The chipset item is the only one counted on the check box alone, without consulting a
        ' matching _Exist flag.
        If Intel_Chipset_CheckBox.Checked = True Then
            CheckedCount = CheckedCount + 1
        End If
        If Intel_LAN_CheckBox.Checked = True Then
            ' Like with the pattern "1" and no wildcards needs the whole string to equal "1". So
            ' "0", "11" or "1 " leave the item uncounted even when its box is ticked.
            If Intel_LANItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        ' Each block tests the box first and the flag second and adds at most one, so an unticked
        ' box never reads its flag's value into the total.
        If Realtek_LAN_CheckBox.Checked = True Then
            If Realtek_LANItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_AHCI_CheckBox.Checked = True Then
            If Intel_AHCIItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_SATA_RAID_CheckBox.Checked = True Then
            If Intel_SATA_RAIDItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_SATA_RAID_Utility_CheckBox.Checked = True Then
            If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_VGA_CheckBox.Checked = True Then
            If Intel_VGAItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Aspeed_VGA_CheckBox.Checked = True Then
            If Aspeed_VGAItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_USB3_CheckBox.Checked = True Then
            If Intel_USB3Item_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Etron_USB3_CheckBox.Checked = True Then
            If Etron_USB3Item_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_ME_SPS_CheckBox.Checked = True Then
            If Intel_ME_SPS_driverItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_ME_CheckBox.Checked = True Then
            If Intel_ME_driverItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Mar_RAID_CheckBox.Checked = True Then
            If Mar_RAIDItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Mar_SATA_CheckBox.Checked = True Then
            If Mar_SATAItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Mar_RAID_Utility_CheckBox.Checked = True Then
            If Mar_RAID_UtilityItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_SAS_RAID_CheckBox.Checked = True Then
            If Intel_SAS_RAIDItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
            If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        ' The two LSI controller boxes are counted separately, so ticking both adds two, and the
        ' utility block below counts as a third, independent item.
        If LSI_SAS_RAID_3008_CheckBox.Checked = True Then
            If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If LSI_SAS_RAID_2308_CheckBox.Checked = True Then
            If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If LSI_SAS_RAID_Utility_CheckBox.Checked = True Then
            If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Realtek_Audio_CheckBox.Checked = True Then
            If Realtek_AudioItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Audio_CheckBox.Checked = True Then
            If Intel_AudioItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Wifi_CheckBox.Checked = True Then
            If Intel_Wifi_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Blue_Tooth_CheckBox.Checked = True Then
            If Intel_Blue_Tooth_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Realtek_Wifi_CheckBox.Checked = True Then
            If Realtek_Wifi_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Realtek_Blue_Tooth_CheckBox.Checked = True Then
            If Realtek_Blue_Tooth_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_NFC_CheckBox.Checked = True Then
            If Intel_NFC_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_SIO_CheckBox.Checked = True Then
            If Intel_SIO_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Smart_Connect_CheckBox.Checked = True Then
            If Intel_Smart_Connect_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Small_Business_Advantage_CheckBox.Checked = True Then
            If Intel_Small_Business_Advantage_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If MicroSoft_3D_HotFix_CheckBox.Checked = True Then
            If MicroSoft_3D_HotFix_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If MicroSoft_ME_HotFix_CheckBox.Checked = True Then
            If MicroSoft_ME_HotFix_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        ' Here the box name and its flag name differ (NORRANO_USB_Patch against
        ' NORRANO_USB_PowerOn_Patch_Exist). Renaming either must keep this pairing, since each
        ' block checks only the flag written inside it.
        If NORRANO_USB_Patch_CheckBox.Checked = True Then
            If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If NFC_Utility_CheckBox.Checked = True Then
            If NFC_Utility_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If NORRANO_Management_UI_CheckBox.Checked = True Then
            If NORRANO_Management_UI_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If NORRANO_Management_CMD_CheckBox.Checked = True Then
            If NORRANO_Management_CMD_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If MicroSoft_DotNet_CheckBox.Checked = True Then
            If MicroSoft_DotNet_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_MBI_CheckBox.Checked = True Then
            If Intel_MBI_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_TXE_CheckBox.Checked = True Then
            If Intel_TXE_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Microsoft_TXE_Hotfix_CheckBox.Checked = True Then
            If Microsoft_TXE_HotFix_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Asmedia_SATA_CheckBox.Checked = True Then
            If Asmedia_SATA_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Microsoft_TPM20_HotFix_CheckBox.Checked = True Then
            If Microsoft_TPM20_HotFix_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Card_Reader_CheckBox.Checked = True Then
            If Card_Reader_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Intel_Serial_IO_CheckBox.Checked = True Then
            If Intel_Serial_IO_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Intel_iRMT_CheckBox.Checked = True Then
            If Intel_iRMT_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Asmedia_USB31_CheckBox.Checked = True Then
            If Asmedia_USB31Item_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If SATA_AHCI_RAID_CheckBox.Checked = True Then
            If SATA_AHCI_RAIDItem_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If _2nd_COM_card_CheckBox.Checked = True Then
            If _2nd_COM_card_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If _2nd_Lan_card_CheckBox.Checked = True Then
            If _2nd_Lan_card_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Intel_Thunderbolt_CheckBox.Checked = True Then
            If Intel_Thunderbolt_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Nvidia_Geforce_CheckBox.Checked = True Then
            If Nvidia_Geforce_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Kill_Lan_CheckBox.Checked = True Then
            ' Visual Basic identifiers ignore case, so kill_Lan_Exist here names the same field as
            ' Kill_Lan_Exist would.
            If kill_Lan_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If Nvidia_VGA_CheckBox.Checked = True Then
            If Nvidia_VGA_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If LED_app_CheckBox.Checked = True Then
            If LED_app_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If MCU_app_CheckBox.Checked = True Then
            If MCU_app_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If i219_Intel_Lan_CheckBox.Checked = True Then
            If i219_Intel_Lan_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If i210_Intel_Lan_CheckBox.Checked = True Then
            If i210_Intel_Lan_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If CIOPB_COM_Card_CheckBox.Checked = True Then
            If CIOPB_COM_Card_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If NIS_CheckBox.Checked = True Then
            If NIS_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If USB_patch_CheckBox.Checked = True Then
            If USB_patch_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If
        If USB_Compatibility_patch_CheckBox.Checked = True Then
            If USB_Compatibility_patch_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        ' The GTX1060 entry and the GTX1050Ti_1060 entry below are separate boxes with separate
        ' flags, so ticking both counts two.
        If GTX1060_Nvidia_Geforce_CheckBox.Checked = True Then
            If GTX1060_Nvidia_Geforce_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True Then
            If GTX1050Ti_1060_Nvidia_Geforce_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If COM_Port_CheckBox.Checked = True Then
            If COM_Port_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If MSR_app_CheckBox.Checked = True Then
            If MSR_app_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Intel_iOMT_CheckBox.Checked = True Then
            If Intel_iOMT_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If


        If CIBGA_Card_LAN_CheckBox.Checked = True Then
            If CIBGA_Card_LAN_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If CIBGA_Card_COM_CheckBox.Checked = True Then
            If CIBGA_Card_COM_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Realtek_Audio_Icon_CheckBox.Checked = True Then
            If Realtek_Audio_Icon_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If AMD_Chipset_CheckBox.Checked = True Then
            If AMD_Chipset_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If AMD_VGA_CheckBox.Checked = True Then
            If AMD_VGA_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Realtek_Audio_Console_CheckBox.Checked = True Then
            If Realtek_Audio_Console_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If i225v_Intel_LAN_CheckBox.Checked = True Then
            If i225v_Intel_LAN_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If


        If Intel_Dynamic_Tuning_CheckBox.Checked = True Then
            If Intel_Dynamic_Tuning_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If Realtek_Audio_Console_Update_CheckBox.Checked = True Then
            If Realtek_Audio_Console_Update_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        If AMD_Catalyst_Control_Center_CheckBox.Checked = True Then
            If AMD_Catalyst_Control_Center_Exist Like "1" Then
                CheckedCount = CheckedCount + 1
            End If
        End If

        ' The returned value is the same one left in CheckedCount, so a caller can read either
        ' one. A new selectable item needs its own block above, because nothing here enumerates
        ' the boxes automatically.
        Return CheckedCount
    End Function


    ''' <summary>
    ''' Launches one package installer and, for most package types, blocks until it finishes. A
    ''' missing or unlaunchable file is reported in a message box.
    ''' </summary>
    Public Sub File_Wait_and_Exit(ByVal File_Path As String)

        ' Every failure inside ends in the message box below and is not rethrown. That covers a
        ' missing file as well as a process that cannot be waited on. The caller carries on with
        ' the next package and cannot tell that this one failed.
        Try
            ' Each pattern matches a dot and the extension in any case, anywhere in the path. For
            ' example, "C:\exec\run.bat" takes the batch branch, and "SETUP.EXE" this one.
            If LCase(File_Path) Like "*.exe*" Or LCase(File_Path) Like "*.msi*" Or LCase(File_Path) Like "*.msu*" Then
                ' Process.Start with a plain path goes through the shell's file association, so
                ' .msi and .msu files open with their registered handlers. It returns Nothing when
                ' no new process is started; the WaitForExit call below then throws, and the Catch
                ' shows that.
                Dim EXE_Process As Process = System.Diagnostics.Process.Start(File_Path)
                ' Blocks the calling thread until the process ends; on a UI thread the form stops
                ' responding until then.
                EXE_Process.WaitForExit()
                ' Dispose runs only after the wait and releases the process handle. If WaitForExit
                ' throws, Dispose is skipped and the Catch takes over.
                EXE_Process.Dispose()
            ElseIf LCase(File_Path) Like "*.bat*" Or LCase(File_Path) Like "*.appx*" Then
                ' Batch and appx files are handed to a command interpreter instead of being
                ' started directly.
                Dim myp As New System.Diagnostics.Process()
                ' Running in the file's own folder lets relative paths inside a batch script
                ' resolve beside it. A bare file name with no folder gives an empty directory,
                ' which leaves the current directory in use.
                myp.StartInfo.WorkingDirectory = Path.GetDirectoryName(File_Path)
                ' With shell execution off, FileName is started directly as a program and the
                ' Arguments string is passed to it as written.
                myp.StartInfo.UseShellExecute = False
                ' Keeps the console window visible, so the script's output and any prompts can be
                ' seen.
                myp.StartInfo.CreateNoWindow = False
                myp.StartInfo.FileName = "cmd.exe"
                ' The /k switch keeps cmd running after the file finishes, so the WaitForExit
                ' below returns only once the user closes that console or types exit. The quotes
                ' keep a path with spaces as one argument. For C:\My Drivers\go.bat the arguments
                ' become /k "C:\My Drivers\go.bat".
                myp.StartInfo.Arguments = "/k " & Chr(34) & File_Path & Chr(34)
                myp.Start()
                ' Waiting here keeps a later package from starting while this console is still
                ' open.
                myp.WaitForExit()
                ' Close frees the resources tied to the finished process; Dispose follows to
                ' release the component itself.
                myp.Close()
                myp.Dispose()
            Else
                ' Any other extension is started through the shell with no wait, and no process
                ' object is kept. The routine returns at once while that program may still be
                ' running. A .txt path, for example, opens in its associated viewer and the caller
                ' moves on immediately.
                System.Diagnostics.Process.Start(File_Path)
            End If

        Catch ex As Exception
            ' Only the exception text is shown, without the path that caused it, and the routine
            ' then returns normally.
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
