Imports System.IO
Imports System.Threading.Thread
Imports System.Management
Imports Microsoft.Win32
Imports System.Windows.Forms.VisualStyles
Imports System.Reflection
Imports System.Runtime.InteropServices.Marshal
Partial Module Skin_Module
    ''' <summary>
    ''' Public module fields like SetOSVersion can be read and assigned anywhere in the project
    ''' without the Skin_Module qualifier. It starts as a zero-length String rather than Nothing, so
    ''' calling Length or comparing it works before anything assigns it.
    ''' </summary>
    Public SetOSVersion As String = ""
    ''' <summary>
    ''' Dim at module level makes Driver_Count Private to Skin_Module, yet every procedure in any
    ''' Partial Module Skin_Module block shares it. A module has a single copy of its state, so the
    ''' count carries over from one use to the next for the life of the process.
    ''' </summary>
    Dim Driver_Count As Integer = 0
    ''' <summary>
    ''' BP_flag is a Public Integer, so it can hold any value from Integer.MinValue to
    ''' Integer.MaxValue. In a VB conditional any non-zero value counts as True, so 1 and 2 would
    ''' both pass an If BP_flag Then test, while only the exact value passes an equality test.
    ''' </summary>
    Public BP_flag As Integer = 0

    ''' <summary>
    ''' Scan_Line is a single module-wide String that starts zero-length and holds one value at a
    ''' time. If two procedures both write it, the later write replaces the earlier one.
    ''' </summary>
    Dim Scan_Line As String = ""
    ''' <summary>
    ''' These Support_ fields, one per Windows edition and bitness, are private to the module and
    ''' start at 0. Like the found flags, they are never reset here.
    ''' </summary>
    Dim Support_Win2008 As Integer = 0
    Dim Support_WinVista As Integer = 0
    Dim Support_Win2008R2 As Integer = 0
    ''' <summary>
    ''' Windows 7, 8, 8.1 and 10 each have an x64 and an x86 field, while Vista, 2008, 2008 R2, 2012
    ''' and 2012 R2 have one field each. Code that picks a field by edition has to look at bitness
    ''' only for the paired editions.
    ''' </summary>
    Dim Support_Win7x64 As Integer = 0
    Dim Support_Win7x86 As Integer = 0
    Dim Support_Win2012 As Integer = 0
    Dim Support_Win8x64 As Integer = 0
    Dim Support_Win8x86 As Integer = 0
    Dim Support_Win10x64 As Integer = 0
    Dim Support_Win10x86 As Integer = 0
    ''' <summary>
    ''' VB identifiers cannot contain a period, so 8.1 is written Win8_1. Support_Win8_1x64 and
    ''' Support_Win8_1x86 are their own fields, not Win8 fields with a suffix.
    ''' </summary>
    Dim Support_Win2012R2 As Integer = 0
    Dim Support_Win8_1x64 As Integer = 0
    Dim Support_Win8_1x86 As Integer = 0
    ''' <summary>
    ''' Path.GetDirectoryName drops the file name, so this holds the folder of the running
    ''' executable, not a bare drive letter. For example, "D:\Tools\Setup.exe" gives "D:\Tools" with
    ''' no trailing backslash. But "E:\Setup.exe" gives "E:\" with one, so code that joins paths
    ''' onto this value must handle both forms. The value is computed once, when the module is first
    ''' touched, and is not recomputed if the executable is moved afterwards.
    ''' </summary>
    Public Current_Drive As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) '設定目前拷貝驅動的磁碟機代號
    ''' <summary>
    ''' Dev_count is a private Integer starting at 0, declared beside DeviceList. Nothing in the
    ''' declarations ties the two together, so if code uses Dev_count as the number of filled
    ''' DeviceList slots, it has to update both in step.
    ''' </summary>
    Dim Dev_count As Integer = 0
    ''' <summary>
    ''' A VB array declaration gives the upper bound, not the length, so DeviceList(400) has 401
    ''' slots, indices 0 through 400. Every slot starts as Nothing, not a zero-length string.
    ''' Storing at index 401 throws IndexOutOfRangeException, so one entry per slot allows at most
    ''' 401 entries.
    ''' </summary>
    Dim DeviceList(400) As String

    ''' <summary>
    ''' OneKeyInstallRun_Flag is Public, while One_Key_Install_CheckBox and the three
    ''' Build_One_Key_Install labels are Dim. Outside Skin_Module, this flag is the only
    ''' one-key-install member that can be read or set.
    ''' </summary>
    Public OneKeyInstallRun_Flag As Integer = 0

    ''' <summary>
    ''' There is one found flag per driver package, paired by name with a checkbox and a Build_
    ''' label triplet below. When adding a package, add all three together. The flags are Integer
    ''' rather than Boolean and start at 0. As module fields they keep their value for the life of
    ''' the process, and nothing in this module clears them between scans.
    ''' </summary>
    Public Intel_ChipsetItem_Exist As Integer = 0
    Public Intel_LANItem_Exist As Integer = 0
    Public Realtek_LANItem_Exist As Integer = 0
    Public Intel_AHCIItem_Exist As Integer = 0
    Public Realtek_AHCIItem_Exist As Integer = 0
    Public Intel_SATA_RAIDItem_Exist As Integer = 0
    ''' <summary>
    ''' Utility flags such as Intel_SATA_RAID_Utility, Mar_RAID_Utility and the SAS utility flags
    ''' are separate from the driver flags next to them. A driver and its utility can each be marked
    ''' found without affecting the other.
    ''' </summary>
    Public Intel_SATA_RAID_UtilityItem_Exist As Integer = 0
    Public Intel_VGAItem_Exist As Integer = 0
    Public Aspeed_VGAItem_Exist As Integer = 0
    Public Intel_USB3Item_Exist As Integer = 0
    Public Etron_USB3Item_Exist As Integer = 0
    ''' <summary>
    ''' Intel_ME_SPS_driverItem_Exist and Intel_ME_driverItem_Exist are two fields, each with its
    ''' own checkbox and Build_ triplet. Assigning one leaves the other unchanged.
    ''' </summary>
    Public Intel_ME_SPS_driverItem_Exist As Integer = 0
    Public Intel_ME_driverItem_Exist As Integer = 0
    ''' <summary>
    ''' The Mar_ flags and Mar_ checkboxes pair with labels spelled Build_Marvell_RAID,
    ''' Build_Marvell_SATA and Build_Marvell_RAID_Uty. A search on the Mar_ prefix alone will not
    ''' find their labels.
    ''' </summary>
    Public Mar_RAIDItem_Exist As Integer = 0
    Public Mar_SATAItem_Exist As Integer = 0
    Public Mar_RAID_UtilityItem_Exist As Integer = 0
    ''' <summary>
    ''' Both Intel SAS flags pair with the Build_Intel_SAS and Build_Intel_SAS_Uty triplets. The
    ''' label names drop the RAID that appears in the flag and checkbox names.
    ''' </summary>
    Public Intel_SAS_RAIDItem_Exist As Integer = 0
    Public Intel_SAS_RAID_UtilityItem_Exist As Integer = 0
    ''' <summary>
    ''' The 3008 and 2308 parts each have their own found flag and checkbox. They share the single
    ''' LSI_SAS_RAID_UtilityItem_Exist flag and the single Build_LSI_SAS and Build_LSI_SAS_Uty label
    ''' triplets, so one label set serves both parts.
    ''' </summary>
    Public LSI_SAS_RAIDItem_3008_Exist As Integer = 0
    Public LSI_SAS_RAIDItem_2308_Exist As Integer = 0
    Public LSI_SAS_RAID_UtilityItem_Exist As Integer = 0
    Public Realtek_AudioItem_Exist As Integer = 0
    Public Intel_AudioItem_Exist As Integer = 0
    Public Intel_Wifi_Exist As Integer = 0
    Public Intel_Blue_Tooth_Exist As Integer = 0
    Public Realtek_Wifi_Exist As Integer = 0
    Public Realtek_Blue_Tooth_Exist As Integer = 0
    ''' <summary>
    ''' Realtek_Blue_Tooth_HighSpeed_Exist is its own flag with its own checkbox and triplet,
    ''' distinct from Realtek_Blue_Tooth_Exist. Setting either one leaves the other as it was.
    ''' </summary>
    Public Realtek_Blue_Tooth_HighSpeed_Exist As Integer = 0
    Public Intel_NFC_Exist As Integer = 0
    Public Intel_SIO_Exist As Integer = 0
    Public Intel_Smart_Connect_Exist As Integer = 0
    Public Intel_Small_Business_Advantage_Exist As Integer = 0
    Public MicroSoft_3D_HotFix_Exist As Integer = 0
    Public MicroSoft_ME_HotFix_Exist As Integer = 0
    ''' <summary>
    ''' NORRANO_USB_PowerOn_Patch_Exist pairs with NORRANO_USB_Patch_CheckBox and the
    ''' Build_NORRANO_USB_Patch triplet, whose names leave out PowerOn. USB_patch_Exist further down
    ''' is a different package with its own checkbox and labels.
    ''' </summary>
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
    Public Intel_iRMT_Exist As Integer = 0
    Public Asmedia_USB31Item_Exist As Integer = 0
    Public SATA_AHCI_RAIDItem_Exist As Integer = 0
    ''' <summary>
    ''' A VB identifier cannot begin with a digit, so the leading underscore makes
    ''' _2nd_COM_card_Exist and _2nd_Lan_card_Exist legal names. The underscore is part of each name
    ''' and must be written at every use.
    ''' </summary>
    Public _2nd_COM_card_Exist As Integer = 0
    Public _2nd_Lan_card_Exist As Integer = 0
    Public Intel_Thunderbolt_Exist As Integer = 0
    Public Nvidia_Geforce_Exist As Integer = 0
    ''' <summary>
    ''' VB names are not case-sensitive, so kill_Lan_Exist and Kill_Lan_Exist are the same field.
    ''' Only the suffixes tell it apart from Kill_Lan_CheckBox and the Build_Kill_Lan labels.
    ''' </summary>
    Public kill_Lan_Exist As Integer = 0
    Public Nvidia_VGA_Exist As Integer = 0
    Public LED_app_Exist As Integer = 0
    Public MCU_app_Exist As Integer = 0
    ''' <summary>
    ''' i219_Intel_Lan_Exist, i210_Intel_Lan_Exist and i225v_Intel_LAN_Exist are separate from
    ''' Intel_LANItem_Exist, so setting the general Intel LAN flag sets none of them. The Lan versus
    ''' LAN spelling has no effect in VB.
    ''' </summary>
    Public i219_Intel_Lan_Exist As Integer = 0
    Public i210_Intel_Lan_Exist As Integer = 0
    Public CIOPB_COM_Card_Exist As Integer = 0
    Public NIS_Exist As Integer = 0
    ''' <summary>
    ''' USB_patch_Exist and USB_Compatibility_patch_Exist are two packages, each with its own
    ''' checkbox and Public label triplet.
    ''' </summary>
    Public USB_patch_Exist As Integer = 0
    Public USB_Compatibility_patch_Exist As Integer = 0
    ''' <summary>
    ''' GTX1060 and GTX1050Ti_1060 are separate packages, each with its own flag, checkbox and
    ''' labels. Setting one does not set the other.
    ''' </summary>
    Public GTX1060_Nvidia_Geforce_Exist As Integer = 0
    Public GTX1050Ti_1060_Nvidia_Geforce_Exist As Integer = 0
    ''' <summary>
    ''' COM_Port_Exist is separate from _2nd_COM_card_Exist, CIOPB_COM_Card_Exist and
    ''' CIBGA_Card_COM_Exist. Each of these four COM-related names has its own checkbox and triplet.
    ''' </summary>
    Public COM_Port_Exist As Integer = 0
    Public MSR_app_Exist As Integer = 0
    Public Intel_iOMT_Exist As Integer = 0
    ''' <summary>
    ''' CIBGA_Card_LAN_Exist and CIBGA_Card_COM_Exist are separate fields, and both are separate
    ''' from the _2nd_ card flags above.
    ''' </summary>
    Public CIBGA_Card_LAN_Exist As Integer = 0
    Public CIBGA_Card_COM_Exist As Integer = 0
    Public Realtek_Audio_Icon_Exist As Integer = 0
    ''' <summary>
    ''' AMD_Chipset_Exist, AMD_VGA_Exist and AMD_Catalyst_Control_Center_Exist are three independent
    ''' flags, each paired with its own checkbox and Build_ triplet.
    ''' </summary>
    Public AMD_Chipset_Exist As Integer = 0
    Public AMD_VGA_Exist As Integer = 0
    ''' <summary>
    ''' Realtek audio has four independent entries: Realtek_AudioItem, Realtek_Audio_Icon,
    ''' Realtek_Audio_Console and Realtek_Audio_Console_Update. Each has its own flag, checkbox and
    ''' triplet.
    ''' </summary>
    Public Realtek_Audio_Console_Exist As Integer = 0
    Public i225v_Intel_LAN_Exist As Integer = 0
    Public Intel_Dynamic_Tuning_Exist As Integer = 0
    Public Realtek_Audio_Console_Update_Exist As Integer = 0
    Public AMD_Catalyst_Control_Center_Exist As Integer = 0


    ''' <summary>
    ''' CheckedCount is private and starts at 0. A CheckBox never changes this field by itself, so
    ''' it matches the number of ticked boxes only while code adjusts it on every check and uncheck.
    ''' </summary>
    Dim CheckedCount As Integer = 0
    ''' <summary>
    ''' These controls are built once per process, when the module is first accessed, and the same
    ''' instances are shared by every form that uses them. A Windows Forms control can have only one
    ''' parent, so adding one of these to a second container removes it from the first.
    ''' One_Key_Install_CheckBox is declared with Dim, so unlike the package checkboxes it cannot be
    ''' reached from outside this module.
    ''' </summary>
    Dim One_Key_Install_CheckBox As New CheckBox
    ''' <summary>
    ''' A CheckBox made with New starts unchecked, with empty Text, the default size and location,
    ''' and no parent. It shows nothing until code sets its Text and position and adds it to a
    ''' form's or panel's Controls collection.
    ''' </summary>
    Public Intel_Chipset_CheckBox As New CheckBox
    Public Intel_LAN_CheckBox As New CheckBox
    Public Realtek_LAN_CheckBox As New CheckBox
    Public Intel_AHCI_CheckBox As New CheckBox
    Public Realtek_AHCI_CheckBox As New CheckBox
    Public Intel_SATA_RAID_CheckBox As New CheckBox
    Public Intel_SATA_RAID_Utility_CheckBox As New CheckBox
    Public Aspeed_VGA_CheckBox As New CheckBox
    Public Intel_VGA_CheckBox As New CheckBox
    Public Intel_USB3_CheckBox As New CheckBox
    Public Etron_USB3_CheckBox As New CheckBox
    Public Intel_ME_SPS_CheckBox As New CheckBox
    Public Intel_ME_CheckBox As New CheckBox
    Public Mar_RAID_CheckBox As New CheckBox
    Public Mar_SATA_CheckBox As New CheckBox
    Public Mar_RAID_Utility_CheckBox As New CheckBox
    Public Intel_SAS_RAID_CheckBox As New CheckBox
    Public Intel_SAS_RAID_Utility_CheckBox As New CheckBox
    Public LSI_SAS_RAID_3008_CheckBox As New CheckBox
    Public LSI_SAS_RAID_2308_CheckBox As New CheckBox
    Public LSI_SAS_RAID_Utility_CheckBox As New CheckBox
    Public Realtek_Audio_CheckBox As New CheckBox
    Public Intel_Audio_CheckBox As New CheckBox
    Public Intel_Wifi_CheckBox As New CheckBox
    Public Intel_Blue_Tooth_CheckBox As New CheckBox
    Public Realtek_Wifi_CheckBox As New CheckBox
    Public Realtek_Blue_Tooth_CheckBox As New CheckBox
    Public Realtek_Blue_Tooth_HighSpeed_CheckBox As New CheckBox
    Public Intel_NFC_CheckBox As New CheckBox
    Public Intel_SIO_CheckBox As New CheckBox
    Public Intel_Smart_Connect_CheckBox As New CheckBox
    Public Intel_Small_Business_Advantage_CheckBox As New CheckBox
    Public MicroSoft_3D_HotFix_CheckBox As New CheckBox
    Public MicroSoft_ME_HotFix_CheckBox As New CheckBox
    Public NORRANO_USB_Patch_CheckBox As New CheckBox
    Public NFC_Utility_CheckBox As New CheckBox
    Public MicroSoft_DotNet_CheckBox As New CheckBox
    Public NORRANO_Management_UI_CheckBox As New CheckBox
    Public NORRANO_Management_CMD_CheckBox As New CheckBox
    Public Intel_MBI_CheckBox As New CheckBox
    Public Intel_TXE_CheckBox As New CheckBox
    Public Microsoft_TXE_Hotfix_CheckBox As New CheckBox
    Public Asmedia_SATA_CheckBox As New CheckBox
    Public Microsoft_TPM20_HotFix_CheckBox As New CheckBox
    Public Card_Reader_CheckBox As New CheckBox
    Public Intel_Serial_IO_CheckBox As New CheckBox
    Public Intel_iRMT_CheckBox As New CheckBox
    Public Asmedia_USB31_CheckBox As New CheckBox
    Public SATA_AHCI_RAID_CheckBox As New CheckBox
    Public _2nd_COM_card_CheckBox As New CheckBox
    Public _2nd_Lan_card_CheckBox As New CheckBox
    Public Intel_Thunderbolt_CheckBox As New CheckBox
    ''' <summary>
    ''' Nvidia_Geforce, Nvidia_VGA, GTX1060_Nvidia_Geforce and GTX1050Ti_1060_Nvidia_Geforce are
    ''' four separate checkboxes. Ticking one does not tick the others.
    ''' </summary>
    Public Nvidia_Geforce_CheckBox As New CheckBox
    Public Kill_Lan_CheckBox As New CheckBox
    Public Nvidia_VGA_CheckBox As New CheckBox
    Public LED_app_CheckBox As New CheckBox
    Public MCU_app_CheckBox As New CheckBox
    Public i219_Intel_Lan_CheckBox As New CheckBox
    Public i210_Intel_Lan_CheckBox As New CheckBox
    Public CIOPB_COM_Card_CheckBox As New CheckBox
    Public NIS_CheckBox As New CheckBox
    Public USB_patch_CheckBox As New CheckBox
    Public USB_Compatibility_patch_CheckBox As New CheckBox
    Public GTX1060_Nvidia_Geforce_CheckBox As New CheckBox
    Public GTX1050Ti_1060_Nvidia_Geforce_CheckBox As New CheckBox
    Public COM_Port_CheckBox As New CheckBox
    Public MSR_app_CheckBox As New CheckBox
    Public Intel_iOMT_CheckBox As New CheckBox
    Public CIBGA_Card_LAN_CheckBox As New CheckBox
    Public CIBGA_Card_COM_CheckBox As New CheckBox
    Public Realtek_Audio_Icon_CheckBox As New CheckBox
    Public AMD_Chipset_CheckBox As New CheckBox
    Public AMD_VGA_CheckBox As New CheckBox
    Public Realtek_Audio_Console_CheckBox As New CheckBox
    Public i225v_Intel_LAN_CheckBox As New CheckBox
    Public Intel_Dynamic_Tuning_CheckBox As New CheckBox
    Public Realtek_Audio_Console_Update_CheckBox As New CheckBox
    ''' <summary>
    ''' Each field uses As New, so the control is constructed when Skin_Module's fields are first
    ''' initialized. Every package therefore costs one CheckBox and three Labels, whether or not it
    ''' is ever shown.
    ''' </summary>
    Public AMD_Catalyst_Control_Center_CheckBox As New CheckBox

    ''' <summary>
    ''' Every field in this block is a Label, including the ones whose names end in _Button or
    ''' _TextBox. Code that casts them to Button or TextBox, or expects Click and text-entry
    ''' behaviour from those types, will not get it. Each package uses three of them, named _Label,
    ''' _Button and _TextBox.
    ''' </summary>
    Dim Build_One_Key_Install_Label As New Label
    ''' <summary>
    ''' A Label cannot take keyboard focus. Unlike a real Button, Build_One_Key_Install_Button
    ''' cannot be reached with Tab or activated with Enter or Space.
    ''' </summary>
    Dim Build_One_Key_Install_Button As New Label
    Dim Build_One_Key_Install_TextBox As New Label
    ''' <summary>
    ''' Build_Model_Label, Build_Version_Label and Build_Platform_Label are single labels, not
    ''' _Label/_Button/_TextBox triplets. No flag or checkbox pairs with them.
    ''' </summary>
    Dim Build_Model_Label As New Label
    Dim Build_Version_Label As New Label
    Dim Build_Platform_Label As New Label
    ''' <summary>
    ''' A Label created with New has AutoSize False and a fixed default size. Text longer than that
    ''' width is clipped until code sets AutoSize or Size.
    ''' </summary>
    Dim Build_Intel_Chipset_Label As New Label
    ''' <summary>
    ''' Build_Intel_ChipSet_Button differs from the other two Chipset names only in letter case,
    ''' which VB ignores. Build_Intel_Chipset_Button refers to this same field.
    ''' </summary>
    Dim Build_Intel_ChipSet_Button As New Label
    Dim Build_Intel_Chipset_TextBox As New Label
    Dim Build_Intel_LAN_Label As New Label
    Dim Build_Intel_LAN_Button As New Label
    Dim Build_Intel_LAN_TextBox As New Label
    Dim Build_Realtek_LAN_Label As New Label
    Dim Build_Realtek_LAN_Button As New Label
    Dim Build_Realtek_LAN_TextBox As New Label
    Dim Build_Intel_AHCI_Label As New Label
    Dim Build_Intel_AHCI_Button As New Label
    Dim Build_Intel_AHCI_TextBox As New Label
    Dim Build_Realtek_AHCI_Label As New Label
    Dim Build_Realtek_AHCI_Button As New Label
    Dim Build_Realtek_AHCI_TextBox As New Label
    Dim Build_Intel_SATA_RAID_Label As New Label
    Dim Build_Intel_SATA_RAID_Button As New Label
    Dim Build_Intel_SATA_RAID_TextBox As New Label
    ''' <summary>
    ''' Uty marks the utility triplet. This one goes with Intel_SATA_RAID_Utility_CheckBox and
    ''' Intel_SATA_RAID_UtilityItem_Exist, not with the Intel_SATA_RAID driver entries.
    ''' </summary>
    Dim Build_Intel_SATA_RAID_Uty_Label As New Label
    Dim Build_Intel_SATA_RAID_Uty_Button As New Label
    Dim Build_Intel_SATA_RAID_Uty_TextBox As New Label
    Dim Build_Intel_VGA_Label As New Label
    Dim Build_Intel_VGA_Button As New Label
    Dim Build_Intel_VGA_TextBox As New Label
    Dim Build_Aspeed_VGA_Label As New Label
    Dim Build_Aspeed_VGA_Button As New Label
    Dim Build_Aspeed_VGA_TextBox As New Label
    Dim Build_Intel_USB3_Label As New Label
    Dim Build_Intel_USB3_Button As New Label
    Dim Build_Intel_USB3_TextBox As New Label
    Dim Build_Etron_USB3_Label As New Label
    Dim Build_Etron_USB3_Button As New Label
    Dim Build_Etron_USB3_TextBox As New Label
    Dim Build_Intel_ME_SPS_Label As New Label
    Dim Build_Intel_ME_SPS_Button As New Label
    Dim Build_Intel_ME_SPS_TextBox As New Label
    Dim Build_Intel_ME_Label As New Label
    Dim Build_Intel_ME_Button As New Label
    Dim Build_Intel_ME_TextBox As New Label
    Dim Build_Marvell_RAID_Label As New Label
    Dim Build_Marvell_RAID_Button As New Label
    Dim Build_Marvell_RAID_TextBox As New Label
    Dim Build_Marvell_SATA_Label As New Label
    Dim Build_Marvell_SATA_Button As New Label
    Dim Build_Marvell_SATA_TextBox As New Label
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
    Dim Build_Realtek_Audio_Label As New Label
    Dim Build_Realtek_Audio_Button As New Label
    Dim Build_Realtek_Audio_TextBox As New Label
    Dim Build_Intel_Audio_Label As New Label
    Dim Build_Intel_Audio_Button As New Label
    Dim Build_Intel_Audio_TextBox As New Label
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
    Dim Build_Intel_Serial_IO_Label As New Label
    Dim Build_Intel_Serial_IO_Button As New Label
    Dim Build_Intel_Serial_IO_TextBox As New Label
    Dim Build_Intel_iRMT_Label As New Label
    Dim Build_Intel_iRMT_Button As New Label
    Dim Build_Intel_iRMT_TextBox As New Label
    Dim Build_Asmedia_USB31_Label As New Label
    Dim Build_Asmedia_USB31_Button As New Label
    Dim Build_Asmedia_USB31_TextBox As New Label
    Dim Build_SATA_AHCI_RAID_Label As New Label
    Dim Build_SATA_AHCI_RAID_Button As New Label
    Dim Build_SATA_AHCI_RAID_TextBox As New Label
    ''' <summary>
    ''' Build_ already starts with a letter, so these 2nd names need no leading underscore, unlike
    ''' _2nd_COM_card_Exist and _2nd_COM_card_CheckBox.
    ''' </summary>
    Dim Build_2nd_COM_card_Label As New Label
    Dim Build_2nd_COM_card_Button As New Label
    Dim Build_2nd_COM_card_TextBox As New Label
    Dim Build_2nd_Lan_card_Label As New Label
    Dim Build_2nd_Lan_card_Button As New Label
    Dim Build_2nd_Lan_card_TextBox As New Label
    Dim Build_Intel_Thunderbolt_Label As New Label
    Dim Build_Intel_Thunderbolt_Button As New Label
    Dim Build_Intel_Thunderbolt_TextBox As New Label
    Dim Build_Nvidia_Geforce_Label As New Label
    Dim Build_Nvidia_Geforce_Button As New Label
    Dim Build_Nvidia_Geforce_TextBox As New Label
    ''' <summary>
    ''' From here through the USB_Compatibility_patch triplet, and again for MSR_app and Intel_iOMT,
    ''' the labels are Public. The other label fields use Dim, which makes them private to
    ''' Skin_Module. Changing one of these to Dim hides it from any code outside the module that
    ''' uses it.
    ''' </summary>
    Public Build_Kill_Lan_Label As New Label
    Public Build_Kill_Lan_Button As New Label
    Public Build_Kill_Lan_TextBox As New Label
    Public Build_Nvidia_VGA_Label As New Label
    Public Build_Nvidia_VGA_Button As New Label
    Public Build_Nvidia_VGA_TextBox As New Label
    Public Build_LED_app_Label As New Label
    Public Build_LED_app_Button As New Label
    Public Build_LED_app_TextBox As New Label
    Public Build_MCU_app_Label As New Label
    Public Build_MCU_app_Button As New Label
    Public Build_MCU_app_TextBox As New Label
    Public Build_i219_Intel_Lan_Label As New Label
    Public Build_i219_Intel_Lan_Button As New Label
    Public Build_i219_Intel_Lan_TextBox As New Label
    Public Build_i210_Intel_Lan_Label As New Label
    Public Build_i210_Intel_Lan_Button As New Label
    Public Build_i210_Intel_Lan_TextBox As New Label
    Public Build_CIOPB_COM_Card_Label As New Label
    Public Build_CIOPB_COM_Card_Button As New Label
    Public Build_CIOPB_COM_Card_TextBox As New Label
    Public Build_NIS_Label As New Label
    Public Build_NIS_Button As New Label
    Public Build_NIS_TextBox As New Label
    Public Build_USB_patch_Label As New Label
    Public Build_USB_patch_Button As New Label
    Public Build_USB_patch_TextBox As New Label
    Public Build_USB_Compatibility_patch_Label As New Label
    Public Build_USB_Compatibility_patch_Button As New Label
    Public Build_USB_Compatibility_patch_TextBox As New Label
    ''' <summary>
    ''' The GTX1060, GTX1050Ti_1060 and COM_Port triplets go back to Dim, so only procedures in
    ''' Skin_Module can reach them, unlike the Public Kill_Lan through USB_Compatibility_patch
    ''' triplets just above.
    ''' </summary>
    Dim Build_GTX1060_Nvidia_Geforce_Label As New Label
    Dim Build_GTX1060_Nvidia_Geforce_Button As New Label
    Dim Build_GTX1060_Nvidia_Geforce_TextBox As New Label
    Dim Build_GTX1050Ti_1060_Nvidia_Geforce_Label As New Label
    Dim Build_GTX1050Ti_1060_Nvidia_Geforce_Button As New Label
    Dim Build_GTX1050Ti_1060_Nvidia_Geforce_TextBox As New Label
    Dim Build_COM_Port_Label As New Label
    Dim Build_COM_Port_Button As New Label
    Dim Build_COM_Port_TextBox As New Label
    Public Build_MSR_app_Label As New Label
    Public Build_MSR_app_Button As New Label
    Public Build_MSR_app_TextBox As New Label
    Public Build_Intel_iOMT_Label As New Label
    Public Build_Intel_iOMT_Button As New Label
    Public Build_Intel_iOMT_TextBox As New Label
    ''' <summary>
    ''' From CIBGA_Card_LAN to the end of the module every triplet is Dim again, private to
    ''' Skin_Module.
    ''' </summary>
    Dim Build_CIBGA_Card_LAN_Label As New Label
    Dim Build_CIBGA_Card_LAN_Button As New Label
    Dim Build_CIBGA_Card_LAN_TextBox As New Label
    Dim Build_CIBGA_Card_COM_Label As New Label
    Dim Build_CIBGA_Card_COM_Button As New Label
    Dim Build_CIBGA_Card_COM_TextBox As New Label
    Dim Build_Realtek_Audio_Icon_Label As New Label
    Dim Build_Realtek_Audio_Icon_Button As New Label
    Dim Build_Realtek_Audio_Icon_TextBox As New Label
    Dim Build_AMD_Chipset_Label As New Label
    Dim Build_AMD_Chipset_Button As New Label
    Dim Build_AMD_Chipset_TextBox As New Label
    Dim Build_AMD_VGA_Label As New Label
    Dim Build_AMD_VGA_Button As New Label
    Dim Build_AMD_VGA_TextBox As New Label
    ''' <summary>
    ''' Realtek_Audio_Console and Realtek_Audio_Console_Update have separate triplets, so text set
    ''' on one set of labels does not appear on the other.
    ''' </summary>
    Dim Build_Realtek_Audio_Console_Label As New Label
    Dim Build_Realtek_Audio_Console_Button As New Label
    Dim Build_Realtek_Audio_Console_TextBox As New Label
    Dim Build_i225v_Intel_LAN_Label As New Label
    Dim Build_i225v_Intel_LAN_Button As New Label
    Dim Build_i225v_Intel_LAN_TextBox As New Label
    Dim Build_Intel_Dynamic_Tuning_Label As New Label
    Dim Build_Intel_Dynamic_Tuning_Button As New Label
    Dim Build_Intel_Dynamic_Tuning_TextBox As New Label
    Dim Build_Realtek_Audio_Console_Update_Label As New Label
    Dim Build_Realtek_Audio_Console_Update_Button As New Label
    Dim Build_Realtek_Audio_Console_Update_TextBox As New Label
    Dim Build_AMD_Catalyst_Control_Center_Label As New Label
    Dim Build_AMD_Catalyst_Control_Center_Button As New Label
    ''' <summary>
    ''' Nothing in Skin_Module disposes these controls. Since module fields keep referring to them,
    ''' they stay alive for the rest of the process.
    ''' </summary>
    Dim Build_AMD_Catalyst_Control_Center_TextBox As New Label

End Module
