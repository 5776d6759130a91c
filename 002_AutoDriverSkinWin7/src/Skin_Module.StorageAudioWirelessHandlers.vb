Partial Module Skin_Module

    ''' <summary>
    ''' Runs the Marvell RAID utility from the disk's drive. Every _Button_Click handler here keeps
    ''' the same order: build the path, pass it on, then clear the field.
    ''' </summary>
    Private Sub Marvell_RAID_Uty_Button_Click(sender As System.Object, e As System.EventArgs)
        ' Nothing in this handler reads Mar_RAID_Utility_CheckBox. The button launches the utility
        ' whether or not its check box is marked, so the two controls act on their own.
        Try
            ' Plain string concatenation adds no separator, so Current_Drive and
            ' Path_Marvell_RAID_Uty must already join into one full path. Every button handler
            ' below builds its path the same way.
            Click_Path_Marvell_RAID_Uty = Current_Drive & Path_Marvell_RAID_Uty
            ' Any exception from this call lands in the Catch below, so the reset after End Try
            ' still follows it.
            Call File_Wait_and_Exit(Click_Path_Marvell_RAID_Uty)
        Catch ex As Exception
            ' The exception is reported and not rethrown, so the error stops at this message box
            ' and the handler returns normally.
            MsgBox(ex.Message)
        End Try
        ' This reset sits after End Try, so it runs whether the call succeeded or threw. The
        ' Click_Path_ field is therefore empty once the handler returns. A Return or Exit Sub
        ' placed inside the Try would skip it.
        Click_Path_Marvell_RAID_Uty = ""
    End Sub

    ''' <summary>
    ''' Assigning Checked the value it already holds changes nothing. A WinForms CheckBox raises
    ''' CheckedChanged only when the state actually differs, so the mark left by the user's click
    ''' stands. Every _CheckBox_Click handler below follows this same pattern.
    ''' </summary>
    Private Sub Mar_RAID_Utility_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        ' The handler only reads Checked and writes the same value back. It touches no path field
        ' and launches nothing, so clicking a check box never starts a launch by itself.
        Try
            If Mar_RAID_Utility_CheckBox.Checked = True Then
                Mar_RAID_Utility_CheckBox.Checked = True
            Else
                Mar_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            ' Only ex.Message is shown, with the default OK button. The text does not name the
            ' check box that raised it.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' This button uses the Intel_SAS_RAID pair of fields. The Intel_SAS_RAID_Uty handler below has
    ''' its own pair, so the two buttons never share a path, and changing Path_Intel_SAS_RAID has no
    ''' effect on the other one.
    ''' </summary>
    Private Sub Intel_SAS_RAID_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_SAS_RAID = Current_Drive & Path_Intel_SAS_RAID
            Call File_Wait_and_Exit(Click_Path_Intel_SAS_RAID)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' The field is reset to an empty string rather than Nothing. After any click,
        ' IsNothing(Click_Path_Intel_SAS_RAID) is False, while a comparison with "" is True.
        Click_Path_Intel_SAS_RAID = ""
    End Sub

    ''' <summary>
    ''' Comparing the Boolean Checked with "= True" gives the same result as testing Checked
    ''' directly. That direct form is how the handlers elsewhere in this module write it.
    ''' </summary>
    Private Sub Intel_SAS_RAID_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' This entry reads only Path_Intel_SAS_RAID_Uty and writes only Click_Path_Intel_SAS_RAID_Uty.
    ''' For example, with Current_Drive "E:" and a path of "\X\Setup.exe", the launched path is
    ''' "E:\X\Setup.exe".
    ''' </summary>
    Private Sub Intel_SAS_RAID_Uty_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_SAS_RAID_Uty = Current_Drive & Path_Intel_SAS_RAID_Uty
            Call File_Wait_and_Exit(Click_Path_Intel_SAS_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' This line runs last. Even if File_Wait_and_Exit changed the field, it is still empty
        ' when the handler returns.
        Click_Path_Intel_SAS_RAID_Uty = ""
    End Sub

    ''' <summary>
    ''' Its button is handled by Intel_SAS_RAID_Uty_Button_Click. The names differ (Utility here,
    ''' Uty there), so a search for one name will not find the other.
    ''' </summary>
    Private Sub Intel_SAS_RAID_Utility_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        Try
            If Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
                Intel_SAS_RAID_Utility_CheckBox.Checked = True
            Else
                Intel_SAS_RAID_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            ' Catching here keeps an exception from leaving the event handler and reaching the
            ' WinForms message loop, so the form keeps running after the message box closes.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The handler name omits SAS, but the fields it uses are Click_Path_LSI_SAS_RAID_3008 and
    ''' Path_LSI_SAS_RAID_3008.
    ''' </summary>
    Private Sub LSI_RAID_3008_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_LSI_SAS_RAID_3008 = Current_Drive & Path_LSI_SAS_RAID_3008
            ' Call discards any value File_Wait_and_Exit may return. This handler can only learn
            ' of a failure through an exception.
            Call File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_3008)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_LSI_SAS_RAID_3008 = ""
    End Sub

    ''' <summary>
    ''' This check box name keeps SAS, while its button's handler, LSI_RAID_3008_Button_Click, does
    ''' not.
    ''' </summary>
    Private Sub LSI_SAS_RAID_3008_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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
    ''' <summary>
    ''' The handler name omits SAS, but the fields it uses are Click_Path_LSI_SAS_RAID_2308 and
    ''' Path_LSI_SAS_RAID_2308.
    ''' </summary>
    Private Sub LSI_RAID_2308_Button_Click(sender As System.Object, e As System.EventArgs)
        ' The 2308 entry follows the 3008 entry step for step. The only difference is the pair of
        ' fields, so editing one model's Path_ value leaves the other model's button unchanged.
        Try
            Click_Path_LSI_SAS_RAID_2308 = Current_Drive & Path_LSI_SAS_RAID_2308
            Call File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_2308)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_LSI_SAS_RAID_2308 = ""
    End Sub

    ''' <summary>
    ''' This check box pairs with LSI_RAID_2308_Button_Click. As with the 3008 entry, the check box
    ''' name carries SAS and the button handler name does not.
    ''' </summary>
    Private Sub LSI_SAS_RAID_2308_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' The handler name omits SAS, but the fields it uses are Click_Path_LSI_SAS_RAID_Uty and
    ''' Path_LSI_SAS_RAID_Uty. Its checkbox is LSI_SAS_RAID_Utility_CheckBox.
    ''' </summary>
    Private Sub LSI_RAID_Uty_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The path is rebuilt from Path_LSI_SAS_RAID_Uty on every click. A change to that
            ' variable between two clicks therefore takes effect on the next click.
            Click_Path_LSI_SAS_RAID_Uty = Current_Drive & Path_LSI_SAS_RAID_Uty
            Call File_Wait_and_Exit(Click_Path_LSI_SAS_RAID_Uty)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_LSI_SAS_RAID_Uty = ""
    End Sub

    Private Sub LSI_SAS_RAID_Utility_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' Realtek_Audio and the Intel_Audio entry below keep separate Path_ and Click_Path_ fields.
    ''' Both buttons can be used in one session, and each launches only its own target.
    ''' </summary>
    Private Sub Realtek_Audio_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Realtek_Audio = Current_Drive & Path_Realtek_Audio
            Call File_Wait_and_Exit(Click_Path_Realtek_Audio)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Only Click_Path_Realtek_Audio is cleared. Path_Realtek_Audio keeps its value, so the
        ' next click builds the same full path again.
        Click_Path_Realtek_Audio = ""
    End Sub

    ''' <summary>
    ''' The check box state is left for other code to read. This handler neither records it in a
    ''' field nor compares it with the audio button.
    ''' </summary>
    Private Sub Realtek_Audio_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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


    Private Sub Intel_Audio_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' With two String operands, & always concatenates and treats a Nothing operand as an
            ' empty string, so building the path does not throw even when Path_Intel_Audio was
            ' never set.
            Click_Path_Intel_Audio = Current_Drive & Path_Intel_Audio
            Call File_Wait_and_Exit(Click_Path_Intel_Audio)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Audio = ""
    End Sub

    Private Sub Intel_Audio_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' The Realtek and Intel wireless entries each have their own field pair. This button only ever
    ''' reads Path_Realtek_Wifi.
    ''' </summary>
    Private Sub Realtek_Wifi_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Realtek_Wifi = Current_Drive & Path_Realtek_Wifi
            Call File_Wait_and_Exit(Click_Path_Realtek_Wifi)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Wifi = ""
    End Sub

    Private Sub Realtek_Wifi_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        ' If several of these check boxes are clicked, each handler sees only its own control. No
        ' handler here clears or sets another box.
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
    Private Sub Realtek_Blue_Tooth_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' VB ignores case in identifiers. Path_RealTek_Blue_Tooth therefore names the same
            ' variable however its declaration capitalises it, and the capital T does not make it
            ' a different field from a Realtek spelling.
            Click_Path_Realtek_Blue_Tooth = Current_Drive & Path_RealTek_Blue_Tooth
            Call File_Wait_and_Exit(Click_Path_Realtek_Blue_Tooth)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Blue_Tooth = ""
    End Sub

    Private Sub Realtek_Blue_Tooth_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' The Intel Wi-Fi button reads Path_Intel_Wifi only. It does not share a path with
    ''' Realtek_Wifi_Button_Click, even though the two handlers are built alike.
    ''' </summary>
    Private Sub Intel_Wifi_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_Wifi = Current_Drive & Path_Intel_Wifi
            Call File_Wait_and_Exit(Click_Path_Intel_Wifi)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Wifi = ""
    End Sub

    Private Sub Intel_Wifi_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' Bluetooth has separate Intel and Realtek entries. Each handler clears only its own
    ''' Click_Path_ field when it finishes.
    ''' </summary>
    Private Sub Intel_Blue_Tooth_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_Blue_Tooth = Current_Drive & Path_Intel_Blue_Tooth
            Call File_Wait_and_Exit(Click_Path_Intel_Blue_Tooth)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Blue_Tooth = ""
    End Sub

    Private Sub Intel_Blue_Tooth_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' Intel_NFC here and NFC_Utility further down are separate entries with separate Path_ fields.
    ''' Setting one does not configure the other.
    ''' </summary>
    Private Sub Intel_NFC_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_NFC = Current_Drive & Path_Intel_NFC
            Call File_Wait_and_Exit(Click_Path_Intel_NFC)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_NFC = ""
    End Sub

    Private Sub Intel_NFC_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' Intel_SIO uses its own fields, which are distinct from those of the Intel_Serial_IO entry
    ''' handled elsewhere in this module. The two buttons never read each other's path.
    ''' </summary>
    Private Sub Intel_SIO_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_Intel_SIO = Current_Drive & Path_Intel_SIO
            Call File_Wait_and_Exit(Click_Path_Intel_SIO)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_SIO = ""
    End Sub

    Private Sub Intel_SIO_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    Private Sub Intel_Smart_Connect_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The launch runs on the UI thread, so while File_Wait_and_Exit is working this form
            ' does not respond to clicks on any other button.
            Click_Path_Intel_Smart_Connect = Current_Drive & Path_Intel_Smart_Connect
            Call File_Wait_and_Exit(Click_Path_Intel_Smart_Connect)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Smart_Connect = ""
    End Sub

    Private Sub Intel_Smart_Connect_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    Private Sub Intel_Small_Business_Advantage_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' A long name does not change the pattern. The build, launch and clear steps match
            ' every other button in this module.
            Click_Path_Intel_Small_Business_Advantage = Current_Drive & Path_Intel_Small_Business_Advantage
            Call File_Wait_and_Exit(Click_Path_Intel_Small_Business_Advantage)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Small_Business_Advantage = ""
    End Sub

    Private Sub Intel_Small_Business_Advantage_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    Private Sub MicroSoft_3D_HotFix_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The handler, fields and check box all spell MicroSoft with a capital S. Because VB
            ' is case-insensitive, a Microsoft spelling elsewhere would refer to the same
            ' identifiers.
            Click_Path_MicroSoft_3D_HotFix = Current_Drive & Path_MicroSoft_3D_HotFix
            Call File_Wait_and_Exit(Click_Path_MicroSoft_3D_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MicroSoft_3D_HotFix = ""
    End Sub

    Private Sub MicroSoft_3D_HotFix_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    Private Sub MicroSoft_ME_HotFix_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            Click_Path_MicroSoft_ME_HotFix = Current_Drive & Path_MicroSoft_ME_HotFix
            ' Any exception thrown while the ME hotfix runs is caught below. The
            ' Click_Path_MicroSoft_ME_HotFix reset after End Try still runs.
            Call File_Wait_and_Exit(Click_Path_MicroSoft_ME_HotFix)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MicroSoft_ME_HotFix = ""
    End Sub
    Private Sub MicroSoft_ME_HotFix_CheckBox_Click(sender As System.Object, e As System.EventArgs)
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

    ''' <summary>
    ''' The fields this button uses, Click_Path_USB_PowerOn_Patch and Path_USB_PowerOn_Patch, drop
    ''' the vendor prefix that the button's and the check box handler's names carry.
    ''' </summary>
    Private Sub NORRANO_USB_PowerOn_Patch_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The full path is built from Path_USB_PowerOn_Patch, which has no vendor prefix. A
            ' search on the NORRANO name will not find this field.
            Click_Path_USB_PowerOn_Patch = Current_Drive & Path_USB_PowerOn_Patch
            Call File_Wait_and_Exit(Click_Path_USB_PowerOn_Patch)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_USB_PowerOn_Patch = ""
    End Sub

    Private Sub NORRANO_USB_Patch_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The check box name is NORRANO_USB_Patch and drops PowerOn, while the button
            ' handler's name keeps it. The two handlers still belong to one entry.
            If NORRANO_USB_Patch_CheckBox.Checked = True Then
                NORRANO_USB_Patch_CheckBox.Checked = True
            Else
                NORRANO_USB_Patch_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub NFC_Utility_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' NFC_Utility has its own field pair, separate from Intel_NFC. The Intel_NFC button
            ' does not launch this utility.
            Click_Path_NFC_Utility = Current_Drive & Path_NFC_Utility
            Call File_Wait_and_Exit(Click_Path_NFC_Utility)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_NFC_Utility = ""
    End Sub

    Private Sub NFC_Utility_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        Try
            If NFC_Utility_CheckBox.Checked = True Then
                NFC_Utility_CheckBox.Checked = True
            Else
                NFC_Utility_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Microsoft_DotNet_Button_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' The handler is spelled Microsoft and the fields MicroSoft. VB matches identifiers
            ' without regard to case, so these are the same names the rest of the module uses.
            Click_Path_MicroSoft_DotNet = Current_Drive & Path_MicroSoft_DotNet
            Call File_Wait_and_Exit(Click_Path_MicroSoft_DotNet)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MicroSoft_DotNet = ""
    End Sub

    Private Sub Microsoft_DotNet_CheckBox_Click(sender As System.Object, e As System.EventArgs)
        Try
            ' MicroSoft_DotNet_CheckBox is referenced from Microsoft_DotNet_CheckBox_Click. Only
            ' the case differs, so the handler acts on its own check box.
            If MicroSoft_DotNet_CheckBox.Checked = True Then
                MicroSoft_DotNet_CheckBox.Checked = True
            Else
                MicroSoft_DotNet_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

End Module
