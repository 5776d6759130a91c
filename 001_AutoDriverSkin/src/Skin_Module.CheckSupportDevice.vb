Imports System.IO
Imports Microsoft.Win32
Imports System.Management
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Partial Module Skin_Module
    ''' <summary>
    ''' Collects the PCI, USB and ACPI device IDs of this machine into DeviceList, then scans the
    ''' driver list from Load_projectitem and sets one flag per driver, utility or hotfix from
    ''' Set_VID_DID_Flag. DeviceList and Dev_count are not reset here, so a second call appends
    ''' after the first call's entries.
    ''' </summary>
    Public Sub Check_Support_Device(OS_Name As String)
        ' Win32_PnPEntity is the WMI class with one instance per Plug and Play device known to
        ' Windows, so GetInstances yields every such device.
        Dim mmd As New ManagementClass("Win32_PnPEntity")
        ' No Try surrounds this query or the loop, so a WMI error leaves the method before the
        ' driver list is ever opened.
        Dim mmo As ManagementObjectCollection = mmd.GetInstances()
        ' If an entity's DeviceID is Nothing, ToString throws and the whole method ends there,
        ' before Load_projectitem is called.
        For Each mob As ManagementObject In mmo
            ' PNP_Device holds the current ID only for the pattern tests; the stored entry is read
            ' again from the WMI object.
            PNP_Device = mob("DeviceID").ToString()
            ' The three tests are independent, so an ID that fits more than one pair is stored
            ' once per pair and counted each time. PCI IDs carry VEN_ and DEV_, USB IDs carry VID_
            ' and PID_.
            If PNP_Device Like "*VEN_*" And PNP_Device Like "*DEV_*" Then
                ' Dev_count is both the next free slot and the running total, so entries fill
                ' DeviceList in enumeration order upward from its current value. A device that
                ' passes two tests takes two consecutive slots.
                DeviceList(Dev_count) = mob("DeviceID").ToString()
                Dev_count = Dev_count + 1
            End If
            ' Like with * on both sides is a plain substring test, so the tokens may sit anywhere
            ' in the ID and in either order.
            If PNP_Device Like "*VID_*" And PNP_Device Like "*PID_*" Then
                DeviceList(Dev_count) = mob("DeviceID").ToString()
                Dev_count = Dev_count + 1
            End If
            ' Meant for ACPI IDs of the form ACPI\INTxxxx\..., but any ID holding both substrings
            ' anywhere passes.
            If PNP_Device Like "*INT*" And PNP_Device Like "*ACPI*" Then
                DeviceList(Dev_count) = mob("DeviceID").ToString()
                Dev_count = Dev_count + 1
            End If
        Next
        ' From here the method holds the reader returned by Load_projectitem and closes it once
        ' the scan ends.
        Dim reader As StreamReader
        reader = Load_projectitem()
        ' Reading stops at end of stream or right after the line equal to OS_Name followed by
        ' "End". For example, an OS_Name of "Win10" stops after "Win10End". Every line before that
        ' terminator is matched against the patterns below.
        Do
            ' Scan_Line is a module-level field, not a local, so after return it still holds the
            ' last line read: the terminator, or Nothing when the stream ran out. The terminator
            ' line itself passes through every branch below before the Until test sees it.
            Scan_Line = reader.ReadLine()
            ' Without this exit, a list with no terminator would loop forever, since ReadLine
            ' keeps returning Nothing and Nothing never equals OS_Name + "End".
            If Scan_Line Is Nothing Then
                Exit Do
            End If
            ' The branches are tried in order and only the first match runs, so a label that
            ' contains another label's text must be tested before it. For example, the SPS ME line
            ' is taken by the ME driver SPS test before the broader "*Intel ME*" test. Each flag
            ' keeps the result from the last line that reaches its branch.
            If Scan_Line Like "*Intel Chipset*" And Scan_Line Like "*VIDDID*" Then
                ' SkipChar is the length of the label text, here 21 for "Intel Chipset VIDDID:",
                ' and is passed with the line to Set_VID_DID_Flag. Editing any label literal below
                ' changes the count passed for that label.
                SkipChar = "Intel Chipset VIDDID:".Length
                Intel_ChipsetItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel LAN*" And Scan_Line Like "i2*" = False And Scan_Line Like "*VIDDID*" Then
                ' SkipChar is 17 here. A line starting "i219 Intel LAN VIDDID:" fails this branch
                ' and falls through to the i219 branch further down, and "i225v Intel LAN" lines
                ' likewise reach their own branch.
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
            ElseIf Scan_Line Like "*Intel SATA RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                ' Every "Intel SATA RAID Utility" line also contains "Intel SATA RAID", so this
                ' test has to stay above the next one. SkipChar is 31 here.
                SkipChar = "Intel SATA RAID Utility VIDDID:".Length
                Intel_SATA_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel SATA RAID*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel SATA RAID VIDDID:".Length
                Intel_SATA_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel SATA AHCI RAID f6flpy*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel SATA AHCI RAID f6flpy VIDDID:".Length
                ' The f6flpy label has AHCI between SATA and RAID, so it does not contain the text
                ' "Intel SATA RAID" and the branch above does not take it.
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
                ' SkipChar is 37. Lines that mention SPS never reach the general ME branch below,
                ' so they set only Intel_ME_SPS_driverItem_Exist.
                SkipChar = "Intel ME driver (SPS support) VIDDID:".Length
                Intel_ME_SPS_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel ME*" And Scan_Line Like "*VIDDID*" Then
                ' On a Celeron CPU only the ME lines that mention Celeron are used, and on any
                ' other CPU only those that do not. Both cases set the same flag. CPU_Info is
                ' called again for every ME line.
                If CPU_Info() Like "*Celeron*" Then
                    ' A line whose Celeron wording does not suit this CPU runs neither inner
                    ' branch and leaves Intel_ME_driverItem_Exist as it was. It is still consumed
                    ' by this ElseIf, so it never reaches the Marvell or later tests.
                    If Scan_Line Like "*Celeron*" Then
                        ' The two ME paths pass different counts for the same flag: 41 for this
                        ' Celeron label, and 16 for "Intel ME VIDDID:" below.
                        SkipChar = "Intel ME driver (For Celeron CPU) VIDDID:".Length
                        Intel_ME_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                    End If
                Else
                    ' By the same left-to-right rule as the Intel LAN test, this reads as
                    ' (Scan_Line Like "*Celeron*") = False.
                    If Scan_Line Like "*Celeron*" = False Then
                        SkipChar = "Intel ME VIDDID:".Length
                        Intel_ME_driverItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                    End If
                End If
            ElseIf Scan_Line Like "*Marvell Raid VIDDID*" Then
                ' This pattern needs "VIDDID" right after "Marvell Raid ", so a "Marvell Raid
                ' Utility VIDDID" line skips it and reaches the Utility branch two steps down.
                SkipChar = "Marvell Raid VIDDID:".Length
                Mar_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Marvell SATA VIDDID*" Then
                SkipChar = "Marvell SATA VIDDID:".Length
                Mar_SATAItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Marvell Raid Utility*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Marvell Raid Utility VIDDID:".Length
                Mar_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
                'SAS driver
            ElseIf Scan_Line Like "*LSI SAS RAID*" And Scan_Line Like "*VIDDID*" And Scan_Line Like "*3008*" Then
                ' SkipChar is 30 here. A Utility line that also mentions 3008 or 2308 is taken by
                ' this branch or the next, because both sit above the LSI Utility test.
                SkipChar = "LSI SAS RAID (SAS3008) VIDDID:".Length
                LSI_SAS_RAIDItem_3008_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*LSI SAS RAID*" And Scan_Line Like "*VIDDID*" And Scan_Line Like "*2308*" Then
                ' The longer 2308 label gives a count of 40.
                SkipChar = "LSI SAS RAID (SAS2308 CRA220-8i) VIDDID:".Length
                LSI_SAS_RAIDItem_2308_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*LSI SAS RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                ' Only LSI SAS RAID lines that mention neither 3008 nor 2308 get this far.
                SkipChar = "LSI SAS RAID Utility VIDDID:".Length
                LSI_SAS_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)

            ElseIf Scan_Line Like "*Intel SAS RAID Utility*" And Scan_Line Like "*VIDDID*" Then
                ' This sits above the plain Intel SAS RAID test for the same reason as the SATA
                ' RAID Utility pair. SkipChar is 30.
                SkipChar = "Intel SAS RAID Utility VIDDID:".Length
                Intel_SAS_RAID_UtilityItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel SAS RAID*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel SAS RAID VIDDID:".Length
                Intel_SAS_RAIDItem_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Realtek_Audio_Icon*" And Scan_Line Like "*VIDDID*" Then
                ' Realtek_Audio_Icon and Realtek_Audio_Console are written with underscores, so
                ' neither contains the "Realtek Audio" text tested at the later branch.
                SkipChar = "Realtek_Audio_Icon VIDDID:".Length
                Realtek_Audio_Icon_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Realtek_Audio_Console*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Realtek_Audio_Console VIDDID:".Length
                Realtek_Audio_Console_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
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
                ' The count is taken from the longer label "Intel NFC Software VIDDID:", which
                ' gives 26, not from the shorter "Intel NFC" pattern. Only the literal's length
                ' reaches Set_VID_DID_Flag.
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
            ElseIf Scan_Line Like "*MicroSoft ME Hot Fix*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "MicroSoft ME Hot Fix VIDDID:".Length
                MicroSoft_ME_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*USB Power-On Patch*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "USB Power-On Patch VIDDID:".Length
                NORRANO_USB_PowerOn_Patch_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*NFC Utility*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "NFC Utility VIDDID:".Length
                NFC_Utility_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Microsoft .NET*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Microsoft .NET Framework VIDDID:".Length
                ' As with Intel NFC, the count comes from the full "Microsoft .NET Framework
                ' VIDDID:" label, which gives 32, rather than from the matched pattern.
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
                SkipChar = "MicroSoft TXE Hot Fix VIDDID:".Length
                ' Only this literal's length, 29, is passed on, so its capitalization does not
                ' have to match the pattern above.
                Microsoft_TXE_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Asmedia SATA*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Asmedia SATA VIDDID:".Length
                Asmedia_SATA_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*MicroSoft TPM 2.0 Hot Fix*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "MicroSoft TPM 2.0 Hot Fix VIDDID:".Length
                Microsoft_TPM20_HotFix_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Card Reader*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Card Reader VIDDID:".Length
                Card_Reader_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel Serial IO*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel Serial IO VIDDID:".Length
                Intel_Serial_IO_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel Ready Mode Technology*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel Ready Mode Technology VIDDID:".Length
                Intel_iRMT_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*ASMedia USB 3.1*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "ASMedia USB 3.1 VIDDID:".Length
                Asmedia_USB31Item_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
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
                ' Only the GTX 950 label sets Nvidia_Geforce_Exist. The GTX 1060 and 1050 Ti/1060
                ' labels have their own branches and flags further down.
                Nvidia_Geforce_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Killer LAN*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Killer LAN VIDDID:".Length
                kill_Lan_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*NVidia VGA*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "NVidia VGA VIDDID:".Length
                Nvidia_VGA_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*LED app*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "LED app VIDDID:".Length
                LED_app_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*MCU APP*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "MCU APP VIDDID:".Length
                MCU_app_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*i219 Intel LAN*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "i219 Intel LAN VIDDID:".Length
                ' This branch receives the i219 lines that the Intel LAN branch turned away with
                ' its i2* test. SkipChar is 22.
                i219_Intel_Lan_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*i210 Intel LAN*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "i210 Intel LAN VIDDID:".Length
                ' i210 lines also start with i2, so they arrive here the same way. The count is
                ' again 22.
                i210_Intel_Lan_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*CIOPB-00 COM Card*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "CIOPB-00 COM Card VIDDID:".Length
                CIOPB_COM_Card_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*NIS*" And Scan_Line Like "*VIDDID*" Then
                ' The count here is 4, from "NIS:". The VIDDID text that the pattern requires is
                ' not part of that label.
                SkipChar = "NIS:".Length
                NIS_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*USB patch*" And Scan_Line Like "*VIDDID*" Then
                ' As in the NIS branch, the label has no VIDDID text, which gives 10.
                SkipChar = "USB patch:".Length
                USB_patch_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*USB Compatibility Patch*" And Scan_Line Like "*VIDDID*" Then
                ' This label gives 24.
                SkipChar = "USB Compatibility Patch:".Length
                USB_Compatibility_patch_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*NVIDIA GeForce GTX 1060*" And Scan_Line Like "*VIDDID*" Then
                ' A 1050 Ti/1060 line does not contain the text "NVIDIA GeForce GTX 1060", so it
                ' passes this branch and sets the next flag instead. SkipChar is 31 here.
                SkipChar = "NVIDIA GeForce GTX 1060 VIDDID:".Length
                GTX1060_Nvidia_Geforce_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*NVIDIA GeForce GTX 1050 Ti/1060*" And Scan_Line Like "*VIDDID*" Then
                ' The longer label gives 39.
                SkipChar = "NVIDIA GeForce GTX 1050 Ti/1060 VIDDID:".Length
                GTX1050Ti_1060_Nvidia_Geforce_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*COM Port*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "COM Port VIDDID:".Length
                COM_Port_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*MSR APP*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "MSR APP VIDDID:".Length
                MSR_app_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel Optane Memory Tool*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel Optane Memory Tool VIDDID:".Length
                Intel_iOMT_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*CIBGA Card_LAN*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "CIBGA Card_LAN VIDDID:".Length
                ' CIBGA lines are told apart only by the _LAN or _COM suffix, and each suffix sets
                ' its own flag.
                CIBGA_Card_LAN_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*CIBGA Card_COM*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "CIBGA Card_COM VIDDID:".Length
                CIBGA_Card_COM_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*AMD Chipset*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "AMD Chipset VIDDID:".Length
                AMD_Chipset_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*AMD VGA*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "AMD VGA VIDDID:".Length
                AMD_VGA_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*i225v Intel LAN*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "i225v Intel LAN VIDDID:".Length
                ' i225v lines get this far because the Intel LAN branch rejects lines that start
                ' with i2. SkipChar is 23.
                i225v_Intel_LAN_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Intel Dynamic Tuning*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "Intel Dynamic Tuning VIDDID:".Length
                Intel_Dynamic_Tuning_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*Realtek_Audio Console Update*" And Scan_Line Like "*VIDDID*" Then
                ' The label mixes an underscore and a space, so it contains neither
                ' "Realtek_Audio_Console" nor "Realtek Audio" and is not taken by the earlier
                ' Realtek audio branches.
                SkipChar = "Realtek_Audio Console Update VIDDID:".Length
                Realtek_Audio_Console_Update_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            ElseIf Scan_Line Like "*AMD Catalyst Control Center*" And Scan_Line Like "*VIDDID*" Then
                SkipChar = "AMD Catalyst Control Center VIDDID:".Length
                AMD_Catalyst_Control_Center_Exist = Set_VID_DID_Flag(Scan_Line, SkipChar)
            End If
        Loop Until Scan_Line = OS_Name + "End"
        ' This runs after the terminator line or at end of stream. Lines that matched no branch,
        ' such as those without VIDDID, changed no flag. Any flag whose label does not appear
        ' before the terminator keeps the value it had before this call.
        reader.Close()
    End Sub
End Module
