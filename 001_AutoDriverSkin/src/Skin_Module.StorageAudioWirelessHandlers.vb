' Event handlers for a driver installer panel, each pairing a button that starts one installer
' with a check box for the same item. Every button handler joins Current_Drive with that item's
' Path_ value into a module-level Click_Path_ field, passes it to File_Wait_and_Exit, shows any
' exception's message in a message box, and then resets the field to an empty string. The Intel ME
' button alone first checks MicroSoft_ME_HotFix_Exist and Brix_Flag and may show a reminder before
' it starts. Check box handlers read Checked and assign the same value back. None of the handlers
' has a Handles clause, so they run only once attached to control events with AddHandler.
Imports System.Management
Partial Module Skin_Module
#Region "Event Handlers"

#Region "Intel-Series"

#Region "Intel-MANAGEABLE-DRIVER-INSTALLATION-UTILITY"

    ''' <summary>
    ''' Starts the Intel ME installer from the current drive. It may first show a reminder, which
    ''' needs both MicroSoft_ME_HotFix_Exist to be nonzero and Brix_Flag to match the pattern 1.
    ''' </summary>
    Private Sub Intel_ME_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If MicroSoft_ME_HotFix_Exist <> 0 Then
                ' Like compares text, so Brix_Flag is converted to a string and checked against
                ' the pattern "1". An Integer 1 or the string "1" matches, while "10" or "01" does
                ' not.
                If Brix_Flag Like 1 Then
                    ' OkOnly offers no way to cancel. After the user presses OK, execution falls
                    ' through to the launch below.
                    MsgBox("Please install Microsoft ME Hot fix before install ME driver.", MsgBoxStyle.OkOnly)
                End If
            End If
            ' Plain string concatenation with no separator added, so Current_Drive and
            ' Path_Intel_ME must already join into a valid path. For example, "E:" joined with
            ' "\ME\Setup.exe" gives "E:\ME\Setup.exe".
            Click_Path_Intel_ME = Current_Drive + Path_Intel_ME
            ' An exception thrown while building the path or inside File_Wait_and_Exit is caught
            ' below and shown as its message text, so it does not reach the caller.
            File_Wait_and_Exit(Click_Path_Intel_ME)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Runs after both the normal path and the caught-exception path. The field therefore holds
        ' a value only while File_Wait_and_Exit runs and is empty before the next click.
        Click_Path_Intel_ME = ""
    End Sub
    ''' <summary>
    ''' Both branches write back the value just read, so the box ends in the state the click already
    ''' gave it. The Try block only matters if reading or setting Checked throws.
    ''' </summary>
    Private Sub Intel_ME_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_ME_CheckBox.Checked = True Then
                Intel_ME_CheckBox.Checked = True
            Else
                Intel_ME_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Marvell-Series"

#Region "Marvell-SATA-RAID"

    ''' <summary>
    ''' Same launch sequence as the Intel ME button without the hot fix check: build the path from
    ''' Current_Drive, hand it over, report errors, then clear the field.
    ''' </summary>
    Private Sub Marvell_RAID_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Marvell_RAID = Current_Drive + Path_Marvell_RAID
            File_Wait_and_Exit(Click_Path_Marvell_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Cleared even after a caught exception, so a failed launch leaves no stale path in
        ' Click_Path_Marvell_RAID.
        Click_Path_Marvell_RAID = ""
    End Sub
    ''' <summary>
    ''' Assigning Checked its current value leaves it as it was. Toggling is therefore left to the
    ''' check box's own click behaviour.
    ''' </summary>
    Private Sub Mar_RAID_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Mar_RAID_CheckBox.Checked = True Then
                Mar_RAID_CheckBox.Checked = True
            Else
                Mar_RAID_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Marvell-SATA"
    ''' <summary>
    ''' If Current_Drive is empty, the concatenation yields just Path_Marvell_SATA, so
    ''' File_Wait_and_Exit receives the relative path unchanged.
    ''' </summary>
    Private Sub Marvell_SATA_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Marvell_SATA = Current_Drive + Path_Marvell_SATA
            File_Wait_and_Exit(Click_Path_Marvell_SATA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Reset whether or not the launch succeeded, so each click rebuilds the path from the
        ' current values of Current_Drive and Path_Marvell_SATA.
        Click_Path_Marvell_SATA = ""
    End Sub
    ''' <summary>
    ''' Reads and rewrites the same Checked value. Any exception from the control is shown with
    ''' MsgBox rather than propagated.
    ''' </summary>
    Private Sub Mar_SATA_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Mar_SATA_CheckBox.Checked = True Then
                Mar_SATA_CheckBox.Checked = True
            Else
                Mar_SATA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Marvell-RAID-Utility"

    ''' <summary>
    ''' Click_Path_Marvell_RAID_Uty is module-level state, so code outside this handler sees the
    ''' full path only while this call is inside File_Wait_and_Exit.
    ''' </summary>
    Private Sub Marvell_RAID_Uty_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Marvell_RAID_Uty = Current_Drive + Path_Marvell_RAID_Uty
            File_Wait_and_Exit(Click_Path_Marvell_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Marvell_RAID_Uty = ""
    End Sub
    ''' <summary>
    ''' Either branch assigns the value just read, so Mar_RAID_Utility_CheckBox keeps its post-click
    ''' state.
    ''' </summary>
    Private Sub Mar_RAID_Utility_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Mar_RAID_Utility_CheckBox.Checked = True Then
                Mar_RAID_Utility_CheckBox.Checked = True
            Else
                Mar_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Intel-Marvell-RAID"

#Region "Intel-SAS-RAID"

    ''' <summary>
    ''' The error box shows only ex.Message and not the path that was being launched. To see which
    ''' file failed, inspect Click_Path_Intel_SAS_RAID before the reset below.
    ''' </summary>
    Private Sub Intel_SAS_RAID_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_SAS_RAID = Current_Drive + Path_Intel_SAS_RAID
            File_Wait_and_Exit(Click_Path_Intel_SAS_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Clearing here, after the Try block, is what keeps the field empty between clicks.
        Click_Path_Intel_SAS_RAID = ""
    End Sub
    Private Sub Intel_SAS_RAID_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_SAS_RAID_CheckBox.Checked = True Then
                Intel_SAS_RAID_CheckBox.Checked = True
            Else
                Intel_SAS_RAID_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-SAS-RAID-Utility"

    ''' <summary>
    ''' Builds the SAS RAID utility path and launches it. This handler and the SAS RAID driver
    ''' handler above use separate fields, so neither overwrites the other's path.
    ''' </summary>
    Private Sub Intel_SAS_RAID_Uty_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_SAS_RAID_Uty = Current_Drive + Path_Intel_SAS_RAID_Uty
            File_Wait_and_Exit(Click_Path_Intel_SAS_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SAS_RAID_Uty = ""
    End Sub
    ''' <summary>
    ''' Echoes the current Checked value back into Intel_SAS_RAID_Utility_CheckBox.
    ''' </summary>
    Private Sub Intel_SAS_RAID_Utility_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
                Intel_SAS_RAID_Utility_CheckBox.Checked = True
            Else
                Intel_SAS_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "LSI-RAID"

#Region "LSI-SAS-RAID-3008"

    ''' <summary>
    ''' Field and source names differ from the 2308 handler below only by their suffix. Swapping
    ''' them would launch the other controller's installer.
    ''' </summary>
    Private Sub LSI_RAID_3008_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_LSI_SAS_RAID_3008 = Current_Drive + Path_LSI_SAS_RAID_3008
            File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_3008)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Reset after both the success path and the error path.
        Click_Path_LSI_SAS_RAID_3008 = ""
    End Sub
    ''' <summary>
    ''' Reads and rewrites the same Checked value, so the 3008 box keeps its post-click state.
    ''' </summary>
    Private Sub LSI_SAS_RAID_3008_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If LSI_SAS_RAID_3008_CheckBox.Checked = True Then
                LSI_SAS_RAID_3008_CheckBox.Checked = True
            Else
                LSI_SAS_RAID_3008_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "LSI-SAS-RAID-2308"

    ''' <summary>
    ''' Joins Current_Drive with Path_LSI_SAS_RAID_2308 and passes the result to File_Wait_and_Exit,
    ''' with any exception reported by MsgBox.
    ''' </summary>
    Private Sub LSI_RAID_2308_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_LSI_SAS_RAID_2308 = Current_Drive + Path_LSI_SAS_RAID_2308
            File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_2308)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_LSI_SAS_RAID_2308 = ""
    End Sub
    ''' <summary>
    ''' Checked is written back unchanged in either branch.
    ''' </summary>
    Private Sub LSI_SAS_RAID_2308_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If LSI_SAS_RAID_2308_CheckBox.Checked = True Then
                LSI_SAS_RAID_2308_CheckBox.Checked = True
            Else
                LSI_SAS_RAID_2308_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "LSI-SAS-RAID-Utility"

    ''' <summary>
    ''' LSI utility launcher. It follows the same build, launch, report and clear order as the two
    ''' LSI driver handlers above.
    ''' </summary>
    Private Sub LSI_RAID_Uty_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_LSI_SAS_RAID_Uty = Current_Drive + Path_LSI_SAS_RAID_Uty
            File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_LSI_SAS_RAID_Uty = ""
    End Sub
    ''' <summary>
    ''' Keeps LSI_SAS_RAID_Utility_CheckBox in whatever state the click left it.
    ''' </summary>
    Private Sub LSI_SAS_RAID_Utility_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If LSI_SAS_RAID_Utility_CheckBox.Checked = True Then
                LSI_SAS_RAID_Utility_CheckBox.Checked = True
            Else
                LSI_SAS_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Audio-Series"

#Region "Realtek-Audio"

    ''' <summary>
    ''' Realtek audio launcher. If either operand of the concatenation is empty, the other is passed
    ''' to File_Wait_and_Exit as it stands.
    ''' </summary>
    Private Sub Realtek_Audio_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Realtek_Audio = Current_Drive + Path_Realtek_Audio
            File_Wait_and_Exit(Click_Path_Realtek_Audio)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Returns the field to empty so no path survives past this click.
        Click_Path_Realtek_Audio = ""
    End Sub
    Private Sub Realtek_Audio_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Realtek_Audio_CheckBox.Checked = True Then
                Realtek_Audio_CheckBox.Checked = True
            Else
                Realtek_Audio_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-Audio"

    ''' <summary>
    ''' Intel audio launcher, with the same error handling: an exception is shown as a message and
    ''' then the field is still cleared.
    ''' </summary>
    Private Sub Intel_Audio_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_Audio = Current_Drive + Path_Intel_Audio
            File_Wait_and_Exit(Click_Path_Intel_Audio)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Audio = ""
    End Sub
    ''' <summary>
    ''' Writes back the Checked value that was just read.
    ''' </summary>
    Private Sub Intel_Audio_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_Audio_CheckBox.Checked = True Then
                Intel_Audio_CheckBox.Checked = True
            Else
                Intel_Audio_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Wifi/Blue-Tooth-Series"

#Region "RealTek-wifi"

    ''' <summary>
    ''' Realtek wifi launcher. The Try block covers both the concatenation and the call to
    ''' File_Wait_and_Exit.
    ''' </summary>
    Private Sub Realtek_Wifi_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Realtek_Wifi = Current_Drive + Path_Realtek_Wifi
            File_Wait_and_Exit(Click_Path_Realtek_Wifi)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Wifi = ""
    End Sub
    ''' <summary>
    ''' Leaves Realtek_Wifi_CheckBox in its post-click state by assigning the value already read.
    ''' </summary>
    Private Sub Realtek_Wifi_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Realtek_Wifi_CheckBox.Checked = True Then
                Realtek_Wifi_CheckBox.Checked = True
            Else
                Realtek_Wifi_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "RealTek-Blue-Tooth"

    Private Sub Realtek_Blue_Tooth_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' Path_RealTek_Blue_Tooth differs in capitalisation from the field name, but Visual
            ' Basic identifiers ignore case, so each name still resolves to its declared member.
            Click_Path_Realtek_Blue_Tooth = Current_Drive + Path_RealTek_Blue_Tooth
            File_Wait_and_Exit(Click_Path_Realtek_Blue_Tooth)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Blue_Tooth = ""
    End Sub
    ''' <summary>
    ''' Both branches assign the current Checked value back unchanged.
    ''' </summary>
    Private Sub Realtek_Blue_Tooth_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Realtek_Blue_Tooth_CheckBox.Checked = True Then
                Realtek_Blue_Tooth_CheckBox.Checked = True
            Else
                Realtek_Blue_Tooth_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-Wifi"

    ''' <summary>
    ''' Intel wifi launcher. Its path is stored in Click_Path_Intel_Wifi only for the duration of
    ''' the File_Wait_and_Exit call.
    ''' </summary>
    Private Sub Intel_Wifi_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_Wifi = Current_Drive + Path_Intel_Wifi
            File_Wait_and_Exit(Click_Path_Intel_Wifi)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Wifi = ""
    End Sub
    Private Sub Intel_Wifi_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_Wifi_CheckBox.Checked = True Then
                Intel_Wifi_CheckBox.Checked = True
            Else
                Intel_Wifi_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-Blue-Tooth"

    ''' <summary>
    ''' Intel Bluetooth launcher, following the same build, launch, report and clear sequence.
    ''' </summary>
    Private Sub Intel_Blue_Tooth_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_Blue_Tooth = Current_Drive + Path_Intel_Blue_Tooth
            File_Wait_and_Exit(Click_Path_Intel_Blue_Tooth)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Blue_Tooth = ""
    End Sub
    Private Sub Intel_Blue_Tooth_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_Blue_Tooth_CheckBox.Checked = True Then
                Intel_Blue_Tooth_CheckBox.Checked = True
            Else
                Intel_Blue_Tooth_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Intel-SIO/NFC/Smart-Connect/Small-Business-Advantage"

#Region "Intel NFC"

    ''' <summary>
    ''' Intel NFC launcher. A failure inside File_Wait_and_Exit appears only as a message box and
    ''' does not stop the panel.
    ''' </summary>
    Private Sub Intel_NFC_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_NFC = Current_Drive + Path_Intel_NFC
            File_Wait_and_Exit(Click_Path_Intel_NFC)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_NFC = ""
    End Sub
    ''' <summary>
    ''' Rewrites Intel_NFC_CheckBox.Checked with the value it already has.
    ''' </summary>
    Private Sub Intel_NFC_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_NFC_CheckBox.Checked = True Then
                Intel_NFC_CheckBox.Checked = True
            Else
                Intel_NFC_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-SIO"

    ''' <summary>
    ''' Intel SIO launcher. Click_Path_Intel_SIO is rebuilt from Current_Drive on every click and
    ''' cleared afterwards.
    ''' </summary>
    Private Sub Intel_SIO_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_SIO = Current_Drive + Path_Intel_SIO
            File_Wait_and_Exit(Click_Path_Intel_SIO)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SIO = ""
    End Sub
    Private Sub Intel_SIO_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_SIO_CheckBox.Checked = True Then
                Intel_SIO_CheckBox.Checked = True
            Else
                Intel_SIO_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel Smart Connect"

    ''' <summary>
    ''' Intel Smart Connect launcher, with any exception reported by its message text.
    ''' </summary>
    Private Sub Intel_Smart_Connect_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_Smart_Connect = Current_Drive + Path_Intel_Smart_Connect
            File_Wait_and_Exit(Click_Path_Intel_Smart_Connect)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Smart_Connect = ""
    End Sub
    Private Sub Intel_Smart_Connect_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_Smart_Connect_CheckBox.Checked = True Then
                Intel_Smart_Connect_CheckBox.Checked = True
            Else
                Intel_Smart_Connect_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Intel-Small_Business_Advantage"

    ''' <summary>
    ''' Builds the Small Business Advantage path from Current_Drive and passes it on. The field is
    ''' emptied once the call returns or fails.
    ''' </summary>
    Private Sub Intel_Small_Business_Advantage_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_Intel_Small_Business_Advantage = Current_Drive + Path_Intel_Small_Business_Advantage
            File_Wait_and_Exit(Click_Path_Intel_Small_Business_Advantage)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Small_Business_Advantage = ""
    End Sub
    ''' <summary>
    ''' Keeps the check box at the state the click produced.
    ''' </summary>
    Private Sub Intel_Small_Business_Advantage_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Intel_Small_Business_Advantage_CheckBox.Checked = True Then
                Intel_Small_Business_Advantage_CheckBox.Checked = True
            Else
                Intel_Small_Business_Advantage_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#Region "Microsoft-Hot-fix"

#Region "Microsoft_3D Software Hotfix"

    ''' <summary>
    ''' Launches the 3D hot fix installer, with the same error handling and field reset as the
    ''' driver handlers.
    ''' </summary>
    Private Sub MicroSoft_3D_HotFix_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_MicroSoft_3D_HotFix = Current_Drive + Path_MicroSoft_3D_HotFix
            File_Wait_and_Exit(Click_Path_MicroSoft_3D_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MicroSoft_3D_HotFix = ""
    End Sub
    Private Sub MicroSoft_3D_HotFix_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If MicroSoft_3D_HotFix_CheckBox.Checked = True Then
                MicroSoft_3D_HotFix_CheckBox.Checked = True
            Else
                MicroSoft_3D_HotFix_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#Region "Microsoft ME Hot fix"

    ''' <summary>
    ''' Launches the ME hot fix installer. This handler does not change MicroSoft_ME_HotFix_Exist,
    ''' which is the value the Intel ME button reads for its reminder.
    ''' </summary>
    Private Sub MicroSoft_ME_HotFix_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Click_Path_MicroSoft_ME_HotFix = Current_Drive + Path_MicroSoft_ME_HotFix
            File_Wait_and_Exit(Click_Path_MicroSoft_ME_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Cleared after the launch attempt, whatever its outcome.
        Click_Path_MicroSoft_ME_HotFix = ""
    End Sub
    ''' <summary>
    ''' Assigns MicroSoft_ME_HotFix_CheckBox the Checked value it already holds.
    ''' </summary>
    Private Sub MicroSoft_ME_HotFix_CheckBox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If MicroSoft_ME_HotFix_CheckBox.Checked = True Then
                MicroSoft_ME_HotFix_CheckBox.Checked = True
            Else
                MicroSoft_ME_HotFix_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region

#End Region

#End Region
End Module
