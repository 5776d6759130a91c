Imports Microsoft.VisualBasic
Imports System.IO
Imports System.Management

Partial Module Skin_Module

    ''' <summary>
    ''' Builds the hardware list from WMI, then walks the driver list and sets one *_Exist flag per
    ''' recognised label. Entries are appended from the current Dev_count, and nothing here resets
    ''' the count or the flags.
    ''' </summary>
    Public Sub Check_Support_Device(ByVal OS_Name As String)
        ' Binding a ManagementClass to Win32_PnPEntity and asking for its instances yields the
        ' Plug and Play devices reported by the local WMI service, with no filter applied at query
        ' time.
        Dim Class_Dev As New ManagementClass("Win32_PnPEntity")
        ' GetInstances is called without a condition, so every filtering decision is made by the
        ' pattern tests inside the loop below.
        Dim col As ManagementObjectCollection = Class_Dev.GetInstances
        Dim data As ManagementObject
        ' The reader is declared here but only assigned after the device scan, so the driver list
        ' is not opened until all device IDs have been gathered.
        Dim reader As StreamReader
        ' Every Plug and Play entity is visited. Only IDs of the three shapes below are kept, and
        ' their order in DeviceList follows the order in which WMI returns them.
        For Each data In col
            ' PNP_Device is shared module state, overwritten for each instance, so after the loop
            ' it holds the ID of the last instance visited. If an instance's DeviceID is Nothing,
            ' calling ToString on it raises an exception and the method stops before the driver
            ' list is read.
            PNP_Device = data.Item("DeviceID").ToString

            ' The three tests are independent Ifs, not ElseIf. An ID that fits more than one
            ' pattern is stored once for each pattern it fits, and Dev_count advances each time.
            If PNP_Device Like "*VEN_*" = True And PNP_Device Like "*DEV_*" = True Then
                ' Dev_count serves both as the count of stored IDs and as the next free slot. For
                ' example, with Dev_count at 5 on entry, an ID such as PCI\VEN_1234&DEV_5678 is
                ' stored in slot 5 and the count becomes 6.
                DeviceList(Dev_count) = data.Item("DeviceID").ToString
                Dev_count = Dev_count + 1
            End If
            ' Like and = have equal precedence and group left to right, so each half reads
            ' (PNP_Device Like pattern) = True. And evaluates both halves even when the first is
            ' False. A USB ID such as USB\VID_1234&PID_5678 passes this test.
            If PNP_Device Like "*VID_*" = True And PNP_Device Like "*PID_*" = True Then
                DeviceList(Dev_count) = data.Item("DeviceID").ToString
                Dev_count = Dev_count + 1
            End If
            ' The ACPI test needs both "INT" and "ACPI" anywhere in the ID, so any ACPI ID that
            ' contains "INT" anywhere is kept.
            If PNP_Device Like "*INT*" = True And PNP_Device Like "*ACPI*" = True Then
                ' An ID such as ACPI\INT0000 passes this test. Both parts may appear anywhere, so
                ' their order within the ID does not matter.
                DeviceList(Dev_count) = data.Item("DeviceID").ToString
                Dev_count = Dev_count + 1
            End If
        Next data

        ' The list is read with ReadLine from the stream's current position. Every line before the
        ' stop line takes part in matching.
        reader = Load_projectitem()
        ' The loop ends at end of stream, or after the line that is exactly OS_Name followed by
        ' "End". That stop line is still tested against the branches before the loop exits. No
        ' line after it is read.
        Do
            ' Scan_Line is module-level state. After the loop it is left holding either Nothing or
            ' the stop line, for any other code in the module that reads it.
            Scan_Line = reader.ReadLine
            ' At end of stream ReadLine yields Nothing, and that pass skips all matching. The Loop
            ' Until test then ends the loop.
            If Scan_Line IsNot Nothing Then
                ' The branches form one ElseIf chain tested from top to bottom, so each line sets
                ' at most one flag. Where two labels could both match a line, the earlier branch
                ' wins, and several branches below are placed where they are for that reason.
                If Scan_Line Like "*Intel Chipset*" And Scan_Line Like "*VIDDID*" Then
                    ' SkipChar is the length of the label that starts the line. For example,
                    ' "Intel Chipset VIDDID:" gives 21. The match itself uses wildcards, but this
                    ' count assumes the line starts with exactly this label text. That rule holds
                    ' for every branch below.
                    SkipChar = "Intel Chipset VIDDID:".Length
                    ' Each flag takes whatever Set_VID_DID_Flag returns for the line and skip
                    ' count, and this overwrites any earlier value. If a label appears on several
                    ' lines before the stop line, the last of those lines decides the flag.
                    Intel_ChipsetItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel LAN*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel LAN VIDDID:".Length
                    Intel_LANItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Realtek LAN*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Realtek LAN VIDDID:".Length
                    Realtek_LANItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel AHCI*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel AHCI VIDDID:".Length
                    Intel_AHCIItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Realtek AHCI*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Realtek AHCI VIDDID:".Length
                    Realtek_AHCIItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SATA RAID VIDDID*" Then
                    ' The label Intel SATA RAID VIDDID: is 23 characters long, so 23 is passed as
                    ' the skip count.
                    SkipChar = "Intel SATA RAID VIDDID:".Length
                    Intel_SATA_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SATA RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel SATA RAID Utility VIDDID:".Length
                    Intel_SATA_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SATA AHCI RAID f6flpy*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel SATA AHCI RAID f6flpy VIDDID:".Length
                    SATA_AHCI_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel VGA*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel VGA VIDDID:".Length
                    Intel_VGAItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Aspeed VGA*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Aspeed VGA VIDDID:".Length
                    Aspeed_VGAItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel USB 3.0*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel USB 3.0 VIDDID:".Length
                    Intel_USB3Item_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Etron USB 3.0*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Etron USB 3.0 VIDDID:".Length
                    Etron_USB3Item_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel ME driver*" And Scan_Line Like "*VIDDID*" And Scan_Line Like "*SPS*" Then
                    ' Intel ME driver (SPS support) VIDDID: counts 37 characters, including the
                    ' spaces and both parentheses.
                    SkipChar = "Intel ME driver (SPS support) VIDDID:".Length
                    Intel_ME_SPS_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel ME*" And Scan_Line Like "*VIDDID*" Then
                    ' Celeron and non-Celeron ME lines can both be present. Only the variant that
                    ' fits CPU_Info() sets the flag, and the other is ignored. CPU_Info() is
                    ' called again for every ME line reached.
                    If CPU_Info() Like "*Celeron*" Then
                        If Scan_Line Like "*Celeron*" Then
                            ' The Celeron label is 41 characters long, against 16 for the other ME
                            ' variant. A Celeron ME line must therefore begin with this longer
                            ' label for the skip count to line up.
                            SkipChar = "Intel ME driver (For Celeron CPU) VIDDID:".Length
                            Intel_ME_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                        End If
                    Else
                        ' On a CPU that is not a Celeron, ME lines that mention Celeron are
                        ' skipped. The flag keeps whatever value an earlier line gave it.
                        If Scan_Line Like "*Celeron*" = False Then
                            ' A non-Celeron ME line must begin with Intel ME VIDDID:, which is 16
                            ' characters, for this skip count to fit.
                            SkipChar = "Intel ME VIDDID:".Length
                            Intel_ME_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                        End If
                    End If
                ElseIf Scan_Line Like "*Marvell Raid VIDDID*" Then
                    SkipChar = "Marvell Raid VIDDID:".Length
                    Mar_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Marvell Raid Utility*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Marvell Raid Utility VIDDID:".Length
                    Mar_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*LSI SAS RAID*" And Scan_Line Like "*VIDDID*" And Scan_Line Like "*3008*" Then
                    SkipChar = "LSI SAS RAID (SAS3008) VIDDID:".Length
                    LSI_SAS_RAIDItem_3008_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*LSI SAS RAID*" And Scan_Line Like "*VIDDID*" And Scan_Line Like "*2308*" Then
                    SkipChar = "LSI SAS RAID (SAS2308 CRA220-8i) VIDDID:".Length
                    LSI_SAS_RAIDItem_2308_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*LSI SAS RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "LSI SAS RAID Utility VIDDID:".Length
                    LSI_SAS_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SAS RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel SAS RAID Utility VIDDID:".Length
                    Intel_SAS_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SAS RAID*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel SAS RAID VIDDID:".Length
                    Intel_SAS_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Realtek Audio*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Realtek Audio VIDDID:".Length
                    Realtek_AudioItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Audio*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Audio VIDDID:".Length
                    Intel_AudioItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Realtek Wifi*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Realtek Wifi VIDDID:".Length
                    Realtek_Wifi_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Realtek Bluetooth*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Realtek Bluetooth VIDDID:".Length
                    Realtek_Blue_Tooth_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Wifi*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Wifi VIDDID:".Length
                    Intel_Wifi_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Bluetooth*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Bluetooth VIDDID:".Length
                    Intel_Blue_Tooth_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel NFC*" And Scan_Line Like "*VIDDID*" Then
                    ' The pattern checks only for Intel NFC, while the skip count is the length of
                    ' the longer label Intel NFC Software VIDDID:. Matching lines are expected to
                    ' carry that full label.
                    SkipChar = "Intel NFC Software VIDDID:".Length
                    Intel_NFC_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel SIO*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel SIO VIDDID:".Length
                    Intel_SIO_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Smart Connect*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Smart Connect VIDDID:".Length
                    Intel_Smart_Connect_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Small Business Advantage*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Small Business Advantage VIDDID:".Length
                    Intel_Small_Business_Advantage_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*MicroSoft 3D Hot Fix*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "MicroSoft 3D Hot Fix VIDDID:".Length
                    MicroSoft_3D_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Microsoft ME Hotfix*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Microsoft ME Hotfix VIDDID:".Length
                    MicroSoft_ME_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*USB Power-On Patch*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "USB Power-On Patch VIDDID:".Length
                    NORRANO_USB_PowerOn_Patch_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*NFC Utility*" And Scan_Line Like "*VIDDID*" Then
                    ' This branch is tried only after the Intel NFC branch has failed. A line
                    ' containing both texts sets Intel_NFC_Exist instead.
                    SkipChar = "NFC Utility VIDDID:".Length
                    NFC_Utility_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Microsoft .NET*" And Scan_Line Like "*VIDDID*" Then
                    ' In Like patterns only ?, *, # and square brackets are special, so the dot
                    ' here is matched literally.
                    SkipChar = "Microsoft .NET Framework VIDDID:".Length
                    MicroSoft_DotNet_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Management Utility -UI*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Management Utility -UI VIDDID:".Length
                    NORRANO_Management_UI_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Management Utility -cmd*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Management Utility -cmd VIDDID:".Length
                    NORRANO_Management_CMD_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel MBI*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel MBI VIDDID:".Length
                    Intel_MBI_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel TXE*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel TXE VIDDID:".Length
                    Intel_TXE_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Microsoft TXE Hot Fix*" And Scan_Line Like "*VIDDID*" Then
                    ' Only the length of this literal is used, so its capital S need not match the
                    ' spelling in the pattern above. Both spellings give 29.
                    SkipChar = "MicroSoft TXE Hot Fix VIDDID:".Length
                    Microsoft_TXE_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Asmedia SATA*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Asmedia SATA VIDDID:".Length
                    Asmedia_SATA_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Microsoft TPM 2.0 Hotfix*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Microsoft TPM 2.0 Hotfix VIDDID:".Length
                    Microsoft_TPM20_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Card Reader*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Card Reader VIDDID:".Length
                    Card_Reader_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Serial IO*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Serial IO VIDDID:".Length
                    Intel_Serial_IO_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Install Windows 7 USB 3.0 Maker*" And Scan_Line Like "*VIDDID*" Then
                    ' This branch and the Windows 7 Install Utility branch below both feed
                    ' Win7_USB3_Maker_Exist. Each uses its own skip count, 39 here and 33 there,
                    ' matching its own label's length.
                    SkipChar = "Install Windows 7 USB 3.0 Maker VIDDID:".Length
                    Win7_USB3_Maker_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Windows 7 Install Utility*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Windows 7 Install Utility VIDDID:".Length
                    ' This label writes the same flag as "Install Windows 7 USB 3.0 Maker". If
                    ' both lines appear before the stop line, the later one decides the value.
                    Win7_USB3_Maker_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Ready Mode Technology*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Ready Mode Technology VIDDID:".Length
                    Intel_iRMT_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel USB 3.1*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel USB 3.1 VIDDID:".Length
                    ' Intel USB 3.1 does not contain the text Intel USB 3.0, and the reverse is
                    ' also true, so the two USB branches never take each other's lines.
                    Intel_USB31Item_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*ASMedia USB 3.1*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "ASMedia USB 3.1 VIDDID:".Length
                    Asmedia_USB31Item_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Windows Image Tool*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Windows Image Tool VIDDID:".Length
                    Windows_Image_Tool_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*2nd COM card driver*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "2nd COM card driver VIDDID:".Length
                    _2nd_COM_card_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*2nd Lan card driver*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "2nd Lan card driver VIDDID:".Length
                    _2nd_Lan_card_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*Intel Thunderbolt*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "Intel Thunderbolt VIDDID:".Length
                    Intel_Thunderbolt_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*NVIDIA GeForce GTX 950*" And Scan_Line Like "*VIDDID*" Then
                    SkipChar = "NVIDIA GeForce GTX 950 VIDDID:".Length
                    Nvidia_Geforce_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                ElseIf Scan_Line Like "*NIS*" And Scan_Line Like "*VIDDID*" Then
                    ' NIS is the last branch and catches any remaining line that contains NIS and
                    ' VIDDID anywhere. A new label containing those letters must be placed above
                    ' this branch to get its own flag.
                    SkipChar = "NIS VIDDID:".Length
                    ' The label NIS VIDDID: gives a skip count of 11.
                    NIS_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                End If
            End If
        Loop Until Scan_Line Is Nothing OrElse Scan_Line = OS_Name + "End"
        ' This point is reached after the stop line or at end of stream. With OS_Name equal to
        ' Win7, reading ends after a line that is exactly Win7End. The comparison covers the whole
        ' line, so a stop line with extra characters does not end the loop, and reading continues
        ' to end of stream.
        reader.Close()
    End Sub

End Module
