' Holds the module-wide state that the rest of Skin_Module shares: an OS version string, per-OS
' integer counters, a device-name buffer, one Integer existence flag per installable driver or
' utility, and for most items a CheckBox paired with a trio of Labels, all created once when the
' module is initialized. The Public flags and check boxes can be read and set from anywhere in the
' project, while the Dim fields are private to the module and reachable only from its other parts.
' Change_Location is the one method here. It steps the shared Page_X/Page_Y position so that
' successive entries stack 60 pixels apart, and it reads Driver_Count to decide when to wrap into
' a new column.
Imports System.IO
Imports System.Management

Partial Module Skin_Module

    ''' <summary>
    ''' Starts empty. Because it is Public, code outside the module can read or overwrite it at any
    ''' time.
    ''' </summary>
    Public SetOSVersion As String = ""
    ''' <summary>
    ''' Change_Location reads this to decide when the layout wraps to a new column. Nothing in this
    ''' part changes it, so it has to be advanced elsewhere in the module before the wrap points 6,
    ''' 11, 16, 21 and 26 can be reached.
    ''' </summary>
    Dim Driver_Count As Integer = 0
    Public BP_flag As Integer = 0
    Dim Scan_Line As String = ""

    ''' <summary>
    ''' Per-OS counters, one for each release named below, all Integers starting at 0. As Dim fields
    ''' they are private, so only other parts of this module can set or test them.
    ''' </summary>
    Dim Support_Win2008 As Integer = 0
    Dim Support_WinVista As Integer = 0
    Dim Support_Win2008R2 As Integer = 0
    Dim Support_Win7x64 As Integer = 0
    Dim Support_Win7x86 As Integer = 0
    Dim Support_Win2012 As Integer = 0
    Dim Support_Win8x64 As Integer = 0
    Dim Support_Win8x86 As Integer = 0
    Dim Support_Win2012R2 As Integer = 0
    Dim Support_Win8_1x64 As Integer = 0
    Dim Support_Win8_1x86 As Integer = 0
    ''' <summary>
    ''' Evaluated once, during module initialization: the folder holding the running assembly, taken
    ''' from its Location. Despite the name it is a directory path, not a drive letter, and it
    ''' normally has no trailing separator, so C:\Tools\App.exe gives C:\Tools. The exception is a
    ''' file at a drive root, where C:\App.exe gives C:\ with the separator kept, so code that joins
    ''' paths should not assume either form.
    ''' </summary>
    Public Current_Drive As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
    Dim Dev_count As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so this declares 401 slots, indexes 0 through 400. Storing at
    ''' 401 or beyond throws IndexOutOfRangeException, and unfilled slots hold Nothing rather than
    ''' empty strings.
    ''' </summary>
    Dim DeviceList(400) As String
    ''' <summary>
    ''' Uses an Integer starting at 0 rather than a Boolean, as do all the Public *_Exist flags that
    ''' follow.
    ''' </summary>
    Public OneKeyInstallRun_Flag As Integer = 0
    ''' <summary>
    ''' One Public Integer per installable item, each starting at 0, so any form or module can set
    ''' or read it. Their order here has no effect on behaviour; only the values callers store
    ''' matter.
    ''' </summary>
    Public Intel_ChipsetItem_Exist As Integer = 0
    Public Intel_LANItem_Exist As Integer = 0
    Public Realtek_LANItem_Exist As Integer = 0
    Public Intel_AHCIItem_Exist As Integer = 0
    Public Realtek_AHCIItem_Exist As Integer = 0
    Public Intel_SATA_RAIDItem_Exist As Integer = 0
    Public Intel_SATA_RAID_UtilityItem_Exist As Integer = 0
    Public Intel_VGAItem_Exist As Integer = 0
    Public Aspeed_VGAItem_Exist As Integer = 0
    Public Intel_USB3Item_Exist As Integer = 0
    Public Etron_USB3Item_Exist As Integer = 0
    Public Intel_ME_SPS_driverItem_Exist As Integer = 0
    Public Intel_ME_driverItem_Exist As Integer = 0
    Public Mar_RAIDItem_Exist As Integer = 0
    Public Mar_RAID_UtilityItem_Exist As Integer = 0
    Public Intel_SAS_RAIDItem_Exist As Integer = 0
    Public Intel_SAS_RAID_UtilityItem_Exist As Integer = 0
    Public LSI_SAS_RAIDItem_3008_Exist As Integer = 0
    Public LSI_SAS_RAIDItem_2308_Exist As Integer = 0
    Public LSI_SAS_RAID_UtilityItem_Exist As Integer = 0
    Public Realtek_AudioItem_Exist As Integer = 0
    Public Intel_AudioItem_Exist As Integer = 0
    Public Intel_Wifi_Exist As Integer = 0
    Public Intel_Blue_Tooth_Exist As Integer = 0
    Public Realtek_Wifi_Exist As Integer = 0
    Public Realtek_Blue_Tooth_Exist As Integer = 0
    Public Realtek_Blue_Tooth_HighSpeed_Exist As Integer = 0
    Public Intel_NFC_Exist As Integer = 0
    Public Intel_SIO_Exist As Integer = 0
    Public Intel_Smart_Connect_Exist As Integer = 0
    Public Intel_Small_Business_Advantage_Exist As Integer = 0
    Public MicroSoft_3D_HotFix_Exist As Integer = 0
    Public MicroSoft_ME_HotFix_Exist As Integer = 0
    Public NORRANO_USB_PowerOn_Patch_Exist As Integer = 0
    Public NFC_Utility_Exist As Integer = 0
    Public MicroSoft_DotNet_Exist As Integer = 0
    Public NORRANO_Management_UI_Exist As Integer = 0
    Public NORRANO_Management_CMD_Exist As Integer = 0
    Public Intel_MBI_Exist As Integer = 0
    Public Intel_TXE_Exist As Integer = 0
    Public Microsoft_TXE_HotFix_Exist As Integer = 0
    Public Microsoft_TPM20_HotFix_Exist As Integer = 0
    Public Card_Reader_Exist As Integer = 0
    Public Intel_Serial_IO_Exist As Integer = 0
    Public Win7_USB3_Maker_Exist As Integer = 0
    Public Intel_iRMT_Exist As Integer = 0
    Public Intel_USB31Item_Exist As Integer = 0
    Public Asmedia_USB31Item_Exist As Integer = 0
    Public Windows_Image_Tool_Exist As Integer = 0
    Public SATA_AHCI_RAIDItem_Exist As Integer = 0
    Public _2nd_COM_card_Exist As Integer = 0
    Public _2nd_Lan_card_Exist As Integer = 0
    Public Intel_Thunderbolt_Exist As Integer = 0
    Public Nvidia_Geforce_Exist As Integer = 0
    Public NIS_Exist As Integer = 0

    ''' <summary>
    ''' Private counter starting at 0. Nothing in this part updates it.
    ''' </summary>
    Dim CheckedCount As Integer = 0


    ''' <summary>
    ''' Every control below is constructed during module initialization, so each exists exactly once
    ''' for the program's lifetime. A WinForms control can have only one parent at a time, so adding
    ''' one of these to a second container moves it away from the first instead of copying it.
    ''' </summary>
    Dim One_Key_Install_CheckBox As New System.Windows.Forms.CheckBox
    Dim Build_One_Key_Install_Label As New Label
    ''' <summary>
    ''' Despite the Button and TextBox names, these are Label instances, as are all the *_Button and
    ''' *_TextBox fields below. Code that sets them up can use only Label members; they take no
    ''' keyboard input as a TextBox would, though a click on them still raises the Label's Click
    ''' event.
    ''' </summary>
    Dim Build_One_Key_Install_Button As New Label
    Dim Build_One_Key_Install_TextBox As New Label

    ''' <summary>
    ''' The check boxes are Public, so other forms or modules can read their Checked state directly.
    ''' The Label trios beside them stay private to the module.
    ''' </summary>
    Public Intel_Chipset_CheckBox As New System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These four Labels are not tied to any check box, unlike the per-item trios that follow.
    ''' </summary>
    Dim Build_Model_Label As New Label
    Dim Build_CPU_Label As New Label
    Dim Build_Version_Label As New Label
    Dim Build_Platform_Label As New Label
    Dim Build_Intel_Chipset_Label As New Label
    Dim Build_Intel_ChipSet_Button As New Label
    Dim Build_Intel_Chipset_TextBox As New Label

    Public Intel_LAN_CheckBox As New System.Windows.Forms.CheckBox
    Dim Build_Intel_LAN_Label As New Label
    Dim Build_Intel_LAN_Button As New Label
    Dim Build_Intel_LAN_TextBox As New Label
    Dim Build_Realtek_LAN_Label As New Label
    Dim Build_Realtek_LAN_Button As New Label
    Dim Build_Realtek_LAN_TextBox As New Label

    ''' <summary>
    ''' Declared apart from its Label trio above. The grouping is only textual: a check box and its
    ''' Labels are linked by how the code uses them, not by where they are declared.
    ''' </summary>
    Public Realtek_LAN_CheckBox As New System.Windows.Forms.CheckBox


    Dim Build_Intel_AHCI_Label As New Label
    Dim Build_Intel_AHCI_Button As New Label
    Dim Build_Intel_AHCI_TextBox As New Label
    Dim Build_Realtek_AHCI_Label As New Label
    Dim Build_Realtek_AHCI_Button As New Label
    Dim Build_Realtek_AHCI_TextBox As New Label

    Public Intel_AHCI_CheckBox As New System.Windows.Forms.CheckBox
    Public Realtek_AHCI_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_SATA_RAID_Label As New Label
    Dim Build_Intel_SATA_RAID_Button As New Label
    Dim Build_Intel_SATA_RAID_TextBox As New Label
    Dim Build_Intel_SATA_RAID_Uty_Label As New Label
    Dim Build_Intel_SATA_RAID_Uty_Button As New Label
    Dim Build_Intel_SATA_RAID_Uty_TextBox As New Label
    Dim Build_Intel_VGA_Label As New Label
    Dim Build_Intel_VGA_Button As New Label
    Dim Build_Intel_VGA_TextBox As New Label
    Dim Build_Aspeed_VGA_Label As New Label
    Dim Build_Aspeed_VGA_Button As New Label
    Dim Build_Aspeed_VGA_TextBox As New Label

    Public Intel_SATA_RAID_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_SATA_RAID_Utility_CheckBox As New System.Windows.Forms.CheckBox
    Public Aspeed_VGA_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_VGA_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_USB3_Label As New Label
    Dim Build_Intel_USB3_Button As New Label
    Dim Build_Intel_USB3_TextBox As New Label
    Dim Build_Etron_USB3_Label As New Label
    Dim Build_Etron_USB3_Button As New Label
    Dim Build_Etron_USB3_TextBox As New Label

    Public Intel_USB3_CheckBox As New System.Windows.Forms.CheckBox
    Public Etron_USB3_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_ME_SPS_Label As New Label
    Dim Build_Intel_ME_SPS_Button As New Label
    Dim Build_Intel_ME_SPS_TextBox As New Label
    Dim Build_Intel_ME_Label As New Label
    Dim Build_Intel_ME_Button As New Label
    Dim Build_Intel_ME_TextBox As New Label

    Public Intel_ME_SPS_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_ME_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Marvell_RAID_Label As New Label
    Dim Build_Marvell_RAID_Button As New Label
    Dim Build_Marvell_RAID_TextBox As New Label
    Dim Build_Marvell_RAID_Uty_Label As New Label
    Dim Build_Marvell_RAID_Uty_Button As New Label
    Dim Build_Marvell_RAID_Uty_TextBox As New Label
    Dim Build_Intel_SAS_Label As New Label
    Dim Build_Intel_SAS_Button As New Label
    Dim Build_Intel_SAS_TextBox As New Label
    Dim Build_Intel_SAS_Uty_Label As New Label
    Dim Build_Intel_SAS_Uty_Button As New Label
    Dim Build_Intel_SAS_Uty_TextBox As New Label
    Dim Build_LSI_SAS_Label As New Label
    Dim Build_LSI_SAS_Button As New Label
    Dim Build_LSI_SAS_TextBox As New Label
    Dim Build_LSI_SAS_Uty_Label As New Label
    Dim Build_LSI_SAS_Uty_Button As New Label
    Dim Build_LSI_SAS_Uty_TextBox As New Label

    ''' <summary>
    ''' The two numbered SAS RAID check boxes share the single SAS Label trio declared above, so one
    ''' set of Labels serves both of them.
    ''' </summary>
    Public Mar_RAID_CheckBox As New System.Windows.Forms.CheckBox
    Public Mar_RAID_Utility_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_SAS_RAID_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_SAS_RAID_Utility_CheckBox As New System.Windows.Forms.CheckBox
    Public LSI_SAS_RAID_3008_CheckBox As New System.Windows.Forms.CheckBox
    Public LSI_SAS_RAID_2308_CheckBox As New System.Windows.Forms.CheckBox
    Public LSI_SAS_RAID_Utility_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Realtek_Audio_Label As New Label
    Dim Build_Realtek_Audio_Button As New Label
    Dim Build_Realtek_Audio_TextBox As New Label
    Dim Build_Intel_Audio_Label As New Label
    Dim Build_Intel_Audio_Button As New Label
    Dim Build_Intel_Audio_TextBox As New Label

    Public Realtek_Audio_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_Audio_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_Wifi_Label As New Label
    Dim Build_Intel_Wifi_Button As New Label
    Dim Build_Intel_Wifi_TextBox As New Label
    Dim Build_Intel_Blue_Tooth_Label As New Label
    Dim Build_Intel_Blue_Tooth_Button As New Label
    Dim Build_Intel_Blue_Tooth_TextBox As New Label
    Dim Build_Realtek_Wifi_Label As New Label
    Dim Build_Realtek_Wifi_Button As New Label
    Dim Build_Realtek_Wifi_TextBox As New Label
    Dim Build_Realtek_Blue_Tooth_Label As New Label
    Dim Build_Realtek_Blue_Tooth_Button As New Label
    Dim Build_Realtek_Blue_Tooth_TextBox As New Label
    Dim Build_Realtek_Blue_Tooth_HighSpeed_Label As New Label
    Dim Build_Realtek_Blue_Tooth_HighSpeed_Button As New Label
    Dim Build_Realtek_Blue_Tooth_HighSpeed_TextBox As New Label

    Public Intel_Wifi_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_Blue_Tooth_CheckBox As New System.Windows.Forms.CheckBox
    Public Realtek_Wifi_CheckBox As New System.Windows.Forms.CheckBox
    Public Realtek_Blue_Tooth_CheckBox As New System.Windows.Forms.CheckBox
    Public Realtek_Blue_Tooth_HighSpeed_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_NFC_Label As New Label
    Dim Build_Intel_NFC_Button As New Label
    Dim Build_Intel_NFC_TextBox As New Label
    Dim Build_Intel_SIO_Label As New Label
    Dim Build_Intel_SIO_Button As New Label
    Dim Build_Intel_SIO_TextBox As New Label
    Dim Build_Intel_Smart_Connect_Label As New Label
    Dim Build_Intel_Smart_Connect_Button As New Label
    Dim Build_Intel_Smart_Connect_TextBox As New Label
    Dim Build_Intel_Small_Business_Advantage_Label As New Label
    Dim Build_Intel_Small_Business_Advantage_Button As New Label
    Dim Build_Intel_Small_Business_Advantage_TextBox As New Label

    Public Intel_NFC_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_SIO_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_Smart_Connect_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_Small_Business_Advantage_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_MicroSoft_3D_HotFix_Label As New Label
    Dim Build_MicroSoft_3D_HotFix_Button As New Label
    Dim Build_MicroSoft_3D_HotFix_TextBox As New Label
    Dim Build_MicroSoft_ME_HotFix_Label As New Label
    Dim Build_MicroSoft_ME_HotFix_Button As New Label
    Dim Build_MicroSoft_ME_HotFix_TextBox As New Label
    Dim Build_NORRANO_USB_Patch_Label As New Label
    Dim Build_NORRANO_USB_Patch_Button As New Label
    Dim Build_NORRANO_USB_Patch_TextBox As New Label
    Dim Build_NFC_Utility_Label As New Label
    Dim Build_NFC_Utility_Button As New Label
    Dim Build_NFC_Utility_TextBox As New Label
    Dim Build_MicroSoft_DotNet_Label As New Label
    Dim Build_MicroSoft_DotNet_Button As New Label
    Dim Build_MicroSoft_DotNet_TextBox As New Label
    Dim Build_NORRANO_Management_UI_Label As New Label
    Dim Build_NORRANO_Management_UI_Button As New Label
    Dim Build_NORRANO_Management_UI_TextBox As New Label
    Dim Build_NORRANO_Management_CMD_Label As New Label
    Dim Build_NORRANO_Management_CMD_Button As New Label
    Dim Build_NORRANO_Management_CMD_TextBox As New Label

    Public MicroSoft_3D_HotFix_CheckBox As New System.Windows.Forms.CheckBox
    Public MicroSoft_ME_HotFix_CheckBox As New System.Windows.Forms.CheckBox
    Public NORRANO_USB_Patch_CheckBox As New System.Windows.Forms.CheckBox
    Public NFC_Utility_CheckBox As New System.Windows.Forms.CheckBox
    Public MicroSoft_DotNet_CheckBox As New System.Windows.Forms.CheckBox
    Public NORRANO_Management_UI_CheckBox As New System.Windows.Forms.CheckBox
    Public NORRANO_Management_CMD_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Intel_MBI_Label As New Label
    Dim Build_Intel_MBI_Button As New Label
    Dim Build_Intel_MBI_TextBox As New Label
    Dim Build_Intel_TXE_Label As New Label
    Dim Build_Intel_TXE_Button As New Label
    Dim Build_Intel_TXE_TextBox As New Label
    Dim Build_Microsoft_TXE_Hotfix_Label As New Label
    Dim Build_Microsoft_TXE_Hotfix_Button As New Label
    Dim Build_Microsoft_TXE_Hotfix_TextBox As New Label
    Dim Build_Asmedia_SATA_Label As New Label
    Dim Build_Asmedia_SATA_Button As New Label
    Dim Build_Asmedia_SATA_TextBox As New Label
    Dim Build_Microsoft_TPM20_HotFix_Label As New Label
    Dim Build_Microsoft_TPM20_HotFix_Button As New Label
    Dim Build_Microsoft_TPM20_HotFix_TextBox As New Label
    Dim Build_Card_Reader_Label As New Label
    Dim Build_Card_Reader_Button As New Label
    Dim Build_Card_Reader_TextBox As New Label

    Public Intel_MBI_CheckBox As New System.Windows.Forms.CheckBox
    Public Intel_TXE_CheckBox As New System.Windows.Forms.CheckBox
    Public Microsoft_TXE_Hotfix_CheckBox As New System.Windows.Forms.CheckBox
    Public Asmedia_SATA_CheckBox As New System.Windows.Forms.CheckBox
    Public Microsoft_TPM20_HotFix_CheckBox As New System.Windows.Forms.CheckBox
    Public Card_Reader_CheckBox As New System.Windows.Forms.CheckBox
    ''' <summary>
    ''' From here on, each item's Label trio and check box are declared together rather than in
    ''' separate groups. Behaviour does not depend on this layout.
    ''' </summary>
    Dim Build_Intel_Serial_IO_Label As New Label
    Dim Build_Intel_Serial_IO_Button As New Label
    Dim Build_Intel_Serial_IO_TextBox As New Label
    Public Intel_Serial_IO_CheckBox As New System.Windows.Forms.CheckBox
    Dim Build_Win7_USB3_Maker_Label As New Label
    Dim Build_Win7_USB3_Maker_Button As New Label
    Dim Build_Win7_USB3_Maker_TextBox As New Label
    Public Win7_USB3_Maker_CheckBox As New System.Windows.Forms.CheckBox
    Dim Build_Intel_iRMT_Label As New Label
    Dim Build_Intel_iRMT_Button As New Label
    Dim Build_Intel_iRMT_TextBox As New Label
    Public Intel_iRMT_CheckBox As New System.Windows.Forms.CheckBox


    Dim Build_Intel_USB31_Label As New Label
    Dim Build_Intel_USB31_Button As New Label
    Dim Build_Intel_USB31_TextBox As New Label
    Dim Build_Asmedia_USB31_Label As New Label
    Dim Build_Asmedia_USB31_Button As New Label
    Dim Build_Asmedia_USB31_TextBox As New Label


    Public Intel_USB31_CheckBox As New System.Windows.Forms.CheckBox
    Public Asmedia_USB31_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Windows_Image_Tool_Label As New Label
    Dim Build_Windows_Image_Tool_Button As New Label
    Dim Build_Windows_Image_Tool_TextBox As New Label
    Public Windows_Image_Tool_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_SATA_AHCI_RAID_Label As New Label
    Dim Build_SATA_AHCI_RAID_Button As New Label
    Dim Build_SATA_AHCI_RAID_TextBox As New Label
    Public SATA_AHCI_RAID_CheckBox As New System.Windows.Forms.CheckBox


    Dim Build_2nd_COM_card_Label As New Label
    Dim Build_2nd_COM_card_Button As New Label
    Dim Build_2nd_COM_card_TextBox As New Label
    ''' <summary>
    ''' The leading underscore is needed because a VB identifier cannot begin with a digit. The
    ''' matching _Exist flag above follows the same rule.
    ''' </summary>
    Public _2nd_COM_card_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_2nd_Lan_card_Label As New Label
    Dim Build_2nd_Lan_card_Button As New Label
    Dim Build_2nd_Lan_card_TextBox As New Label
    Public _2nd_Lan_card_CheckBox As New System.Windows.Forms.CheckBox


    Dim Build_Intel_Thunderbolt_Label As New Label
    Dim Build_Intel_Thunderbolt_Button As New Label
    Dim Build_Intel_Thunderbolt_TextBox As New Label
    Public Intel_Thunderbolt_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_Nvidia_Geforce_Label As New Label
    Dim Build_Nvidia_Geforce_Button As New Label
    Dim Build_Nvidia_Geforce_TextBox As New Label
    Public Nvidia_Geforce_CheckBox As New System.Windows.Forms.CheckBox

    Dim Build_NIS_Label As New Label
    Dim Build_NIS_Button As New Label
    Dim Build_NIS_TextBox As New Label
    ''' <summary>
    ''' Last item in the list. A new installable item follows the same pattern: a Public Integer
    ''' _Exist flag, a CheckBox, and a Label trio.
    ''' </summary>
    Public NIS_CheckBox As New System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Advances the shared Page_X/Page_Y position for the next entry. On most calls it only moves
    ''' down 60. When Driver_Count is exactly 6, 11, 16, 21 or 26, it first moves right 290 and up
    ''' 300, so the new column restarts at the top. For example, from Page_Y = 400 at count 6 the
    ''' result is 400 - 300 + 60 = 160, and Page_X grows by 290. Any other count, including 31 and
    ''' above, never wraps, so a column past the sixth just keeps growing downward.
    ''' </summary>
    Public Sub Change_Location()

        ' The five branches are identical, and their trigger values sit 5 apart, so five entries
        ' fit in each column before the shift. Supporting another column means adding another
        ' equality test, such as 31.
        If Driver_Count = 26 Then
            Page_X += 290
            ' Subtracting 300 cancels five 60-pixel steps, taking Y back to the height the column
            ' started at before the shared 60 below is added.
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

        ' Applied on every call, wrap or not, so after a wrap the net vertical change is -240
        ' while Page_X has moved 290.
        Page_Y += 60

    End Sub

End Module
