' Handles clicks on the driver list: a one-key checkbox that ticks or clears the per-item
' checkboxes in bulk, and, for each item, a button that launches its installer and a checkbox
' click handler. Each button joins the shared Current_Drive prefix to the item's relative path,
' stores the result in that item's module-level Click_Path variable, hands it to
' File_Wait_and_Exit, then blanks the variable again. The one-key handler decides what to tick
' from module-level *_Exist flags, so those flags must already be filled in before the user can
' click it. Every handler catches its own exceptions and shows the message in a message box
' instead of letting them reach the caller.
Imports System.IO
Imports System.Management
Imports Microsoft.Win32

Partial Module Skin_Module

    ''' <summary>
    ''' Bulk selection driven by the one-key checkbox. When it becomes checked, each item whose
    ''' *_Exist flag is nonzero gets a fixed default: most are ticked, but a few (the RAID
    ''' utilities, the SAS/LSI RAID drivers, iRMT, NIS) are forced off even when present. Items
    ''' whose flag is zero are left exactly as they were, not cleared. When it becomes unchecked,
    ''' every item box is cleared whether or not the item exists.
    ''' </summary>
    Public Sub One_Key_Install_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try

            If One_Key_Install_CheckBox.Checked = True Then

                ' A zero flag means the item is not offered, so its box is skipped. For example, a
                ' flag of 0 leaves the chipset box untouched, and any nonzero value such as 1 or 2
                ' ticks it.
                If Intel_ChipsetItem_Exist <> 0 Then
                    Intel_Chipset_CheckBox.Checked = True           'Chipset
                End If

                If Intel_LANItem_Exist <> 0 Then
                    Intel_LAN_CheckBox.Checked = True               'Intel LAN
                End If

                If Realtek_LANItem_Exist <> 0 Then
                    Realtek_LAN_CheckBox.Checked = True             'Realtek LAN
                End If

                ' AHCI needs both conditions: the item must exist and OneKeyInstall_Flag must
                ' equal exactly 1. In every other case the box is actively unticked, even if the
                ' item is missing or the user had ticked it by hand before. This makes it the only
                ' item that this branch can clear whatever its existence flag says.
                If Intel_AHCIItem_Exist <> 0 AndAlso OneKeyInstall_Flag = 1 Then
                    Intel_AHCI_CheckBox.Checked = True              'Intel AHCI
                Else
                    Intel_AHCI_CheckBox.Checked = False             'Intel AHCI
                End If

                If Intel_SATA_RAIDItem_Exist <> 0 Then     'Intel SATA RAID
                    Intel_SATA_RAID_CheckBox.Checked = True
                End If

                ' The utility exists but is deliberately left unselected, so one-key install runs
                ' only the driver itself, not its management tool.
                If Intel_SATA_RAID_UtilityItem_Exist <> 0 Then
                    Intel_SATA_RAID_Utility_CheckBox.Checked = False   'Intel SATA RAID Utility
                End If

                If Intel_VGAItem_Exist <> 0 Then
                    Intel_VGA_CheckBox.Checked = True              'Intel VGA Driver
                End If

                If Aspeed_VGAItem_Exist <> 0 Then
                    Aspeed_VGA_CheckBox.Checked = True              'Aspeed VGA Driver
                End If

                ' Ticking also requires that the matching label control has been created
                ' (Control.Created is True once its window handle exists). A nonzero flag alone is
                ' not enough if that row's label was never built on the form.
                If Intel_USB3Item_Exist <> 0 Then           'Intel USB 3.0
                    If Build_Intel_USB3_Label.Created = True Then
                        Intel_USB3_CheckBox.Checked = True
                    End If
                End If

                If Etron_USB3Item_Exist <> 0 Then           'Etron USB 3.0
                    Etron_USB3_CheckBox.Checked = True
                End If

                If Intel_ME_SPS_driverItem_Exist <> 0 Then 'Intel ME SPS driver
                    Intel_ME_SPS_CheckBox.Checked = True
                End If

                If Intel_ME_driverItem_Exist <> 0 Then 'Intel ME_Driver
                    Intel_ME_CheckBox.Checked = True
                End If

                ' The storage controller group from here to the LSI utility is never
                ' auto-selected. Each present item is explicitly unticked, so a manual choice made
                ' before one-key is switched on gets reset.
                If Mar_RAIDItem_Exist <> 0 Then 'Marvell RAID Driver
                    Mar_RAID_CheckBox.Checked = False
                End If

                If Mar_RAID_UtilityItem_Exist <> 0 Then  'Marvell RAID Utility
                    Mar_RAID_Utility_CheckBox.Checked = False
                End If

                If Intel_SAS_RAIDItem_Exist <> 0 Then  'Intel SAS RAID Driver
                    Intel_SAS_RAID_CheckBox.Checked = False
                End If

                If Intel_SAS_RAID_UtilityItem_Exist <> 0 Then  'Intel SAS RAID Utility
                    Intel_SAS_RAID_Utility_CheckBox.Checked = False
                End If

                If LSI_SAS_RAIDItem_3008_Exist <> 0 Then  'LSI SAS RAID Driver
                    LSI_SAS_RAID_3008_CheckBox.Checked = False
                End If

                If LSI_SAS_RAIDItem_2308_Exist <> 0 Then  'LSI SAS RAID Driver
                    LSI_SAS_RAID_2308_CheckBox.Checked = False
                End If

                If LSI_SAS_RAID_UtilityItem_Exist <> 0 Then    'LSI SAS RAID Utility
                    LSI_SAS_RAID_Utility_CheckBox.Checked = False
                End If

                If Realtek_AudioItem_Exist <> 0 Then        'Realtek Audio
                    Realtek_Audio_CheckBox.Checked = True
                End If

                If Intel_AudioItem_Exist <> 0 Then           'Intel Audio
                    Intel_Audio_CheckBox.Checked = True
                End If

                If Realtek_Wifi_Exist <> 0 Then           'Realtek Wifi
                    Realtek_Wifi_CheckBox.Checked = True
                End If

                If Realtek_Blue_Tooth_Exist <> 0 Then           'Realtek Blue tooth
                    Realtek_Blue_Tooth_CheckBox.Checked = True
                End If

                If Intel_Wifi_Exist <> 0 Then           'Intel Wifi
                    Intel_Wifi_CheckBox.Checked = True
                End If

                If Intel_Blue_Tooth_Exist <> 0 Then           'Intel Blue Tooth
                    Intel_Blue_Tooth_CheckBox.Checked = True
                End If

                If Intel_NFC_Exist <> 0 Then           'Intel NFC
                    Intel_NFC_CheckBox.Checked = True
                End If

                If Intel_SIO_Exist <> 0 Then           'Intel SIO
                    Intel_SIO_CheckBox.Checked = True
                End If

                If Intel_Smart_Connect_Exist <> 0 Then           'Intel Smart Connect
                    Intel_Smart_Connect_CheckBox.Checked = True
                End If

                If Intel_Small_Business_Advantage_Exist <> 0 Then           'Intel Small Business Advantage
                    Intel_Small_Business_Advantage_CheckBox.Checked = True
                End If

                If MicroSoft_3D_HotFix_Exist <> 0 Then           'MicroSoft_3D_HotFix_CheckBox
                    MicroSoft_3D_HotFix_CheckBox.Checked = True
                End If

                If MicroSoft_ME_HotFix_Exist <> 0 Then           'MicroSoft_ME_HotFix_CheckBox
                    MicroSoft_ME_HotFix_CheckBox.Checked = True
                End If

                If NORRANO_USB_PowerOn_Patch_Exist <> 0 Then
                    NORRANO_USB_Patch_CheckBox.Checked = True
                End If

                If NFC_Utility_Exist <> 0 Then
                    NFC_Utility_CheckBox.Checked = True
                End If

                If MicroSoft_DotNet_Exist <> 0 Then
                    MicroSoft_DotNet_CheckBox.Checked = True
                End If

                If NORRANO_Management_UI_Exist <> 0 Then
                    NORRANO_Management_UI_CheckBox.Checked = True
                End If

                If NORRANO_Management_CMD_Exist <> 0 Then
                    NORRANO_Management_CMD_CheckBox.Checked = True
                End If


                If Intel_MBI_Exist <> 0 Then
                    Intel_MBI_CheckBox.Checked = True
                End If

                If Intel_TXE_Exist <> 0 Then
                    Intel_TXE_CheckBox.Checked = True
                End If

                If Microsoft_TXE_HotFix_Exist <> 0 Then
                    Microsoft_TXE_Hotfix_CheckBox.Checked = True
                End If

                If Asmedia_SATA_Exist Then
                    Asmedia_SATA_CheckBox.Checked = True
                End If

                If Microsoft_TPM20_HotFix_Exist <> 0 Then
                    Microsoft_TPM20_HotFix_CheckBox.Checked = True
                End If

                ' Present or not, this item is never chosen by one-key install, and an earlier
                ' manual tick is cleared.
                If Intel_iRMT_Exist <> 0 Then
                    Intel_iRMT_CheckBox.Checked = False
                End If

                ' Same gating as the USB 3.0 item: both the existence flag and a created label
                ' control are required before the box is ticked.
                If Intel_USB31Item_Exist <> 0 Then           'Intel USB_3.1
                    If Build_Intel_USB31_Label.Created = True Then
                        Intel_USB31_CheckBox.Checked = True
                    End If
                End If

                ' The second USB 3.1 item follows the same rule, checked against its own label
                ' control.
                If Asmedia_USB31Item_Exist <> 0 Then   'Asmedia USB3.1
                    If Build_Asmedia_USB31_Label.Created = True Then
                        Asmedia_USB31_CheckBox.Checked = True
                    End If
                End If

                If Windows_Image_Tool_Exist <> 0 Then
                    Win7_USB3_Maker_CheckBox.Checked = True
                End If

                If SATA_AHCI_RAIDItem_Exist <> 0 Then
                    SATA_AHCI_RAID_CheckBox.Checked = True
                End If

                If _2nd_COM_card_Exist <> 0 Then
                    _2nd_COM_card_CheckBox.Checked = True
                End If

                If _2nd_Lan_card_Exist <> 0 Then
                    _2nd_Lan_card_CheckBox.Checked = True
                End If

                If Intel_Thunderbolt_Exist <> 0 Then
                    Intel_Thunderbolt_CheckBox.Checked = True
                End If

                If Nvidia_Geforce_Exist <> 0 Then
                    Nvidia_Geforce_CheckBox.Checked = True
                End If

                ' Cleared when present, like the storage group, so it always needs a separate
                ' manual tick.
                If NIS_Exist <> 0 Then
                    NIS_CheckBox.Checked = False
                End If

            Else
                ' Clearing runs for all boxes whatever their existence flags, so switching one-key
                ' off and on again recomputes the selection from the flags alone and drops any
                ' manual changes.
                Intel_Chipset_CheckBox.Checked = False
                Intel_LAN_CheckBox.Checked = False
                Realtek_LAN_CheckBox.Checked = False
                Intel_AHCI_CheckBox.Checked = False
                Realtek_LAN_CheckBox.Checked = False
                Intel_SATA_RAID_CheckBox.Checked = False
                Intel_SATA_RAID_Utility_CheckBox.Checked = False
                Intel_VGA_CheckBox.Checked = False
                Aspeed_VGA_CheckBox.Checked = False
                Intel_USB3_CheckBox.Checked = False
                Etron_USB3_CheckBox.Checked = False
                Intel_ME_SPS_CheckBox.Checked = False
                Intel_ME_CheckBox.Checked = False
                Mar_RAID_CheckBox.Checked = False
                Mar_RAID_Utility_CheckBox.Checked = False
                Intel_SAS_RAID_CheckBox.Checked = False
                Intel_SAS_RAID_Utility_CheckBox.Checked = False
                LSI_SAS_RAID_3008_CheckBox.Checked = False
                LSI_SAS_RAID_2308_CheckBox.Checked = False
                LSI_SAS_RAID_Utility_CheckBox.Checked = False
                Realtek_Audio_CheckBox.Checked = False
                Intel_Audio_CheckBox.Checked = False
                Realtek_Audio_CheckBox.Checked = False
                Realtek_Wifi_CheckBox.Checked = False
                Realtek_Blue_Tooth_CheckBox.Checked = False
                Intel_Wifi_CheckBox.Checked = False
                Intel_Blue_Tooth_CheckBox.Checked = False
                Intel_NFC_CheckBox.Checked = False
                Intel_SIO_CheckBox.Checked = False
                Intel_Smart_Connect_CheckBox.Checked = False
                Intel_Small_Business_Advantage_CheckBox.Checked = False
                MicroSoft_3D_HotFix_CheckBox.Checked = False
                MicroSoft_ME_HotFix_CheckBox.Checked = False
                NORRANO_USB_Patch_CheckBox.Checked = False
                NFC_Utility_CheckBox.Checked = False
                MicroSoft_DotNet_CheckBox.Checked = False
                NORRANO_Management_UI_CheckBox.Checked = False
                NORRANO_Management_CMD_CheckBox.Checked = False
                Intel_MBI_CheckBox.Checked = False
                Intel_TXE_CheckBox.Checked = False
                Microsoft_TXE_Hotfix_CheckBox.Checked = False
                Asmedia_SATA_CheckBox.Checked = False
                Microsoft_TPM20_HotFix_CheckBox.Checked = False
                Intel_iRMT_CheckBox.Checked = False
                Intel_USB31_CheckBox.Checked = False
                Asmedia_USB31_CheckBox.Checked = False
                Windows_Image_Tool_CheckBox.Checked = False
                SATA_AHCI_RAID_CheckBox.Checked = False
                _2nd_COM_card_CheckBox.Checked = False
                _2nd_Lan_card_CheckBox.Checked = False
                Intel_Thunderbolt_CheckBox.Checked = False
                Nvidia_Geforce_CheckBox.Checked = False
                NIS_CheckBox.Checked = False
            End If

        Catch ex As Exception
            ' If any assignment above throws, the boxes set before the failure keep their new
            ' state and the later ones are never touched, so the selection can end up partly
            ' applied.
            MsgBox(ex.Message)
            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' Install button for the chipset item. The full path is built from the shared drive prefix and
    ''' the item's relative path just above this line.
    ''' </summary>
    Private Sub Intel_ChipSet_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------

            Click_Path_Intel_Chipset = Current_Drive + Path_Intel_Chipset  'Load the path of Intel ChipSet Windows 7 x86 Digital Signature
            ' Control returns here only when File_Wait_and_Exit returns or throws. Its exception
            ' is caught below, so a missing or failing installer produces a message box instead of
            ' stopping the program.
            File_Wait_and_Exit(Click_Path_Intel_Chipset)  'Run Intel_ChipSet_Windows_7_x86_Digital_Signature.msi

            '-------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Sits after End Try rather than inside it, so the stored path is blanked after a caught
        ' failure as well as after a normal run. No stale path is left for the next click.
        Click_Path_Intel_Chipset = ""
    End Sub

    ''' <summary>
    ''' Click handler for the chipset box. It writes back the state the click has just given the
    ''' box, so the box keeps whatever the user chose. The selection itself is read elsewhere, from
    ''' the Checked property.
    ''' </summary>
    Private Sub Intel_Chipset_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If Intel_Chipset_CheckBox.Checked = True Then  'When Intel_Chipset_CheckBox is checked
                Intel_Chipset_CheckBox.Checked = True

            Else
                Intel_Chipset_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same launch pattern as the chipset button: build the path, run it, then blank
    ''' Click_Path_Intel_LAN whether or not the run succeeded.
    ''' </summary>
    Private Sub Intel_LAN_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_LAN = Current_Drive + Path_Intel_LAN  'Load the path of Intel_LAN_Driver
            File_Wait_and_Exit(Click_Path_Intel_LAN)  'Run Intelr_PROSet_27.9.exe

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Cleared here after the Try block so the next click always rebuilds the path from
        ' Current_Drive.
        Click_Path_Intel_LAN = ""
    End Sub

    ''' <summary>
    ''' Mirrors the box's own state back onto itself. Unlike the one-key handler, it never looks at
    ''' the item's existence flag.
    ''' </summary>
    Private Sub Intel_LAN_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If Intel_LAN_CheckBox.Checked = True Then
                Intel_LAN_CheckBox.Checked = True

            Else
                Intel_LAN_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' This button builds its path from Current_Drive and Path_Realtek_LAN, then runs it through
    ''' File_Wait_and_Exit like the other buttons.
    ''' </summary>
    Private Sub Realtek_LAN_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Realtek_LAN = Current_Drive + Path_Realtek_LAN  'Load the path of Realtek_LAN_Driver
            File_Wait_and_Exit(Click_Path_Realtek_LAN)  'Run Realtek R8169.exe

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_LAN = ""
    End Sub

    ''' <summary>
    ''' Same self-assignment as the other checkbox handlers. It only keeps the user's tick or
    ''' untick.
    ''' </summary>
    Private Sub Realtek_LAN_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            If Realtek_LAN_CheckBox.Checked = True Then
                Realtek_LAN_CheckBox.Checked = True

            Else
                Realtek_LAN_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' The button launches the AHCI installer unconditionally. The OneKeyInstall_Flag rule applies
    ''' only to the automatic tick in the one-key handler, not to this manual path.
    ''' </summary>
    Private Sub Intel_AHCI_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_AHCI = Current_Drive + Path_Intel_AHCI  'Load the path of Intel_AHCI_Windows_7_Digital_Signature
            File_Wait_and_Exit(Click_Path_Intel_AHCI)  'Run IntelIRST_Windows_7_Digital_Signature.msi

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_AHCI = ""
    End Sub

    ''' <summary>
    ''' This handler has no Exit Sub in its Catch, but since nothing follows the Try block the
    ''' result is the same: show the message and return.
    ''' </summary>
    Private Sub Intel_AHCI_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_AHCI_CheckBox.Checked = True Then
                Intel_AHCI_CheckBox.Checked = True  'When Intel_AHCI_CheckBox is checked

            Else
                Intel_AHCI_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The one-key handler never touches this item in either branch, so it is only installed when
    ''' the user clicks this button.
    ''' </summary>
    Private Sub Realtek_AHCI_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Realtek_AHCI = Current_Drive + Path_Realtek_AHCI  'Load the path of Realtek_AHCI
            File_Wait_and_Exit(Click_Path_Realtek_AHCI)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_AHCI = ""
    End Sub

    ''' <summary>
    ''' Keeps the box at the state the click produced. Bulk select and bulk clear both leave this
    ''' box alone.
    ''' </summary>
    Private Sub Realtek_AHCI_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Realtek_AHCI_CheckBox.Checked = True Then
                Realtek_AHCI_CheckBox.Checked = True  'When Realtek_AHCI_CheckBox is checked
            Else
                Realtek_AHCI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The RAID driver is ticked by one-key install when present, while its utility below is not,
    ''' so a one-key run installs the driver alone.
    ''' </summary>
    Private Sub Intel_SATA_RAID_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_SATA_RAID = Current_Drive + Path_Intel_SATA_RAID  'Load the path of Intel_SATA_RAID
            File_Wait_and_Exit(Click_Path_Intel_SATA_RAID)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SATA_RAID = ""
    End Sub

    Private Sub Intel_SATA_RAID_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_SATA_RAID_CheckBox.Checked = True Then
                Intel_SATA_RAID_CheckBox.Checked = True  'When Intel_SATA_RAID_CheckBox is checked

            Else
                Intel_SATA_RAID_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Button for the RAID utility. This is how the utility gets installed, since one-key selection
    ''' always leaves it unticked.
    ''' </summary>
    Private Sub Intel_SATA_RAID_Uty_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_SATA_RAID_Uty = Current_Drive + Path_Intel_SATA_RAID_Uty  'Load the path of Intel_SATA_RAID_Utility
            File_Wait_and_Exit(Click_Path_Intel_SATA_RAID_Uty)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SATA_RAID_Uty = ""

    End Sub

    Private Sub Intel_SATA_RAID_Utility_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_SATA_RAID_Utility_CheckBox.Checked = True Then
                Intel_SATA_RAID_Utility_CheckBox.Checked = True  'When Intel_SATA_RAID_Utility is checked

            Else
                Intel_SATA_RAID_Utility_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Same launch pattern for the graphics item; the path is composed from the drive prefix and
    ''' Path_Intel_VGA.
    ''' </summary>
    Private Sub Intel_VGA_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_VGA = Current_Drive + Path_Intel_VGA  'Load the path of Intel_VGA_Driver
            File_Wait_and_Exit(Click_Path_Intel_VGA)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_VGA = ""
    End Sub

    Private Sub Intel_VGA_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_VGA_CheckBox.Checked = True Then
                Intel_VGA_CheckBox.Checked = True  'When Intel_VGA_CheckBox is checked

            Else
                Intel_VGA_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Launches the second graphics installer. The one-key handler ticks its box independently of
    ''' the first graphics item, so both can end up selected.
    ''' </summary>
    Private Sub Aspeed_VGA_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Aspeed_VGA = Current_Drive + Path_Aspeed_VGA  'Load the path of Aspeed_VGA_Driver
            File_Wait_and_Exit(Click_Path_Aspeed_VGA)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Aspeed_VGA = ""
    End Sub

    Private Sub Aspeed_VGA_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Aspeed_VGA_CheckBox.Checked = True Then
                Aspeed_VGA_CheckBox.Checked = True  'When Aspeed_VGA_CheckBox is checked

            Else
                Aspeed_VGA_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the one-key tick, this button does not check whether the USB 3.0 label control was
    ''' created; a click always attempts the install.
    ''' </summary>
    Private Sub Intel_USB3_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_USB3 = Current_Drive + Path_Intel_USB3  'Load the path of Intel_USB3_Driver_and_Software_for_Windows_7_Windows_Vista_and_Windows_XP
            File_Wait_and_Exit(Click_Path_Intel_USB3)

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_USB3 = ""
    End Sub

    ''' <summary>
    ''' Manual ticking here is also not gated on the label control, so a user can select the item
    ''' that one-key install skipped.
    ''' </summary>
    Private Sub Intel_USB3_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_USB3_CheckBox.Checked = True Then
                Intel_USB3_CheckBox.Checked = True  'When Intel_USB3_Driver_CheckBox is checked

            Else
                Intel_USB3_CheckBox.Checked = False

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Path is built from Current_Drive and Path_Etron_USB3, run, and then cleared after the Try
    ''' block.
    ''' </summary>
    Private Sub Etron_USB3_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Etron_USB3 = Current_Drive + Path_Etron_USB3 'Load the path of Etron_USB3_Driver.
            File_Wait_and_Exit(Click_Path_Etron_USB3)  'Run Etron_USB3_Driver_for_Windows_7.

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Etron_USB3 = ""
    End Sub

    Private Sub Etron_USB3_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Etron_USB3_CheckBox.Checked = True Then
                Etron_USB3_CheckBox.Checked = True  'When Etron_USB3_CheckBox is checked

            Else
                Etron_USB3_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Launches the server-variant management engine installer. It has its own existence flag and
    ''' box, separate from the plain ME item below.
    ''' </summary>
    Private Sub Intel_ME_SPS_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            Click_Path_Intel_ME_SPS = Current_Drive + Path_Intel_ME_SPS  'Load the path of Intel_ME_SPS_driver.
            File_Wait_and_Exit(Click_Path_Intel_ME_SPS)  'Run Setup.exe

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_ME_SPS = ""
    End Sub

    Private Sub Intel_ME_SPS_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_ME_SPS_CheckBox.Checked = True Then
                Intel_ME_SPS_CheckBox.Checked = True  'When the checkbox is checked
            Else
                Intel_ME_SPS_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Before launching the ME installer, it may show a one-time reminder about the prerequisite
    ''' hot fix. Once the message is dismissed, the install continues either way.
    ''' </summary>
    Private Sub Intel_ME_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' Like compares the string form of Brix_Flag with the pattern "1", which has no
            ' wildcards, so only an exact "1" matches. Brix_Flag = 1 shows the reminder, while 10
            ' or 0 does not. The hot fix flag must also be nonzero.
            If MicroSoft_ME_HotFix_Exist <> 0 AndAlso Brix_Flag Like 1 Then
                MsgBox("Please install Microsoft ME Hot Fix before install ME driver.")
            End If

            ' The path is built after the reminder, so the installer starts only once the user has
            ' closed that message box.
            Click_Path_Intel_ME = Current_Drive + Path_Intel_ME  'Load the path of Intel_ME_Driver.
            File_Wait_and_Exit(Click_Path_Intel_ME)  'Run Setup.exe

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_ME = ""
    End Sub

    ''' <summary>
    ''' Keeps the ME box in the state the user clicked it to. One-key install ticks this box
    ''' whenever its flag is nonzero, with no check of the hot fix.
    ''' </summary>
    Private Sub Intel_ME_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Intel_ME_CheckBox.Checked = True Then
                Intel_ME_CheckBox.Checked = True  'When Intel_ME_CheckBox Is checked
            Else
                Intel_ME_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Launches the RAID controller installer by the same build, run and clear sequence. The button
    ''' name differs from its checkbox's Mar_RAID prefix, so the pair must be matched by hand.
    ''' </summary>
    Private Sub Marvell_RAID_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            Click_Path_Marvell_RAID = Current_Drive + Path_Marvell_RAID  'Load the path of Marvell_RAID_Controller.
            File_Wait_and_Exit(Click_Path_Marvell_RAID)  'Run Marvell RAID Installer for Win7 x86 _x64 ERP2.exe

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Marvell_RAID = ""
    End Sub

    ''' <summary>
    ''' Keeps the state the user chose. One-key install clears this box when the item exists, so a
    ''' manual tick is the only way it is selected.
    ''' </summary>
    Private Sub Mar_RAID_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            If Mar_RAID_CheckBox.Checked = True Then
                Mar_RAID_CheckBox.Checked = True  'When Mar_RAID_CheckBox is checked

            Else
                Mar_RAID_CheckBox.Checked = False
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Module
