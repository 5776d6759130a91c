Imports System.IO

Partial Module Skin_Module
#Region "----------Model Driver_Module------------"
    ''' <summary>
    ''' Draws the driver list for one OS section of the project file, as 001's Draw_Driver_SKin
    ''' does for its entries: every line of the section that starts with OS_Name, an underscore
    ''' and an entry's key gets that entry's label and install icon, and in one-key mode its check
    ''' box. Entries whose *_Exist flag is not "1" (device not on this machine) are left out.
    ''' </summary>
    Sub Draw_Driver_SKin(ByVal OS_Name As String)
        ' Get_Flags runs before anything below reads Brix_Flag or OneKeyInstall_Flag, so those
        ' flags are current for this pass.
        Get_Flags()
        '-----Clear RAID item check box mark ----
        If Brix_Flag = 0 Then
            Intel_AHCI_CheckBox.Enabled = False
            Intel_SATA_RAID_CheckBox.Enabled = False
        ElseIf Brix_Flag = 1 Then
            Intel_AHCI_CheckBox.Enabled = True
            Intel_SATA_RAID_CheckBox.Enabled = True
        End If
        ' These RAID boxes are disabled on every pass. Of them, only Intel_SATA_RAID_CheckBox is
        ' later handed to Draw_Driver_Item, so it can still be placed on the form, but greyed out
        ' unless Brix_Flag is 1.
        Intel_SATA_RAID_Utility_CheckBox.Enabled = False
        Mar_RAID_CheckBox.Enabled = False
        Mar_RAID_Utility_CheckBox.Enabled = False
        Intel_SAS_RAID_CheckBox.Enabled = False
        Intel_SAS_RAID_Utility_CheckBox.Enabled = False
        LSI_SAS_RAID_3008_CheckBox.Enabled = False
        LSI_SAS_RAID_2308_CheckBox.Enabled = False
        LSI_SAS_RAID_Utility_CheckBox.Enabled = False
        Try
            ' A Like pattern with no wildcards must match the whole string, so only an exact
            ' "NORRANO" passes. Any other maker gets a warning, and drawing still goes on.
            If GetManufacturer() Like "NORRANO" Then

            Else
                MsgBox("Not NORRANO Product", vbExclamation)
            End If
            ' The reader is consumed line by line by the loop below and closed after the section's
            ' end line or the end of the file.
            Dim reader As StreamReader = Load_projectitem()
            ' This is the start of the layout cursor. Change_Location adds 60 before each item is
            ' placed, so the first driver row lands at Y = 180, not 120.
            Page_X = 30
            Page_Y = 120
            ' Runs after the start position is set and before the first line of the file is read.
            Check_Support_Device(OS_Name)
            ' One-key mode adds a header row at Y = 100, above the first driver row. Its label is
            ' at X 30, its icon at X 225, its check box at X 15, and a grey hint label is at (30,
            ' 120).
            If OneKeyInstall_Flag = 1 Then
                Build_One_Key_Install_Label.Name = "One_Key_Install"
                Build_One_Key_Install_Label.Text = "One Key Installation"
                Build_One_Key_Install_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                Build_One_Key_Install_Label.ForeColor = Color.DarkTurquoise
                Build_One_Key_Install_Label.Location = New System.Drawing.Point(30, 100)
                Build_One_Key_Install_Label.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_Label)
                Build_One_Key_Install_Button.Name = "One_Key_Install_Button"
                Build_One_Key_Install_Button.Text = "   "
                Build_One_Key_Install_Button.Image = My.Resources.install
                Build_One_Key_Install_Button.Font = New System.Drawing.Font("Arial", 28)
                Build_One_Key_Install_Button.Location = New System.Drawing.Point(225, 100)
                Build_One_Key_Install_Button.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_Button)
                ' The header icon is wired to InstallWindow's handler rather than a handler in
                ' this module.
                AddHandler Build_One_Key_Install_Button.Click, AddressOf InstallWindow.One_Key_Install_Button_Click
                Build_One_Key_Install_TextBox.Name = "One_Key_Install_TextBox"
                Build_One_Key_Install_TextBox.Text = "Install Selected Driver"
                Build_One_Key_Install_TextBox.Font = New System.Drawing.Font("Arial", 10)
                Build_One_Key_Install_TextBox.Location = New System.Drawing.Point(30, 120)
                Build_One_Key_Install_TextBox.Width = 300
                Build_One_Key_Install_TextBox.ForeColor = Color.DarkGray
                Build_One_Key_Install_TextBox.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_TextBox)
                One_Key_Install_CheckBox.Name = "One_Key_Install_CheckBox"
                One_Key_Install_CheckBox.Location = New System.Drawing.Point(15, 100)
                One_Key_Install_CheckBox.AutoSize = True
                Form1.Controls.Add(One_Key_Install_CheckBox)
                ' The header check box gets its own click handler, separate from the per-driver
                ' boxes that Draw_Driver_Item wires.
                AddHandler One_Key_Install_CheckBox.Click, AddressOf One_Key_Install_CheckBox_Click
            End If
            ' A new Label is created here on every call, unlike the module-level controls that are
            ' reused on each pass.
            Dim Manual_Button As New Label
            Manual_Button.Name = "Manual_Button"
            Manual_Button.Text = "Manual"
            Manual_Button.Font = New System.Drawing.Font("Arial", 10)
            Manual_Button.ForeColor = Color.White
            Manual_Button.Location = New System.Drawing.Point(650, 40)
            Manual_Button.AutoSize = True
            Form1.Controls.Add(Manual_Button)
            AddHandler Manual_Button.Click, AddressOf Manual_Button_Click
            Build_Model_Label.Name = "Model_Label"
            Build_Model_Label.Text = "Model Name: " & Model_Name()
            Build_Model_Label.Font = New System.Drawing.Font("Arial", 10)
            Build_Model_Label.Location = New System.Drawing.Point(450, 40)
            Build_Model_Label.ForeColor = Color.White
            Build_Model_Label.AutoSize = True
            Form1.Controls.Add(Build_Model_Label)
            ' On a Celeron CPU the Celeron ME line is used, on any other CPU the plain one.
            Dim Intel_ME_Key As String = If(CPU_Info() Like "*Celeron*", "Intel ME driver (For Celeron CPU)", "Intel ME")
            ' Every line of the file is tested against the version, the product type and every
            ' driver key. Lines from other OS sections never match a driver key, because each key
            ' pattern starts with OS_Name and an underscore.
            Do
                Scan_Line = reader.ReadLine()
                ' The version must be read before any driver line: every driver offset adds
                ' Len(Version_Name).
                If Scan_Line Like "VersionName*" Then
                    ' "VersionName: " is 13 characters, so the version is everything after it. For
                    ' example, "VersionName: V1.2" has length 17, so SkipChar is 4 and
                    ' Version_Name is "V1.2". A line starting with "VersionName" but shorter than
                    ' 13 characters makes Substring throw, which ends the pass in the Catch below.
                    SkipChar = Scan_Line.Length - Len("VersionName: ")
                    Version_Name = Scan_Line.Substring(13, SkipChar)
                    Build_Version_Label.Name = "Version_Label"
                    Build_Version_Label.Text = "Driver DVD Version: " + Version_Name
                    Build_Version_Label.Font = New System.Drawing.Font("Arial", 10)
                    Build_Version_Label.ForeColor = Color.White
                    Build_Version_Label.Location = New System.Drawing.Point(450, 60)
                    Build_Version_Label.AutoSize = True
                    Form1.Controls.Add(Build_Version_Label)
                End If
                If Scan_Line Like "ProductType*" Then
                    ' Skips a fixed 17-character prefix and keeps the rest. A 20-character line
                    ' gives a 3-character Platform_Name, and a line shorter than 17 characters
                    ' throws.
                    SkipChar = Scan_Line.Length - 17
                    Platform_Name = Scan_Line.Substring(17, SkipChar)
                    Build_Platform_Label.Name = "ProductType_Label"
                    Build_Platform_Label.Text = "Product_Type: " + Platform_Name
                    Build_Platform_Label.Font = New System.Drawing.Font("Arial", 10)
                    Build_Platform_Label.Location = New System.Drawing.Point(450, 80)
                    Build_Platform_Label.ForeColor = Color.White
                    Build_Platform_Label.AutoSize = True
                    Form1.Controls.Add(Build_Platform_Label)
                End If
                ' Each call checks the current line against one entry, so at most the entry whose
                ' key matches draws anything. Screen order therefore follows the order of the
                ' lines in the file, not the order of these calls.
                Draw_Driver_Item(OS_Name, Intel_ChipsetItem_Exist, "Intel Chipset", "Intel Chipset", Path_Intel_Chipset, Build_Intel_Chipset_Label, Build_Intel_ChipSet_Button, AddressOf Intel_ChipSet_Button_Click, Intel_Chipset_CheckBox, AddressOf Intel_Chipset_CheckBox_Click)
                ' No check box is passed here, so Intel LAN gets a label and icon but no box, even
                ' in one-key mode. The same is true of every call below that ends at the button
                ' handler.
                Draw_Driver_Item(OS_Name, Intel_LANItem_Exist, "Intel LAN", "Intel LAN", Path_Intel_LAN, Build_Intel_LAN_Label, Build_Intel_LAN_Button, AddressOf Intel_LAN_Button_Click)
                Draw_Driver_Item(OS_Name, Realtek_LANItem_Exist, "Realtek LAN", "Realtek LAN", Path_Realtek_LAN, Build_Realtek_LAN_Label, Build_Realtek_LAN_Button, AddressOf Realtek_LAN_Button_Click, Realtek_LAN_CheckBox, AddressOf Realtek_LAN_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_AHCIItem_Exist, "Intel AHCI", "Intel AHCI", Path_Intel_AHCI, Build_Intel_AHCI_Label, Build_Intel_AHCI_Button, AddressOf Intel_AHCI_Button_Click, Intel_AHCI_CheckBox, AddressOf Intel_AHCI_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Realtek_AHCIItem_Exist, "Realtek AHCI", "Realtek AHCI", Path_Realtek_AHCI, Build_Realtek_AHCI_Label, Build_Realtek_AHCI_Button, AddressOf Realtek_AHCI_Button_Click, Realtek_AHCI_CheckBox, AddressOf Realtek_AHCI_CheckBox_Click)
                ' Intel_SATA_RAID_CheckBox is passed, so in one-key mode its box is placed, but
                ' its Enabled state comes from the Brix_Flag test above.
                Draw_Driver_Item(OS_Name, Intel_SATA_RAIDItem_Exist, "Intel SATA RAID", "Intel SATA RAID", Path_Intel_SATA_RAID, Build_Intel_SATA_RAID_Label, Build_Intel_SATA_RAID_Button, AddressOf Intel_SATA_RAID_Button_Click, Intel_SATA_RAID_CheckBox, AddressOf Intel_SATA_RAID_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_SATA_RAID_UtilityItem_Exist, "Intel SATA RAID Utility", "Intel SATA RAID Utility", Path_Intel_SATA_RAID_Uty, Build_Intel_SATA_RAID_Uty_Label, Build_Intel_SATA_RAID_Uty_Button, AddressOf Intel_SATA_RAID_Uty_Button_Click)
                Draw_Driver_Item(OS_Name, SATA_AHCI_RAIDItem_Exist, "Intel SATA AHCI RAID f6flpy", "Intel SATA AHCI RAID f6flpy", Path_SATA_AHCI_RAID, Build_SATA_AHCI_RAID_Label, Build_SATA_AHCI_RAID_Button, AddressOf SATA_AHCI_RAID_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_VGAItem_Exist, "Intel VGA", "Intel VGA", Path_Intel_VGA, Build_Intel_VGA_Label, Build_Intel_VGA_Button, AddressOf Intel_VGA_Button_Click, Intel_VGA_CheckBox, AddressOf Intel_VGA_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Aspeed_VGAItem_Exist, "Aspeed VGA", "Aspeed VGA", Path_Aspeed_VGA, Build_Aspeed_VGA_Label, Build_Aspeed_VGA_Button, AddressOf Aspeed_VGA_Button_Click, Aspeed_VGA_CheckBox, AddressOf Aspeed_VGA_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_USB3Item_Exist, "Intel USB 3.0", "Intel USB 3.0", Path_Intel_USB3, Build_Intel_USB3_Label, Build_Intel_USB3_Button, AddressOf Intel_USB3_Button_Click, Intel_USB3_CheckBox, AddressOf Intel_USB3_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Etron_USB3Item_Exist, "Etron USB 3.0", "Etron USB 3.0", Path_Etron_USB3, Build_Etron_USB3_Label, Build_Etron_USB3_Button, AddressOf Etron_USB3_Button_Click, Etron_USB3_CheckBox, AddressOf Etron_USB3_CheckBox_Click)
                ' The key and the caption differ here. The key is matched in the file and used for
                ' control names, and the caption is the text the user sees.
                Draw_Driver_Item(OS_Name, Intel_ME_SPS_driverItem_Exist, "Intel ME driver (SPS support)", "Intel ME SPS", Path_Intel_ME_SPS, Build_Intel_ME_SPS_Label, Build_Intel_ME_SPS_Button, AddressOf Intel_ME_SPS_Button_Click)
                ' Intel_ME_Key changes with the CPU, so on a Celeron the line must carry the
                ' Celeron key to match. The controls' names then also take that longer key.
                Draw_Driver_Item(OS_Name, Intel_ME_driverItem_Exist, Intel_ME_Key, "Intel ME", Path_Intel_ME, Build_Intel_ME_Label, Build_Intel_ME_Button, AddressOf Intel_ME_Button_Click, Intel_ME_CheckBox, AddressOf Intel_ME_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Mar_RAIDItem_Exist, "Marvell Raid", "Marvell Raid", Path_Marvell_RAID, Build_Marvell_RAID_Label, Build_Marvell_RAID_Button, AddressOf Marvell_RAID_Button_Click)
                Draw_Driver_Item(OS_Name, Mar_RAID_UtilityItem_Exist, "Marvell Raid Utility", "Marvell Raid Utility", Path_Marvell_RAID_Uty, Build_Marvell_RAID_Uty_Label, Build_Marvell_RAID_Uty_Button, AddressOf Marvell_RAID_Uty_Button_Click)
                ' This entry and the next pass the same Build_LSI_SAS_Label and
                ' Build_LSI_SAS_Button. The label text, position and added handlers come from
                ' whichever of the two matching lines is read.
                Draw_Driver_Item(OS_Name, LSI_SAS_RAIDItem_3008_Exist, "LSI SAS RAID (SAS3008)", "LSI SAS RAID", Path_LSI_SAS_RAID_3008, Build_LSI_SAS_Label, Build_LSI_SAS_Button, AddressOf LSI_RAID_3008_Button_Click)
                Draw_Driver_Item(OS_Name, LSI_SAS_RAIDItem_2308_Exist, "LSI SAS RAID (SAS2308 CRA220-8i)", "LSI SAS RAID (CRA 220-8)", Path_LSI_SAS_RAID_2308, Build_LSI_SAS_Label, Build_LSI_SAS_Button, AddressOf LSI_RAID_2308_Button_Click)
                Draw_Driver_Item(OS_Name, LSI_SAS_RAID_UtilityItem_Exist, "LSI SAS RAID Utility", "LSI SAS RAID Utility", Path_LSI_SAS_RAID_Uty, Build_LSI_SAS_Uty_Label, Build_LSI_SAS_Uty_Button, AddressOf LSI_RAID_Uty_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_SAS_RAIDItem_Exist, "Intel SAS RAID", "Intel SAS RAID", Path_Intel_SAS_RAID, Build_Intel_SAS_Label, Build_Intel_SAS_Button, AddressOf Intel_SAS_RAID_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_SAS_RAID_UtilityItem_Exist, "Intel SAS RAID Utility", "Intel SAS RAID Utility", Path_Intel_SAS_RAID_Uty, Build_Intel_SAS_Uty_Label, Build_Intel_SAS_Uty_Button, AddressOf Intel_SAS_RAID_Uty_Button_Click)
                Draw_Driver_Item(OS_Name, Realtek_AudioItem_Exist, "Realtek Audio", "Realtek Audio", Path_Realtek_Audio, Build_Realtek_Audio_Label, Build_Realtek_Audio_Button, AddressOf Realtek_Audio_Button_Click, Realtek_Audio_CheckBox, AddressOf Realtek_Audio_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_AudioItem_Exist, "Intel Audio", "Intel Audio", Path_Intel_Audio, Build_Intel_Audio_Label, Build_Intel_Audio_Button, AddressOf Intel_Audio_Button_Click, Intel_Audio_CheckBox, AddressOf Intel_Audio_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Realtek_Wifi_Exist, "Realtek Wifi", "Realtek Wifi", Path_Realtek_Wifi, Build_Realtek_Wifi_Label, Build_Realtek_Wifi_Button, AddressOf Realtek_Wifi_Button_Click, Realtek_Wifi_CheckBox, AddressOf Realtek_Wifi_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Realtek_Blue_Tooth_Exist, "Realtek Bluetooth", "Realtek Bluetooth", Path_RealTek_Blue_Tooth, Build_Realtek_Blue_Tooth_Label, Build_Realtek_Blue_Tooth_Button, AddressOf Realtek_Blue_Tooth_Button_Click, Realtek_Blue_Tooth_CheckBox, AddressOf Realtek_Blue_Tooth_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Wifi_Exist, "Intel Wifi", "Intel Wifi", Path_Intel_Wifi, Build_Intel_Wifi_Label, Build_Intel_Wifi_Button, AddressOf Intel_Wifi_Button_Click, Intel_Wifi_CheckBox, AddressOf Intel_Wifi_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Blue_Tooth_Exist, "Intel Bluetooth", "Intel Bluetooth", Path_Intel_Blue_Tooth, Build_Intel_Blue_Tooth_Label, Build_Intel_Blue_Tooth_Button, AddressOf Intel_Blue_Tooth_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_NFC_Exist, "Intel NFC Software", "Intel NFC", Path_Intel_NFC, Build_Intel_NFC_Label, Build_Intel_NFC_Button, AddressOf Intel_NFC_Button_Click, Intel_NFC_CheckBox, AddressOf Intel_NFC_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_SIO_Exist, "Intel SIO", "Intel SIO", Path_Intel_SIO, Build_Intel_SIO_Label, Build_Intel_SIO_Button, AddressOf Intel_SIO_Button_Click, Intel_SIO_CheckBox, AddressOf Intel_SIO_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Smart_Connect_Exist, "Intel Smart Connect", "Intel Smart Connect", Path_Intel_Smart_Connect, Build_Intel_Smart_Connect_Label, Build_Intel_Smart_Connect_Button, AddressOf Intel_Smart_Connect_Button_Click, Intel_Smart_Connect_CheckBox, AddressOf Intel_Smart_Connect_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Small_Business_Advantage_Exist, "Intel Small Business Advantage", "Intel SBA", Path_Intel_Small_Business_Advantage, Build_Intel_Small_Business_Advantage_Label, Build_Intel_Small_Business_Advantage_Button, AddressOf Intel_Small_Business_Advantage_Button_Click, Intel_Small_Business_Advantage_CheckBox, AddressOf Intel_Small_Business_Advantage_CheckBox_Click)
                Draw_Driver_Item(OS_Name, MicroSoft_3D_HotFix_Exist, "MicroSoft 3D Hot Fix", "MicroSoft 3D Hot Fix", Path_MicroSoft_3D_HotFix, Build_MicroSoft_3D_HotFix_Label, Build_MicroSoft_3D_HotFix_Button, AddressOf MicroSoft_3D_HotFix_Button_Click, MicroSoft_3D_HotFix_CheckBox, AddressOf MicroSoft_3D_HotFix_CheckBox_Click)
                Draw_Driver_Item(OS_Name, MicroSoft_ME_HotFix_Exist, "Microsoft ME Hotfix", "MicroSoft ME Hot Fix", Path_MicroSoft_ME_HotFix, Build_MicroSoft_ME_HotFix_Label, Build_MicroSoft_ME_HotFix_Button, AddressOf MicroSoft_ME_HotFix_Button_Click, MicroSoft_ME_HotFix_CheckBox, AddressOf MicroSoft_ME_HotFix_CheckBox_Click)
                ' Passes only the label, icon and handler, so this entry never shows a check box.
                Draw_Driver_Item(OS_Name, NORRANO_USB_PowerOn_Patch_Exist, "USB Power-On Patch", "USB Power-On Patch", Path_USB_PowerOn_Patch, Build_NORRANO_USB_Patch_Label, Build_NORRANO_USB_Patch_Button, AddressOf NORRANO_USB_PowerOn_Patch_Button_Click)
                Draw_Driver_Item(OS_Name, NFC_Utility_Exist, "NFC Utility", "NFC Utility", Path_NFC_Utility, Build_NFC_Utility_Label, Build_NFC_Utility_Button, AddressOf NFC_Utility_Button_Click, NFC_Utility_CheckBox, AddressOf NFC_Utility_CheckBox_Click)
                Draw_Driver_Item(OS_Name, MicroSoft_DotNet_Exist, "Microsoft .NET Framework", "Microsoft .Net Framework", Path_MicroSoft_DotNet, Build_MicroSoft_DotNet_Label, Build_MicroSoft_DotNet_Button, AddressOf Microsoft_DotNet_Button_Click, MicroSoft_DotNet_CheckBox, AddressOf Microsoft_DotNet_CheckBox_Click)
                Draw_Driver_Item(OS_Name, NORRANO_Management_UI_Exist, "Management Utility -UI", "Management Utility - UI", Path_NORRANO_Management_UI, Build_NORRANO_Management_UI_Label, Build_NORRANO_Management_UI_Button, AddressOf NORRANO_Management_UI_Button_Click)
                Draw_Driver_Item(OS_Name, NORRANO_Management_CMD_Exist, "Management Utility -cmd", "Management Utility - cmd", Path_NORRANO_Management_CMD, Build_NORRANO_Management_CMD_Label, Build_NORRANO_Management_CMD_Button, AddressOf NORRANO_Management_CMD_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_MBI_Exist, "Intel MBI", "Intel MBI", Path_Intel_MBI, Build_Intel_MBI_Label, Build_Intel_MBI_Button, AddressOf Intel_MBI_Button_Click, Intel_MBI_CheckBox, AddressOf Intel_MBI_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_TXE_Exist, "Intel TXE", "Intel TXE", Path_Intel_TXE, Build_Intel_TXE_Label, Build_Intel_TXE_Button, AddressOf Intel_TXE_Button_Click, Intel_TXE_CheckBox, AddressOf Intel_TXE_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Microsoft_TXE_HotFix_Exist, "Microsoft TXE Hot Fix", "MicroSoft TXE Hot Fix", Path_Microsoft_TXE_HotFix, Build_Microsoft_TXE_Hotfix_Label, Build_Microsoft_TXE_Hotfix_Button, AddressOf Microsoft_TXE_Hotfix_Button_Click, Microsoft_TXE_Hotfix_CheckBox, AddressOf Microsoft_TXE_Hotfix_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Asmedia_SATA_Exist, "Asmedia SATA", "Asmedia SATA", Path_Asmedia_SATA, Build_Asmedia_SATA_Label, Build_Asmedia_SATA_Button, AddressOf Asmedia_SATA_Button_Click, Asmedia_SATA_CheckBox, AddressOf Asmedia_SATA_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Microsoft_TPM20_HotFix_Exist, "Microsoft TPM 2.0 Hotfix", "Microsoft TPM 2.0 Hot Fix", Path_Microsoft_TPM20_HotFix, Build_Microsoft_TPM20_HotFix_Label, Build_Microsoft_TPM20_HotFix_Button, AddressOf Microsoft_TPM20_HotFix_Button_Click, Microsoft_TPM20_HotFix_CheckBox, AddressOf Microsoft_TPM20_HotFix_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Card_Reader_Exist, "Card Reader", "Card Reader", Path_Card_Reader, Build_Card_Reader_Label, Build_Card_Reader_Button, AddressOf Card_Reader_Button_Click, Card_Reader_CheckBox, AddressOf Card_Reader_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Serial_IO_Exist, "Intel Serial IO", "Intel Serial IO", Path_Intel_Serial_IO, Build_Intel_Serial_IO_Label, Build_Intel_Serial_IO_Button, AddressOf Intel_Serial_IO_Button_Click, Intel_Serial_IO_CheckBox, AddressOf Intel_Serial_IO_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Win7_USB3_Maker_Exist, "Install Windows 7 USB 3.0 Maker", "Win7 USB3 Maker", Path_Win7_USB3_Maker, Build_Win7_USB3_Maker_Label, Build_Win7_USB3_Maker_Button, AddressOf Win7_USB3_Maker_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_iRMT_Exist, "Intel Ready Mode Technology", "Intel RMT", Path_Intel_iRMT, Build_Intel_iRMT_Label, Build_Intel_iRMT_Button, AddressOf Intel_iRMT_Button_Click)
                Draw_Driver_Item(OS_Name, Intel_USB31Item_Exist, "Intel USB 3.1", "Intel USB 3.1", Path_Intel_USB31, Build_Intel_USB31_Label, Build_Intel_USB31_Button, AddressOf Intel_USB31_Button_Click, Intel_USB31_CheckBox, AddressOf Intel_USB31_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Asmedia_USB31Item_Exist, "ASMedia USB 3.1", "Asmedia USB 3.1", Path_Asmedia_USB31, Build_Asmedia_USB31_Label, Build_Asmedia_USB31_Button, AddressOf Asmedia_USB31_Button_Click, Asmedia_USB31_CheckBox, AddressOf Asmedia_USB31_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Windows_Image_Tool_Exist, "Windows Image Tool", "Windows Image Tool", Path_Windows_Image_Tool, Build_Windows_Image_Tool_Label, Build_Windows_Image_Tool_Button, AddressOf Windows_Image_Tool_Button_Click)
                ' Keys and captions starting with a digit work here because only the field names
                ' need the leading underscore.
                Draw_Driver_Item(OS_Name, _2nd_COM_card_Exist, "2nd COM card driver", "2nd COM card", Path_2nd_COM_card, Build_2nd_COM_card_Label, Build_2nd_COM_card_Button, AddressOf _2nd_COM_card_Button_Click, _2nd_COM_card_CheckBox, AddressOf _2nd_COM_card_CheckBox_Click)
                Draw_Driver_Item(OS_Name, _2nd_Lan_card_Exist, "2nd Lan card driver", "2nd Lan card", Path_2nd_Lan_card, Build_2nd_Lan_card_Label, Build_2nd_Lan_card_Button, AddressOf _2nd_Lan_card_Button_Click, _2nd_Lan_card_CheckBox, AddressOf _2nd_Lan_card_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Intel_Thunderbolt_Exist, "Intel Thunderbolt", "Intel Thunderbolt", Path_Intel_Thunderbolt, Build_Intel_Thunderbolt_Label, Build_Intel_Thunderbolt_Button, AddressOf Intel_Thunderbolt_Button_Click, Intel_Thunderbolt_CheckBox, AddressOf Intel_Thunderbolt_CheckBox_Click)
                Draw_Driver_Item(OS_Name, Nvidia_Geforce_Exist, "NVIDIA GeForce GTX 950", "NVIDIA Geforce GTX 950", Path_Nvidia_Geforce, Build_Nvidia_Geforce_Label, Build_Nvidia_Geforce_Button, AddressOf Nvidia_Geforce_Button_Click, Nvidia_Geforce_CheckBox, AddressOf Nvidia_Geforce_CheckBox_Click)
                ' The caption is longer than the key. The key "NIS" is matched in the file, while
                ' the longer caption is what is displayed.
                Draw_Driver_Item(OS_Name, NIS_Exist, "NIS", "Norton internet security", Path_NIS, Build_NIS_Label, Build_NIS_Button, AddressOf NIS_Button_Click)
            Loop Until Scan_Line = OS_Name & "End" OrElse Scan_Line Is Nothing
            reader.Close()
            reader.Dispose()
        Catch ex As Exception
            ' Any failure, such as a short line or an unreadable file, shows its message and ends
            ' this pass. Controls already added stay on the form.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One entry of the list, for the line just read: when the entry's device is on the machine and
    ''' the line is "OS_Name_Key: \Driver\Version..." it stores the rest as the entry's path, moves
    ''' to the next place, and adds the label, the install icon and, in one-key mode, the check box.
    ''' </summary>
    Private Sub Draw_Driver_Item(ByVal OS_Name As String, ByVal Exist As Integer, ByVal Key As String, ByVal Caption As String, ByRef Path As String,
                                 ByVal Label As Label, ByVal Button As Label, ByVal Button_Click As EventHandler,
                                 Optional ByVal CheckBox As CheckBox = Nothing, Optional ByVal CheckBox_Click As EventHandler = Nothing)
        ' Exist is converted to a string for Like, so only the value 1 qualifies, and 10 or -1 do
        ' not. The line must start with OS_Name, an underscore, the exact key and a colon.
        If Exist Like "1" AndAlso Scan_Line Like OS_Name & "_" & Key & ":*" Then
            ' The count goes up before Change_Location runs, so Change_Location sees this item's
            ' ordinal: 1 for the first item and 6 for the one that starts the second column.
            Driver_Count = Driver_Count + 1
            ' Only the length of the prefix is counted, and its text is not checked. For example,
            ' with OS_Name "Win7x64" (7), key "Intel LAN" and version "V1.2", the prefix "_Intel
            ' LAN: \Driver\V1.2" is 24 characters, so SkipChar is 31. A line shorter than that
            ' throws.
            SkipChar = OS_Name.Length + Len("_" & Key & ": \Driver\" & Version_Name)
            ' Path is ByRef, so the caller's Path_ field itself receives the text after the
            ' prefix. Because each field is written only on a match, an entry that is not drawn
            ' keeps its earlier value.
            Path = Scan_Line.Substring(SkipChar)
            ' Moves the cursor before placing. Starting from (30, 120), items 1 to 5 land at Y 180
            ' to 420 and item 6 wraps to (320, 180).
            Change_Location()
            ' Control names come from the key, so the Celeron ME entry gets longer names than the
            ' plain one.
            Label.Name = Key & "_Label"
            Label.Text = Caption
            Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            Label.ForeColor = Color.DarkTurquoise
            Label.Location = New System.Drawing.Point(Page_X, Page_Y)
            Label.AutoSize = True
            Form1.Controls.Add(Label)
            Button.Name = Key & "_Button"
            Button.Text = "   "
            Button.Image = My.Resources.install
            Button.Font = New System.Drawing.Font("Arial", 28)
            ' The icon sits 195 pixels right of the label and 5 pixels higher, so the 28-point
            ' icon lines up with the 10-point caption.
            Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
            Button.AutoSize = True
            Form1.Controls.Add(Button)
            ' The handler comes from the caller, so each icon runs its own entry's install
            ' routine.
            AddHandler Button.Click, Button_Click
            ' A box is placed only when the caller supplied one and one-key mode is on. Otherwise
            ' the entry shows just the label and the icon.
            If CheckBox IsNot Nothing AndAlso OneKeyInstall_Flag = 1 Then
                CheckBox.Name = Key & "_CheckBox"
                ' The box sits 15 pixels left of the caption, in the same column as the header
                ' check box at X 15 when the cursor is in the first column.
                CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                CheckBox.AutoSize = True
                ' Boxes start ticked only while OneKeyInstallRun_Flag is 0. Otherwise a reused box
                ' keeps whatever Checked state it already had.
                If OneKeyInstallRun_Flag = 0 Then
                    CheckBox.Checked = True
                End If
                Form1.Controls.Add(CheckBox)
                ' The box's handler is added here, next to the box, and only in one-key mode, so
                ' entries without a box never get one.
                AddHandler CheckBox.Click, CheckBox_Click
            End If
        End If
    End Sub
#End Region
End Module
