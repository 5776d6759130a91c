Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.Management

Partial Module Skin_Module

#Region "NORRANO_USB_Patch"

    ''' <summary>
    ''' There is no Handles clause, so this runs only after AddHandler attaches it. Every installer
    ''' button below follows the same four steps: build the path, launch it, report any error, then
    ''' clear the path.
    ''' </summary>
    Private Sub NORRANO_USB_PowerOn_Patch_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The & operator turns both sides into String and joins them with no separator, so the
            ' two parts must already split the path cleanly. For example, "E:" joined with
            ' "\Tools\patch.exe" gives "E:\Tools\patch.exe". A Nothing operand joins as an empty
            ' string rather than throwing.
            Click_Path_USB_PowerOn_Patch = Current_Drive & Path_USB_PowerOn_Patch
            ' The module-level field is passed, not a local. Anything that reads
            ' Click_Path_USB_PowerOn_Patch during this call sees the full path.
            File_Wait_and_Exit(Click_Path_USB_PowerOn_Patch)
        Catch ex As Exception
            ' Any exception from joining or launching stops here. The user sees only its Message
            ' text, and the click returns normally.
            MsgBox(ex.Message)
        End Try
        ' This sits after End Try, so it runs whether or not the launch threw. The field is
        ' therefore empty between clicks.
        Click_Path_USB_PowerOn_Patch = ""
    End Sub

    ''' <summary>
    ''' Like the button above, this has no Handles clause and depends on AddHandler to be called.
    ''' </summary>
    Private Sub NORRANO_USB_Patch_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            ' Checked is a Boolean, so testing it directly is the same as comparing it with True.
            ' Both branches store back the value they just read.
            If NORRANO_USB_Patch_CheckBox.Checked Then
                ' Writing an unchanged Checked value raises no change event. Setting Checked from
                ' code does not raise Click, so this line cannot re-enter the handler.
                NORRANO_USB_Patch_CheckBox.Checked = True
            Else
                NORRANO_USB_Patch_CheckBox.Checked = False
            End If
        Catch ex As Exception
            ' Only the message is reported, and the box keeps whatever state the click gave it.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "NFC_Utility"

    Private Sub NFC_Utility_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The two parts are joined without a separator, the same way as for the USB patch
            ' above.
            Click_Path_NFC_Utility = Current_Drive & Path_NFC_Utility
            File_Wait_and_Exit(Click_Path_NFC_Utility)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This is cleared after End Try, so a failed launch also leaves the field empty.
        Click_Path_NFC_Utility = ""
    End Sub

    Private Sub NFC_Utility_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If NFC_Utility_CheckBox.Checked Then
                NFC_Utility_CheckBox.Checked = True
            Else
                NFC_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "Microsoft .Net Framework 4.01/4.02"

    Private Sub Microsoft_DotNet_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Because VB identifiers are case-insensitive, the MicroSoft spelling of these fields
            ' and the Microsoft spelling of the handler name do not need to match.
            Click_Path_MicroSoft_DotNet = Current_Drive & Path_MicroSoft_DotNet
            File_Wait_and_Exit(Click_Path_MicroSoft_DotNet)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MicroSoft_DotNet = ""
    End Sub

    Private Sub Microsoft_DotNet_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            ' MicroSoft_DotNet_CheckBox is read and written back unchanged. Only the user's click
            ' changes its state.
            If MicroSoft_DotNet_CheckBox.Checked Then
                MicroSoft_DotNet_CheckBox.Checked = True
            Else
                MicroSoft_DotNet_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "NORRANO_Management_UI"

    Private Sub NORRANO_Management_UI_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The path is built fresh from Current_Drive on every click, so a change to
            ' Current_Drive between clicks takes effect on the next launch.
            Click_Path_NORRANO_Management_UI = Current_Drive & Path_NORRANO_Management_UI
            File_Wait_and_Exit(Click_Path_NORRANO_Management_UI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_NORRANO_Management_UI = ""
    End Sub

    Private Sub NORRANO_Management_UI_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If NORRANO_Management_UI_CheckBox.Checked Then
                NORRANO_Management_UI_CheckBox.Checked = True
            Else
                NORRANO_Management_UI_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "NORRANO_Management_CMD"

    Private Sub NORRANO_Management_CMD_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This handler is separate from the UI handler above. Each one writes only its own
            ' Click_Path field, so the two launches share no path state.
            Click_Path_NORRANO_Management_CMD = Current_Drive & Path_NORRANO_Management_CMD
            File_Wait_and_Exit(Click_Path_NORRANO_Management_CMD)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_NORRANO_Management_CMD = ""
    End Sub

    Private Sub NORRANO_Management_CMD_CheckBox_Click(sender As Object, e As EventArgs)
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

    Private Sub Intel_MBI_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The ordering rule is the same as elsewhere: the field is assigned before
            ' File_Wait_and_Exit reads it and is emptied only after the call ends.
            Click_Path_Intel_MBI = Current_Drive & Path_Intel_MBI
            File_Wait_and_Exit(Click_Path_Intel_MBI)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_MBI = ""
    End Sub

    Private Sub Intel_MBI_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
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

    Private Sub Intel_TXE_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Click_Path_Intel_TXE = Current_Drive & Path_Intel_TXE
            ' An exception here skips straight to the Catch, and the field is still reset
            ' afterwards.
            File_Wait_and_Exit(Click_Path_Intel_TXE)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_TXE = ""
    End Sub

    Private Sub Intel_TXE_CheckBox_Click(sender As Object, e As EventArgs)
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

    Private Sub Microsoft_TXE_Hotfix_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Nothing in this handler checks whether the TXE driver or any other installer was run
            ' first, so this can be clicked in any order.
            Click_Path_Microsoft_TXE_HotFix = Current_Drive & Path_Microsoft_TXE_HotFix
            File_Wait_and_Exit(Click_Path_Microsoft_TXE_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Microsoft_TXE_HotFix = ""
    End Sub

    Private Sub Microsoft_TXE_Hotfix_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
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

    Private Sub Asmedia_SATA_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' An empty Path_Asmedia_SATA would leave only Current_Drive in the field. That string
            ' is then passed on as it stands.
            Click_Path_Asmedia_SATA = Current_Drive & Path_Asmedia_SATA
            File_Wait_and_Exit(Click_Path_Asmedia_SATA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Asmedia_SATA = ""
    End Sub

    Private Sub Asmedia_SATA_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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

    Private Sub Microsoft_TPM20_HotFix_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This has the same build, launch, report and clear steps as the other installer
            ' buttons.
            Click_Path_Microsoft_TPM20_HotFix = Current_Drive & Path_Microsoft_TPM20_HotFix
            File_Wait_and_Exit(Click_Path_Microsoft_TPM20_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Microsoft_TPM20_HotFix = ""
    End Sub

    Private Sub Microsoft_TPM20_HotFix_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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

    Private Sub Card_Reader_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The card reader path follows the same join without a separator.
            Click_Path_Card_Reader = Current_Drive & Path_Card_Reader
            File_Wait_and_Exit(Click_Path_Card_Reader)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Card_Reader = ""
    End Sub

    Private Sub Card_Reader_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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

    Private Sub Intel_Serial_IO_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' An exception is reported by message only, and the field is cleared after End Try.
            Click_Path_Intel_Serial_IO = Current_Drive & Path_Intel_Serial_IO
            File_Wait_and_Exit(Click_Path_Intel_Serial_IO)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Serial_IO = ""
    End Sub

    Private Sub Intel_Serial_IO_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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
#Region "Intel_iRMT"

    Private Sub Intel_iRMT_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' If the call throws, Click_Path_Intel_iRMT still ends up empty.
            Click_Path_Intel_iRMT = Current_Drive & Path_Intel_iRMT
            File_Wait_and_Exit(Click_Path_Intel_iRMT)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_iRMT = ""
    End Sub

    Private Sub Intel_iRMT_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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
#Region "Manual"

    ''' <summary>
    ''' The manual button differs from the installers. It adds an explicit "\" and a fixed folder
    ''' name, so "E:" becomes "E:\User Manual". It also writes straight into Path_Manual, not into a
    ''' Click_Path field.
    ''' </summary>
    Private Sub Manual_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Path_Manual = Current_Drive & "\" & "User Manual"
            ' Path_Manual is never reset in this handler, so the last built value stays in the
            ' field after the click. It is rebuilt from Current_Drive each time.
            File_Wait_and_Exit(Path_Manual)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "Web_Check"

    ''' <summary>
    ''' This is the only handler here declared Public, so code outside the module can call it or
    ''' attach it.
    ''' </summary>
    Public Sub Web_Check_Button_click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This box has a single OK button and its result is not read. The launch below always
            ' follows once the box is closed, unless showing it throws.
            MsgBox("For RD use only")
            ' There is no Current_Drive prefix. Where the bare name is found depends on the
            ' process's current directory and search path, and the returned Process is not kept,
            ' so this click does not wait for it.
            Process.Start("WebQuery.exe")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "Asmedia_USB31"

    Private Sub Asmedia_USB31_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This has the same join without a separator and the same four steps as the other
            ' installer buttons.
            Click_Path_Asmedia_USB31 = Current_Drive & Path_Asmedia_USB31
            File_Wait_and_Exit(Click_Path_Asmedia_USB31)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Asmedia_USB31 = ""
    End Sub

    Private Sub Asmedia_USB31_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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
#Region "SATA_AHCI_RAID"

    Private Sub SATA_AHCI_RAID_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This button launches its path with the same report and clear steps as the others.
            Click_Path_SATA_AHCI_RAID = Current_Drive & Path_SATA_AHCI_RAID
            File_Wait_and_Exit(Click_Path_SATA_AHCI_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_SATA_AHCI_RAID = ""
    End Sub

#End Region
#Region "2nd_COM"
    ''' <summary>
    ''' The name starts with an underscore because a VB identifier cannot begin with a digit. The
    ''' same rule shapes the _2nd field and control names below.
    ''' </summary>
    Private Sub _2nd_COM_card_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Click_Path_2nd_COM_card = Current_Drive & Path_2nd_COM_card
            File_Wait_and_Exit(Click_Path_2nd_COM_card)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_2nd_COM_card = ""
    End Sub

    Private Sub _2nd_COM_card_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The state is written back unchanged, as in every check box handler here.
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
#Region "2nd_Lan"
    Private Sub _2nd_Lan_card_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' The field is assigned before the call and cleared after End Try, so it holds a path
            ' only while File_Wait_and_Exit runs.
            Click_Path_2nd_Lan_card = Current_Drive & Path_2nd_Lan_card
            File_Wait_and_Exit(Click_Path_2nd_Lan_card)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_2nd_Lan_card = ""
    End Sub

    Private Sub _2nd_Lan_card_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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
#Region "Intel_Thunderbolt"

    Private Sub Intel_Thunderbolt_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' An error from the launch is shown by message, and then the path is emptied.
            Click_Path_Intel_Thunderbolt = Current_Drive & Path_Intel_Thunderbolt
            File_Wait_and_Exit(Click_Path_Intel_Thunderbolt)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Thunderbolt = ""
    End Sub

    Private Sub Intel_Thunderbolt_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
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
#Region "Nvidia Geforce"

    Private Sub Nvidia_Geforce_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Current_Drive is prefixed with no separator, so the stored path must begin at the
            ' drive root.
            Click_Path_Nvidia_Geforce = Current_Drive & Path_Nvidia_Geforce
            File_Wait_and_Exit(Click_Path_Nvidia_Geforce)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Nvidia_Geforce = ""
    End Sub

    Private Sub Nvidia_Geforce_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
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
#Region "Kill LAN"

    Private Sub Kill_Lan_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' This has the same four steps. Like every other handler in this file, it does not
            ' touch any check box.
            Click_Path_kill_Lan = Current_Drive & Path_kill_Lan
            File_Wait_and_Exit(Click_Path_kill_Lan)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_kill_Lan = ""
    End Sub

    Private Sub Kill_Lan_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If Kill_Lan_CheckBox.Checked Then
                Kill_Lan_CheckBox.Checked = True
            Else
                Kill_Lan_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region
#Region "Nvidia VGA"

    ''' <summary>
    ''' The handler name is spelled NVidia while the fields use Nvidia. Because identifiers ignore
    ''' case, the field references still resolve.
    ''' </summary>
    Private Sub NVidia_VGA_Button_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Click_Path_Nvidia_VGA = Current_Drive & Path_Nvidia_VGA
            File_Wait_and_Exit(Click_Path_Nvidia_VGA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Nvidia_VGA = ""
    End Sub

    Private Sub NVidia_VGA_CheckBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' Nvidia_VGA_CheckBox is read and stored back with the same value, so the click alone
            ' decides its state.
            If Nvidia_VGA_CheckBox.Checked Then
                Nvidia_VGA_CheckBox.Checked = True
            Else
                Nvidia_VGA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region

End Module
