Imports System.Management
Imports System.Windows.Forms.VisualStyles
Imports System.Security.Permissions

Partial Module Skin_Module

#Region "NORRANO_Management_UI_CheckBox"
    ''' <summary>
    ''' This has no Handles clause, so it runs only if it is attached with AddHandler. The same
    ''' holds for every handler in this module.
    ''' </summary>
    Private Sub NORRANO_Management_UI_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The path build and the launch share one Catch. An error in either step produces the same
        ' kind of message box.
        Try
            ' Current_Drive and the path are joined with no separator, so each Path_ value must
            ' start with a backslash; "D:" + "\User Manual" gives "D:\User Manual". If the path
            ' was never set, VB treats Nothing as an empty string and only the drive is passed.
            Click_Path_NORRANO_Management_UI = Current_Drive + Path_NORRANO_Management_UI
            ' This runs on the UI thread, so the menu handles no other click until the call
            ' returns. Any exception it throws is shown in a message box rather than ending the
            ' program.
            File_Wait_and_Exit(Click_Path_NORRANO_Management_UI)
        Catch ex As Exception
            ' The message text alone is shown. The full path that failed is not included in the
            ' message box.
            MsgBox(ex.Message)
        End Try
        ' This runs after the Catch, so the full path is cleared whether the launch succeeded or
        ' failed.
        Click_Path_NORRANO_Management_UI = ""
    End Sub

    ''' <summary>
    ''' Writes back the value the click has already set, so the box keeps the user's choice. The
    ''' checked boxes mark which drivers to install.
    ''' </summary>
    Private Sub NORRANO_Management_UI_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Checked is tested directly as a Boolean, which gives the same result as the "= True"
        ' comparisons used in the other handlers of this module.
        Try
            If NORRANO_Management_UI_CheckBox.Checked Then
                NORRANO_Management_UI_CheckBox.Checked = True
            Else
                NORRANO_Management_UI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            ' The exception is reported and not rethrown, so this click handler always returns
            ' normally.
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "NORRANO_Management_CMD_CheckBox"
    ''' <summary>
    ''' The CMD entry uses fields separate from the UI entry above. Both can be launched one after
    ''' the other without either overwriting the other's path.
    ''' </summary>
    Private Sub NORRANO_Management_CMD_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Click_Path_NORRANO_Management_CMD = Current_Drive + Path_NORRANO_Management_CMD
            ' Without the Call keyword, this statement still invokes File_Wait_and_Exit. VB
            ' accepts both forms, and any returned value is dropped.
            File_Wait_and_Exit(Click_Path_NORRANO_Management_CMD)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Only this entry's Click_Path_ field is cleared. Path_NORRANO_Management_CMD keeps its
        ' value for the next click.
        Click_Path_NORRANO_Management_CMD = ""
    End Sub

    Private Sub NORRANO_Management_CMD_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If NORRANO_Management_CMD_CheckBox.Checked Then
                NORRANO_Management_CMD_CheckBox.Checked = True
            Else
                NORRANO_Management_CMD_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel_MBI"
    Private Sub Intel_MBI_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' With two String operands, + concatenates just as & does. For example, "E:" +
            ' "\X\Setup.exe" gives "E:\X\Setup.exe".
            Click_Path_Intel_MBI = Current_Drive + Path_Intel_MBI
            File_Wait_and_Exit(Click_Path_Intel_MBI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_MBI = ""
    End Sub

    Private Sub Intel_MBI_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Nothing else is done with the state here. Reading the check boxes is left to other
            ' code.
            If Intel_MBI_CheckBox.Checked Then
                Intel_MBI_CheckBox.Checked = True
            Else
                Intel_MBI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel_TXE"
    Private Sub Intel_TXE_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The path is rebuilt from Path_Intel_TXE on every click, so a value changed between
            ' clicks is used on the next one.
            Click_Path_Intel_TXE = Current_Drive + Path_Intel_TXE
            File_Wait_and_Exit(Click_Path_Intel_TXE)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_TXE = ""
    End Sub

    Private Sub Intel_TXE_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Intel_TXE_CheckBox.Checked Then
                Intel_TXE_CheckBox.Checked = True
            Else
                Intel_TXE_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Microsoft_TXE_Hotfix"
    ''' <summary>
    ''' The handler spells Hotfix, while the fields spell HotFix. VB identifiers are
    ''' case-insensitive, so these refer to the same fields the module declares.
    ''' </summary>
    Private Sub Microsoft_TXE_Hotfix_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Microsoft_TXE_HotFix = Current_Drive + Path_Microsoft_TXE_HotFix
            File_Wait_and_Exit(Click_Path_Microsoft_TXE_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Microsoft_TXE_HotFix = ""
    End Sub

    Private Sub Microsoft_TXE_Hotfix_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Microsoft_TXE_Hotfix_CheckBox keeps the Hotfix spelling. It is the same control
            ' whatever case other code uses for it.
            If Microsoft_TXE_Hotfix_CheckBox.Checked Then
                Microsoft_TXE_Hotfix_CheckBox.Checked = True
            Else
                Microsoft_TXE_Hotfix_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Asmedia_SATA"
    Private Sub Asmedia_SATA_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Asmedia_SATA and the SATA_AHCI_RAID entry further down have separate Path_ fields.
            ' One button never launches the other's target.
            Click_Path_Asmedia_SATA = Current_Drive + Path_Asmedia_SATA
            File_Wait_and_Exit(Click_Path_Asmedia_SATA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Asmedia_SATA = ""
    End Sub

    Private Sub Asmedia_SATA_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Asmedia_SATA_CheckBox.Checked Then
                Asmedia_SATA_CheckBox.Checked = True
            Else
                Asmedia_SATA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Microsoft_TPM20_HotFix"
    Private Sub Microsoft_TPM20_HotFix_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' An exception from the launch is shown as a message box.
            ' Click_Path_Microsoft_TPM20_HotFix is still cleared afterwards.
            Click_Path_Microsoft_TPM20_HotFix = Current_Drive + Path_Microsoft_TPM20_HotFix
            File_Wait_and_Exit(Click_Path_Microsoft_TPM20_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Microsoft_TPM20_HotFix = ""
    End Sub

    Private Sub Microsoft_TPM20_HotFix_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Microsoft_TPM20_HotFix_CheckBox.Checked Then
                Microsoft_TPM20_HotFix_CheckBox.Checked = True
            Else
                Microsoft_TPM20_HotFix_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Card_Reader"
    Private Sub Card_Reader_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Like every button here, this one ignores Card_Reader_CheckBox. It launches whether
            ' or not the box is marked.
            Click_Path_Card_Reader = Current_Drive + Path_Card_Reader
            File_Wait_and_Exit(Click_Path_Card_Reader)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Card_Reader = ""
    End Sub

    Private Sub Card_Reader_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Card_Reader_CheckBox.Checked Then
                Card_Reader_CheckBox.Checked = True
            Else
                Card_Reader_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel_Serial_IO"
    Private Sub Intel_Serial_IO_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Intel_Serial_IO has its own fields, separate from those of the Intel_SIO entry.
            ' Editing either Path_ value leaves the other button unchanged.
            Click_Path_Intel_Serial_IO = Current_Drive + Path_Intel_Serial_IO
            File_Wait_and_Exit(Click_Path_Intel_Serial_IO)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Serial_IO = ""
    End Sub

    Private Sub Intel_Serial_IO_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Intel_Serial_IO_CheckBox.Checked Then
                Intel_Serial_IO_CheckBox.Checked = True
            Else
                Intel_Serial_IO_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Win7_USB3_Maker"
    ''' <summary>
    ''' Only a button here. No check box marks this tool.
    ''' </summary>
    Private Sub Win7_USB3_Maker_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' This entry has no check box at all. The only action is to launch the path built from
        ' Path_Win7_USB3_Maker.
        Try
            Click_Path_Win7_USB3_Maker = Current_Drive + Path_Win7_USB3_Maker
            File_Wait_and_Exit(Click_Path_Win7_USB3_Maker)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Win7_USB3_Maker = ""
    End Sub
#End Region

#Region "Intel_iRMT"
    Private Sub Intel_iRMT_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The launch blocks the UI thread until File_Wait_and_Exit returns, so no other button
            ' on the form responds in the meantime.
            Click_Path_Intel_iRMT = Current_Drive + Path_Intel_iRMT
            File_Wait_and_Exit(Click_Path_Intel_iRMT)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_iRMT = ""
    End Sub

    Private Sub Intel_iRMT_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Intel_iRMT_CheckBox.Checked Then
                Intel_iRMT_CheckBox.Checked = True
            Else
                Intel_iRMT_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel_USB31"
    Private Sub Intel_USB31_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Intel_USB31 and Asmedia_USB31 below are separate pairs. Each button reads only its
            ' own Path_ value.
            Click_Path_Intel_USB31 = Current_Drive + Path_Intel_USB31
            File_Wait_and_Exit(Click_Path_Intel_USB31)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_USB31 = ""
    End Sub

    Private Sub Intel_USB31_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Intel_USB31_CheckBox.Checked Then
                Intel_USB31_CheckBox.Checked = True
            Else
                Intel_USB31_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Asmedia_USB31"
    Private Sub Asmedia_USB31_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The steps are the same as in the Intel USB31 handler above, but against the
            ' Asmedia_USB31 fields.
            Click_Path_Asmedia_USB31 = Current_Drive + Path_Asmedia_USB31
            File_Wait_and_Exit(Click_Path_Asmedia_USB31)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Asmedia_USB31 = ""
    End Sub

    Private Sub Asmedia_USB31_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Asmedia_USB31_CheckBox.Checked Then
                Asmedia_USB31_CheckBox.Checked = True
            Else
                Asmedia_USB31_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Windows_Image_Tool"
    ''' <summary>
    ''' Only a button here. No check box marks this tool.
    ''' </summary>
    Private Sub Windows_Image_Tool_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' A button-only entry like this one still clears its Click_Path_ field after the call,
            ' just like the paired entries.
            Click_Path_Windows_Image_Tool = Current_Drive + Path_Windows_Image_Tool
            File_Wait_and_Exit(Click_Path_Windows_Image_Tool)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Windows_Image_Tool = ""
    End Sub
#End Region

#Region "SATA_AHCI_RAID"
    ''' <summary>
    ''' Only a button here. No check box marks this driver.
    ''' </summary>
    Private Sub SATA_AHCI_RAID_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' SATA_AHCI_RAID has no check box. Only this click can launch its path.
            Click_Path_SATA_AHCI_RAID = Current_Drive + Path_SATA_AHCI_RAID
            File_Wait_and_Exit(Click_Path_SATA_AHCI_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_SATA_AHCI_RAID = ""
    End Sub
#End Region

#Region "2nd_COM_card"
    Private Sub _2nd_COM_card_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Click_Path_2nd_COM_card = Current_Drive + Path_2nd_COM_card
            File_Wait_and_Exit(Click_Path_2nd_COM_card)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_2nd_COM_card = ""
    End Sub

    Private Sub _2nd_COM_card_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The leading underscore is part of the control's name. The check box is referred to
            ' by exactly this identifier.
            If _2nd_COM_card_CheckBox.Checked Then
                _2nd_COM_card_CheckBox.Checked = True
            Else
                _2nd_COM_card_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "2nd_Lan_card"
    Private Sub _2nd_Lan_card_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The second LAN card entry uses its own field pair, separate from the second COM card
            ' entry above.
            Click_Path_2nd_Lan_card = Current_Drive + Path_2nd_Lan_card
            File_Wait_and_Exit(Click_Path_2nd_Lan_card)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_2nd_Lan_card = ""
    End Sub

    Private Sub _2nd_Lan_card_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If _2nd_Lan_card_CheckBox.Checked Then
                _2nd_Lan_card_CheckBox.Checked = True
            Else
                _2nd_Lan_card_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Manual_Button"
    ''' <summary>
    ''' Unlike the other buttons, this handler builds its path into a public variable and has no
    ''' reset step after the Try block.
    ''' </summary>
    Private Sub Manual_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Unlike the other handlers, nothing after End Try clears Path_Manual. On success or
        ' failure it keeps the root-based folder, for example "E:\User Manual" when Current_Drive
        ' is "E:".
        Try
            ' The literal supplies its own leading backslash, and the manual folder is always
            ' looked for at the root of Current_Drive. No Path_ variable or drive-relative setting
            ' changes it.
            Path_Manual = Current_Drive + "\User Manual"
            ' This is passed a folder rather than an installer, so the call must accept a
            ' directory path as well.
            File_Wait_and_Exit(Path_Manual)
        Catch ex As Exception
            ' This Catch is the only error handling for the manual folder. The message shows
            ' ex.Message alone and does not include the folder path.
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel_Thunderbolt"
    Private Sub Intel_Thunderbolt_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' For example, "E:" + "\X\Setup.exe" gives "E:\X\Setup.exe". A Path_Intel_Thunderbolt
            ' without a leading backslash would join straight onto the drive letter.
            Click_Path_Intel_Thunderbolt = Current_Drive + Path_Intel_Thunderbolt
            File_Wait_and_Exit(Click_Path_Intel_Thunderbolt)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Thunderbolt = ""
    End Sub

    Private Sub Intel_Thunderbolt_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If Intel_Thunderbolt_CheckBox.Checked Then
                Intel_Thunderbolt_CheckBox.Checked = True
            Else
                Intel_Thunderbolt_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Nvidia_Geforce"
    Private Sub Nvidia_Geforce_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Path_Nvidia_Geforce is read fresh on each click. Only Click_Path_Nvidia_Geforce is
            ' cleared afterwards.
            Click_Path_Nvidia_Geforce = Current_Drive + Path_Nvidia_Geforce
            File_Wait_and_Exit(Click_Path_Nvidia_Geforce)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Nvidia_Geforce = ""
    End Sub

    Private Sub Nvidia_Geforce_CheckBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The value read is written straight back, so the mark left by the user's click stays
            ' as it is.
            If Nvidia_Geforce_CheckBox.Checked Then
                Nvidia_Geforce_CheckBox.Checked = True
            Else
                Nvidia_Geforce_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "NIS"
    ''' <summary>
    ''' Only a button here. No check box marks this item.
    ''' </summary>
    Private Sub NIS_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' This entry has no check box. Clicking the button is the only way it is launched from
            ' this module.
            Click_Path_NIS = Current_Drive + Path_NIS
            File_Wait_and_Exit(Click_Path_NIS)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_NIS = ""
    End Sub
#End Region

End Module
