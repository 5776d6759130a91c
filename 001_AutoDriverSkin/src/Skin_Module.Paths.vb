' Declares the shared string state that Skin_Module's partial files work from: a public path and a
' private click path for each supported driver or utility, a few platform-wide values, and command
' strings. Because these are Module fields, each exists once for the whole program and is
' reachable from every part of Skin_Module; the Public ones are reachable from anywhere in the
' project. Apart from Asmedia_SATA_Exist, nothing here is given a value, so each String starts as
' Nothing until other code assigns it.
Imports System.Management

Partial Module Skin_Module

#Region "Variables"

#Region "Global variable"
    ''' <summary>
    ''' Private, so only code inside Skin_Module's partial files can read or set these three values;
    ''' readers must allow for Nothing if they run before any assignment.
    ''' </summary>
    Private OS_Driver_File_Path As String
    Private Platform_Name As String
    Private Version_Name As String
#End Region

#Region "Driver"
    'Chipset
    Public Path_Intel_Chipset As String
    ''' <summary>
    ''' Each entry in this region follows the same pairing: a Public Path_ field any caller can read
    ''' or overwrite, and a Private Click_Path_ field visible only inside Skin_Module. A new driver
    ''' entry should add both halves with matching names.
    ''' </summary>
    Private Click_Path_Intel_Chipset As String

    'Lan
    Public Path_Intel_LAN As String
    Private Click_Path_Intel_LAN As String
    Public Path_Realtek_LAN As String
    Private Click_Path_Realtek_LAN As String

    'SATA AHCI
    Public Path_Intel_AHCI As String
    Private Click_Path_Intel_AHCI As String
    Public Path_Realtek_AHCI As String
    Private Click_Path_Realtek_AHCI As String

    'SATA RAID
    Public Path_Intel_SATA_RAID As String
    Private Click_Path_Intel_SATA_RAID As String
    Public Path_Intel_SATA_RAID_Uty As String
    Private Click_Path_Intel_SATA_RAID_Uty As String

    'VGA
    Public Path_Intel_VGA As String
    Private Click_Path_Intel_VGA As String
    Public Path_Aspeed_VGA As String
    Private Click_Path_Aspeed_VGA As String

    'USB3
    Public Path_Intel_USB3 As String
    Private Click_Path_Intel_USB3 As String
    Public Path_Etron_USB3 As String
    Private Click_Path_Etron_USB3 As String

    'ME
    Public Path_Intel_ME_SPS As String
    Private Click_Path_Intel_ME_SPS As String
    Public Path_Intel_ME As String
    Private Click_Path_Intel_ME As String

    'Marvel SATA RAID
    Public Path_Marvell_RAID As String
    Private Click_Path_Marvell_RAID As String
    Public Path_Marvell_SATA As String
    Private Click_Path_Marvell_SATA As String
    Public Path_Marvell_RAID_Uty As String
    Private Click_Path_Marvell_RAID_Uty As String
    'SAS RAID
    Public Path_Intel_SAS_RAID As String
    Private Click_Path_Intel_SAS_RAID As String
    Public Path_Intel_SAS_RAID_Uty As String
    Private Click_Path_Intel_SAS_RAID_Uty As String

    'LSI SAS RAID 3008
    Public Path_LSI_SAS_RAID_3008 As String
    Private Click_Path_LSI_SAS_RAID_3008 As String

    'LSI SAS RAID 2308
    Public Path_LSI_SAS_RAID_2308 As String
    Private Click_Path_LSI_SAS_RAID_2308 As String

    'LSI SAS RAID UTY
    Public Path_LSI_SAS_RAID_Uty As String
    Private Click_Path_LSI_SAS_RAID_Uty As String

    'Audio
    Public Path_Realtek_Audio As String
    Private Click_Path_Realtek_Audio As String
    Public Path_Intel_Audio As String
    Private Click_Path_Intel_Audio As String

    'Wifi
    Public Path_Realtek_Wifi As String
    Private Click_Path_Realtek_Wifi As String
    ''' <summary>
    ''' Visual Basic identifiers are case-insensitive, so the RealTek and Realtek spellings in this
    ''' pair do not matter; any reference resolves to the same field.
    ''' </summary>
    Public Path_RealTek_Blue_Tooth As String
    Private Click_Path_Realtek_Blue_Tooth As String

    ''' <summary>
    ''' These Intel Wifi and Bluetooth fields sit under the same Wifi heading as the Realtek pair
    ''' above and follow the same Path_ and Click_Path_ pairing.
    ''' </summary>
    Public Path_Intel_Wifi As String
    Private Click_Path_Intel_Wifi As String
    Public Path_Intel_Blue_Tooth As String
    Private Click_Path_Intel_Blue_Tooth As String

    'NFC
    Public Path_Intel_NFC As String
    Private Click_Path_Intel_NFC As String

    'Serial IO
    Public Path_Intel_SIO As String
    Private Click_Path_Intel_SIO As String

    'Smart Connect
    Public Path_Intel_Smart_Connect As String
    Private Click_Path_Intel_Smart_Connect As String
    Public Path_Intel_Small_Business_Advantage As String
    Private Click_Path_Intel_Small_Business_Advantage As String

    'Misc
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
    'Asmedia_SATA
    Public Path_Asmedia_SATA As String
    Private Click_Path_Asmedia_SATA As String

    'TPM2.0
    Public Path_Microsoft_TPM20_HotFix As String
    Private Click_Path_Microsoft_TPM20_HotFix As String

    ''' <summary>
    ''' Unlike the other entries, Path_Manual has no Click_Path_ counterpart.
    ''' </summary>
    Public Path_Manual As String

    'Card Reader
    Private Click_Path_Card_Reader As String
    ''' <summary>
    ''' The Private and Public fields are declared in the opposite order here, which changes
    ''' nothing, since field order in a module carries no meaning.
    ''' </summary>
    Public Path_Card_Reader As String

    'Intel Serial IO
    Private Click_Path_Intel_Serial_IO As String
    Public Path_Intel_Serial_IO As String

    'IXTELIO_iRMT_Installer
    Private Click_Path_Intel_iRMT As String
    Public Path_Intel_iRMT As String

    'Asmedia_ usb 31
    Public Path_Asmedia_USB31 As String
    Private Click_Path_Asmedia_USB31 As String

    'SATA_AHCI_RAID
    Public Path_SATA_AHCI_RAID As String
    Private Click_Path_SATA_AHCI_RAID As String

    '2nd COM
    Public Path_2nd_COM_card As String
    Private Click_Path_2nd_COM_card As String

    '2nd LAN
    Public Path_2nd_Lan_card As String
    Private Click_Path_2nd_Lan_card As String

    'GT15_Intel_Thunderbolt
    Public Path_Intel_Thunderbolt As String
    Private Click_Path_Intel_Thunderbolt As String

    'GT15GeForce
    Public Path_Nvidia_Geforce As String
    Private Click_Path_Nvidia_Geforce As String

    'Kill_Lan
    Public Path_kill_Lan As String
    Private Click_Path_kill_Lan As String

    'NVIDEA GeForce quadro
    Public Path_Nvidia_VGA As String
    Private Click_Path_Nvidia_VGA As String

    'LED APP

    'MCUAPP

    'i219 intel lan

    'CIOPB COM card

    'NIS

    'USB2.0/1.1 Patch folder

    'USB2.0/1.1 Patch folder

    'CMD for COM Port

    'CMD for MSR App

    'Intel_iOMT

    'CI-BGA card folder

#Region "AMD"

#End Region

#End Region

#Region "Device Manager USE"

    ''' <summary>
    ''' A single shared string, so each assignment replaces the previous value for every reader in
    ''' the module.
    ''' </summary>
    Private PNP_Device As String

#End Region

#End Region

#Region "Global Function"
    ''' <summary>
    ''' Explicitly initialised to 0 when the module is first used; as an Integer it holds whatever
    ''' other code stores, with 0 meaning nothing has been assigned yet.
    ''' </summary>
    Public Asmedia_SATA_Exist As Integer = 0
    ''' <summary>
    ''' These three strings are Public and shared, so any caller may overwrite them, and code that
    ''' reads them sees only the most recent assignment.
    ''' </summary>
    Public Driver_Path As String
    Public Silent_Command As String
    Public export_Command As String

    ''' <summary>
    ''' Like the other shared strings, this holds Nothing until some code assigns it, so a reader
    ''' must not assume a value before that happens.
    ''' </summary>
    Public Installed_Check As String

    ' While installing the drivers,mainui copied folder to related window temp folder.
    Public Window_Temp_Folder As String

#End Region

End Module
