' Holds the per-item install buttons and check boxes of a driver launcher screen. Each item pairs
' a public relative path with a private click-time path. Its button handler joins the drive prefix
' held in Current_Drive to the relative path and hands the result to File_Wait_and_Exit. The
' item's check box handler, where there is one, only re-applies the box's current state. Every
' handler reports exceptions in a message box instead of letting them reach the UI event loop, and
' the click-time path is reset to an empty string after each attempt.
Partial Module Skin_Module
    ''' <summary>
    ''' Relative part of the LED app location, read only when the button is clicked, so whatever
    ''' value is assigned before the click is the one used; it must carry its own leading separator
    ''' because nothing is inserted between it and Current_Drive.
    ''' </summary>
    Public Path_LED_app As String
    ''' <summary>
    ''' Module-level scratch field that holds the full path only for the duration of one click;
    ''' being shared module state, it is overwritten by each click and reset afterwards.
    ''' </summary>
    Dim Click_Path_LED_app As String
    ''' <summary>
    ''' Builds the full path, passes it to File_Wait_and_Exit, and turns any exception from either
    ''' step into a message box so the click never propagates an error.
    ''' </summary>
    Private Sub LED_app_Button_Click(sender As Object, e As EventArgs)
        Try
            ' Plain string concatenation: with Current_Drive "D:" and Path_LED_app
            ' "\Tools\led.exe" the result is "D:\Tools\led.exe"; if Path_LED_app is Nothing, VB's
            ' & treats it as empty and the result is just the drive prefix.
            Click_Path_LED_app = Current_Drive & Path_LED_app
            File_Wait_and_Exit(Click_Path_LED_app)
        Catch ex As Exception
            ' Only the exception text is shown; the type and stack trace are discarded, and
            ' execution continues to the reset below.
            MsgBox(ex.Message)
        End Try
        ' Sits after End Try, so the scratch path is cleared both after a normal return from
        ' File_Wait_and_Exit and after a caught exception.
        Click_Path_LED_app = ""
    End Sub

    Public Path_MCU_app As String
    Dim Click_Path_MCU_app As String
    ''' <summary>
    ''' Same pattern as the LED handler, using Path_MCU_app as the relative part.
    ''' </summary>
    Private Sub MCU_app_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_MCU_app = Current_Drive & Path_MCU_app
            File_Wait_and_Exit(Click_Path_MCU_app)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MCU_app = ""
    End Sub

    Dim Click_Path_i219_Intel_Lan As String
    Public Path_i219_Intel_Lan As String
    ''' <summary>
    ''' Same join-launch-clear sequence as the other buttons, for the i219 path.
    ''' </summary>
    Private Sub i219_Intel_Lan_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_i219_Intel_Lan = Current_Drive & Path_i219_Intel_Lan
            File_Wait_and_Exit(Click_Path_i219_Intel_Lan)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_i219_Intel_Lan = ""
    End Sub
    ''' <summary>
    ''' Reads the check box's Checked value and assigns that same value back, so the toggle produced
    ''' by the click is kept as it is; only an exception raised while doing so produces visible
    ''' output.
    ''' </summary>
    Private Sub i219_Intel_Lan_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            ' Both branches assign the value that was just tested, so after this If the box holds
            ' exactly the state it had on entry.
            If i219_Intel_Lan_CheckBox.Checked Then
                i219_Intel_Lan_CheckBox.Checked = True
            Else
                i219_Intel_Lan_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim Click_Path_i210_Intel_Lan As String
    Public Path_i210_Intel_Lan As String
    ''' <summary>
    ''' Launch handler for the i210 path; its check box handler below follows the same re-assign
    ''' pattern as the i219 one.
    ''' </summary>
    Private Sub i210_Intel_Lan_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_i210_Intel_Lan = Current_Drive & Path_i210_Intel_Lan
            File_Wait_and_Exit(Click_Path_i210_Intel_Lan)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_i210_Intel_Lan = ""
    End Sub

    ''' <summary>
    ''' Keeps whatever state the click left on the i210 box; any exception is reported by message
    ''' box.
    ''' </summary>
    Private Sub i210_Intel_Lan_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If i210_Intel_Lan_CheckBox.Checked Then
                i210_Intel_Lan_CheckBox.Checked = True
            Else
                i210_Intel_Lan_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim Click_Path_CIOPB_COM_Card As String
    Public Path_CIOPB_COM_Card As String
    ''' <summary>
    ''' Launch handler for the CIOPB card path; there is no matching check box handler for this
    ''' item.
    ''' </summary>
    Private Sub CIOPB_COM_Card_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_CIOPB_COM_Card = Current_Drive & Path_CIOPB_COM_Card
            File_Wait_and_Exit(Click_Path_CIOPB_COM_Card)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_CIOPB_COM_Card = ""
    End Sub

    Dim Click_Path_NIS As String
    Public Path_NIS As String
    ''' <summary>
    ''' Launch handler for Path_NIS, following the same sequence as the other buttons.
    ''' </summary>
    Private Sub NIS_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_NIS = Current_Drive & Path_NIS
            File_Wait_and_Exit(Click_Path_NIS)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_NIS = ""
    End Sub


    Dim Click_Path_USB_patch As String
    Public Path_USB_patch As String
    ''' <summary>
    ''' Launch handler for the USB patch path; it shares no state with the compatibility patch
    ''' handler below, each having its own pair of fields.
    ''' </summary>
    Private Sub USB_patch_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_USB_patch = Current_Drive & Path_USB_patch
            File_Wait_and_Exit(Click_Path_USB_patch)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_USB_patch = ""
    End Sub

    Dim Click_Path_USB_Compatibility_patch As String
    Public Path_USB_Compatibility_patch As String
    ''' <summary>
    ''' Launch handler for the USB compatibility patch path.
    ''' </summary>
    Private Sub USB_Compatibility_patch_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_USB_Compatibility_patch = Current_Drive & Path_USB_Compatibility_patch
            File_Wait_and_Exit(Click_Path_USB_Compatibility_patch)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_USB_Compatibility_patch = ""
    End Sub


    Public Path_GTX1060_Nvidia_Geforce As String
    Dim Click_Path_GTX1060_Nvidia_Geforce As String
    ''' <summary>
    ''' Launch handler for the GTX1060 path; it is paired with the check box handler that follows.
    ''' </summary>
    Private Sub GTX1060_Nvidia_Geforce_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_GTX1060_Nvidia_Geforce = Current_Drive & Path_GTX1060_Nvidia_Geforce
            File_Wait_and_Exit(Click_Path_GTX1060_Nvidia_Geforce)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_GTX1060_Nvidia_Geforce = ""
    End Sub
    ''' <summary>
    ''' Re-assigns the GTX1060 box's own Checked value, leaving the state the click produced.
    ''' </summary>
    Private Sub GTX1060_Nvidia_Geforce_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If GTX1060_Nvidia_Geforce_CheckBox.Checked Then
                GTX1060_Nvidia_Geforce_CheckBox.Checked = True
            Else
                GTX1060_Nvidia_Geforce_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim Click_Path_GTX1050Ti_1060_Nvidia_Geforce As String
    Public Path_GTX1050Ti_1060_Nvidia_Geforce As String
    ''' <summary>
    ''' Launch handler for the combined GTX1050Ti/1060 path, separate from the GTX1060-only path
    ''' above.
    ''' </summary>
    Private Sub GTX1050Ti_1060_Nvidia_Geforce_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_GTX1050Ti_1060_Nvidia_Geforce = Current_Drive & Path_GTX1050Ti_1060_Nvidia_Geforce
            File_Wait_and_Exit(Click_Path_GTX1050Ti_1060_Nvidia_Geforce)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_GTX1050Ti_1060_Nvidia_Geforce = ""
    End Sub
    ''' <summary>
    ''' Keeps the state the click produced on the GTX1050Ti/1060 box.
    ''' </summary>
    Private Sub GTX1050Ti_1060_Nvidia_Geforce_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked Then
                GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True
            Else
                GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Path_COM_Port As String
    Dim Click_Path_COM_Port As String
    ''' <summary>
    ''' Launch handler for the COM port path.
    ''' </summary>
    Private Sub COM_Port_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_COM_Port = Current_Drive & Path_COM_Port
            File_Wait_and_Exit(Click_Path_COM_Port)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_COM_Port = ""
    End Sub
    ''' <summary>
    ''' Re-applies the COM port box's current state; exceptions are shown, not rethrown.
    ''' </summary>
    Private Sub COM_Port_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If COM_Port_CheckBox.Checked Then
                COM_Port_CheckBox.Checked = True
            Else
                COM_Port_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Dim Click_Path_MSR_app As String
    Public Path_MSR_app As String
    ''' <summary>
    ''' Launch handler for the MSR app path.
    ''' </summary>
    Private Sub MSR_app_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_MSR_app = Current_Drive & Path_MSR_app
            File_Wait_and_Exit(Click_Path_MSR_app)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_MSR_app = ""
    End Sub

    Public Path_Intel_iOMT As String
    Dim Click_Path_Intel_iOMT As String
    ''' <summary>
    ''' Launch handler for the Intel iOMT path.
    ''' </summary>
    Private Sub Intel_iOMT_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_iOMT = Current_Drive & Path_Intel_iOMT
            File_Wait_and_Exit(Click_Path_Intel_iOMT)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_iOMT = ""
    End Sub

    Public Path_CIBGA_Card_LAN As String
    Dim Click_Path_CIBGA_Card_LAN As String
    ''' <summary>
    ''' Launch handler for the CIBGA card LAN path; only the COM item of this card has a check box
    ''' handler.
    ''' </summary>
    Private Sub CIBGA_Card_LAN_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_CIBGA_Card_LAN = Current_Drive & Path_CIBGA_Card_LAN
            File_Wait_and_Exit(Click_Path_CIBGA_Card_LAN)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_CIBGA_Card_LAN = ""
    End Sub
    Public Path_CIBGA_Card_COM As String
    Dim Click_Path_CIBGA_Card_COM As String
    ''' <summary>
    ''' Launch handler for the CIBGA card COM path.
    ''' </summary>
    Private Sub CIBGA_Card_COM_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_CIBGA_Card_COM = Current_Drive & Path_CIBGA_Card_COM
            File_Wait_and_Exit(Click_Path_CIBGA_Card_COM)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_CIBGA_Card_COM = ""
    End Sub
    ''' <summary>
    ''' Keeps the state the click produced on the CIBGA COM box.
    ''' </summary>
    Private Sub CIBGA_Card_COM_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If CIBGA_Card_COM_CheckBox.Checked Then
                CIBGA_Card_COM_CheckBox.Checked = True
            Else
                CIBGA_Card_COM_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Path_Realtek_Audio_Icon As String
    Dim Click_Path_Realtek_Audio_Icon As String
    ''' <summary>
    ''' Launch handler for the Realtek audio icon path, independent of the two Realtek console
    ''' handlers further down.
    ''' </summary>
    Private Sub Realtek_Audio_Icon_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Realtek_Audio_Icon = Current_Drive & Path_Realtek_Audio_Icon
            File_Wait_and_Exit(Click_Path_Realtek_Audio_Icon)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Audio_Icon = ""
    End Sub

    Public Path_AMD_Chipset As String
    Dim Click_Path_AMD_Chipset As String
    ''' <summary>
    ''' Launch handler for the AMD chipset path.
    ''' </summary>
    Private Sub AMD_Chipset_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_AMD_Chipset = Current_Drive & Path_AMD_Chipset
            File_Wait_and_Exit(Click_Path_AMD_Chipset)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_AMD_Chipset = ""
    End Sub

    ''' <summary>
    ''' Keeps the state the click produced on the AMD chipset box.
    ''' </summary>
    Private Sub AMD_Chipset_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If AMD_Chipset_CheckBox.Checked Then
                AMD_Chipset_CheckBox.Checked = True
            Else
                AMD_Chipset_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Path_AMD_VGA As String
    Dim Click_Path_AMD_VGA As String
    ''' <summary>
    ''' Launch handler for the AMD VGA path.
    ''' </summary>
    Private Sub AMD_VGA_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_AMD_VGA = Current_Drive & Path_AMD_VGA
            File_Wait_and_Exit(Click_Path_AMD_VGA)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_AMD_VGA = ""
    End Sub
    ''' <summary>
    ''' Keeps the state the click produced on the AMD VGA box.
    ''' </summary>
    Private Sub AMD_VGA_CheckBox_Click(sender As Object, e As EventArgs)
        Try
            If AMD_VGA_CheckBox.Checked Then
                AMD_VGA_CheckBox.Checked = True
            Else
                AMD_VGA_CheckBox.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Path_Realtek_Audio_Console As String
    Dim Click_Path_Realtek_Audio_Console As String
    ''' <summary>
    ''' Launch handler for the Realtek audio console path; the update path below has its own
    ''' separate fields.
    ''' </summary>
    Private Sub Realtek_Audio_Console_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Realtek_Audio_Console = Current_Drive & Path_Realtek_Audio_Console
            File_Wait_and_Exit(Click_Path_Realtek_Audio_Console)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Audio_Console = ""
    End Sub

    Dim Click_Path_i225v_Intel_LAN As String
    Public Path_i225v_Intel_LAN As String
    ''' <summary>
    ''' Launch handler for the i225v LAN path.
    ''' </summary>
    Private Sub i225v_Intel_LAN_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_i225v_Intel_LAN = Current_Drive & Path_i225v_Intel_LAN
            File_Wait_and_Exit(Click_Path_i225v_Intel_LAN)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_i225v_Intel_LAN = ""
    End Sub

    Public Path_Intel_Dynamic_Tuning As String
    Dim Click_Path_Intel_Dynamic_Tuning As String
    ''' <summary>
    ''' Launch handler for the Intel Dynamic Tuning path.
    ''' </summary>
    Private Sub Intel_Dynamic_Tuning_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Intel_Dynamic_Tuning = Current_Drive & Path_Intel_Dynamic_Tuning
            File_Wait_and_Exit(Click_Path_Intel_Dynamic_Tuning)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Intel_Dynamic_Tuning = ""
    End Sub

    Public Path_Realtek_Audio_Console_Update As String
    Dim Click_Path_Realtek_Audio_Console_Update As String
    ''' <summary>
    ''' Launch handler for the Realtek console update path.
    ''' </summary>
    Private Sub Realtek_Audio_Console_Update_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_Realtek_Audio_Console_Update = Current_Drive & Path_Realtek_Audio_Console_Update
            File_Wait_and_Exit(Click_Path_Realtek_Audio_Console_Update)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Click_Path_Realtek_Audio_Console_Update = ""
    End Sub

    Public Path_AMD_Catalyst_Control_Center As String
    Dim Click_Path_AMD_Catalyst_Control_Center As String
    ''' <summary>
    ''' Launch handler for the AMD Catalyst Control Center path, the last item in this part of the
    ''' module.
    ''' </summary>
    Private Sub AMD_Catalyst_Control_Center_Button_Click(sender As Object, e As EventArgs)
        Try
            Click_Path_AMD_Catalyst_Control_Center = Current_Drive & Path_AMD_Catalyst_Control_Center
            File_Wait_and_Exit(Click_Path_AMD_Catalyst_Control_Center)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Clears the scratch path whether the launch returned normally or raised an exception,
        ' matching every other button handler.
        Click_Path_AMD_Catalyst_Control_Center = ""
    End Sub

End Module 'Skin_Module
