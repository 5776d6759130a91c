' Counts how many entries on the main tab are both ticked and flagged as present, and runs a given
' file, waiting for it to finish when it is an executable, an installer package or a batch file.
' SelectedCheck_Count reads module-level CheckBox fields and matching "_Exist" string flags, which
' other code must set first, and adds to the shared CheckedCount. File_Wait_and_Exit picks how to
' launch a file from the extension text found in its path. Waited-on files therefore run one after
' another across successive calls, while other files start and return at once.
Imports System
Imports System.Windows.Forms
Imports System.Management
Imports System.Diagnostics
Partial Module Skin_Module
    '                        ExistItme

    '                        Main tab Checkbox                    

    '                                    Show Member Sum
    ''' <summary>
    ''' Every CheckBox field read below must be assigned before this runs. A field still Nothing
    ''' makes .Checked throw a NullReferenceException, and that exception is not caught here.
    ''' </summary>
    Public Function SelectedCheck_Count()
        ' The chipset entry is the only one counted on its CheckBox alone, with no "_Exist" flag.
        ' The total is added onto whatever CheckedCount holds at entry. For example, a start value
        ' of 0 with only this box ticked returns 1.
        If Intel_Chipset_CheckBox.Checked = True Then CheckedCount = CheckedCount + 1
        If Intel_LAN_CheckBox.Checked = True Then
            ' Like with the pattern "1" has no wildcards, so only the exact string "1" counts.
            ' "0", an empty string or "11" leave the count unchanged, and an unticked box skips
            ' the flag test entirely.
            If Intel_LANItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Realtek_LAN_CheckBox.Checked = True Then
            ' Each later pair follows the same two-step test. For example, Intel LAN ticked with
            ' flag "1" and Realtek LAN ticked with flag "0" add one between them.
            If Realtek_LANItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_AHCI_CheckBox.Checked = True Then
            If Intel_AHCIItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_SATA_RAID_CheckBox.Checked = True Then
            If Intel_SATA_RAIDItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_SATA_RAID_Utility_CheckBox.Checked = True Then
            If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_VGA_CheckBox.Checked = True Then
            If Intel_VGAItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Aspeed_VGA_CheckBox.Checked = True Then
            If Aspeed_VGAItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_USB3_CheckBox.Checked = True Then
            If Intel_USB3Item_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Etron_USB3_CheckBox.Checked = True Then
            If Etron_USB3Item_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_ME_SPS_CheckBox.Checked = True Then
            If Intel_ME_SPS_driverItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_ME_CheckBox.Checked = True Then
            If Intel_ME_driverItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Mar_RAID_CheckBox.Checked = True Then
            If Mar_RAIDItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Mar_RAID_Utility_CheckBox.Checked = True Then
            If Mar_RAID_UtilityItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_SAS_RAID_CheckBox.Checked = True Then
            If Intel_SAS_RAIDItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
            If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If LSI_SAS_RAID_3008_CheckBox.Checked = True Then
            ' The 3008 and 2308 boxes are tested separately, so ticking both, each with its flag
            ' "1", adds two.
            If LSI_SAS_RAIDItem_3008_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If LSI_SAS_RAID_2308_CheckBox.Checked = True Then
            If LSI_SAS_RAIDItem_2308_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If LSI_SAS_RAID_Utility_CheckBox.Checked = True Then
            If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Realtek_Audio_CheckBox.Checked = True Then
            If Realtek_AudioItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Audio_CheckBox.Checked = True Then
            If Intel_AudioItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Wifi_CheckBox.Checked = True Then
            If Intel_Wifi_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Blue_Tooth_CheckBox.Checked = True Then
            If Intel_Blue_Tooth_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Realtek_Wifi_CheckBox.Checked = True Then
            If Realtek_Wifi_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Realtek_Blue_Tooth_CheckBox.Checked = True Then
            If Realtek_Blue_Tooth_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_NFC_CheckBox.Checked = True Then
            If Intel_NFC_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_SIO_CheckBox.Checked = True Then
            If Intel_SIO_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Smart_Connect_CheckBox.Checked = True Then
            If Intel_Smart_Connect_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Small_Business_Advantage_CheckBox.Checked = True Then
            If Intel_Small_Business_Advantage_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If MicroSoft_3D_HotFix_CheckBox.Checked = True Then
            If MicroSoft_3D_HotFix_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If MicroSoft_ME_HotFix_CheckBox.Checked = True Then
            If MicroSoft_ME_HotFix_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If NORRANO_USB_Patch_CheckBox.Checked = True Then
            If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If NFC_Utility_CheckBox.Checked = True Then
            If NFC_Utility_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If NORRANO_Management_UI_CheckBox.Checked = True Then
            If NORRANO_Management_UI_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If NORRANO_Management_CMD_CheckBox.Checked = True Then
            If NORRANO_Management_CMD_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If MicroSoft_DotNet_CheckBox.Checked = True Then
            If MicroSoft_DotNet_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_MBI_CheckBox.Checked = True Then
            If Intel_MBI_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_TXE_CheckBox.Checked = True Then
            If Intel_TXE_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Microsoft_TXE_Hotfix_CheckBox.Checked = True Then
            If Microsoft_TXE_HotFix_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Asmedia_SATA_CheckBox.Checked = True Then
            If Asmedia_SATA_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Microsoft_TPM20_HotFix_CheckBox.Checked = True Then
            If Microsoft_TPM20_HotFix_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Card_Reader_CheckBox.Checked = True Then
            If Card_Reader_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Serial_IO_CheckBox.Checked = True Then
            If Intel_Serial_IO_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_iRMT_CheckBox.Checked = True Then
            If Intel_iRMT_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_USB31_CheckBox.Checked = True Then
            If Intel_USB31Item_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Asmedia_USB31_CheckBox.Checked = True Then
            If Asmedia_USB31Item_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Windows_Image_Tool_CheckBox.Checked = True Then
            If Windows_Image_Tool_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If SATA_AHCI_RAID_CheckBox.Checked = True Then
            If SATA_AHCI_RAIDItem_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        ' Field names starting with an underscore are ordinary identifiers here and follow the
        ' same checked-and-flagged rule.
        If _2nd_COM_card_CheckBox.Checked = True Then
            If _2nd_COM_card_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If _2nd_Lan_card_CheckBox.Checked = True Then
            If _2nd_Lan_card_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        If Intel_Thunderbolt_CheckBox.Checked = True Then
            If Intel_Thunderbolt_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If

        If Nvidia_Geforce_CheckBox.Checked = True Then
            If Nvidia_Geforce_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If

        ' This is the final pair, and adding a new entry means appending another such block before
        ' the Return.
        If NIS_CheckBox.Checked = True Then
            If NIS_Exist Like "1" Then CheckedCount = CheckedCount + 1
        End If
        ' The function declares no return type, so the count comes back as Object holding
        ' CheckedCount's current value. CheckedCount keeps this total after the call.
        Return CheckedCount
    End Function

    ''' <summary>
    ''' Blocks the calling thread while an executable, package or batch file runs, so any UI on that
    ''' thread stops responding until the process ends.
    ''' </summary>
    Public Sub File_Wait_and_Exit(ByVal File_Path As String)  '執行檔案, 設定等待結束, 
        Try
            ' Like "*.exe*" matches a dot and the extension anywhere in the lower-cased path, so
            ' "SETUP.EXE" is waited on, and a batch file in a folder named "exec" takes the batch
            ' branch.
            If LCase(File_Path) Like "*.exe*" Or LCase(File_Path) Like "*.msi*" Or LCase(File_Path) Like "*.msu*" Then
                ' With the default shell execute, Process.Start can return Nothing when no new
                ' process is started. The NullReferenceException from WaitForExit then lands in
                ' the Catch, which shows it, and nothing is waited on.
                Dim Result As Process = System.Diagnostics.Process.Start(File_Path)
                ' Waits without a timeout, so a setup program that never exits keeps this call
                ' from returning.
                Result.WaitForExit()
                ' Releases the process handle once the exit has been seen. The process itself has
                ' already ended by then.
                Result.Dispose()
            ElseIf LCase(File_Path) Like "*.bat*" Then
                ' Batch files are run through cmd.exe instead of shell execute, so the working
                ' directory and the visible console can be set.
                Dim cmd As New Process()
                '設定執行bat檔案所在的目錄
                cmd.StartInfo.WorkingDirectory = System.IO.Path.GetDirectoryName(File_Path)
                ' StartInfo.WorkingDirectory is applied as the starting folder when shell execute
                ' is off, so relative paths inside the batch file resolve next to it. For example,
                ' for C:\drv\run.bat the batch file starts in C:\drv.
                cmd.StartInfo.UseShellExecute = False
                cmd.StartInfo.CreateNoWindow = False
                ' cmd.exe is found through the normal executable search, because only a bare name
                ' is given.
                cmd.StartInfo.FileName = "cmd.exe"
                '輸入檔案路徑

                cmd.StartInfo.Arguments = "/k " & Chr(34) & File_Path & Chr(34) '不會關閉視窗
                ' The path is wrapped in double quotes, Chr(34), so a path containing spaces
                ' reaches cmd.exe as one argument.
                cmd.Start()
                ' Because of /k, the console stays open after the batch file ends, so this wait
                ' lasts until the user closes that window or types exit.
                cmd.WaitForExit()
                '關閉bat
                cmd.Close()
                ' Close frees the resources tied to the finished process, and Dispose releases the
                ' Process object.
                cmd.Dispose()
            Else
                ' Any other file, such as a text file, is opened with its associated program and
                ' not waited on. The returned Process is discarded, so this call returns at once.
                System.Diagnostics.Process.Start(File_Path)
            End If
        Catch ex As Exception
            ' Any failure, such as a missing file or a declined elevation prompt, is shown.
            MsgBox(ex.Message)
            ' The sub returns quietly after the message box, so callers get no signal that the
            ' launch failed and carry on with the next step.
            Exit Sub
        End Try
    End Sub

End Module
