' Drives a driver-installer form: a master "one key" checkbox ticks or clears the per-driver
' checkboxes, and each driver button launches one installer from the current drive. The one-key
' handler reads module-level *_Exist flags and OneKeyInstall_Flag, which are set elsewhere, and
' writes the Checked state of every per-driver checkbox. Each button handler builds its target in
' a shared Click_Path_* field from Current_Drive plus a stored Path_* value, passes it to
' File_Wait_and_Exit, and then empties the field. The per-driver checkbox handlers store back the
' value the click already set, so the user's tick stands as made.
Imports System.Management
Imports Microsoft.Win32

Partial Module Skin_Module
#Region "Skin install module"

    ''' <summary>
    ''' When the master box is ticked, a driver's box is touched only if that driver's *_Exist flag
    ''' is True. Boxes for drivers that are absent keep whatever state they had. Some drivers are
    ''' ticked and others are forced off, so a one-key run installs a fixed default set rather than
    ''' everything found. When the master box is cleared, the Else branch unticks every box whether
    ''' or not its item exists.
    ''' </summary>
    Public Sub One_Key_Install_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (One_Key_Install_CheckBox.Checked) Then
                If (Intel_ChipsetItem_Exist) Then Intel_Chipset_CheckBox.Checked = True
                If (Intel_LANItem_Exist) Then Intel_LAN_CheckBox.Checked = True
                If (Realtek_LANItem_Exist) Then Realtek_LAN_CheckBox.Checked = True
                ' AHCI is the one item whose default also depends on OneKeyInstall_Flag. If the
                ' item exists but the flag is 0 or any value other than 1, the Else path unticks
                ' the box. So for this item, "exists" alone never ticks it, unlike its neighbours.
                If (Intel_AHCIItem_Exist AndAlso OneKeyInstall_Flag = 1) Then
                    Intel_AHCI_CheckBox.Checked = True
                Else
                    Intel_AHCI_CheckBox.Checked = False
                End If
                If (Intel_SATA_RAIDItem_Exist) Then Intel_SATA_RAID_CheckBox.Checked = True
                ' The SATA RAID utility is unticked even when it exists, while the SATA RAID
                ' driver above is ticked. A one-key run therefore leaves the utility for the user
                ' to choose by hand.
                If (Intel_SATA_RAID_UtilityItem_Exist) Then Intel_SATA_RAID_Utility_CheckBox.Checked = False
                If (Intel_VGAItem_Exist) Then Intel_VGA_CheckBox.Checked = True
                If (Aspeed_VGAItem_Exist) Then Aspeed_VGA_CheckBox.Checked = True
                ' This is a nested single-line If. The Intel USB3 box is ticked only when the item
                ' exists and Build_Intel_USB3_Label reports Created, meaning the label's window
                ' handle has been made. If either test is False, the box is left unchanged, not
                ' cleared.
                If (Intel_USB3Item_Exist) Then If Build_Intel_USB3_Label.Created Then Intel_USB3_CheckBox.Checked = True
                If (Etron_USB3Item_Exist) Then Etron_USB3_CheckBox.Checked = True
                If (Intel_ME_SPS_driverItem_Exist) Then Intel_ME_SPS_CheckBox.Checked = True
                If (Intel_ME_driverItem_Exist) Then Intel_ME_CheckBox.Checked = True
                ' Among the Marvell items, only the SATA driver on the next line is ticked. The
                ' RAID driver and the RAID utility are forced off when present.
                If (Mar_RAIDItem_Exist) Then Mar_RAID_CheckBox.Checked = False
                If (Mar_SATAItem_Exist) Then Mar_SATA_CheckBox.Checked = True
                If (Mar_RAID_UtilityItem_Exist) Then Mar_RAID_Utility_CheckBox.Checked = False
                ' All the SAS RAID entries, Intel and LSI, drivers and utilities, are forced off
                ' by the one-key path. They stay unticked unless chosen individually.
                If (Intel_SAS_RAIDItem_Exist) Then Intel_SAS_RAID_CheckBox.Checked = False
                If (Intel_SAS_RAID_UtilityItem_Exist) Then Intel_SAS_RAID_Utility_CheckBox.Checked = False
                If (LSI_SAS_RAIDItem_3008_Exist) Then LSI_SAS_RAID_3008_CheckBox.Checked = False
                If (LSI_SAS_RAIDItem_2308_Exist) Then LSI_SAS_RAID_2308_CheckBox.Checked = False
                If (LSI_SAS_RAID_UtilityItem_Exist) Then LSI_SAS_RAID_Utility_CheckBox.Checked = False
                If (Realtek_AudioItem_Exist) Then Realtek_Audio_CheckBox.Checked = True
                If (Intel_AudioItem_Exist) Then Intel_Audio_CheckBox.Checked = True
                If (Realtek_Wifi_Exist) Then Realtek_Wifi_CheckBox.Checked = True
                If (Realtek_Blue_Tooth_Exist) Then Realtek_Blue_Tooth_CheckBox.Checked = True
                If (Intel_Wifi_Exist) Then Intel_Wifi_CheckBox.Checked = True
                ' Intel Bluetooth is forced off, even though Intel Wi-Fi on the line above is
                ' ticked. Realtek Bluetooth is ticked when present, so the two vendors are handled
                ' differently here.
                If (Intel_Blue_Tooth_Exist) Then Intel_Blue_Tooth_CheckBox.Checked = False
                If (Intel_NFC_Exist) Then Intel_NFC_CheckBox.Checked = True
                If (Intel_SIO_Exist) Then Intel_SIO_CheckBox.Checked = True
                If (Intel_Smart_Connect_Exist) Then Intel_Smart_Connect_CheckBox.Checked = True
                If (Intel_Small_Business_Advantage_Exist) Then Intel_Small_Business_Advantage_CheckBox.Checked = True
                If (MicroSoft_3D_HotFix_Exist) Then MicroSoft_3D_HotFix_CheckBox.Checked = True
                If (MicroSoft_ME_HotFix_Exist) Then MicroSoft_ME_HotFix_CheckBox.Checked = True
                If (NORRANO_USB_PowerOn_Patch_Exist) Then NORRANO_USB_Patch_CheckBox.Checked = True
                If (NFC_Utility_Exist) Then NFC_Utility_CheckBox.Checked = True
                If (MicroSoft_DotNet_Exist) Then MicroSoft_DotNet_CheckBox.Checked = True
                If (NORRANO_Management_UI_Exist) Then NORRANO_Management_UI_CheckBox.Checked = True
                If (NORRANO_Management_CMD_Exist) Then NORRANO_Management_CMD_CheckBox.Checked = True
                If (Intel_MBI_Exist) Then Intel_MBI_CheckBox.Checked = True
                If (Intel_TXE_Exist) Then Intel_TXE_CheckBox.Checked = True
                If (Microsoft_TXE_HotFix_Exist) Then Microsoft_TXE_Hotfix_CheckBox.Checked = True
                If (Asmedia_SATA_Exist) Then Asmedia_SATA_CheckBox.Checked = True
                If (Microsoft_TPM20_HotFix_Exist) Then Microsoft_TPM20_HotFix_CheckBox.Checked = True
                If (Card_Reader_Exist) Then Card_Reader_CheckBox.Checked = True
                If (Intel_Serial_IO_Exist) Then Intel_Serial_IO_CheckBox.Checked = True
                If (Intel_iRMT_Exist) Then Intel_iRMT_CheckBox.Checked = False
                ' This follows the same pattern as the Intel USB3 line. The Asmedia USB 3.1 box is
                ' ticked only if the item exists and Build_Asmedia_USB31_Label.Created is True;
                ' otherwise the box keeps its prior state.
                If (Asmedia_USB31Item_Exist) Then If Build_Asmedia_USB31_Label.Created Then Asmedia_USB31_CheckBox.Checked = True
                If (SATA_AHCI_RAIDItem_Exist) Then SATA_AHCI_RAID_CheckBox.Checked = True
                If (_2nd_COM_card_Exist) Then _2nd_COM_card_CheckBox.Checked = True
                If (_2nd_Lan_card_Exist) Then _2nd_Lan_card_CheckBox.Checked = True
                ' Thunderbolt and the LED and MCU applications are forced off when present. The
                ' Nvidia entries around them are ticked.
                If (Intel_Thunderbolt_Exist) Then Intel_Thunderbolt_CheckBox.Checked = False
                If (Nvidia_Geforce_Exist) Then Nvidia_Geforce_CheckBox.Checked = True
                If (kill_Lan_Exist) Then Kill_Lan_CheckBox.Checked = True
                If (Nvidia_VGA_Exist) Then Nvidia_VGA_CheckBox.Checked = True
                If (LED_app_Exist) Then LED_app_CheckBox.Checked = False
                If (MCU_app_Exist) Then MCU_app_CheckBox.Checked = False
                ' Of the two Intel LAN variants listed here, i219 is unticked and i210 is ticked.
                ' A board exposing both would get only the i210 installer from one-key.
                If (i219_Intel_Lan_Exist) Then i219_Intel_Lan_CheckBox.Checked = False
                If (i210_Intel_Lan_Exist) Then i210_Intel_Lan_CheckBox.Checked = True
                If (CIOPB_COM_Card_Exist) Then CIOPB_COM_Card_CheckBox.Checked = False
                If (NIS_Exist) Then NIS_CheckBox.Checked = False
                If (USB_patch_Exist) Then USB_patch_CheckBox.Checked = False
                If (USB_Compatibility_patch_Exist) Then USB_Compatibility_patch_CheckBox.Checked = False
                ' Both GTX entries are ticked when present. This holds even where the two items
                ' could cover the same hardware, so both installers may be queued.
                If (GTX1060_Nvidia_Geforce_Exist) Then GTX1060_Nvidia_Geforce_CheckBox.Checked = True
                If (GTX1050Ti_1060_Nvidia_Geforce_Exist) Then GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True
                If (MSR_app_Exist) Then MSR_app_CheckBox.Checked = False
                If (Intel_iOMT_Exist) Then Intel_iOMT_CheckBox.Checked = False
                If (CIBGA_Card_LAN_Exist) Then CIBGA_Card_LAN_CheckBox.Checked = False
                If (CIBGA_Card_COM_Exist) Then CIBGA_Card_COM_CheckBox.Checked = False
                If (Realtek_Audio_Icon_Exist) Then Realtek_Audio_Icon_CheckBox.Checked = False
                ' The AMD chipset and AMD VGA drivers are ticked. The AMD Catalyst Control Center,
                ' further down, is forced off.
                If (AMD_Chipset_Exist) Then AMD_Chipset_CheckBox.Checked = True
                If (AMD_VGA_Exist) Then AMD_VGA_CheckBox.Checked = True
                If (Realtek_Audio_Console_Exist) Then Realtek_Audio_Console_CheckBox.Checked = False
                If (i225v_Intel_LAN_Exist) Then i225v_Intel_LAN_CheckBox.Checked = False
                If (Intel_Dynamic_Tuning_Exist) Then Intel_Dynamic_Tuning_CheckBox.Checked = False
                If (Realtek_Audio_Console_Update_Exist) Then Realtek_Audio_Console_Update_CheckBox.Checked = False
                If (AMD_Catalyst_Control_Center_Exist) Then AMD_Catalyst_Control_Center_CheckBox.Checked = False

            Else
                ' The clear branch sets every box to False without checking existence flags, so it
                ' relies on all these controls being instantiated. If one of them is Nothing, the
                ' NullReferenceException jumps to the Catch, and every box after it keeps its
                ' previous state.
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
                Mar_SATA_CheckBox.Checked = False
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
                Card_Reader_CheckBox.Checked = False
                Intel_Serial_IO_CheckBox.Checked = False
                Intel_iRMT_CheckBox.Checked = False
                Asmedia_USB31_CheckBox.Checked = False
                SATA_AHCI_RAID_CheckBox.Checked = False
                _2nd_COM_card_CheckBox.Checked = False
                _2nd_Lan_card_CheckBox.Checked = False
                Intel_Thunderbolt_CheckBox.Checked = False
                Nvidia_Geforce_CheckBox.Checked = False
                Kill_Lan_CheckBox.Checked = False
                Nvidia_VGA_CheckBox.Checked = False
                LED_app_CheckBox.Checked = False
                MCU_app_CheckBox.Checked = False
                i219_Intel_Lan_CheckBox.Checked = False
                i210_Intel_Lan_CheckBox.Checked = False
                CIOPB_COM_Card_CheckBox.Checked = False
                NIS_CheckBox.Checked = False
                USB_patch_CheckBox.Checked = False
                USB_Compatibility_patch_CheckBox.Checked = False
                GTX1060_Nvidia_Geforce_CheckBox.Checked = False
                GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = False
                ' COM_Port_CheckBox is cleared here, but the ticked branch above never assigns it.
                ' Ticking the master box leaves it as it was, while unticking the master box
                ' always clears it.
                COM_Port_CheckBox.Checked = False
                MSR_app_CheckBox.Checked = False
                Intel_iOMT_CheckBox.Checked = False
                CIBGA_Card_LAN_CheckBox.Checked = False
                CIBGA_Card_COM_CheckBox.Checked = False
                Realtek_Audio_Icon_CheckBox.Checked = False
                AMD_Chipset_CheckBox.Checked = False
                AMD_VGA_CheckBox.Checked = False
                Realtek_Audio_Console_CheckBox.Checked = False
                Intel_Dynamic_Tuning_CheckBox.Checked = False
                i225v_Intel_LAN_CheckBox.Checked = False
                Realtek_Audio_Console_Update_CheckBox.Checked = False
                AMD_Catalyst_Control_Center_CheckBox.Checked = False
            End If
        Catch ex As Exception
            ' Any exception in either branch shows only its message and ends the handler. Boxes
            ' already assigned keep their new values and later ones are not reached, which can
            ' leave a partly applied selection.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This button handler is the pattern every *_Button_Click below follows. The path is plain
    ''' string concatenation of Current_Drive and Path_Intel_Chipset, and no separator is added. For
    ''' example, if Current_Drive were "E:" and the stored path "\Drv\Setup.exe", the call would
    ''' receive "E:\Drv\Setup.exe". The stored path must therefore carry its own leading backslash.
    ''' </summary>
    Private Sub Intel_ChipSet_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_Chipset = Current_Drive + Path_Intel_Chipset
            File_Wait_and_Exit(Click_Path_Intel_Chipset)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This reset sits after the Try block, so it runs whether File_Wait_and_Exit returns
        ' normally or throws. The shared Click_Path field therefore holds a value only while the
        ' call is in progress.
        Click_Path_Intel_Chipset = ""
    End Sub

    ''' <summary>
    ''' Checked is assigned the value it already holds, so the box ends in the state the click gave
    ''' it. WinForms raises CheckedChanged only when the value actually changes, so these writes
    ''' raise no further events. This is the pattern of every *_CheckBox_Click below.
    ''' </summary>
    Private Sub Intel_Chipset_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_Chipset_CheckBox.Checked) Then
                Intel_Chipset_CheckBox.Checked = True
            Else
                Intel_Chipset_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This handler builds the Intel LAN installer path from Current_Drive and Path_Intel_LAN in
    ''' the same way as the chipset button. It then hands the path to File_Wait_and_Exit.
    ''' </summary>
    Private Sub Intel_LAN_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_LAN = Current_Drive + Path_Intel_LAN
            File_Wait_and_Exit(Click_Path_Intel_LAN)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The reset runs even after a caught error, so a failed launch does not leave the old path
        ' in Click_Path_Intel_LAN.
        Click_Path_Intel_LAN = ""
    End Sub

    ''' <summary>
    ''' The click handler keeps the user's Intel LAN choice. This is the state the one-key handler
    ''' also writes when the item exists.
    ''' </summary>
    Private Sub Intel_LAN_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_LAN_CheckBox.Checked) Then
                Intel_LAN_CheckBox.Checked = True
            Else
                Intel_LAN_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Realtek LAN installer is launched from Current_Drive plus Path_Realtek_LAN. If the
    ''' launch fails, only the exception message is shown.
    ''' </summary>
    Private Sub Realtek_LAN_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Realtek_LAN = Current_Drive + Path_Realtek_LAN
            File_Wait_and_Exit(Click_Path_Realtek_LAN)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_LAN = ""
    End Sub

    ''' <summary>
    ''' The Realtek LAN box keeps the value the click set. The one-key handler ticks it whenever
    ''' Realtek_LANItem_Exist is True.
    ''' </summary>
    Private Sub Realtek_LAN_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Realtek_LAN_CheckBox.Checked) Then
                Realtek_LAN_CheckBox.Checked = True
            Else
                Realtek_LAN_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Pressing the button launches the Intel AHCI installer directly. It does this even when
    ''' OneKeyInstall_Flag would keep the AHCI box unticked.
    ''' </summary>
    Private Sub Intel_AHCI_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_AHCI = Current_Drive + Path_Intel_AHCI
            File_Wait_and_Exit(Click_Path_Intel_AHCI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_AHCI = ""
    End Sub

    ''' <summary>
    ''' A manual tick here is the only way to select AHCI during one-key when OneKeyInstall_Flag is
    ''' not 1. The one-key handler clears this box in that case.
    ''' </summary>
    Private Sub Intel_AHCI_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_AHCI_CheckBox.Checked) Then
                Intel_AHCI_CheckBox.Checked = True
            Else
                Intel_AHCI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Realtek AHCI has a button and a box, but the one-key handler never assigns this box in
    ''' either branch. Its state comes only from the user or from other code.
    ''' </summary>
    Private Sub Realtek_AHCI_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Realtek_AHCI = Current_Drive + Path_Realtek_AHCI
            File_Wait_and_Exit(Click_Path_Realtek_AHCI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_AHCI = ""
    End Sub

    ''' <summary>
    ''' Because one-key leaves this box alone, its tick survives both ticking and unticking the
    ''' master box.
    ''' </summary>
    Private Sub Realtek_AHCI_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Realtek_AHCI_CheckBox.Checked) Then
                Realtek_AHCI_CheckBox.Checked = True
            Else
                Realtek_AHCI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This launches the Intel SATA RAID driver installer from Current_Drive plus
    ''' Path_Intel_SATA_RAID.
    ''' </summary>
    Private Sub Intel_SATA_RAID_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_SATA_RAID = Current_Drive + Path_Intel_SATA_RAID
            File_Wait_and_Exit(Click_Path_Intel_SATA_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SATA_RAID = ""
    End Sub

    ''' <summary>
    ''' The Intel SATA RAID box is ticked by one-key when the item exists. A click here can override
    ''' that choice.
    ''' </summary>
    Private Sub Intel_SATA_RAID_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_SATA_RAID_CheckBox.Checked) Then
                Intel_SATA_RAID_CheckBox.Checked = True
            Else
                Intel_SATA_RAID_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This button pairs its path field with the Path_Intel_SATA_RAID_Uty name, while its checkbox
    ''' uses the Utility name. Both refer to the same RAID utility entry.
    ''' </summary>
    Private Sub Intel_SATA_RAID_Uty_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_SATA_RAID_Uty = Current_Drive + Path_Intel_SATA_RAID_Uty
            File_Wait_and_Exit(Click_Path_Intel_SATA_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SATA_RAID_Uty = ""
    End Sub

    ''' <summary>
    ''' The Intel SATA RAID utility is one of the items one-key forces off. A user who wants it must
    ''' tick this box after ticking the master box, not before.
    ''' </summary>
    Private Sub Intel_SATA_RAID_Utility_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_SATA_RAID_Utility_CheckBox.Checked) Then
                Intel_SATA_RAID_Utility_CheckBox.Checked = True
            Else
                Intel_SATA_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This launches the Intel graphics installer from Current_Drive plus Path_Intel_VGA.
    ''' </summary>
    Private Sub Intel_VGA_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_VGA = Current_Drive + Path_Intel_VGA
            File_Wait_and_Exit(Click_Path_Intel_VGA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_VGA = ""
    End Sub

    ''' <summary>
    ''' The Intel VGA box is ticked by one-key when the item exists and is cleared when the master
    ''' box is unticked.
    ''' </summary>
    Private Sub Intel_VGA_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_VGA_CheckBox.Checked) Then
                Intel_VGA_CheckBox.Checked = True
            Else
                Intel_VGA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This launches the Aspeed graphics installer from Current_Drive plus Path_Aspeed_VGA.
    ''' </summary>
    Private Sub Aspeed_VGA_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Aspeed_VGA = Current_Drive + Path_Aspeed_VGA
            File_Wait_and_Exit(Click_Path_Aspeed_VGA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Aspeed_VGA = ""
    End Sub

    ''' <summary>
    ''' The Aspeed VGA box keeps the user's click. One-key ticks it when Aspeed_VGAItem_Exist is
    ''' True.
    ''' </summary>
    Private Sub Aspeed_VGA_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Aspeed_VGA_CheckBox.Checked) Then
                Aspeed_VGA_CheckBox.Checked = True
            Else
                Aspeed_VGA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button launches the Intel USB3 installer without checking
    ''' Build_Intel_USB3_Label.Created. Only the one-key path applies that test.
    ''' </summary>
    Private Sub Intel_USB3_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_USB3 = Current_Drive + Path_Intel_USB3
            File_Wait_and_Exit(Click_Path_Intel_USB3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_USB3 = ""
    End Sub

    ''' <summary>
    ''' The explicit "= True" comparison gives the same result as testing Checked directly. Either
    ''' way the box keeps the value the click set.
    ''' </summary>
    Private Sub Intel_USB3_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_USB3_CheckBox.Checked = True) Then
                Intel_USB3_CheckBox.Checked = True
            Else
                Intel_USB3_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This launches the Etron USB3 installer from Current_Drive plus Path_Etron_USB3.
    ''' </summary>
    Private Sub Etron_USB3_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Etron_USB3 = Current_Drive + Path_Etron_USB3
            File_Wait_and_Exit(Click_Path_Etron_USB3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Etron_USB3 = ""
    End Sub

    ''' <summary>
    ''' The Etron USB3 box has no label-creation condition in the one-key handler. Unlike Intel
    ''' USB3, existence alone ticks it.
    ''' </summary>
    Private Sub Etron_USB3_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Etron_USB3_CheckBox.Checked = True) Then
                Etron_USB3_CheckBox.Checked = True
            Else
                Etron_USB3_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This launches the Intel ME SPS installer from Current_Drive plus Path_Intel_ME_SPS, then
    ''' empties the shared field.
    ''' </summary>
    Private Sub Intel_ME_SPS_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_ME_SPS = Current_Drive + Path_Intel_ME_SPS
            File_Wait_and_Exit(Click_Path_Intel_ME_SPS)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_ME_SPS = ""
    End Sub

    ''' <summary>
    ''' One-key ticks both the ME SPS box and the Intel ME box when their items exist. The user can
    ''' untick either one here before installing.
    ''' </summary>
    Private Sub Intel_ME_SPS_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If (Intel_ME_SPS_CheckBox.Checked = True) Then
                Intel_ME_SPS_CheckBox.Checked = True
            Else
                Intel_ME_SPS_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region


End Module
