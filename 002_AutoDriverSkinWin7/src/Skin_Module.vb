' Holds module-level state and no methods: for each driver, utility or hotfix package there is a
' Public Path_ string, and nearly every one has a Private Click_Path_ partner with the same
' suffix. Alongside these are page coordinates, platform and version names, device identifier
' strings, integer flags and command strings. Because they are module fields, every member of the
' module reads and writes the same copies, and the Public ones can also be reached from anywhere
' else in the project. Until something assigns them, each String field is Nothing and each Integer
' field is 0, so readers must treat Nothing as not yet set.
Partial Module Skin_Module
    ''' <summary>
    ''' Private, so only code inside this module can set or read this path.
    ''' </summary>
    Private OS_Driver_File_Path As String
    ''' <summary>
    ''' Page_X and Page_Y start at 0 like any unassigned Integer field, and nothing here limits
    ''' their range.
    ''' </summary>
    Private Page_X As Integer
    Private Page_Y As Integer
    Private SkipChar As Integer
    Private Platform_Name As String
    Private Version_Name As String


    ''' <summary>
    ''' In each pair, the Public Path_ half can be assigned from outside the module, while the
    ''' Click_Path_ half stays module-only, so code elsewhere cannot overwrite it directly.
    ''' </summary>
    Public Path_Intel_Chipset As String
    Private Click_Path_Intel_Chipset As String
    Public Path_Intel_LAN As String
    Private Click_Path_Intel_LAN As String
    Public Path_Realtek_LAN As String
    Private Click_Path_Realtek_LAN As String

    Public Path_Intel_AHCI As String
    Private Click_Path_Intel_AHCI As String
    Public Path_Realtek_AHCI As String
    Private Click_Path_Realtek_AHCI As String
    Public Path_Intel_SATA_RAID As String
    Private Click_Path_Intel_SATA_RAID As String
    Public Path_Intel_SATA_RAID_Uty As String
    Private Click_Path_Intel_SATA_RAID_Uty As String
    Public Path_Intel_VGA As String
    Private Click_Path_Intel_VGA As String
    Public Path_Aspeed_VGA As String
    Private Click_Path_Aspeed_VGA As String
    Public Path_Intel_USB3 As String
    Private Click_Path_Intel_USB3 As String
    Public Path_Etron_USB3 As String
    Private Click_Path_Etron_USB3 As String
    Public Path_Intel_ME_SPS As String
    Private Click_Path_Intel_ME_SPS As String
    Public Path_Intel_ME As String
    Private Click_Path_Intel_ME As String
    Public Path_Marvell_RAID As String
    Private Click_Path_Marvell_RAID As String
    Public Path_Marvell_RAID_Uty As String
    Private Click_Path_Marvell_RAID_Uty As String
    Public Path_Intel_SAS_RAID As String
    Private Click_Path_Intel_SAS_RAID As String
    Public Path_Intel_SAS_RAID_Uty As String
    Private Click_Path_Intel_SAS_RAID_Uty As String
    Public Path_LSI_SAS_RAID_3008 As String
    Private Click_Path_LSI_SAS_RAID_3008 As String
    Public Path_LSI_SAS_RAID_2308 As String
    Private Click_Path_LSI_SAS_RAID_2308 As String
    Public Path_LSI_SAS_RAID_Uty As String
    Private Click_Path_LSI_SAS_RAID_Uty As String

    Public Path_Realtek_Audio As String
    Private Click_Path_Realtek_Audio As String
    Public Path_Intel_Audio As String
    Private Click_Path_Intel_Audio As String

    Public Path_Realtek_Wifi As String
    Private Click_Path_Realtek_Wifi As String
    ''' <summary>
    ''' Visual Basic ignores case in names, so RealTek here and Realtek in the partner field are the
    ''' same spelling to the compiler; a case-sensitive text search may still miss one of the two.
    ''' </summary>
    Public Path_RealTek_Blue_Tooth As String
    Private Click_Path_Realtek_Blue_Tooth As String
    Public Path_Intel_Wifi As String
    Private Click_Path_Intel_Wifi As String
    Public Path_Intel_Blue_Tooth As String
    Private Click_Path_Intel_Blue_Tooth As String
    Public Path_Intel_NFC As String
    Private Click_Path_Intel_NFC As String

    Public Path_Intel_SIO As String
    Private Click_Path_Intel_SIO As String
    Public Path_Intel_Smart_Connect As String
    Private Click_Path_Intel_Smart_Connect As String
    Public Path_Intel_Small_Business_Advantage As String
    Private Click_Path_Intel_Small_Business_Advantage As String

    Public Path_MicroSoft_3D_HotFix As String
    Private Click_Path_MicroSoft_3D_HotFix As String
    Public Path_MicroSoft_ME_HotFix As String
    Private Click_Path_MicroSoft_ME_HotFix As String

    Public Path_USB_PowerOn_Patch As String
    Private Click_Path_USB_PowerOn_Patch As String
    Public Path_NFC_Utility As String
    Private Click_Path_NFC_Utility As String

    Public Path_MicroSoft_DotNet As String
    Private Click_Path_MicroSoft_DotNet As String

    Public Path_NORRANO_Management_UI As String
    Private Click_Path_NORRANO_Management_UI As String
    Public Path_NORRANO_Management_CMD As String
    Private Click_Path_NORRANO_Management_CMD As String

    Public Path_Intel_MBI As String
    Private Click_Path_Intel_MBI As String
    Public Path_Intel_TXE As String
    Private Click_Path_Intel_TXE As String
    Public Path_Microsoft_TXE_HotFix As String
    Private Click_Path_Microsoft_TXE_HotFix As String
    Public Path_Asmedia_SATA As String
    Private Click_Path_Asmedia_SATA As String
    Public Path_Microsoft_TPM20_HotFix As String
    Private Click_Path_Microsoft_TPM20_HotFix As String


    ''' <summary>
    ''' This is the only Path_ field here without a Click_Path_ partner, so code that walks the
    ''' pairs must not expect one for it.
    ''' </summary>
    Public Path_Manual As String

    Private Click_Path_Card_Reader As String
    Public Path_Card_Reader As String

    Private Click_Path_Intel_Serial_IO As String
    Public Path_Intel_Serial_IO As String

    Private Click_Path_Win7_USB3_Maker As String
    Public Path_Win7_USB3_Maker As String

    Private Click_Path_Intel_iRMT As String
    Public Path_Intel_iRMT As String

    Public Path_Intel_USB31 As String
    Private Click_Path_Intel_USB31 As String
    Public Path_Asmedia_USB31 As String
    Private Click_Path_Asmedia_USB31 As String
    Public Path_Windows_Image_Tool As String
    Private Click_Path_Windows_Image_Tool As String
    Public Path_SATA_AHCI_RAID As String
    Private Click_Path_SATA_AHCI_RAID As String
    Public Path_2nd_COM_card As String
    Private Click_Path_2nd_COM_card As String
    Public Path_2nd_Lan_card As String
    Private Click_Path_2nd_Lan_card As String
    Public Path_Intel_Thunderbolt As String
    Private Click_Path_Intel_Thunderbolt As String
    Public Path_Nvidia_Geforce As String
    Private Click_Path_Nvidia_Geforce As String
    Public Path_NIS As String
    Private Click_Path_NIS As String

    ''' <summary>
    ''' These five Private strings are Nothing until assigned, so any code that splits, trims or
    ''' compares them has to handle that case first.
    ''' </summary>
    Private PNP_Device As String
    Private Get_ModelName As String
    Private VIDDID_Info As String
    Private VendorID As String
    Private DeviceID As String

    ''' <summary>
    ''' Brix_Flag and OneKeyInstall_Flag are Integers rather than Booleans, so they can hold values
    ''' other than 0 and 1; both default to 0.
    ''' </summary>
    Private Brix_Flag As Integer
    Private OneKeyInstall_Flag As Integer

    Public Get_CPUInfo As String
    ''' <summary>
    ''' The explicit initializer of 0 matches the Integer default, so the field reads 0 until some
    ''' code in the project changes it; being Public, any module or form can do so.
    ''' </summary>
    Public Asmedia_SATA_Exist As Integer = 0


    ''' <summary>
    ''' These shared command and folder strings are Nothing until assigned; joining an unset one
    ''' into a command line with &amp; adds no text rather than raising an error.
    ''' </summary>
    Public Driver_Path As String
    Public Silent_Command As String

    Public export_Command As String
    Public Installed_Check As String
    Public Window_Temp_Folder As String

End Module
