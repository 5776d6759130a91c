Imports System.IO

Partial Module Skin_Module
#Region "----------Model Driver_Module------------"
    ''' <summary>
    ''' Draws the driver list for one OS section of the project file. Every driver line must start
    ''' with OS_Name and an underscore, so OS_Name has to match the file's section names exactly.
    ''' Apart from the model, version and platform labels, the controls are module-level objects.
    ''' Calling this again reuses and re-adds the same label, button and check box instances rather
    ''' than creating new ones.
    ''' </summary>
    Sub Draw_Driver_SKin(ByVal OS_Name As String)
        ' Flags are loaded first. Brix_Flag is tested straight after this, and OneKeyInstall_Flag,
        ' OneKeyInstallRun_Flag and Brix_Flag are read throughout the loop.
        Get_Flags()
        '-----Clear RAID item check box mark ----
        If Brix_Flag = 0 Then
            ' Brix_Flag 0 leaves these two boxes unchangeable by the user. A value other than 0 or
            ' 1 takes neither branch, so both boxes keep whatever Enabled state an earlier call,
            ' or their creation, gave them.
            Intel_AHCI_CheckBox.Enabled = False
            Intel_SATA_RAID_CheckBox.Enabled = False
        ElseIf Brix_Flag = 1 Then
            ' Brix_Flag 1 turns both boxes back on. This undoes a disable from an earlier call
            ' made while the flag was 0. No other check box in this method has its Enabled state
            ' tied to a flag; the ones below are switched off unconditionally.
            Intel_AHCI_CheckBox.Enabled = True
            Intel_SATA_RAID_CheckBox.Enabled = True
        End If
        ' These check boxes are disabled on every call, whatever the flags say, and nothing later
        ' in this method enables them again.
        Intel_SATA_RAID_Utility_CheckBox.Enabled = False
        Mar_RAID_CheckBox.Enabled = False
        Mar_RAID_Utility_CheckBox.Enabled = False
        Intel_SAS_RAID_CheckBox.Enabled = False
        Intel_SAS_RAID_Utility_CheckBox.Enabled = False
        LSI_SAS_RAID_3008_CheckBox.Enabled = False
        LSI_SAS_RAID_2308_CheckBox.Enabled = False
        LSI_SAS_RAID_Utility_CheckBox.Enabled = False
        ' Any exception in here ends the whole scan: a Substring offset past the end of a line, a
        ' reader that is Nothing, and so on. Controls already added stay on the form, the
        ' remaining lines are not read, and the message box in the Catch is the only report.
        Try
            ' The pattern has no wildcard characters, so Like does a whole-string comparison here.
            ' Leading or trailing spaces in the returned value make it fail.
            If GetManufacturer() Like "NORRANO" Then

            Else
                ' A mismatch only shows this warning. Execution then falls through and the list is
                ' drawn the same way as for a match.
                MsgBox("Not NORRANO Product", vbExclamation)
            End If
            ' Lines are read from wherever this reader is positioned up to the first line equal to
            ' OS_Name & "End". Sections for other operating systems before that point are read
            ' too, and only the OS_Name prefix in each pattern keeps them out.
            Dim reader As StreamReader = Load_projectitem()
            ' Reset on each call, so a redraw starts from the same origin. The values are read
            ' when each entry's controls are placed, after Change_Location has run.
            Page_X = 30
            ' With Page_X at 30, the starting x equals the x that the one-key label and text box
            ' use below. List rows and the one-key row therefore begin from the same left edge,
            ' before Change_Location moves anything. Page_X and Page_Y are not local to this
            ' method.
            Page_Y = 120
            ' Runs before the loop, which tests the *_Exist values against "1" for every line
            ' read.
            Check_Support_Device(OS_Name)
            ' The one-key row sits at y 100, above the list origin of 120. Its button at x 225 is
            ' 30 + 195, the same column every entry's button uses.
            If OneKeyInstall_Flag = 1 Then
                ' Every property in this block is set to a fixed value, so running the block again
                ' on a later call leaves the one-key row looking the same. What grows with each
                ' call in one-key mode is the number of Click subscriptions on the button and the
                ' check box.
                Build_One_Key_Install_Label.Name = "One_Key_Install"
                Build_One_Key_Install_Label.Text = "One Key Installation"
                ' Bold 10-point Arial in dark turquoise is the same style that every list entry's
                ' label gets below, so the one-key caption reads like a row of the list. A new
                ' Font object is assigned on each call.
                Build_One_Key_Install_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                Build_One_Key_Install_Label.ForeColor = Color.DarkTurquoise
                ' At y 100 this row sits 20 px above the list origin of 120. The check box at (15,
                ' 100) is 15 px left of the label, which is the same gap each entry's check box
                ' keeps from its own label.
                Build_One_Key_Install_Label.Location = New System.Drawing.Point(30, 100)
                Build_One_Key_Install_Label.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_Label)
                Build_One_Key_Install_Button.Name = "One_Key_Install_Button"
                ' The caption is three spaces, so no readable text shows. With AutoSize on, the
                ' button is sized from this text in the 28-point font set below, together with the
                ' install image, and the image is what the user actually sees.
                Build_One_Key_Install_Button.Text = "   "
                Build_One_Key_Install_Button.Image = My.Resources.install
                ' Every install button in the list uses this same 28-point font and three-space
                ' caption, so all buttons come out the same size as this one and line up in one
                ' column.
                Build_One_Key_Install_Button.Font = New System.Drawing.Font("Arial", 28)
                Build_One_Key_Install_Button.Location = New System.Drawing.Point(225, 100)
                Build_One_Key_Install_Button.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_Button)
                ' AddHandler adds one more subscription each time it runs and never replaces an
                ' earlier one. A control wired again on a later call raises its handler once per
                ' subscription.
                AddHandler Build_One_Key_Install_Button.Click, AddressOf InstallWindow.One_Key_Install_Button_Click
                Build_One_Key_Install_TextBox.Name = "One_Key_Install_TextBox"
                ' The text is reassigned on every call made in one-key mode, so anything typed
                ' into this box is replaced by this caption the next time the list is drawn.
                Build_One_Key_Install_TextBox.Text = "Install Selected Driver"
                Build_One_Key_Install_TextBox.Font = New System.Drawing.Font("Arial", 10)
                ' This text box is placed at (30, 120), the same point Page_X and Page_Y were
                ' reset to above.
                Build_One_Key_Install_TextBox.Location = New System.Drawing.Point(30, 120)
                ' For a TextBox, AutoSize only governs the height, so the 300 px width set here
                ' stays in force. The box therefore reaches from x 30 to x 330, across the button
                ' column at x 225.
                Build_One_Key_Install_TextBox.Width = 300
                ' Dark gray sets this hint text apart from the white header labels and the
                ' turquoise entry labels.
                Build_One_Key_Install_TextBox.ForeColor = Color.DarkGray
                Build_One_Key_Install_TextBox.AutoSize = True
                Form1.Controls.Add(Build_One_Key_Install_TextBox)
                ' No Text is given, so the auto-sized check box shows only its box. Unlike the
                ' per-entry boxes, its Checked state is neither set nor cleared anywhere in this
                ' method.
                One_Key_Install_CheckBox.Name = "One_Key_Install_CheckBox"
                One_Key_Install_CheckBox.Location = New System.Drawing.Point(15, 100)
                One_Key_Install_CheckBox.AutoSize = True
                Form1.Controls.Add(One_Key_Install_CheckBox)
                ' Like the button's handler above, this check box handler gains one more
                ' subscription on each call made in one-key mode, so after three calls one click
                ' runs it three times.
                AddHandler One_Key_Install_CheckBox.Click, AddressOf One_Key_Install_CheckBox_Click
            End If
            ' Manual_Button is a local Label created anew on every call, so each call adds another
            ' label at the same point while earlier ones stay on the form. Being a Label, it
            ' raises Click but has no button frame or focus cue.
            Dim Manual_Button As New Label
            Manual_Button.Name = "Manual_Button"
            Manual_Button.Text = "Manual"
            Manual_Button.Font = New System.Drawing.Font("Arial", 10)
            Manual_Button.ForeColor = Color.White
            ' (650, 40) is level with the model label at (450, 40), 200 px to its right, so the
            ' header row reads model name first and then this link.
            Manual_Button.Location = New System.Drawing.Point(650, 40)
            Manual_Button.AutoSize = True
            Form1.Controls.Add(Manual_Button)
            ' The subscription goes on a brand-new label, so each label instance carries exactly
            ' one handler. Repeated clicks come from the extra label copies that later calls add,
            ' not from extra subscriptions on one label.
            AddHandler Manual_Button.Click, AddressOf Manual_Button_Click
            ' Do ... Loop Until tests at the bottom, so the body runs once more for the line that
            ' ends the loop: either OS_Name & "End" or Nothing at end of stream. Neither can match
            ' a driver pattern, since every pattern needs OS_Name followed directly by an
            ' underscore.
            Do
                ' Scan_Line is not local to this method. After the method returns it still holds
                ' the last line read: the end marker, Nothing, or the line that raised the
                ' exception.
                Scan_Line = reader.ReadLine()
                ' ReadLine returns Nothing at end of stream. The Like tests below treat Nothing as
                ' an empty string, so nothing matches on that last pass.
                Build_Model_Label = New Label

                ' A new model label is created on every pass of the loop, not once per call. A
                ' scan that reads 50 lines therefore leaves 50 model labels stacked at (450, 40),
                ' and Model_Name() is called 50 times.
                Build_Model_Label.Name = "Model_Label"
                Build_Model_Label.Text = "Model Name: " & Model_Name()
                Build_Model_Label.Font = New System.Drawing.Font("Arial", 10)
                ' The header labels share x 450 and step down 20 px each: model at y 40, version
                ' at y 60 and platform at y 80. The one-key row starts at y 100, just under them.
                Build_Model_Label.Location = New System.Drawing.Point(450, 40)
                Build_Model_Label.ForeColor = Color.White
                Build_Model_Label.AutoSize = True
                ' This add runs on every pass, including the final pass on the end marker or on
                ' Nothing.
                Form1.Controls.Add(Build_Model_Label)
                ' The version must be read before any driver line, because every driver offset
                ' below adds Len(Version_Name). Only the prefix is tested, so a matching line in
                ' any OS section counts, and each one replaces the value for the lines read after
                ' it.
                If Scan_Line Like "VersionName*" Then
                    ' Len("VersionName: ") is 13, the same number the Substring call below starts
                    ' from. The prefix text and both numbers have to change together, or the
                    ' version text gains or loses characters at its front.
                    SkipChar = Scan_Line.Length - Len("VersionName: ")
                    ' Starting at 13 with length SkipChar runs exactly to the end of the line.
                    ' Example: "VersionName: 1.02" is 17 characters, so SkipChar is 4 and
                    ' Version_Name becomes "1.02". A matching line shorter than 13 characters
                    ' gives a negative length, and Substring throws, which ends the scan.
                    Version_Name = Scan_Line.Substring(13, SkipChar)
                    ' A fresh label is made for each matching line. A file with two version lines
                    ' leaves two labels at (450, 60); the later one shows the newer value, which
                    ' is also the one that every later driver offset uses.
                    Build_Version_Label = New Label
                    Build_Version_Label.Name = "Version_Label"
                    Build_Version_Label.Text = "Driver DVD Version: " + Version_Name
                    Build_Version_Label.Font = New System.Drawing.Font("Arial", 10)
                    Build_Version_Label.ForeColor = Color.White
                    Build_Version_Label.Location = New System.Drawing.Point(450, 60)
                    Build_Version_Label.AutoSize = True
                    ' The label is added right after the version is parsed, so it shows the same
                    ' value that the driver offsets computed from this point on depend on.
                    Form1.Controls.Add(Build_Version_Label)
                End If
                ' Only the prefix is tested, as with VersionName. A matching line from any OS
                ' section sets Platform_Name and adds another platform label.
                If Scan_Line Like "ProductType*" Then
                    ' Drops the first 17 characters and keeps the rest. Example: a 25-character
                    ' line leaves 8 characters for Platform_Name. A matching line shorter than 17
                    ' characters gives a negative length, and Substring throws, which ends the
                    ' scan.
                    SkipChar = Scan_Line.Length - 17
                    ' Start 17 plus length SkipChar always equals Scan_Line.Length, so this keeps
                    ' everything from index 17 to the end of the line. Example: a 30-character
                    ' line leaves 13 characters.
                    Platform_Name = Scan_Line.Substring(17, SkipChar)
                    ' A new label is created for each matching line, so earlier platform labels
                    ' stay at (450, 80) alongside the newest one.
                    Build_Platform_Label = New Label
                    Build_Platform_Label.Name = "ProductType_Label"
                    Build_Platform_Label.Text = "Product_Type: " + Platform_Name
                    Build_Platform_Label.Font = New System.Drawing.Font("Arial", 10)
                    Build_Platform_Label.Location = New System.Drawing.Point(450, 80)
                    Build_Platform_Label.ForeColor = Color.White
                    Build_Platform_Label.AutoSize = True
                    Form1.Controls.Add(Build_Platform_Label)
                End If
                ' Every entry below has the same shape. First its *_Exist value must be exactly
                ' "1"; the pattern has no wildcards, so "01", " 1" or Nothing all fail. Then the
                ' line must start with OS_Name, an underscore and the key text. Like follows the
                ' file's Option Compare setting, which is binary, and so case-sensitive, unless
                ' set otherwise.
                If Intel_ChipsetItem_Exist Like "1" Then
                    ' OS_Name is concatenated into the pattern, so any *, ?, # or [ in it acts as
                    ' a wildcard, not a literal. The underscore right after OS_Name stops a longer
                    ' OS name that merely begins with this one from matching.
                    If Scan_Line Like OS_Name & "_Intel Chipset*" Then
                        ' Counted for every matching line. If a section lists the same key twice,
                        ' it is counted twice, and this entry's controls move to the second line's
                        ' position.
                        Driver_Count = Driver_Count + 1
                        ' The Like test above checks only the start of the line, but this offset
                        ' assumes the exact key text, one space after the colon, then "\Driver\",
                        ' then Version_Name. Example: a 5-character OS_Name, the 24-character key
                        ' text and a 4-character Version_Name give 33, so the stored path is
                        ' everything from index 33. A line shorter than the offset throws and ends
                        ' the scan. A line exactly that long leaves an empty path.
                        SkipChar = OS_Name.Length + Len("_Intel Chipset: \Driver\" & Version_Name)
                        ' Whatever follows the version text is kept as it is; nothing here checks
                        ' that it forms a usable path.
                        Path_Intel_Chipset = Scan_Line.Substring(SkipChar)
                        ' This call must stay ahead of the controls: the label, button and check
                        ' box all read Page_X and Page_Y after it.
                        Change_Location()
                        ' Name and Text are the same on every match, so a second matching line
                        ' changes only this label's Location and the stored path.
                        Build_Intel_Chipset_Label.Name = "Chipset_Label"
                        ' The caption is fixed. The path cut from the line is kept in its variable
                        ' for the row's handler code but is not shown anywhere in this row.
                        Build_Intel_Chipset_Label.Text = "Intel Chipset"
                        Build_Intel_Chipset_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Chipset_Label.ForeColor = Color.DarkTurquoise
                        ' This point anchors the whole row. The button is placed at (+195, -5)
                        ' from it and the check box at (-15, 0), so moving the row only needs
                        ' Page_X and Page_Y to change.
                        Build_Intel_Chipset_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Chipset_Label.AutoSize = True
                        ' The label is one module-level instance, so a repeated match or a repeat
                        ' call moves it instead of creating a second copy on the form.
                        Form1.Controls.Add(Build_Intel_Chipset_Label)
                        Build_Intel_ChipSet_Button.Name = "ChipSet_Button"
                        Build_Intel_ChipSet_Button.Text = "   "
                        ' Every install button in the list uses this same image resource; only the
                        ' handler attached to each button tells them apart.
                        Build_Intel_ChipSet_Button.Image = My.Resources.install
                        Build_Intel_ChipSet_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' The button sits 195 px right of the label's x and 5 px above its y.
                        ' Every entry uses these offsets, and so does the one-key button at (225,
                        ' 100), so change them together.
                        Build_Intel_ChipSet_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_ChipSet_Button.AutoSize = True
                        ' For a row anchored at (30, 160), this button lands at (225, 155), and
                        ' its larger 28-point caption makes it taller than the label beside it.
                        Form1.Controls.Add(Build_Intel_ChipSet_Button)
                        ' Each matching line adds another subscription to this module-level
                        ' button, even within one scan. Two matching lines in a section make a
                        ' single click run the handler twice, with the path from the later line.
                        AddHandler Build_Intel_ChipSet_Button.Click, AddressOf Intel_ChipSet_Button_Click
                        ' Check boxes exist only in one-key mode and sit 15 px left of the label,
                        ' at the label's y.
                        If OneKeyInstall_Flag = 1 Then
                            ' Like the label, the box keeps the same Name between matches; only
                            ' its Location and, when the run flag is 0, its Checked state are set
                            ' again.
                            Intel_Chipset_CheckBox.Name = "Chipset_CheckBox"
                            ' For a row anchored at (30, 160), the box sits at (15, 160), level
                            ' with the top of the label.
                            Intel_Chipset_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Chipset_CheckBox.AutoSize = True
                            ' Checked is set only when OneKeyInstallRun_Flag is 0 and is never
                            ' cleared here. On a later call the box keeps whatever state it
                            ' already had, including a user's uncheck.
                            If OneKeyInstallRun_Flag = 0 Then
                                ' With OneKeyInstallRun_Flag 0, each drawn box comes up ticked, so
                                ' every entry that has a box is selected by default the first time
                                ' the list is drawn.
                                Intel_Chipset_CheckBox.Checked = True
                            End If
                            ' The box is added after Checked has been set, so it appears already
                            ' in its final ticked or unticked state.
                            Form1.Controls.Add(Intel_Chipset_CheckBox)
                            AddHandler Intel_Chipset_CheckBox.Click, AddressOf Intel_Chipset_CheckBox_Click
                        End If
                    End If
                End If
                ' This entry gets no check box, even in one-key mode.
                If Intel_LANItem_Exist Like "1" Then
                    ' Under the default binary comparison the key's capitalisation must match the
                    ' file exactly. Some later keys in this method spell the same word as "Lan",
                    ' and those are matched only by their own entries.
                    If Scan_Line Like OS_Name & "_Intel LAN*" Then
                        ' Driver_Count is not local, and nothing in this method sets it back to
                        ' zero. A second call therefore adds its matches to the first call's
                        ' total: two calls over a section with 8 matching lines leave it 16
                        ' higher.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_Intel LAN: \Driver\" & Version_Name)
                        ' With the example offset 29, a 52-character line leaves its last 23
                        ' characters as the path. A line of exactly 29 characters leaves an empty
                        ' path, and a 28-character one throws.
                        Path_Intel_LAN = Scan_Line.Substring(SkipChar)
                        ' Change_Location runs once for each row drawn, so the number of rows
                        ' drawn earlier in the scan decides where this one lands, not the position
                        ' of the line in the file.
                        Change_Location()
                        Build_Intel_LAN_Label.Name = "LAN_Label"
                        ' Only the caption is fixed here; no text from the line itself is
                        ' displayed in this row.
                        Build_Intel_LAN_Label.Text = "Intel LAN"
                        Build_Intel_LAN_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_LAN_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_LAN_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_LAN_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_LAN_Label)
                        Build_Intel_LAN_Button.Name = "LAN_Button"
                        Build_Intel_LAN_Button.Text = "   "
                        Build_Intel_LAN_Button.Image = My.Resources.install
                        Build_Intel_LAN_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' Same (+195, -5) offset as every other row. With the row anchored at (30,
                        ' 200), the button is at (225, 195).
                        Build_Intel_LAN_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_LAN_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_LAN_Button)
                        AddHandler Build_Intel_LAN_Button.Click, AddressOf Intel_LAN_Button_Click
                    End If
                End If
                ' The LAN keys do not overlap: entries whose keys start with other words need
                ' those words right after the underscore.
                If Realtek_LANItem_Exist Like "1" Then
                    ' Unlike the first LAN row, this one takes part in one-key selection through
                    ' the check box below, so in one-key mode it appears with a box at its left.
                    If Scan_Line Like OS_Name & "_Realtek LAN*" Then
                        ' The count is raised before the Substring call. A matching line that is
                        ' too short has already added one to Driver_Count when the exception ends
                        ' the scan.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 22-character key text puts the
                        ' path at index 31.
                        SkipChar = OS_Name.Length + Len("_Realtek LAN: \Driver\" & Version_Name)
                        ' With the example offset 31, a 60-character line leaves a 29-character
                        ' path.
                        Path_Realtek_LAN = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_LAN_Label.Name = "Realtek_LAN_Label"
                        Build_Realtek_LAN_Label.Text = "Realtek LAN"
                        Build_Realtek_LAN_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_LAN_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_LAN_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_LAN_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_LAN_Label)

                        Build_Realtek_LAN_Button.Name = "Realtek_LAN_Button"
                        Build_Realtek_LAN_Button.Text = "   "
                        Build_Realtek_LAN_Button.Image = My.Resources.install
                        Build_Realtek_LAN_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 240), this button lands at (225, 235).
                        Build_Realtek_LAN_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_LAN_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_LAN_Button)
                        AddHandler Build_Realtek_LAN_Button.Click, AddressOf Realtek_LAN_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            ' The box's Name drops the vendor word that its label's and button's
                            ' Names carry. Code that looks controls up by Name must use these
                            ' exact strings.
                            Realtek_LAN_CheckBox.Name = "LAN_CheckBox"
                            Realtek_LAN_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Realtek_LAN_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Realtek_LAN_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Realtek_LAN_CheckBox)
                            AddHandler Realtek_LAN_CheckBox.Click, AddressOf Realtek_LAN_CheckBox_Click
                        End If
                    End If
                End If
                ' Its check box was enabled or disabled by Brix_Flag at the top of this method.
                If Intel_AHCIItem_Exist Like "1" Then
                    ' The separate RAID key that also contains the word AHCI starts with a
                    ' different word after the vendor, so its lines never reach this entry.
                    If Scan_Line Like OS_Name & "_Intel AHCI*" Then
                        ' The count is raised whether or not Brix_Flag disabled this row's check
                        ' box; the flag affects only the box, not the matching, the count or the
                        ' button.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 21-character key text puts the
                        ' path at index 30.
                        SkipChar = OS_Name.Length + Len("_Intel AHCI: \Driver\" & Version_Name)
                        ' With the example offset 30, a 48-character line leaves an 18-character
                        ' path.
                        Path_Intel_AHCI = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_AHCI_Label.Name = "AHCI_Label"
                        Build_Intel_AHCI_Label.Text = "Intel AHCI"
                        Build_Intel_AHCI_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_AHCI_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_AHCI_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_AHCI_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_AHCI_Label)
                        Build_Intel_AHCI_Button.Name = "AHCI_Button"
                        Build_Intel_AHCI_Button.Text = "   "
                        Build_Intel_AHCI_Button.Image = My.Resources.install
                        Build_Intel_AHCI_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_AHCI_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_AHCI_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_AHCI_Button)
                        ' The button stays fully usable when Brix_Flag 0 disables the check box;
                        ' only the box is affected.
                        AddHandler Build_Intel_AHCI_Button.Click, AddressOf Intel_AHCI_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            ' The box is added even when Brix_Flag 0 disabled it at the top. It
                            ' then shows but cannot be changed, and it keeps its Checked state.
                            Intel_AHCI_CheckBox.Name = "AHCI_CheckBox"
                            Intel_AHCI_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_AHCI_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                ' Setting Checked works on a disabled box, so with Brix_Flag 0 and
                                ' the run flag 0 this box appears ticked but greyed out.
                                Intel_AHCI_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_AHCI_CheckBox)
                            ' A disabled check box does not raise Click from the mouse, so this
                            ' handler stays idle until Brix_Flag 1 enables the box on a later
                            ' call.
                            AddHandler Intel_AHCI_CheckBox.Click, AddressOf Intel_AHCI_CheckBox_Click
                        End If
                    End If
                End If
                ' The key needs the vendor word right after the underscore, so it does not overlap
                ' the AHCI entry above.
                If Realtek_AHCIItem_Exist Like "1" Then
                    ' This row's check box is not among those switched on or off at the top, so
                    ' Brix_Flag has no effect on it; it stays clickable in one-key mode.
                    If Scan_Line Like OS_Name & "_Realtek AHCI*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 23-character key text puts the
                        ' path at index 32.
                        SkipChar = OS_Name.Length + Len("_Realtek AHCI: \Driver\" & Version_Name)
                        ' With the example offset 32, a 50-character line leaves an 18-character
                        ' path.
                        Path_Realtek_AHCI = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_AHCI_Label.Name = "Realtek_AHCI_Label"
                        Build_Realtek_AHCI_Label.Text = "Realtek AHCI"
                        Build_Realtek_AHCI_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_AHCI_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_AHCI_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_AHCI_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_AHCI_Label)
                        Build_Realtek_AHCI_Button.Name = "Realtek_AHCI_Button"
                        Build_Realtek_AHCI_Button.Text = "   "
                        Build_Realtek_AHCI_Button.Image = My.Resources.install
                        Build_Realtek_AHCI_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 280), this button lands at (225, 275).
                        Build_Realtek_AHCI_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_AHCI_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_AHCI_Button)
                        AddHandler Build_Realtek_AHCI_Button.Click, AddressOf Realtek_AHCI_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            ' The Name carries the vendor prefix, which keeps it distinct from the
                            ' other AHCI box named "AHCI_CheckBox".
                            Realtek_AHCI_CheckBox.Name = "Realtek_AHCI_CheckBox"
                            Realtek_AHCI_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Realtek_AHCI_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Realtek_AHCI_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Realtek_AHCI_CheckBox)
                            AddHandler Realtek_AHCI_CheckBox.Click, AddressOf Realtek_AHCI_CheckBox_Click
                        End If
                    End If
                End If
                ' The Utility entry below is guarded by this same flag, so setting it to "1"
                ' allows both rows. The flag cannot allow one of them without the other.
                If Intel_SATA_RAIDItem_Exist Like "1" Then
                    ' The colon right after the key keeps this entry from also taking the Utility
                    ' line, whose key starts with the same words.
                    If Scan_Line Like OS_Name & "_Intel SATA RAID:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 26-character key text puts the
                        ' path at index 35.
                        SkipChar = OS_Name.Length + Len("_Intel SATA RAID: \Driver\" & Version_Name)
                        ' With the example offset 35, a 60-character line leaves a 25-character
                        ' path.
                        Path_Intel_SATA_RAID = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_SATA_RAID_Label.Name = "Intel_SATA_RAID_Label"
                        Build_Intel_SATA_RAID_Label.Text = "Intel SATA RAID"
                        Build_Intel_SATA_RAID_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_SATA_RAID_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_SATA_RAID_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_SATA_RAID_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SATA_RAID_Label)
                        Build_Intel_SATA_RAID_Button.Name = "Intel_SATA_RAID_Button"
                        Build_Intel_SATA_RAID_Button.Text = "   "
                        Build_Intel_SATA_RAID_Button.Image = My.Resources.install
                        Build_Intel_SATA_RAID_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 320), this button lands at (225, 315).
                        Build_Intel_SATA_RAID_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_SATA_RAID_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SATA_RAID_Button)
                        AddHandler Build_Intel_SATA_RAID_Button.Click, AddressOf Intel_SATA_RAID_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            ' As with the AHCI box, Brix_Flag at the top decides whether this box
                            ' can be changed; it is added either way.
                            Intel_SATA_RAID_CheckBox.Name = "Intel_SATA_RAID_CheckBox"
                            Intel_SATA_RAID_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_SATA_RAID_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_SATA_RAID_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_SATA_RAID_CheckBox)
                            AddHandler Intel_SATA_RAID_CheckBox.Click, AddressOf Intel_SATA_RAID_CheckBox_Click
                        End If
                    End If
                End If
                ' Guarded by the same flag as the RAID entry above; the Utility entry has no
                ' separate flag. The Utility line fails the RAID pattern because of that pattern's
                ' colon, so each line is drawn by only one of the two entries.
                If Intel_SATA_RAIDItem_Exist Like "1" Then
                    ' This takes the Utility line, which the RAID pattern's colon rejects. A line
                    ' with the plain RAID key fails here, because " Utility" must follow the
                    ' shared words.
                    If Scan_Line Like OS_Name & "_Intel SATA RAID Utility*" Then
                        ' A section with both keys raises Driver_Count twice, once in each entry,
                        ' and draws two rows.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 34-character key text puts the
                        ' path at index 43. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Intel SATA RAID Utility: \Driver\" & Version_Name)
                        ' With the example offset 43, a 60-character line leaves a 17-character
                        ' path.
                        Path_Intel_SATA_RAID_Uty = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_SATA_RAID_Uty_Label.Name = "Intel_SATA_RAID_Uty_Label"
                        Build_Intel_SATA_RAID_Uty_Label.Text = "Intel SATA RAID Utility"
                        Build_Intel_SATA_RAID_Uty_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_SATA_RAID_Uty_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_SATA_RAID_Uty_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_SATA_RAID_Uty_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SATA_RAID_Uty_Label)
                        Build_Intel_SATA_RAID_Uty_Button.Name = "Intel_SATA_RAID_Uty_Button"
                        Build_Intel_SATA_RAID_Uty_Button.Text = "   "
                        Build_Intel_SATA_RAID_Uty_Button.Image = My.Resources.install
                        Build_Intel_SATA_RAID_Uty_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_SATA_RAID_Uty_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_SATA_RAID_Uty_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SATA_RAID_Uty_Button)
                        ' There is no check box for this row, so in one-key mode it is drawn with
                        ' only its label and button.
                        AddHandler Build_Intel_SATA_RAID_Uty_Button.Click, AddressOf Intel_SATA_RAID_Uty_Button_Click
                    End If
                End If
                ' This entry also places a text box under its label.
                If Intel_VGAItem_Exist Like "1" Then
                    ' This is one of the rows that also places a text box. The extra control is
                    ' placed from the same anchor as the label, so it moves with the row.
                    If Scan_Line Like OS_Name & "_Intel VGA*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_Intel VGA: \Driver\" & Version_Name)
                        ' With the example offset 29, a 44-character line leaves a 15-character
                        ' path.
                        Path_Intel_VGA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_VGA_Label.Name = "VGA_Label"
                        Build_Intel_VGA_Label.Text = "Intel VGA"
                        Build_Intel_VGA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_VGA_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_VGA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_VGA_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_VGA_Label)
                        Build_Intel_VGA_Button.Name = "VGA_Button"
                        Build_Intel_VGA_Button.Text = "   "
                        Build_Intel_VGA_Button.Image = My.Resources.install
                        Build_Intel_VGA_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_VGA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_VGA_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_VGA_Button)
                        ' For a row anchored at (30, 360), this button is at (225, 355), and the
                        ' text box below goes to (30, 380).
                        AddHandler Build_Intel_VGA_Button.Click, AddressOf Intel_VGA_Button_Click

                        ' Placed 20 px below the label. Its Text is not set in this method, so it
                        ' shows whatever text it already holds.
                        Build_Intel_VGA_TextBox.Font = New System.Drawing.Font("Arial", 10)
                        ' The box starts at the label's x and, being 300 px wide, runs to Page_X +
                        ' 300, past the button column at Page_X + 195.
                        Build_Intel_VGA_TextBox.Location = New System.Drawing.Point(Page_X, Page_Y + 20)
                        Build_Intel_VGA_TextBox.Width = 300
                        Build_Intel_VGA_TextBox.AutoSize = True
                        ' Dark gray matches the one-key hint box, setting the box apart from the
                        ' turquoise label above it.
                        Build_Intel_VGA_TextBox.ForeColor = Color.DarkGray
                        Form1.Controls.Add(Build_Intel_VGA_TextBox)
                        If OneKeyInstall_Flag = 1 Then
                            Intel_VGA_CheckBox.Name = "Intel_CheckBox"
                            Intel_VGA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_VGA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                ' As in the other rows, a box is ticked only on a run-flag-0 draw;
                                ' a user's untick survives later calls.
                                Intel_VGA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_VGA_CheckBox)
                            AddHandler Intel_VGA_CheckBox.Click, AddressOf Intel_VGA_CheckBox_Click
                        End If
                    End If
                End If
                ' Only one VGA key can match a given line, since each pattern fixes the words
                ' right after the underscore.
                If Aspeed_VGAItem_Exist Like "1" Then
                    ' There is no text box in this row, unlike the VGA entry above; the row is
                    ' just label, button and, in one-key mode, check box.
                    If Scan_Line Like OS_Name & "_Aspeed VGA*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 21-character key text puts the
                        ' path at index 30.
                        SkipChar = OS_Name.Length + Len("_Aspeed VGA: \Driver\" & Version_Name)
                        ' With the example offset 30, a 40-character line leaves a 10-character
                        ' path.
                        Path_Aspeed_VGA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Aspeed_VGA_Label.Name = "Aspeed_VGA_Label"
                        Build_Aspeed_VGA_Label.Text = "Aspeed VGA"
                        Build_Aspeed_VGA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Aspeed_VGA_Label.ForeColor = Color.DarkTurquoise
                        Build_Aspeed_VGA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Aspeed_VGA_Label.AutoSize = True
                        Form1.Controls.Add(Build_Aspeed_VGA_Label)

                        Build_Aspeed_VGA_Button.Name = "Aspeed_VGA_Button"
                        Build_Aspeed_VGA_Button.Text = "   "
                        Build_Aspeed_VGA_Button.Image = My.Resources.install
                        Build_Aspeed_VGA_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 400), this button lands at (225, 395).
                        Build_Aspeed_VGA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Aspeed_VGA_Button.AutoSize = True
                        Form1.Controls.Add(Build_Aspeed_VGA_Button)
                        AddHandler Build_Aspeed_VGA_Button.Click, AddressOf Aspeed_VGA_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            ' The Name drops the VGA word that the label's and button's Names
                            ' carry.
                            Aspeed_VGA_CheckBox.Name = "Aspeed_CheckBox"
                            Aspeed_VGA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Aspeed_VGA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Aspeed_VGA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Aspeed_VGA_CheckBox)
                            AddHandler Aspeed_VGA_CheckBox.Click, AddressOf Aspeed_VGA_CheckBox_Click
                        End If
                    End If
                End If
                ' The "." in the key is a literal for Like; only *, ?, # and [ are special.
                If Intel_USB3Item_Exist Like "1" Then
                    ' The pattern needs exactly one space between "USB" and "3.0", the same
                    ' spacing the offset text uses, so the match and the cut agree on the key's
                    ' length.
                    If Scan_Line Like OS_Name & "_Intel USB 3.0*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 24-character key text puts the
                        ' path at index 33.
                        SkipChar = OS_Name.Length + Len("_Intel USB 3.0: \Driver\" & Version_Name)
                        ' With the example offset 33, a 58-character line leaves a 25-character
                        ' path.
                        Path_Intel_USB3 = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_USB3_Label.Name = "Intel_USB3_Label"
                        Build_Intel_USB3_Label.Text = "Intel USB 3.0"
                        Build_Intel_USB3_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_USB3_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_USB3_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_USB3_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_USB3_Label)
                        Build_Intel_USB3_Button.Name = "Intel_USB3_Button"
                        Build_Intel_USB3_Button.Text = "   "
                        Build_Intel_USB3_Button.Image = My.Resources.install
                        Build_Intel_USB3_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 440), this button lands at (225, 435).
                        Build_Intel_USB3_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_USB3_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_USB3_Button)
                        AddHandler Build_Intel_USB3_Button.Click, AddressOf Intel_USB3_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_USB3_CheckBox.Name = "Intel_USB3_CheckBox"
                            Intel_USB3_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_USB3_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                ' The box is ticked only when the run flag is 0, as in every row.
                                Intel_USB3_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_USB3_CheckBox)
                            AddHandler Intel_USB3_CheckBox.Click, AddressOf Intel_USB3_CheckBox_Click
                        End If
                    End If
                End If
                ' Same shape as the USB entry above; its key differs in the first word, so the two
                ' cannot take the same line.
                If Etron_USB3Item_Exist Like "1" Then
                    ' Nothing in the pattern ties this row to the USB row above. With both flags
                    ' "1", a section can draw both rows, one per key.
                    If Scan_Line Like OS_Name & "_Etron USB 3.0*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 24-character key text puts the
                        ' path at index 33.
                        SkipChar = OS_Name.Length + Len("_Etron USB 3.0: \Driver\" & Version_Name)
                        ' With the example offset 33, the same as the USB entry above, since both
                        ' key texts are 24 characters long.
                        Path_Etron_USB3 = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Etron_USB3_Label.Name = "Etron_USB3_Label"
                        Build_Etron_USB3_Label.Text = "Etron USB 3.0"
                        Build_Etron_USB3_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Etron_USB3_Label.ForeColor = Color.DarkTurquoise
                        Build_Etron_USB3_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Etron_USB3_Label.AutoSize = True
                        Form1.Controls.Add(Build_Etron_USB3_Label)
                        Build_Etron_USB3_Button.Name = "Etron_USB3_Button"
                        Build_Etron_USB3_Button.Text = "   "
                        Build_Etron_USB3_Button.Image = My.Resources.install
                        Build_Etron_USB3_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 480), this button lands at (225, 475).
                        Build_Etron_USB3_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Etron_USB3_Button.AutoSize = True
                        Form1.Controls.Add(Build_Etron_USB3_Button)
                        AddHandler Build_Etron_USB3_Button.Click, AddressOf Etron_USB3_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Etron_USB3_CheckBox.Name = "Etron_USB3_CheckBox"
                            Etron_USB3_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Etron_USB3_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Etron_USB3_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Etron_USB3_CheckBox)
                            AddHandler Etron_USB3_CheckBox.Click, AddressOf Etron_USB3_CheckBox_Click
                        End If
                    End If
                End If

                ' Shown only when the audio flag is "0". The non-SPS ME branch used when Brix_Flag
                ' is not 1 needs that flag to be "1". Outside Brix_Flag 1, the audio flag
                ' therefore decides which of the two ME entries can appear.
                If Intel_ME_SPS_driverItem_Exist Like "1" AndAlso Realtek_AudioItem_Exist Like "0" Then
                    ' "*SPS*" is tested against the whole line. Any line starting with the ME key
                    ' that contains "SPS" anywhere qualifies, even one whose key text is not as
                    ' long as the key used for the offset.
                    If Scan_Line Like OS_Name & "_Intel ME driver*" And Scan_Line Like "*SPS*" Then
                        ' This entry and the non-SPS ME entries below split the ME lines between
                        ' them. A line with SPS in it can only be drawn here, and then only if its
                        ' key continues with " driver"; a line without SPS can only be drawn
                        ' below.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 40-character key text puts the
                        ' path at index 49. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Intel ME driver (SPS support): \Driver\" & Version_Name)
                        ' With the example offset 49, a 70-character line leaves a 21-character
                        ' path. A qualifying line shorter than 49 characters throws.
                        Path_Intel_ME_SPS = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_ME_SPS_Label.Name = "Intel_ME_SPS_Label"
                        Build_Intel_ME_SPS_Label.Text = "Intel ME SPS"
                        Build_Intel_ME_SPS_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_ME_SPS_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_ME_SPS_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_ME_SPS_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_ME_SPS_Label)
                        Build_Intel_ME_SPS_Button.Name = "Intel_ME_SPS_Button"
                        Build_Intel_ME_SPS_Button.Text = "   "
                        Build_Intel_ME_SPS_Button.Image = My.Resources.install
                        Build_Intel_ME_SPS_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 520), this button lands at (225, 515).
                        Build_Intel_ME_SPS_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_ME_SPS_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_ME_SPS_Button)
                        AddHandler Build_Intel_ME_SPS_Button.Click, AddressOf Intel_ME_SPS_Button_Click
                    End If
                End If


                ' With Brix_Flag 1 only the ME flag is needed. Any other Brix_Flag value also
                ' requires the audio flag to be "1". Apart from that, the two branches draw
                ' identically.
                If Brix_Flag = 1 Then
                    ' With Brix_Flag 1 this entry and the SPS entry above can both draw in one
                    ' scan, one from a non-SPS line and one from an SPS line, provided the audio
                    ' flag is "0" for the SPS entry.
                    If Intel_ME_driverItem_Exist Like "1" Then
                        ' This reads as (Scan_Line Like "*SPS*") = False, because Like and = share
                        ' precedence and group left to right, and And binds looser than both. The
                        ' result is every line that starts with the ME key and has no "SPS"
                        ' anywhere in it, the path included.
                        If Scan_Line Like OS_Name & "_Intel ME*" And Scan_Line Like "*SPS*" = False Then
                            ' Counted before the CPU test below. A line rejected by that test
                            ' still adds one to Driver_Count but draws nothing.
                            Driver_Count = Driver_Count + 1
                            ' When CPU_Info contains this CPU-family word, only ME lines that
                            ' carry the same word are drawn, and their offset uses the longer key
                            ' text. Otherwise only ME lines without the word are drawn, using the
                            ' short key. Each line therefore serves one kind of CPU.
                            If CPU_Info Like "*Celeron*" Then
                                ' CPU_Info is read here but not assigned anywhere in this method,
                                ' so it must already hold the CPU description when the scan
                                ' reaches an ME line.
                                If Scan_Line Like "*Celeron*" Then
                                    ' With the 5- and 4-character example, the 44-character key
                                    ' text puts the path at index 53.
                                    SkipChar = OS_Name.Length + Len("_Intel ME driver (For Celeron CPU): \Driver\" & Version_Name)
                                    ' Both CPU branches, in both Brix_Flag branches, write this
                                    ' one path variable and move the same label and button. When
                                    ' several ME lines qualify, the last one read decides the path
                                    ' and the row's position.
                                    Path_Intel_ME = Scan_Line.Substring(SkipChar)
                                    ' Change_Location runs only when the CPU test draws the row. A
                                    ' counted but rejected line does not take a position.
                                    Change_Location()
                                    Build_Intel_ME_Label.Name = "Intel_ME_Label"
                                    Build_Intel_ME_Label.Text = "Intel ME"
                                    Build_Intel_ME_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                                    Build_Intel_ME_Label.ForeColor = Color.DarkTurquoise
                                    Build_Intel_ME_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                                    Build_Intel_ME_Label.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Label)

                                    Build_Intel_ME_Button.Name = "Intel_ME_Button"
                                    Build_Intel_ME_Button.Text = "   "
                                    Build_Intel_ME_Button.Image = My.Resources.install
                                    Build_Intel_ME_Button.Font = New System.Drawing.Font("Arial", 28)
                                    Build_Intel_ME_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                                    Build_Intel_ME_Button.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Button)
                                    ' Every drawn ME line, in whichever branch, adds one more
                                    ' subscription of the same handler to this shared button.
                                    AddHandler Build_Intel_ME_Button.Click, AddressOf Intel_ME_Button_Click
                                    If OneKeyInstall_Flag = 1 Then
                                        Intel_ME_CheckBox.Name = "Intel_ME_CheckBox"
                                        Intel_ME_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                                        Intel_ME_CheckBox.AutoSize = True
                                        If OneKeyInstallRun_Flag = 0 Then
                                            ' The ME box is shared by all four drawing paths, so
                                            ' it is ticked the same way whichever path drew it.
                                            Intel_ME_CheckBox.Checked = True
                                        End If
                                        Form1.Controls.Add(Intel_ME_CheckBox)
                                        AddHandler Intel_ME_CheckBox.Click, AddressOf Intel_ME_CheckBox_Click
                                    End If
                                End If
                            Else
                                ' With the 5- and 4-character example, the 19-character key text
                                ' puts the path at index 28. A non-SPS line with extra words after
                                ' the ME key is cut inside those words, and the rest of the key
                                ' text stays at the front of the path.
                                If Not Scan_Line Like "*Celeron*" Then
                                    ' Like binds tighter than Not, so the test just above negates
                                    ' the whole Like result.
                                    SkipChar = OS_Name.Length + Len("_Intel ME: \Driver\" & Version_Name)
                                    ' With the example offset 28, a 45-character line leaves a
                                    ' 17-character path.
                                    Path_Intel_ME = Scan_Line.Substring(SkipChar)
                                    Change_Location()
                                    Build_Intel_ME_Label.Name = "Intel_ME_Label"
                                    Build_Intel_ME_Label.Text = "Intel ME"
                                    Build_Intel_ME_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                                    Build_Intel_ME_Label.ForeColor = Color.DarkTurquoise
                                    Build_Intel_ME_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                                    Build_Intel_ME_Label.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Label)

                                    Build_Intel_ME_Button.Name = "Intel_ME_Button"
                                    Build_Intel_ME_Button.Text = "   "
                                    Build_Intel_ME_Button.Image = My.Resources.install
                                    Build_Intel_ME_Button.Font = New System.Drawing.Font("Arial", 28)
                                    ' For a row anchored at (30, 560), this button lands at (225,
                                    ' 555).
                                    Build_Intel_ME_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                                    Build_Intel_ME_Button.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Button)
                                    AddHandler Build_Intel_ME_Button.Click, AddressOf Intel_ME_Button_Click
                                    If OneKeyInstall_Flag = 1 Then
                                        Intel_ME_CheckBox.Name = "Intel_ME_CheckBox"
                                        Intel_ME_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                                        Intel_ME_CheckBox.AutoSize = True
                                        If OneKeyInstallRun_Flag = 0 Then
                                            Intel_ME_CheckBox.Checked = True
                                        End If
                                        Form1.Controls.Add(Intel_ME_CheckBox)
                                        AddHandler Intel_ME_CheckBox.Click, AddressOf Intel_ME_CheckBox_Click
                                    End If
                                End If
                            End If
                        End If
                    End If
                Else
                    ' Same drawing as the Brix_Flag 1 branch, but the audio flag must also be "1".
                    If Intel_ME_driverItem_Exist Like "1" AndAlso Realtek_AudioItem_Exist Like "1" Then
                        ' Same non-SPS test as the branch above, with the same precedence.
                        If Scan_Line Like OS_Name & "_Intel ME*" And Scan_Line Like "*SPS*" = False Then
                            ' Counted before the CPU test, as in the branch above.
                            Driver_Count = Driver_Count + 1
                            ' Same CPU-family split as the branch above.
                            If CPU_Info Like "*Celeron*" Then
                                ' Everything from here to the end of this If matches the Brix_Flag
                                ' 1 code statement for statement, so any change to ME drawing has
                                ' to be made in both places.
                                If Scan_Line Like "*Celeron*" Then
                                    ' With the 5- and 4-character example, the 44-character key
                                    ' text puts the path at index 53.
                                    SkipChar = OS_Name.Length + Len("_Intel ME driver (For Celeron CPU): \Driver\" & Version_Name)
                                    ' With the example offset 53, a 70-character line leaves a
                                    ' 17-character path; a qualifying line shorter than 53
                                    ' characters throws.
                                    Path_Intel_ME = Scan_Line.Substring(SkipChar)
                                    Change_Location()
                                    Build_Intel_ME_Label.Name = "Intel_ME_Label"
                                    Build_Intel_ME_Label.Text = "Intel ME"
                                    Build_Intel_ME_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                                    Build_Intel_ME_Label.ForeColor = Color.DarkTurquoise
                                    Build_Intel_ME_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                                    Build_Intel_ME_Label.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Label)

                                    Build_Intel_ME_Button.Name = "Intel_ME_Button"
                                    Build_Intel_ME_Button.Text = "   "
                                    Build_Intel_ME_Button.Image = My.Resources.install
                                    Build_Intel_ME_Button.Font = New System.Drawing.Font("Arial", 28)
                                    Build_Intel_ME_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                                    Build_Intel_ME_Button.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Button)
                                    AddHandler Build_Intel_ME_Button.Click, AddressOf Intel_ME_Button_Click
                                    If OneKeyInstall_Flag = 1 Then
                                        Intel_ME_CheckBox.Name = "Intel_ME_CheckBox"
                                        Intel_ME_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                                        Intel_ME_CheckBox.AutoSize = True
                                        If OneKeyInstallRun_Flag = 0 Then
                                            Intel_ME_CheckBox.Checked = True
                                        End If
                                        Form1.Controls.Add(Intel_ME_CheckBox)
                                        AddHandler Intel_ME_CheckBox.Click, AddressOf Intel_ME_CheckBox_Click
                                    End If
                                End If
                            Else
                                ' Not again negates the whole Like result, as in the other branch.
                                If Not Scan_Line Like "*Celeron*" Then
                                    ' With the 5- and 4-character example, the 19-character key
                                    ' text puts the path at index 28.
                                    SkipChar = OS_Name.Length + Len("_Intel ME: \Driver\" & Version_Name)
                                    ' With the example offset 28, a 30-character line leaves only
                                    ' 2 characters of path.
                                    Path_Intel_ME = Scan_Line.Substring(SkipChar)
                                    Change_Location()
                                    Build_Intel_ME_Label.Name = "Intel_ME_Label"
                                    Build_Intel_ME_Label.Text = "Intel ME"
                                    Build_Intel_ME_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                                    Build_Intel_ME_Label.ForeColor = Color.DarkTurquoise
                                    Build_Intel_ME_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                                    Build_Intel_ME_Label.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Label)
                                    Build_Intel_ME_Button.Name = "Intel_ME_Button"
                                    Build_Intel_ME_Button.Text = "   "
                                    Build_Intel_ME_Button.Image = My.Resources.install
                                    Build_Intel_ME_Button.Font = New System.Drawing.Font("Arial", 28)
                                    Build_Intel_ME_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                                    Build_Intel_ME_Button.AutoSize = True
                                    Form1.Controls.Add(Build_Intel_ME_Button)
                                    AddHandler Build_Intel_ME_Button.Click, AddressOf Intel_ME_Button_Click
                                    If OneKeyInstall_Flag = 1 Then
                                        Intel_ME_CheckBox.Name = "Intel_ME_CheckBox"
                                        Intel_ME_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                                        Intel_ME_CheckBox.AutoSize = True
                                        If OneKeyInstallRun_Flag = 0 Then
                                            Intel_ME_CheckBox.Checked = True
                                        End If
                                        Form1.Controls.Add(Intel_ME_CheckBox)
                                        AddHandler Intel_ME_CheckBox.Click, AddressOf Intel_ME_CheckBox_Click
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If

                ' The colon keeps the Utility line, whose key starts with the same words, out of
                ' this entry.
                If Mar_RAIDItem_Exist Like "1" Then
                    ' The word after the vendor is mixed-case here; under binary comparison the
                    ' file must use the same capitalisation for the line to match.
                    If Scan_Line Like OS_Name & "_Marvell Raid:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 23-character key text puts the
                        ' path at index 32. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Marvell Raid: \Driver\" & Version_Name)
                        ' With the example offset 32, a 52-character line leaves a 20-character
                        ' path.
                        Path_Marvell_RAID = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Marvell_RAID_Label.Name = "Marvell_RAID_Label"
                        Build_Marvell_RAID_Label.Text = "Marvell Raid"
                        Build_Marvell_RAID_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Marvell_RAID_Label.ForeColor = Color.DarkTurquoise
                        Build_Marvell_RAID_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Marvell_RAID_Label.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_RAID_Label)
                        Build_Marvell_RAID_Button.Name = "Marvell_RAID_Button"
                        Build_Marvell_RAID_Button.Text = "   "
                        Build_Marvell_RAID_Button.Image = My.Resources.install
                        Build_Marvell_RAID_Button.Font = New System.Drawing.Font("Arial", 28)

                        ' For a row anchored at (30, 600), this button lands at (225, 595).
                        Build_Marvell_RAID_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Marvell_RAID_Button.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_RAID_Button)
                        AddHandler Build_Marvell_RAID_Button.Click, AddressOf Marvell_RAID_Button_Click
                    End If
                End If

                ' The colon requires the key to end right there, so a longer key starting with the
                ' same words is not taken.
                If Mar_SATAItem_Exist Like "1" Then
                    ' The vendor word matches the RAID key above but the next word differs, so a
                    ' SATA line never reaches the RAID entry, and the reverse holds too.
                    If Scan_Line Like OS_Name & "_Marvell SATA:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 23-character key text puts the
                        ' path at index 32.
                        SkipChar = OS_Name.Length + Len("_Marvell SATA: \Driver\" & Version_Name)
                        ' With the example offset 32, the same as the RAID entry, since both key
                        ' texts are 23 characters long.
                        Path_Marvell_SATA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Marvell_SATA_Label.Name = "Marvell_SATA_Label"
                        Build_Marvell_SATA_Label.Text = "Marvell SATA"
                        Build_Marvell_SATA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Marvell_SATA_Label.ForeColor = Color.DarkTurquoise
                        Build_Marvell_SATA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Marvell_SATA_Label.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_SATA_Label)
                        Build_Marvell_SATA_Button.Name = "Marvell_SATA_Button"
                        Build_Marvell_SATA_Button.Text = "   "
                        Build_Marvell_SATA_Button.Image = My.Resources.install
                        Build_Marvell_SATA_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Marvell_SATA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Marvell_SATA_Button.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_SATA_Button)
                        AddHandler Build_Marvell_SATA_Button.Click, AddressOf Marvell_SATA_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Mar_SATA_CheckBox.Name = "Mar_SATA_CheckBox"
                            Mar_SATA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Mar_SATA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                ' The box is ticked only when the run flag is 0, as in every row.
                                Mar_SATA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Mar_SATA_CheckBox)
                            AddHandler Mar_SATA_CheckBox.Click, AddressOf Mar_SATA_CheckBox_Click
                        End If
                    End If
                End If

                ' Takes the Utility lines that the RAID entry above skips because of its colon.
                If Mar_RAID_UtilityItem_Exist Like "1" Then
                    ' This pattern requires " Utility" after the shared words, so a line with the
                    ' plain RAID key never matches here.
                    If Scan_Line Like OS_Name & "_Marvell Raid Utility*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 31-character key text puts the
                        ' path at index 40. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Marvell Raid Utility: \Driver\" & Version_Name)
                        ' With the example offset 40, a 55-character line leaves a 15-character
                        ' path.
                        Path_Marvell_RAID_Uty = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Marvell_RAID_Uty_Label.Name = "Marvell_RAID_Uty_Label"
                        Build_Marvell_RAID_Uty_Label.Text = "Marvell Raid Utility"
                        Build_Marvell_RAID_Uty_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Marvell_RAID_Uty_Label.ForeColor = Color.DarkTurquoise
                        Build_Marvell_RAID_Uty_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Marvell_RAID_Uty_Label.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_RAID_Uty_Label)

                        Build_Marvell_RAID_Uty_Button.Name = "Marvell_RAID_Uty_Button"
                        Build_Marvell_RAID_Uty_Button.Text = "   "
                        Build_Marvell_RAID_Uty_Button.Image = My.Resources.install
                        Build_Marvell_RAID_Uty_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Marvell_RAID_Uty_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Marvell_RAID_Uty_Button.AutoSize = True
                        Form1.Controls.Add(Build_Marvell_RAID_Uty_Button)
                        AddHandler Build_Marvell_RAID_Uty_Button.Click, AddressOf Marvell_RAID_Uty_Button_Click

                    End If

                End If
                ' The colon keeps the Utility line out of this entry.
                If Intel_SAS_RAIDItem_Exist Like "1" Then
                    ' The third letter of the word after the vendor separates this key from the
                    ' SATA RAID keys, so none of those lines come here.
                    If Scan_Line Like OS_Name & "_Intel SAS RAID:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 25-character key text puts the
                        ' path at index 34. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Intel SAS RAID: \Driver\" & Version_Name)
                        ' With the example offset 34, a 50-character line leaves a 16-character
                        ' path.
                        Path_Intel_SAS_RAID = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_SAS_Label.Name = "Intel_SAS_RAID_Label"
                        Build_Intel_SAS_Label.Text = "Intel SAS RAID"
                        Build_Intel_SAS_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_SAS_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_SAS_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_SAS_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SAS_Label)
                        Build_Intel_SAS_Button.Name = "Intel_SAS_RAID_Button"
                        Build_Intel_SAS_Button.Text = "   "
                        Build_Intel_SAS_Button.Image = My.Resources.install
                        Build_Intel_SAS_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_SAS_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_SAS_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SAS_Button)
                        AddHandler Build_Intel_SAS_Button.Click, AddressOf Intel_SAS_RAID_Button_Click
                    End If
                End If
                ' Takes the Utility lines that the entry above skips because of its colon.
                If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                    ' The plain RAID line fails here because the word Utility must follow the
                    ' shared words. Between them, the two patterns give each line at most one of
                    ' these two rows.
                    If Scan_Line Like OS_Name & "_Intel SAS RAID Utility*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 33-character key text puts the
                        ' path at index 42.
                        SkipChar = OS_Name.Length + Len("_Intel SAS RAID Utility: \Driver\" & Version_Name)
                        ' With the example offset 42, a 60-character line leaves an 18-character
                        ' path.
                        Path_Intel_SAS_RAID_Uty = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_SAS_Uty_Label.Name = "Intel_SAS_RAID_Uty_Label"
                        Build_Intel_SAS_Uty_Label.Text = "Intel SAS RAID Utility"
                        Build_Intel_SAS_Uty_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_SAS_Uty_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_SAS_Uty_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_SAS_Uty_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SAS_Uty_Label)
                        Build_Intel_SAS_Uty_Button.Name = "Intel_SAS_RAID_Uty_Button"
                        Build_Intel_SAS_Uty_Button.Text = "   "
                        Build_Intel_SAS_Uty_Button.Image = My.Resources.install
                        Build_Intel_SAS_Uty_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_SAS_Uty_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_SAS_Uty_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SAS_Uty_Button)
                        AddHandler Build_Intel_SAS_Uty_Button.Click, AddressOf Intel_SAS_RAID_Uty_Button_Click
                    End If
                End If
                ' The prefix "_LSI SAS RAID" also fits the Utility key. A Utility line that
                ' contains "3008" anywhere, path included, is taken here as well as by the Utility
                ' entry further down.
                If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                    ' And evaluates both Like tests on every line; on the last pass, with Nothing,
                    ' both are False.
                    If Scan_Line Like OS_Name & "_LSI SAS RAID*" And Scan_Line Like "*3008*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 33-character key text puts the
                        ' path at index 42.
                        SkipChar = OS_Name.Length + Len("_LSI SAS RAID (SAS3008): \Driver\" & Version_Name)
                        ' With the example offset 42, a 70-character line leaves a 28-character
                        ' path. A Utility line taken here because it contains the number is cut at
                        ' this same offset.
                        Path_LSI_SAS_RAID_3008 = Scan_Line.Substring(SkipChar)
                        ' This call and the one in the 2308 entry both run for a line that holds
                        ' both numbers. Such a line advances the position twice, while the shared
                        ' label and button end up at the second spot.
                        Change_Location()
                        ' This label and the button below are shared with the 2308 entry that
                        ' follows.
                        Build_LSI_SAS_Label.Name = "LSI_RAID_Label"
                        Build_LSI_SAS_Label.Text = "LSI SAS RAID"
                        Build_LSI_SAS_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_LSI_SAS_Label.ForeColor = Color.DarkTurquoise
                        Build_LSI_SAS_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_LSI_SAS_Label.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Label)
                        Build_LSI_SAS_Button.Name = "LSI_RAID_Button"
                        Build_LSI_SAS_Button.Text = "   "
                        Build_LSI_SAS_Button.Image = My.Resources.install
                        Build_LSI_SAS_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_LSI_SAS_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_LSI_SAS_Button.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Button)
                        ' One subscription is added per 3008 match, and the 2308 entry adds its
                        ' own, different handler to this same button.
                        AddHandler Build_LSI_SAS_Button.Click, AddressOf LSI_RAID_3008_Button_Click

                    End If
                End If
                ' Same prefix overlap as the 3008 entry: a Utility line that contains "2308"
                ' anywhere is taken here too.
                If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                    ' This entry is checked after the 3008 entry in each pass, so when one line
                    ' satisfies both, this entry's settings are the ones left on the shared
                    ' controls.
                    If Scan_Line Like OS_Name & "_LSI SAS RAID*" And Scan_Line Like "*2308*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 43-character key text puts the
                        ' path at index 52.
                        SkipChar = OS_Name.Length + Len("_LSI SAS RAID (SAS2308 CRA220-8i): \Driver\" & Version_Name)
                        ' With the example offset 52, a 70-character line leaves an 18-character
                        ' path.
                        Path_LSI_SAS_RAID_2308 = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        ' The 3008 entry above uses the same label and button objects. If both
                        ' lines match, this one renames and moves them, so only one row shows. The
                        ' button also gains a second click handler, so one click then runs both.
                        Build_LSI_SAS_Label.Name = "LSI_RAID_Label"
                        ' The caption set here replaces the 3008 caption whenever this entry draws
                        ' later in the same scan.
                        Build_LSI_SAS_Label.Text = "LSI SAS RAID (CRA 220-8)"
                        Build_LSI_SAS_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_LSI_SAS_Label.ForeColor = Color.DarkTurquoise
                        Build_LSI_SAS_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_LSI_SAS_Label.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Label)
                        Build_LSI_SAS_Button.Name = "LSI_RAID_Button"
                        Build_LSI_SAS_Button.Text = "   "
                        Build_LSI_SAS_Button.Image = My.Resources.install
                        Build_LSI_SAS_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_LSI_SAS_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_LSI_SAS_Button.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Button)
                        ' This is the second handler on the shared button whenever the 3008 entry
                        ' was also drawn.
                        AddHandler Build_LSI_SAS_Button.Click, AddressOf LSI_RAID_2308_Button_Click
                    End If
                End If
                ' This prefix is also matched by the two entries above when the line contains
                ' their numbers, so one Utility line can draw up to three rows.
                If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                    ' Only this entry needs the word Utility. Whether the two entries above also
                    ' draw for the same line depends on which numbers appear anywhere in it.
                    If Scan_Line Like OS_Name & "_LSI SAS RAID Utility*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 31-character key text puts the
                        ' path at index 40.
                        SkipChar = OS_Name.Length + Len("_LSI SAS RAID Utility: \Driver\" & Version_Name)
                        ' With the example offset 40, a 60-character line leaves a 20-character
                        ' path.
                        Path_LSI_SAS_RAID_Uty = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_LSI_SAS_Uty_Label.Name = "LSI_RAID_Uty_Label"
                        Build_LSI_SAS_Uty_Label.Text = "LSI SAS RAID Utility"
                        Build_LSI_SAS_Uty_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_LSI_SAS_Uty_Label.ForeColor = Color.DarkTurquoise
                        Build_LSI_SAS_Uty_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_LSI_SAS_Uty_Label.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Uty_Label)
                        Build_LSI_SAS_Uty_Button.Name = "LSI_RAID_Uty_Button"
                        Build_LSI_SAS_Uty_Button.Text = "   "
                        Build_LSI_SAS_Uty_Button.Image = My.Resources.install
                        Build_LSI_SAS_Uty_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_LSI_SAS_Uty_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_LSI_SAS_Uty_Button.AutoSize = True
                        Form1.Controls.Add(Build_LSI_SAS_Uty_Button)
                        AddHandler Build_LSI_SAS_Uty_Button.Click, AddressOf LSI_RAID_Uty_Button_Click
                    End If
                End If
                ' The colon requires the key to end right there. Keys that start with the same
                ' words but go on are left to their own entries.
                If Realtek_AudioItem_Exist Like "1" Then
                    ' The same audio flag also helps decide which ME entry can draw, so changing
                    ' it affects this row and the ME rows together.
                    If Scan_Line Like OS_Name & "_Realtek Audio:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 24-character key text puts the
                        ' path at index 33.
                        SkipChar = OS_Name.Length + Len("_Realtek Audio: \Driver\" & Version_Name)
                        ' With the example offset 33, a 50-character line leaves a 17-character
                        ' path.
                        Path_Realtek_Audio = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Audio_Label.Name = "Realtek_Audio_Label"
                        Build_Realtek_Audio_Label.Text = "Realtek Audio"
                        Build_Realtek_Audio_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Audio_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Audio_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Audio_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Label)
                        Build_Realtek_Audio_Button.Name = "Realtek_Audio_Button"
                        Build_Realtek_Audio_Button.Text = "   "
                        Build_Realtek_Audio_Button.Image = My.Resources.install
                        Build_Realtek_Audio_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' For a row anchored at (30, 640), this button lands at (225, 635).
                        Build_Realtek_Audio_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Audio_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Button)
                        AddHandler Build_Realtek_Audio_Button.Click, AddressOf Realtek_Audio_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Realtek_Audio_CheckBox.Name = "Realtek_Audio_CheckBox"
                            Realtek_Audio_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Realtek_Audio_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Realtek_Audio_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Realtek_Audio_CheckBox)
                            AddHandler Realtek_Audio_CheckBox.Click, AddressOf Realtek_Audio_CheckBox_Click
                        End If
                    End If
                End If
                ' Audio keys from different vendors differ right after the underscore, so this
                ' entry and the one above never share a line.
                If Intel_AudioItem_Exist Like "1" Then
                    ' With no colon here, longer keys that begin with these words are taken too
                    ' and cut at this entry's offset.
                    If Scan_Line Like OS_Name & "_Intel Audio*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 22-character key text puts the
                        ' path at index 31.
                        SkipChar = OS_Name.Length + Len("_Intel Audio: \Driver\" & Version_Name)
                        ' With the example offset 31, a 48-character line leaves a 17-character
                        ' path.
                        Path_Intel_Audio = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Audio_Label.Name = "Intel_Audio_Label"
                        Build_Intel_Audio_Label.Text = "Intel Audio"
                        Build_Intel_Audio_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Audio_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Audio_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Audio_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Audio_Label)
                        Build_Intel_Audio_Button.Name = "Build_Intel_Audio_Button"
                        Build_Intel_Audio_Button.Text = "   "
                        Build_Intel_Audio_Button.Image = My.Resources.install
                        Build_Intel_Audio_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Audio_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Audio_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Audio_Button)
                        AddHandler Build_Intel_Audio_Button.Click, AddressOf Intel_Audio_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Audio_CheckBox.Name = "Realtek_Audio_CheckBox"
                            Intel_Audio_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Audio_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Audio_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Audio_CheckBox)
                            AddHandler Intel_Audio_CheckBox.Click, AddressOf Intel_Audio_CheckBox_Click
                        End If
                    End If
                End If

                ' Each wireless and Bluetooth key starts with its own vendor word, so these
                ' entries do not take each other's lines.
                If Intel_Wifi_Exist Like "1" Then
                    ' Under binary comparison the key's mixed-case spelling must match the file
                    ' exactly.
                    If Scan_Line Like OS_Name & "_Intel Wifi*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 21-character key text puts the
                        ' path at index 30.
                        SkipChar = OS_Name.Length + Len("_Intel Wifi: \Driver\" & Version_Name)
                        ' With the example offset 30, a 46-character line leaves a 16-character
                        ' path.
                        Path_Intel_Wifi = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Wifi_Label.Name = "Intel_Wifi_Label"
                        Build_Intel_Wifi_Label.Text = "Intel Wifi"
                        Build_Intel_Wifi_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Wifi_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Wifi_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Wifi_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Wifi_Label)
                        Build_Intel_Wifi_Button.Name = "Intel_Wifi_Button"
                        Build_Intel_Wifi_Button.Text = "   "
                        Build_Intel_Wifi_Button.Image = My.Resources.install
                        Build_Intel_Wifi_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Wifi_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Wifi_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Wifi_Button)
                        AddHandler Build_Intel_Wifi_Button.Click, AddressOf Intel_Wifi_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Wifi_CheckBox.Name = "Intel_Wifi_CheckBox"
                            Intel_Wifi_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Wifi_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Wifi_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Wifi_CheckBox)
                            AddHandler Intel_Wifi_CheckBox.Click, AddressOf Intel_Wifi_CheckBox_Click
                        End If
                    End If
                End If
                ' This entry gets no check box.
                If Intel_Blue_Tooth_Exist Like "1" Then
                    ' With no colon, a key that continues after these words is also taken and cut
                    ' at the offset for the plain key.
                    If Scan_Line Like OS_Name & "_Intel Bluetooth*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 26-character key text puts the
                        ' path at index 35.
                        SkipChar = OS_Name.Length + Len("_Intel Bluetooth: \Driver\" & Version_Name)
                        ' With the example offset 35, a 55-character line leaves a 20-character
                        ' path.
                        Path_Intel_Blue_Tooth = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Blue_Tooth_Label.Name = "Intel_Blue_Tooth_Label"
                        Build_Intel_Blue_Tooth_Label.Text = "Intel Bluetooth"
                        Build_Intel_Blue_Tooth_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Blue_Tooth_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Blue_Tooth_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Blue_Tooth_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Blue_Tooth_Label)
                        Build_Intel_Blue_Tooth_Button.Name = "Intel_Blue_Tooth_Button"
                        Build_Intel_Blue_Tooth_Button.Text = "   "
                        Build_Intel_Blue_Tooth_Button.Image = My.Resources.install
                        Build_Intel_Blue_Tooth_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Blue_Tooth_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Blue_Tooth_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Blue_Tooth_Button)
                        AddHandler Build_Intel_Blue_Tooth_Button.Click, AddressOf Intel_Blue_Tooth_Button_Click
                    End If
                End If
                ' Same shape as the entry above, with a check box in one-key mode.
                If Realtek_Wifi_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Realtek Wifi*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 23-character key text puts the
                        ' path at index 32.
                        SkipChar = OS_Name.Length + Len("_Realtek Wifi: \Driver\" & Version_Name)
                        ' With the example offset 32, a 47-character line leaves a 15-character
                        ' path.
                        Path_Realtek_Wifi = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Wifi_Label.Name = "Realtek_Wifi_Label"
                        Build_Realtek_Wifi_Label.Text = "Realtek Wifi"
                        Build_Realtek_Wifi_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Wifi_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Wifi_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Wifi_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Wifi_Label)

                        Build_Realtek_Wifi_Button.Name = "Realtek_Wifi_Button"
                        Build_Realtek_Wifi_Button.Text = "   "
                        Build_Realtek_Wifi_Button.Image = My.Resources.install
                        Build_Realtek_Wifi_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Realtek_Wifi_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Wifi_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Wifi_Button)
                        AddHandler Build_Realtek_Wifi_Button.Click, AddressOf Realtek_Wifi_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Realtek_Wifi_CheckBox.Name = "Realtek_Wifi_CheckBox"
                            Realtek_Wifi_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Realtek_Wifi_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Realtek_Wifi_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Realtek_Wifi_CheckBox)
                            AddHandler Realtek_Wifi_CheckBox.Click, AddressOf Realtek_Wifi_CheckBox_Click
                        End If
                    End If
                End If
                ' The key needs the vendor word right after the underscore, so it cannot take the
                ' other Bluetooth line.
                If Realtek_Blue_Tooth_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Realtek Bluetooth*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 28-character key text puts the
                        ' path at index 37.
                        SkipChar = OS_Name.Length + Len("_Realtek Bluetooth: \Driver\" & Version_Name)
                        ' With the example offset 37, a 60-character line leaves a 23-character
                        ' path.
                        Path_RealTek_Blue_Tooth = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Blue_Tooth_Label.Name = "Realtek_Blue_Tooth_Label"
                        Build_Realtek_Blue_Tooth_Label.Text = "Realtek Bluetooth"
                        Build_Realtek_Blue_Tooth_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Blue_Tooth_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Blue_Tooth_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Blue_Tooth_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Blue_Tooth_Label)
                        Build_Realtek_Blue_Tooth_Button.Name = "Realtek_Blue_Tooth_Button"
                        Build_Realtek_Blue_Tooth_Button.Text = "   "
                        Build_Realtek_Blue_Tooth_Button.Image = My.Resources.install
                        Build_Realtek_Blue_Tooth_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Realtek_Blue_Tooth_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Blue_Tooth_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Blue_Tooth_Button)
                        AddHandler Build_Realtek_Blue_Tooth_Button.Click, AddressOf Realtek_Blue_Tooth_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Realtek_Blue_Tooth_CheckBox.Name = "Realtek_Blue_Tooth_CheckBox"
                            Realtek_Blue_Tooth_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Realtek_Blue_Tooth_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Realtek_Blue_Tooth_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Realtek_Blue_Tooth_CheckBox)
                            AddHandler Realtek_Blue_Tooth_CheckBox.Click, AddressOf Realtek_Blue_Tooth_CheckBox_Click
                        End If
                    End If
                End If
                ' The colon requires the key to end there. This flag also gates the NFC Utility
                ' entry further down.
                If Intel_NFC_Exist Like "1" Then
                    ' The NFC flag tested above must be "1" for either NFC row to appear, so
                    ' turning it off hides the utility row too, even when the utility flag is "1".
                    If Scan_Line Like OS_Name & "_Intel NFC Software:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 29-character key text puts the
                        ' path at index 38.
                        SkipChar = OS_Name.Length + Len("_Intel NFC Software: \Driver\" & Version_Name)
                        ' With the example offset 38, a 58-character line leaves a 20-character
                        ' path.
                        Path_Intel_NFC = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_NFC_Label.Name = "Intel_NFC_Label"
                        ' The caption is shorter than the key: the word after NFC is not shown.
                        Build_Intel_NFC_Label.Text = "Intel NFC"
                        Build_Intel_NFC_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_NFC_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_NFC_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_NFC_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_NFC_Label)
                        Build_Intel_NFC_Button.Name = "Intel_NFC_Button"
                        Build_Intel_NFC_Button.Text = "   "
                        Build_Intel_NFC_Button.Image = My.Resources.install
                        Build_Intel_NFC_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_NFC_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_NFC_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_NFC_Button)
                        AddHandler Build_Intel_NFC_Button.Click, AddressOf Intel_NFC_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_NFC_CheckBox.Name = "Intel_NFC_CheckBox"
                            Intel_NFC_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_NFC_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_NFC_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_NFC_CheckBox)
                            AddHandler Intel_NFC_CheckBox.Click, AddressOf Intel_NFC_CheckBox_Click
                        End If
                    End If
                End If
                ' This pattern does not take Serial IO lines: after "S" the next letters differ.
                If Intel_SIO_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel SIO*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_Intel SIO: \Driver\" & Version_Name)
                        ' With the example offset 29, a 41-character line leaves a 12-character
                        ' path.
                        Path_Intel_SIO = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_SIO_Label.Name = "Intel_SIO_Label"
                        Build_Intel_SIO_Label.Text = "Intel SIO"
                        Build_Intel_SIO_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_SIO_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_SIO_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_SIO_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SIO_Label)
                        Build_Intel_SIO_Button.Name = "Intel_SIO_Button"
                        Build_Intel_SIO_Button.Text = "   "
                        Build_Intel_SIO_Button.Image = My.Resources.install
                        Build_Intel_SIO_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_SIO_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_SIO_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_SIO_Button)
                        AddHandler Build_Intel_SIO_Button.Click, AddressOf Intel_SIO_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_SIO_CheckBox.Name = "Intel_SIO_CheckBox"
                            Intel_SIO_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_SIO_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_SIO_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_SIO_CheckBox)
                            AddHandler Intel_SIO_CheckBox.Click, AddressOf Intel_SIO_CheckBox_Click
                        End If
                    End If
                End If
                ' Only lines whose key starts with these words are taken; a longer key with the
                ' same start is taken too.
                If Intel_Smart_Connect_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Smart Connect*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 30-character key text puts the
                        ' path at index 39.
                        SkipChar = OS_Name.Length + Len("_Intel Smart Connect: \Driver\" & Version_Name)
                        ' With the example offset 39, a 60-character line leaves a 21-character
                        ' path.
                        Path_Intel_Smart_Connect = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Smart_Connect_Label.Name = "Build_Intel_Smart_Connect_Label"
                        Build_Intel_Smart_Connect_Label.Text = "Intel Smart Connect"
                        Build_Intel_Smart_Connect_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Smart_Connect_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Smart_Connect_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Smart_Connect_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Smart_Connect_Label)
                        Build_Intel_Smart_Connect_Button.Name = "Build_Intel_Smart_Connect_Button"
                        Build_Intel_Smart_Connect_Button.Text = "   "
                        Build_Intel_Smart_Connect_Button.Image = My.Resources.install
                        Build_Intel_Smart_Connect_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Smart_Connect_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Smart_Connect_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Smart_Connect_Button)
                        AddHandler Build_Intel_Smart_Connect_Button.Click, AddressOf Intel_Smart_Connect_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Smart_Connect_CheckBox.Name = "Intel_Smart_Connect_CheckBox"
                            Intel_Smart_Connect_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Smart_Connect_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Smart_Connect_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Smart_Connect_CheckBox)
                            AddHandler Intel_Smart_Connect_CheckBox.Click, AddressOf Intel_Smart_Connect_CheckBox_Click
                        End If
                    End If
                End If
                ' The label shows a short form of the key text, but the offset below uses the full
                ' key.
                If Intel_Small_Business_Advantage_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Small Business Advantage*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 41-character key text puts the
                        ' path at index 50.
                        SkipChar = OS_Name.Length + Len("_Intel Small Business Advantage: \Driver\" & Version_Name)
                        ' With the example offset 50, a 70-character line leaves a 20-character
                        ' path; any matching line under 50 characters throws.
                        Path_Intel_Small_Business_Advantage = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Small_Business_Advantage_Label.Name = "Build_Intel_Small_Business_Advantage_Label"
                        Build_Intel_Small_Business_Advantage_Label.Text = "Intel SBA"
                        Build_Intel_Small_Business_Advantage_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Small_Business_Advantage_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Small_Business_Advantage_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Small_Business_Advantage_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Small_Business_Advantage_Label)
                        Build_Intel_Small_Business_Advantage_Button.Name = "Build_Intel_Small_Business_Advantage_Button"
                        Build_Intel_Small_Business_Advantage_Button.Text = "   "
                        Build_Intel_Small_Business_Advantage_Button.Image = My.Resources.install
                        Build_Intel_Small_Business_Advantage_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Small_Business_Advantage_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Small_Business_Advantage_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Small_Business_Advantage_Button)
                        AddHandler Build_Intel_Small_Business_Advantage_Button.Click, AddressOf Intel_Small_Business_Advantage_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Small_Business_Advantage_CheckBox.Name = "Intel_Small_Business_Advantage_CheckBox"
                            Intel_Small_Business_Advantage_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Small_Business_Advantage_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Small_Business_Advantage_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Small_Business_Advantage_CheckBox)
                            AddHandler Intel_Small_Business_Advantage_CheckBox.Click, AddressOf Intel_Small_Business_Advantage_CheckBox_Click
                        End If
                    End If
                End If
                ' The hot-fix keys differ in the word after the vendor name, so each line matches
                ' only one of them.
                If MicroSoft_3D_HotFix_Exist Like "1" Then
                    ' The vendor word here has a capital letter in its middle, while the later
                    ' framework, TXE and TPM keys spell it with lower case. Under binary
                    ' comparison each must match the file as written.
                    If Scan_Line Like OS_Name & "_MicroSoft 3D Hot Fix*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 31-character key text puts the
                        ' path at index 40.
                        SkipChar = OS_Name.Length + Len("_MicroSoft 3D Hot Fix: \Driver\" & Version_Name)
                        ' With the example offset 40, a 60-character line leaves a 20-character
                        ' path.
                        Path_MicroSoft_3D_HotFix = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_MicroSoft_3D_HotFix_Label.Name = "Build_MicroSoft_3D_HotFix_Label"
                        Build_MicroSoft_3D_HotFix_Label.Text = "MicroSoft 3D Hot Fix"
                        Build_MicroSoft_3D_HotFix_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_MicroSoft_3D_HotFix_Label.ForeColor = Color.DarkTurquoise
                        Build_MicroSoft_3D_HotFix_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_MicroSoft_3D_HotFix_Label.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_3D_HotFix_Label)
                        Build_MicroSoft_3D_HotFix_Button.Name = "Build_MicroSoft_3D_HotFix_Button"
                        Build_MicroSoft_3D_HotFix_Button.Text = "   "
                        Build_MicroSoft_3D_HotFix_Button.Image = My.Resources.install
                        Build_MicroSoft_3D_HotFix_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_MicroSoft_3D_HotFix_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_MicroSoft_3D_HotFix_Button.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_3D_HotFix_Button)
                        AddHandler Build_MicroSoft_3D_HotFix_Button.Click, AddressOf MicroSoft_3D_HotFix_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            MicroSoft_3D_HotFix_CheckBox.Name = "MicroSoft_3D_HotFix_CheckBox"
                            MicroSoft_3D_HotFix_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            MicroSoft_3D_HotFix_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                MicroSoft_3D_HotFix_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(MicroSoft_3D_HotFix_CheckBox)
                            AddHandler MicroSoft_3D_HotFix_CheckBox.Click, AddressOf MicroSoft_3D_HotFix_CheckBox_Click
                        End If
                    End If
                End If
                ' Same shape as the hot-fix entry above.
                If MicroSoft_ME_HotFix_Exist Like "1" Then
                    ' The ME entries earlier in the scan do not take this line, because their keys
                    ' start with a different vendor word right after the underscore.
                    If Scan_Line Like OS_Name & "_MicroSoft ME Hot Fix*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 31-character key text puts the
                        ' path at index 40.
                        SkipChar = OS_Name.Length + Len("_MicroSoft ME Hot Fix: \Driver\" & Version_Name)
                        ' With the example offset 40, the same as the 3D hot fix, since both key
                        ' texts are 31 characters long.
                        Path_MicroSoft_ME_HotFix = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_MicroSoft_ME_HotFix_Label.Name = "Build_MicroSoft_ME_HotFix_Label"
                        Build_MicroSoft_ME_HotFix_Label.Text = "MicroSoft ME Hot Fix"
                        Build_MicroSoft_ME_HotFix_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_MicroSoft_ME_HotFix_Label.ForeColor = Color.DarkTurquoise
                        Build_MicroSoft_ME_HotFix_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_MicroSoft_ME_HotFix_Label.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_ME_HotFix_Label)
                        Build_MicroSoft_ME_HotFix_Button.Name = "Build_MicroSoft_ME_HotFix_Button"
                        Build_MicroSoft_ME_HotFix_Button.Text = "   "
                        Build_MicroSoft_ME_HotFix_Button.Image = My.Resources.install
                        Build_MicroSoft_ME_HotFix_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_MicroSoft_ME_HotFix_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_MicroSoft_ME_HotFix_Button.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_ME_HotFix_Button)
                        AddHandler Build_MicroSoft_ME_HotFix_Button.Click, AddressOf MicroSoft_ME_HotFix_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            MicroSoft_ME_HotFix_CheckBox.Name = "MicroSoft_ME_CheckBox"
                            MicroSoft_ME_HotFix_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            MicroSoft_ME_HotFix_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                MicroSoft_ME_HotFix_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(MicroSoft_ME_HotFix_CheckBox)
                            AddHandler MicroSoft_ME_HotFix_CheckBox.Click, AddressOf MicroSoft_ME_HotFix_CheckBox_Click
                        End If
                    End If
                End If
                ' "_USB Power-On Patch*" differs from the later "_USB patch*" in its second word,
                ' so the two entries never share a line.
                If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_USB Power-On Patch*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 29-character key text puts the
                        ' path at index 38. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_USB Power-On Patch: \Driver\" & Version_Name)
                        ' With the example offset 38, a 55-character line leaves a 17-character
                        ' path.
                        Path_USB_PowerOn_Patch = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_NORRANO_USB_Patch_Label.Name = "Build_NORRANO_USB_Patch_Label"
                        Build_NORRANO_USB_Patch_Label.Text = "USB Power-On Patch"
                        Build_NORRANO_USB_Patch_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_NORRANO_USB_Patch_Label.ForeColor = Color.DarkTurquoise
                        Build_NORRANO_USB_Patch_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_NORRANO_USB_Patch_Label.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_USB_Patch_Label)
                        Build_NORRANO_USB_Patch_Button.Name = "Build_NORRANO_USB_Patch_Button"
                        Build_NORRANO_USB_Patch_Button.Text = "   "
                        Build_NORRANO_USB_Patch_Button.Image = My.Resources.install
                        Build_NORRANO_USB_Patch_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_NORRANO_USB_Patch_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_NORRANO_USB_Patch_Button.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_USB_Patch_Button)
                        AddHandler Build_NORRANO_USB_Patch_Button.Click, AddressOf NORRANO_USB_PowerOn_Patch_Button_Click
                    End If
                End If
                ' The NFC Utility entry needs both the NFC flag and its own flag to be "1".
                If Intel_NFC_Exist Like "1" Then
                    ' The nested Ifs behave like AndAlso: the utility flag is read only when the
                    ' NFC flag is "1".
                    If NFC_Utility_Exist Like "1" Then
                        If Scan_Line Like OS_Name & "_NFC Utility*" Then
                            Driver_Count = Driver_Count + 1
                            ' With the 5- and 4-character example, the 22-character key text puts
                            ' the path at index 31.
                            SkipChar = OS_Name.Length + Len("_NFC Utility: \Driver\" & Version_Name)
                            ' With the example offset 31, a 50-character line leaves a
                            ' 19-character path.
                            Path_NFC_Utility = Scan_Line.Substring(SkipChar)
                            Change_Location()
                            Build_NFC_Utility_Label.Name = "Build_NFC_Utility_Label"
                            Build_NFC_Utility_Label.Text = "NFC Utility"
                            Build_NFC_Utility_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                            Build_NFC_Utility_Label.ForeColor = Color.DarkTurquoise
                            Build_NFC_Utility_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                            Build_NFC_Utility_Label.AutoSize = True
                            Form1.Controls.Add(Build_NFC_Utility_Label)
                            Build_NFC_Utility_Button.Name = "Build_NFC_Utility_Button"
                            Build_NFC_Utility_Button.Text = "   "
                            Build_NFC_Utility_Button.Image = My.Resources.install
                            Build_NFC_Utility_Button.Font = New System.Drawing.Font("Arial", 28)
                            Build_NFC_Utility_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                            Build_NFC_Utility_Button.AutoSize = True
                            Form1.Controls.Add(Build_NFC_Utility_Button)
                            AddHandler Build_NFC_Utility_Button.Click, AddressOf NFC_Utility_Button_Click
                            If OneKeyInstall_Flag = 1 Then
                                NFC_Utility_CheckBox.Name = "NFC_Utility_CheckBox"
                                NFC_Utility_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                                NFC_Utility_CheckBox.AutoSize = True
                                If OneKeyInstallRun_Flag = 0 Then
                                    NFC_Utility_CheckBox.Checked = True
                                End If
                                Form1.Controls.Add(NFC_Utility_CheckBox)
                                AddHandler NFC_Utility_CheckBox.Click, AddressOf NFC_Utility_CheckBox_Click
                            End If

                        End If
                    End If
                End If
                ' The "." in the key is a literal for Like.
                If MicroSoft_DotNet_Exist Like "1" Then
                    ' The label caption below capitalises part of the key differently. Only the
                    ' key in this pattern has to match the file.
                    If Scan_Line Like OS_Name & "_Microsoft .NET Framework*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 35-character key text puts the
                        ' path at index 44.
                        SkipChar = OS_Name.Length + Len("_Microsoft .NET Framework: \Driver\" & Version_Name)
                        ' With the example offset 44, a 64-character line leaves a 20-character
                        ' path.
                        Path_MicroSoft_DotNet = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_MicroSoft_DotNet_Label.Name = "Build_MicroSoft_DotNet_Label"
                        Build_MicroSoft_DotNet_Label.Text = "Microsoft .Net Framework"
                        Build_MicroSoft_DotNet_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_MicroSoft_DotNet_Label.ForeColor = Color.DarkTurquoise
                        Build_MicroSoft_DotNet_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_MicroSoft_DotNet_Label.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_DotNet_Label)
                        Build_MicroSoft_DotNet_Button.Name = "Build_MicroSoft_DotNet_Button"
                        Build_MicroSoft_DotNet_Button.Text = "   "
                        Build_MicroSoft_DotNet_Button.Image = My.Resources.install
                        Build_MicroSoft_DotNet_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_MicroSoft_DotNet_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_MicroSoft_DotNet_Button.AutoSize = True
                        Form1.Controls.Add(Build_MicroSoft_DotNet_Button)
                        AddHandler Build_MicroSoft_DotNet_Button.Click, AddressOf Microsoft_DotNet_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            MicroSoft_DotNet_CheckBox.Name = "MicroSoft_DotNet_CheckBox"
                            MicroSoft_DotNet_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            MicroSoft_DotNet_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                MicroSoft_DotNet_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(MicroSoft_DotNet_CheckBox)
                            AddHandler MicroSoft_DotNet_CheckBox.Click, AddressOf Microsoft_DotNet_CheckBox_Click
                        End If
                    End If
                End If
                ' The hyphen is a literal for Like outside brackets. This pattern ends in "-UI",
                ' so it cannot take the "-cmd" line, and the next pattern cannot take this one.
                If NORRANO_Management_UI_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Management Utility -UI*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 33-character key text puts the
                        ' path at index 42. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Management Utility -UI: \Driver\" & Version_Name)
                        ' With the example offset 42, a 60-character line leaves an 18-character
                        ' path.
                        Path_NORRANO_Management_UI = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_NORRANO_Management_UI_Label.Name = "Build_NORRANO_Management_UI_Button"
                        Build_NORRANO_Management_UI_Label.Text = "Management Utility - UI"
                        Build_NORRANO_Management_UI_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_NORRANO_Management_UI_Label.ForeColor = Color.DarkTurquoise
                        Build_NORRANO_Management_UI_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_NORRANO_Management_UI_Label.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_Management_UI_Label)
                        Build_NORRANO_Management_UI_Button.Name = "Build_NORRANO_Management_UI_Button"
                        Build_NORRANO_Management_UI_Button.Text = "   "
                        Build_NORRANO_Management_UI_Button.Image = My.Resources.install
                        Build_NORRANO_Management_UI_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_NORRANO_Management_UI_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_NORRANO_Management_UI_Button.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_Management_UI_Button)
                        AddHandler Build_NORRANO_Management_UI_Button.Click, AddressOf NORRANO_Management_UI_Button_Click
                    End If
                End If
                ' Takes only keys continuing "-cmd", never the UI line.
                If NORRANO_Management_CMD_Exist Like "1" Then
                    ' Under binary comparison "-cmd" must be lower case in the file.
                    If Scan_Line Like OS_Name & "_Management Utility -cmd*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 34-character key text puts the
                        ' path at index 43.
                        SkipChar = OS_Name.Length + Len("_Management Utility -cmd: \Driver\" & Version_Name)
                        ' The example offset is 43, one more than the UI entry, because "cmd" is
                        ' one letter longer than "UI".
                        Path_NORRANO_Management_CMD = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_NORRANO_Management_CMD_Label.Name = "Build_NORRANO_Management_CMD_Label"
                        Build_NORRANO_Management_CMD_Label.Text = "Management Utility - cmd"
                        Build_NORRANO_Management_CMD_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_NORRANO_Management_CMD_Label.ForeColor = Color.DarkTurquoise
                        Build_NORRANO_Management_CMD_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_NORRANO_Management_CMD_Label.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_Management_CMD_Label)
                        Build_NORRANO_Management_CMD_Button.Name = "Build_NORRANO_Management_CMD_Button"
                        Build_NORRANO_Management_CMD_Button.Text = "   "
                        Build_NORRANO_Management_CMD_Button.Image = My.Resources.install
                        Build_NORRANO_Management_CMD_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_NORRANO_Management_CMD_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_NORRANO_Management_CMD_Button.AutoSize = True
                        Form1.Controls.Add(Build_NORRANO_Management_CMD_Button)
                        AddHandler Build_NORRANO_Management_CMD_Button.Click, AddressOf NORRANO_Management_CMD_Button_Click
                    End If
                End If
                ' The ME pattern above does not take this key, because the letter after "M"
                ' differs.
                If Intel_MBI_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel MBI*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_Intel MBI: \Driver\" & Version_Name)
                        ' With the example offset 29, a 44-character line leaves a 15-character
                        ' path.
                        Path_Intel_MBI = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_MBI_Label.Name = "Intel_MBI_Label"
                        Build_Intel_MBI_Label.Text = "Intel MBI"
                        Build_Intel_MBI_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_MBI_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_MBI_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_MBI_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_MBI_Label)
                        Build_Intel_MBI_Button.Name = "Intel_MBI_Button"
                        Build_Intel_MBI_Button.Text = "   "
                        Build_Intel_MBI_Button.Image = My.Resources.install
                        Build_Intel_MBI_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_MBI_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_MBI_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_MBI_Button)
                        AddHandler Build_Intel_MBI_Button.Click, AddressOf Intel_MBI_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_MBI_CheckBox.Name = "Intel_MBI_CheckBox"
                            Intel_MBI_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_MBI_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_MBI_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_MBI_CheckBox)
                            AddHandler Intel_MBI_CheckBox.Click, AddressOf Intel_MBI_CheckBox_Click
                        End If
                    End If
                End If
                ' Keys with the same last word but a different vendor word do not match, because
                ' the vendor word comes right after the underscore.
                If Intel_TXE_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel TXE*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_Intel TXE: \Driver\" & Version_Name)
                        ' With the example offset 29, the same as the MBI entry, since both key
                        ' texts are 20 characters long.
                        Path_Intel_TXE = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_TXE_Label.Name = "Intel_TXE_Label"
                        Build_Intel_TXE_Label.Text = "Intel TXE"
                        Build_Intel_TXE_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_TXE_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_TXE_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_TXE_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_TXE_Label)
                        Build_Intel_TXE_Button.Name = "Intel_TXE_Button"
                        Build_Intel_TXE_Button.Text = "   "
                        Build_Intel_TXE_Button.Image = My.Resources.install
                        Build_Intel_TXE_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_TXE_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_TXE_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_TXE_Button)
                        AddHandler Build_Intel_TXE_Button.Click, AddressOf Intel_TXE_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_TXE_CheckBox.Name = "Intel_TXE_CheckBox"
                            Intel_TXE_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_TXE_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_TXE_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_TXE_CheckBox)
                            AddHandler Intel_TXE_CheckBox.Click, AddressOf Intel_TXE_CheckBox_Click
                        End If
                    End If
                End If
                ' Same shape as the other hot-fix entries.
                If Microsoft_TXE_HotFix_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Microsoft TXE Hot Fix*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 32-character key text puts the
                        ' path at index 41.
                        SkipChar = OS_Name.Length + Len("_Microsoft TXE Hot Fix: \Driver\" & Version_Name)
                        ' With the example offset 41, a 60-character line leaves a 19-character
                        ' path.
                        Path_Microsoft_TXE_HotFix = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Microsoft_TXE_Hotfix_Label.Name = "Build_Microsoft_TXE_Hotfix_Label"
                        Build_Microsoft_TXE_Hotfix_Label.Text = "MicroSoft TXE Hot Fix"
                        Build_Microsoft_TXE_Hotfix_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Microsoft_TXE_Hotfix_Label.ForeColor = Color.DarkTurquoise
                        Build_Microsoft_TXE_Hotfix_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Microsoft_TXE_Hotfix_Label.AutoSize = True
                        Form1.Controls.Add(Build_Microsoft_TXE_Hotfix_Label)
                        Build_Microsoft_TXE_Hotfix_Button.Name = "Build_Microsoft_TXE_HotFix_Button"
                        Build_Microsoft_TXE_Hotfix_Button.Text = "   "
                        Build_Microsoft_TXE_Hotfix_Button.Image = My.Resources.install
                        Build_Microsoft_TXE_Hotfix_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Microsoft_TXE_Hotfix_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Microsoft_TXE_Hotfix_Button.AutoSize = True
                        Form1.Controls.Add(Build_Microsoft_TXE_Hotfix_Button)
                        AddHandler Build_Microsoft_TXE_Hotfix_Button.Click, AddressOf Microsoft_TXE_Hotfix_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Microsoft_TXE_Hotfix_CheckBox.Name = "Microsoft_TXE_Hotfix_CheckBox"
                            Microsoft_TXE_Hotfix_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Microsoft_TXE_Hotfix_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Microsoft_TXE_Hotfix_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Microsoft_TXE_Hotfix_CheckBox)
                            AddHandler Microsoft_TXE_Hotfix_CheckBox.Click, AddressOf Microsoft_TXE_Hotfix_CheckBox_Click
                        End If
                    End If
                End If
                ' Keys that share the first word but go on differently are taken by their own
                ' entries.
                If Asmedia_SATA_Exist Like "1" Then
                    ' The USB 3.1 key further down capitalises the vendor word differently, which
                    ' under binary comparison keeps the two keys apart, and the next word differs
                    ' anyway.
                    If Scan_Line Like OS_Name & "_Asmedia SATA*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 23-character key text puts the
                        ' path at index 32.
                        SkipChar = OS_Name.Length + Len("_Asmedia SATA: \Driver\" & Version_Name)
                        ' With the example offset 32, a 50-character line leaves an 18-character
                        ' path.
                        Path_Asmedia_SATA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Asmedia_SATA_Label.Name = "Build_Asmedia_SATA_Label"
                        Build_Asmedia_SATA_Label.Text = "Asmedia SATA"
                        Build_Asmedia_SATA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Asmedia_SATA_Label.ForeColor = Color.DarkTurquoise
                        Build_Asmedia_SATA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Asmedia_SATA_Label.AutoSize = True
                        Form1.Controls.Add(Build_Asmedia_SATA_Label)
                        Build_Asmedia_SATA_Button.Name = "Build_Asmedia_SATA_Button"
                        Build_Asmedia_SATA_Button.Text = "   "
                        Build_Asmedia_SATA_Button.Image = My.Resources.install
                        Build_Asmedia_SATA_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Asmedia_SATA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Asmedia_SATA_Button.AutoSize = True
                        Form1.Controls.Add(Build_Asmedia_SATA_Button)
                        AddHandler Build_Asmedia_SATA_Button.Click, AddressOf Asmedia_SATA_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Asmedia_SATA_CheckBox.Name = "Asmedia_SATA_CheckBox"
                            Asmedia_SATA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Asmedia_SATA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Asmedia_SATA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Asmedia_SATA_CheckBox)
                            AddHandler Asmedia_SATA_CheckBox.Click, AddressOf Asmedia_SATA_CheckBox_Click
                        End If
                    End If
                End If
                ' The "." in "2.0" is a literal for Like.
                If Microsoft_TPM20_HotFix_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Microsoft TPM 2.0 Hotfix*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 35-character key text puts the
                        ' path at index 44.
                        SkipChar = OS_Name.Length + Len("_Microsoft TPM 2.0 Hotfix: \Driver\" & Version_Name)
                        ' With the example offset 44, a 62-character line leaves an 18-character
                        ' path.
                        Path_Microsoft_TPM20_HotFix = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Microsoft_TPM20_HotFix_Label.Name = "Build_Microsoft_TPM20_HotFix_Label"
                        ' The caption splits the key's last word in two; only the key has to match
                        ' the file.
                        Build_Microsoft_TPM20_HotFix_Label.Text = "Microsoft TPM 2.0 Hot Fix"
                        Build_Microsoft_TPM20_HotFix_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Microsoft_TPM20_HotFix_Label.ForeColor = Color.DarkTurquoise
                        Build_Microsoft_TPM20_HotFix_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Microsoft_TPM20_HotFix_Label.AutoSize = True
                        Form1.Controls.Add(Build_Microsoft_TPM20_HotFix_Label)
                        Build_Microsoft_TPM20_HotFix_Button.Name = "Build_Microsoft_TPM20_HotFix_Button"
                        Build_Microsoft_TPM20_HotFix_Button.Text = "   "
                        Build_Microsoft_TPM20_HotFix_Button.Image = My.Resources.install
                        Build_Microsoft_TPM20_HotFix_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Microsoft_TPM20_HotFix_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Microsoft_TPM20_HotFix_Button.AutoSize = True
                        Form1.Controls.Add(Build_Microsoft_TPM20_HotFix_Button)
                        AddHandler Build_Microsoft_TPM20_HotFix_Button.Click, AddressOf Microsoft_TPM20_HotFix_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Microsoft_TPM20_HotFix_CheckBox.Name = "Microsoft_TPM20_HotFix_CheckBox"
                            Microsoft_TPM20_HotFix_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Microsoft_TPM20_HotFix_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Microsoft_TPM20_HotFix_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Microsoft_TPM20_HotFix_CheckBox)
                            AddHandler Microsoft_TPM20_HotFix_CheckBox.Click, AddressOf Microsoft_TPM20_HotFix_CheckBox_Click
                        End If
                    End If
                End If
                ' Any key starting with these two words is taken.
                If Card_Reader_Exist Like "1" Then

                    If Scan_Line Like OS_Name & "_Card Reader*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 22-character key text puts the
                        ' path at index 31.
                        SkipChar = OS_Name.Length + Len("_Card Reader: \Driver\" & Version_Name)
                        ' With the example offset 31, a 45-character line leaves a 14-character
                        ' path.
                        Path_Card_Reader = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Card_Reader_Label.Name = "Build_Card_Reader_Label"
                        Build_Card_Reader_Label.Text = "Card Reader"
                        Build_Card_Reader_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Card_Reader_Label.ForeColor = Color.DarkTurquoise
                        Build_Card_Reader_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Card_Reader_Label.AutoSize = True
                        Form1.Controls.Add(Build_Card_Reader_Label)
                        Build_Card_Reader_Button.Name = "Build_Card_Reader_Button"
                        Build_Card_Reader_Button.Text = "   "
                        Build_Card_Reader_Button.Image = My.Resources.install
                        Build_Card_Reader_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Card_Reader_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Card_Reader_Button.AutoSize = True
                        Form1.Controls.Add(Build_Card_Reader_Button)
                        AddHandler Build_Card_Reader_Button.Click, AddressOf Card_Reader_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Card_Reader_CheckBox.Name = "Card_Reader_CheckBox"
                            Card_Reader_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Card_Reader_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Card_Reader_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Card_Reader_CheckBox)
                            AddHandler Card_Reader_CheckBox.Click, AddressOf Card_Reader_CheckBox_Click
                        End If
                    End If
                End If

                ' This entry also places a text box under its label.
                If Intel_Serial_IO_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Serial IO*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 26-character key text puts the
                        ' path at index 35.
                        SkipChar = OS_Name.Length + Len("_Intel Serial IO: \Driver\" & Version_Name)
                        ' With the example offset 35, a 55-character line leaves a 20-character
                        ' path.
                        Path_Intel_Serial_IO = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Serial_IO_Label.Name = "Build_Intel_Serial_IO_Label"
                        Build_Intel_Serial_IO_Label.Text = "Intel Serial IO"
                        Build_Intel_Serial_IO_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Serial_IO_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Serial_IO_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Serial_IO_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Serial_IO_Label)
                        Build_Intel_Serial_IO_Button.Name = "Build_Intel_Serial_IO_Button"
                        Build_Intel_Serial_IO_Button.Text = "   "
                        Build_Intel_Serial_IO_Button.Image = My.Resources.install
                        Build_Intel_Serial_IO_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Serial_IO_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Serial_IO_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Serial_IO_Button)
                        AddHandler Build_Intel_Serial_IO_Button.Click, AddressOf Intel_Serial_IO_Button_Click
                        ' The text box sits 20 px below the label. Its Text is not set in this
                        ' method.
                        Build_Intel_Serial_IO_TextBox.Name = "Build_Intel_Serial_IO_TextBox"
                        Build_Intel_Serial_IO_TextBox.Font = New System.Drawing.Font("Arial", 10)
                        ' For a row anchored at (30, 300), the text box sits at (30, 320), the
                        ' same 20 px drop the VGA row's text box uses.
                        Build_Intel_Serial_IO_TextBox.Location = New System.Drawing.Point(Page_X, Page_Y + 20)
                        Build_Intel_Serial_IO_TextBox.Width = 300
                        Build_Intel_Serial_IO_TextBox.AutoSize = True
                        Build_Intel_Serial_IO_TextBox.ForeColor = Color.DarkGray
                        Form1.Controls.Add(Build_Intel_Serial_IO_TextBox)
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Serial_IO_CheckBox.Name = "Intel_Serial_IO_CheckBox"
                            Intel_Serial_IO_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Serial_IO_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Serial_IO_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Serial_IO_CheckBox)
                            AddHandler Intel_Serial_IO_CheckBox.Click, AddressOf Intel_Serial_IO_CheckBox_Click
                        End If
                    End If
                End If

                ' The label shows a short form, but the offset uses the full key text.
                If Intel_iRMT_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Ready Mode Technology*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 38-character key text puts the
                        ' path at index 47. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Intel Ready Mode Technology: \Driver\" & Version_Name)
                        ' With the example offset 47, a 65-character line leaves an 18-character
                        ' path.
                        Path_Intel_iRMT = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_iRMT_Label.Name = "Build_Intel_iRMT_Label"
                        Build_Intel_iRMT_Label.Text = "Intel RMT"
                        Build_Intel_iRMT_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_iRMT_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_iRMT_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_iRMT_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_iRMT_Label)
                        Build_Intel_iRMT_Button.Name = "Build_Intel_iRMT_Button"
                        Build_Intel_iRMT_Button.Text = "   "
                        Build_Intel_iRMT_Button.Image = My.Resources.install
                        Build_Intel_iRMT_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_iRMT_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_iRMT_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_iRMT_Button)
                        AddHandler Build_Intel_iRMT_Button.Click, AddressOf Intel_iRMT_Button_Click
                    End If
                End If
                ' The "." in "3.1" is a literal for Like. Key case must match the file under
                ' binary comparison.
                If Asmedia_USB31Item_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_ASMedia USB 3.1*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 26-character key text puts the
                        ' path at index 35.
                        SkipChar = OS_Name.Length + Len("_ASMedia USB 3.1: \Driver\" & Version_Name)
                        ' With the example offset 35, a 50-character line leaves a 15-character
                        ' path.
                        Path_Asmedia_USB31 = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Asmedia_USB31_Label.Name = "Asmedia_USB31_Label"
                        Build_Asmedia_USB31_Label.Text = "Asmedia USB 3.1"
                        Build_Asmedia_USB31_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Asmedia_USB31_Label.ForeColor = Color.DarkTurquoise
                        Build_Asmedia_USB31_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Asmedia_USB31_Label.AutoSize = True
                        Form1.Controls.Add(Build_Asmedia_USB31_Label)
                        Build_Asmedia_USB31_Button.Name = "Asmedia_USB31_Button"
                        Build_Asmedia_USB31_Button.Text = "   "
                        Build_Asmedia_USB31_Button.Image = My.Resources.install
                        Build_Asmedia_USB31_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Asmedia_USB31_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Asmedia_USB31_Button.AutoSize = True
                        Form1.Controls.Add(Build_Asmedia_USB31_Button)
                        AddHandler Build_Asmedia_USB31_Button.Click, AddressOf Asmedia_USB31_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Asmedia_USB31_CheckBox.Name = "Asmedia_USB31_CheckBox"
                            Asmedia_USB31_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Asmedia_USB31_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Asmedia_USB31_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Asmedia_USB31_CheckBox)
                            AddHandler Asmedia_USB31_CheckBox.Click, AddressOf Asmedia_USB31_CheckBox_Click
                        End If
                    End If
                End If
                ' The colon requires the key to end exactly there.
                If SATA_AHCI_RAIDItem_Exist Like "1" Then
                    ' The lower-case tag must appear exactly as written, followed straight by the
                    ' colon, for the line to match under binary comparison.
                    If Scan_Line Like OS_Name & "_Intel SATA AHCI RAID f6flpy:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 38-character key text puts the
                        ' path at index 47. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_Intel SATA AHCI RAID f6flpy: \Driver\" & Version_Name)
                        ' With the example offset 47, a 60-character line leaves a 13-character
                        ' path.
                        Path_SATA_AHCI_RAID = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_SATA_AHCI_RAID_Label.Name = "SATA_AHCI_RAID_Label"
                        Build_SATA_AHCI_RAID_Label.Text = "Intel SATA AHCI RAID f6flpy"
                        Build_SATA_AHCI_RAID_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_SATA_AHCI_RAID_Label.ForeColor = Color.DarkTurquoise
                        Build_SATA_AHCI_RAID_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_SATA_AHCI_RAID_Label.AutoSize = True
                        Form1.Controls.Add(Build_SATA_AHCI_RAID_Label)
                        Build_SATA_AHCI_RAID_Button.Name = "SATA_AHCI_RAID_Button"
                        Build_SATA_AHCI_RAID_Button.Text = "   "
                        Build_SATA_AHCI_RAID_Button.Image = My.Resources.install
                        Build_SATA_AHCI_RAID_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_SATA_AHCI_RAID_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_SATA_AHCI_RAID_Button.AutoSize = True
                        Form1.Controls.Add(Build_SATA_AHCI_RAID_Button)
                        AddHandler Build_SATA_AHCI_RAID_Button.Click, AddressOf SATA_AHCI_RAID_Button_Click
                    End If
                End If
                ' The colon requires the key to end exactly there.
                If _2nd_COM_card_Exist Like "1" Then
                    ' The key begins with a digit. Only # would act as a digit wildcard for Like;
                    ' plain digits in the pattern are literals.
                    If Scan_Line Like OS_Name & "_2nd COM card driver:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 30-character key text puts the
                        ' path at index 39.
                        SkipChar = OS_Name.Length + Len("_2nd COM card driver: \Driver\" & Version_Name)
                        ' With the example offset 39, a 56-character line leaves a 17-character
                        ' path.
                        Path_2nd_COM_card = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_2nd_COM_card_Label.Name = "2nd_COM_card_Label"
                        Build_2nd_COM_card_Label.Text = "2nd COM card"
                        Build_2nd_COM_card_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_2nd_COM_card_Label.ForeColor = Color.DarkTurquoise
                        Build_2nd_COM_card_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_2nd_COM_card_Label.AutoSize = True
                        Form1.Controls.Add(Build_2nd_COM_card_Label)
                        Build_2nd_COM_card_Button.Name = "2nd_COM_card_Button"
                        Build_2nd_COM_card_Button.Text = "   "
                        Build_2nd_COM_card_Button.Image = My.Resources.install
                        Build_2nd_COM_card_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_2nd_COM_card_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_2nd_COM_card_Button.AutoSize = True
                        Form1.Controls.Add(Build_2nd_COM_card_Button)
                        AddHandler Build_2nd_COM_card_Button.Click, AddressOf _2nd_COM_card_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            _2nd_COM_card_CheckBox.Name = "2nd_COM_card_CheckBox"
                            _2nd_COM_card_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            _2nd_COM_card_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                _2nd_COM_card_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(_2nd_COM_card_CheckBox)
                            AddHandler _2nd_COM_card_CheckBox.Click, AddressOf _2nd_COM_card_CheckBox_Click
                        End If
                    End If
                End If
                ' Without a colon, any key starting with these words is taken.
                If _2nd_Lan_card_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_2nd Lan card driver*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 30-character key text puts the
                        ' path at index 39.
                        SkipChar = OS_Name.Length + Len("_2nd Lan card driver: \Driver\" & Version_Name)
                        ' With the example offset 39, the same as the COM card entry, since both
                        ' key texts are 30 characters long.
                        Path_2nd_Lan_card = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_2nd_Lan_card_Label.Name = "2nd_Lan_card_Label"
                        Build_2nd_Lan_card_Label.Text = "2nd Lan card"
                        Build_2nd_Lan_card_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_2nd_Lan_card_Label.ForeColor = Color.DarkTurquoise
                        Build_2nd_Lan_card_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_2nd_Lan_card_Label.AutoSize = True
                        Form1.Controls.Add(Build_2nd_Lan_card_Label)
                        Build_2nd_Lan_card_Button.Name = "2nd_Lan_card_Button"
                        Build_2nd_Lan_card_Button.Text = "   "
                        Build_2nd_Lan_card_Button.Image = My.Resources.install
                        Build_2nd_Lan_card_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_2nd_Lan_card_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_2nd_Lan_card_Button.AutoSize = True
                        Form1.Controls.Add(Build_2nd_Lan_card_Button)
                        AddHandler Build_2nd_Lan_card_Button.Click, AddressOf _2nd_Lan_card_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            _2nd_Lan_card_CheckBox.Name = "2nd_Lan_card_CheckBox"
                            _2nd_Lan_card_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            _2nd_Lan_card_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                _2nd_Lan_card_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(_2nd_Lan_card_CheckBox)
                            AddHandler _2nd_Lan_card_CheckBox.Click, AddressOf _2nd_Lan_card_CheckBox_Click
                        End If
                    End If
                End If
                ' Any key starting with these words is taken.
                If Intel_Thunderbolt_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Thunderbolt*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 28-character key text puts the
                        ' path at index 37.
                        SkipChar = OS_Name.Length + Len("_Intel Thunderbolt: \Driver\" & Version_Name)
                        ' With the example offset 37, a 55-character line leaves an 18-character
                        ' path.
                        Path_Intel_Thunderbolt = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Thunderbolt_Label.Name = "Intel_Thunderbolt_Label"
                        Build_Intel_Thunderbolt_Label.Text = "Intel Thunderbolt"
                        Build_Intel_Thunderbolt_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Thunderbolt_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Thunderbolt_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Thunderbolt_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Thunderbolt_Label)
                        Build_Intel_Thunderbolt_Button.Name = "Intel_Thunderbolt_Button"
                        Build_Intel_Thunderbolt_Button.Text = "   "
                        Build_Intel_Thunderbolt_Button.Image = My.Resources.install
                        Build_Intel_Thunderbolt_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Thunderbolt_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Thunderbolt_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Thunderbolt_Button)
                        AddHandler Build_Intel_Thunderbolt_Button.Click, AddressOf Intel_Thunderbolt_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Intel_Thunderbolt_CheckBox.Name = "Intel_Thunderbolt_CheckBox"
                            Intel_Thunderbolt_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Intel_Thunderbolt_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Intel_Thunderbolt_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Intel_Thunderbolt_CheckBox)
                            AddHandler Intel_Thunderbolt_CheckBox.Click, AddressOf Intel_Thunderbolt_CheckBox_Click
                        End If
                    End If
                End If
                ' The 1060 and 1050 Ti/1060 patterns further down diverge from this one after "GTX
                ' ", so none of the three takes another's line.
                If Nvidia_Geforce_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_NVIDIA GeForce GTX 950*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 33-character key text puts the
                        ' path at index 42.
                        SkipChar = OS_Name.Length + Len("_NVIDIA GeForce GTX 950: \Driver\" & Version_Name)
                        ' With the example offset 42, a 60-character line leaves an 18-character
                        ' path.
                        Path_Nvidia_Geforce = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Nvidia_Geforce_Label.Name = "Nvidia_Geforce_Label"
                        Build_Nvidia_Geforce_Label.Text = "NVIDIA Geforce GTX 950"
                        Build_Nvidia_Geforce_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Nvidia_Geforce_Label.ForeColor = Color.DarkTurquoise
                        Build_Nvidia_Geforce_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Nvidia_Geforce_Label.AutoSize = True
                        Form1.Controls.Add(Build_Nvidia_Geforce_Label)
                        Build_Nvidia_Geforce_Button.Name = "Nvidia_Geforce_Button"
                        Build_Nvidia_Geforce_Button.Text = "   "
                        Build_Nvidia_Geforce_Button.Image = My.Resources.install
                        Build_Nvidia_Geforce_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Nvidia_Geforce_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Nvidia_Geforce_Button.AutoSize = True
                        Form1.Controls.Add(Build_Nvidia_Geforce_Button)
                        AddHandler Build_Nvidia_Geforce_Button.Click, AddressOf Nvidia_Geforce_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Nvidia_Geforce_CheckBox.Name = "Nvidia_Geforce_CheckBox"
                            Nvidia_Geforce_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Nvidia_Geforce_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Nvidia_Geforce_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Nvidia_Geforce_CheckBox)
                            AddHandler Nvidia_Geforce_CheckBox.Click, AddressOf Nvidia_Geforce_CheckBox_Click
                        End If
                    End If
                End If
                ' The label text differs from the key text; only the key matters for matching and
                ' the offset.
                If kill_Lan_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Killer LAN*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 21-character key text puts the
                        ' path at index 30.
                        SkipChar = OS_Name.Length + Len("_Killer LAN: \Driver\" & Version_Name)
                        ' With the example offset 30, a 45-character line leaves a 15-character
                        ' path.
                        Path_kill_Lan = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Kill_Lan_Label.Name = "kill_Lan_Label"
                        Build_Kill_Lan_Label.Text = "Kill Lan"
                        Build_Kill_Lan_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Kill_Lan_Label.ForeColor = Color.DarkTurquoise
                        Build_Kill_Lan_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Kill_Lan_Label.AutoSize = True
                        Form1.Controls.Add(Build_Kill_Lan_Label)

                        Build_Kill_Lan_Button.Name = "kill_Lan_Button"
                        Build_Kill_Lan_Button.Text = "   "
                        Build_Kill_Lan_Button.Image = My.Resources.install
                        Build_Kill_Lan_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Kill_Lan_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Kill_Lan_Button.AutoSize = True
                        Form1.Controls.Add(Build_Kill_Lan_Button)
                        AddHandler Build_Kill_Lan_Button.Click, AddressOf Kill_Lan_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Kill_Lan_CheckBox.Name = "Kill_Lan_CheckBox"
                            Kill_Lan_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Kill_Lan_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Kill_Lan_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Kill_Lan_CheckBox)
                            AddHandler Kill_Lan_CheckBox.Click, AddressOf Kill_Lan_CheckBox_Click
                        End If
                    End If
                End If
                ' Under binary comparison this key's capitalisation must match the file exactly.
                If Nvidia_VGA_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_NVidia VGA*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 21-character key text puts the
                        ' path at index 30.
                        SkipChar = OS_Name.Length + Len("_NVidia VGA: \Driver\" & Version_Name)
                        ' With the example offset 30, the same as the previous entry, since both
                        ' key texts are 21 characters long.
                        Path_Nvidia_VGA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Nvidia_VGA_Label.Name = "NVidia_VGA_Label"
                        Build_Nvidia_VGA_Label.Text = "NVIDIA VGA"
                        Build_Nvidia_VGA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Nvidia_VGA_Label.ForeColor = Color.DarkTurquoise
                        Build_Nvidia_VGA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Nvidia_VGA_Label.AutoSize = True
                        Form1.Controls.Add(Build_Nvidia_VGA_Label)

                        Build_Nvidia_VGA_Button.Name = "NVidia_VGA_Button"
                        Build_Nvidia_VGA_Button.Text = "   "
                        Build_Nvidia_VGA_Button.Image = My.Resources.install
                        Build_Nvidia_VGA_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Nvidia_VGA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Nvidia_VGA_Button.AutoSize = True
                        Form1.Controls.Add(Build_Nvidia_VGA_Button)
                        AddHandler Build_Nvidia_VGA_Button.Click, AddressOf NVidia_VGA_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            Nvidia_VGA_CheckBox.Name = "Nvidia_VGA_CheckBox"
                            Nvidia_VGA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            Nvidia_VGA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                Nvidia_VGA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(Nvidia_VGA_CheckBox)
                            AddHandler Nvidia_VGA_CheckBox.Click, AddressOf NVidia_VGA_CheckBox_Click
                        End If
                    End If
                End If
                ' This entry gets no check box.
                If LED_app_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_LED app*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 18-character key text puts the
                        ' path at index 27.
                        SkipChar = OS_Name.Length + Len("_LED app: \Driver\" & Version_Name)
                        ' With the example offset 27, a 40-character line leaves a 13-character
                        ' path.
                        Path_LED_app = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_LED_app_Label.Name = "Build_LED_app_Label"
                        Build_LED_app_Label.Text = "LED APP"
                        Build_LED_app_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_LED_app_Label.ForeColor = Color.DarkTurquoise
                        Build_LED_app_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_LED_app_Label.AutoSize = True
                        Form1.Controls.Add(Build_LED_app_Label)
                        Build_LED_app_Button.Name = "LED_app_Button"
                        Build_LED_app_Button.Text = "   "
                        Build_LED_app_Button.Image = My.Resources.install
                        Build_LED_app_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_LED_app_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_LED_app_Button.AutoSize = True
                        Form1.Controls.Add(Build_LED_app_Button)
                        AddHandler Build_LED_app_Button.Click, AddressOf LED_app_Button_Click
                    End If
                End If
                ' This entry gets no check box.
                If MCU_app_Exist Like "1" Then
                    ' This key differs from the later key of the same shape only in its first
                    ' three letters.
                    If Scan_Line Like OS_Name & "_MCU APP*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 18-character key text puts the
                        ' path at index 27.
                        SkipChar = OS_Name.Length + Len("_MCU APP: \Driver\" & Version_Name)
                        ' With the example offset 27, the same as the LED entry; the three
                        ' APP-style keys in this method all have 18-character key texts.
                        Path_MCU_app = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_MCU_app_Label.Name = "Build_MCU_app_Label"
                        Build_MCU_app_Label.Text = "MCU APP"
                        Build_MCU_app_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_MCU_app_Label.ForeColor = Color.DarkTurquoise
                        Build_MCU_app_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_MCU_app_Label.AutoSize = True
                        Form1.Controls.Add(Build_MCU_app_Label)
                        Build_MCU_app_Button.Name = "MCU_app_Button"
                        Build_MCU_app_Button.Text = "   "
                        Build_MCU_app_Button.Image = My.Resources.install
                        Build_MCU_app_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_MCU_app_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_MCU_app_Button.AutoSize = True
                        Form1.Controls.Add(Build_MCU_app_Button)
                        AddHandler Build_MCU_app_Button.Click, AddressOf MCU_app_Button_Click
                    End If
                End If


                ' This key starts with a model prefix, so the plain LAN entry near the top never
                ' takes it.
                If i219_Intel_Lan_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_i219 Intel LAN*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 25-character key text puts the
                        ' path at index 34.
                        SkipChar = OS_Name.Length + Len("_i219 Intel LAN: \Driver\" & Version_Name)
                        ' With the example offset 34, a 52-character line leaves an 18-character
                        ' path.
                        Path_i219_Intel_Lan = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_i219_Intel_Lan_Label.Name = "i219_Intel_Lan_Label"
                        Build_i219_Intel_Lan_Label.Text = "I219 Intel LAN"
                        Build_i219_Intel_Lan_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_i219_Intel_Lan_Label.ForeColor = Color.DarkTurquoise
                        Build_i219_Intel_Lan_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_i219_Intel_Lan_Label.AutoSize = True
                        Form1.Controls.Add(Build_i219_Intel_Lan_Label)
                        Build_i219_Intel_Lan_Button.Name = "i219_Intel_Lan_Button"
                        Build_i219_Intel_Lan_Button.Text = "   "
                        Build_i219_Intel_Lan_Button.Image = My.Resources.install
                        Build_i219_Intel_Lan_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_i219_Intel_Lan_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_i219_Intel_Lan_Button.AutoSize = True
                        Form1.Controls.Add(Build_i219_Intel_Lan_Button)
                        AddHandler Build_i219_Intel_Lan_Button.Click, AddressOf i219_Intel_Lan_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            i219_Intel_Lan_CheckBox.Name = "i219_Intel_Lan_CheckBox"
                            i219_Intel_Lan_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            i219_Intel_Lan_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                i219_Intel_Lan_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(i219_Intel_Lan_CheckBox)
                            AddHandler i219_Intel_Lan_CheckBox.Click, AddressOf i219_Intel_Lan_CheckBox_Click
                        End If
                    End If
                End If

                If i210_Intel_Lan_Exist Like "1" Then
                    ' The Text test lets this entry be drawn only once. After the first match the
                    ' label holds the text set below, so later matching lines are skipped,
                    ' including lines read on a later call to this method. Path and Driver_Count
                    ' then keep the values from that first match. And evaluates both sides, but
                    ' neither side has side effects.
                    If Scan_Line Like OS_Name & "_i210 Intel LAN*" And Build_i210_Intel_Lan_Label.Text <> "I210 Intel LAN" Then
                        ' Because of the Text test, Driver_Count rises only for the first matching
                        ' line, whereas the other entries count every duplicate.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 25-character key text puts the
                        ' path at index 34.
                        SkipChar = OS_Name.Length + Len("_i210 Intel LAN: \Driver\" & Version_Name)
                        ' With the example offset 34, the same as the i219 entry.
                        Path_i210_Intel_Lan = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_i210_Intel_Lan_Label.Name = "i210_Intel_Lan_Label"
                        ' This exact string is what the test above compares against. If the two
                        ' ever differ, the entry stops being draw-once.
                        Build_i210_Intel_Lan_Label.Text = "I210 Intel LAN"
                        Build_i210_Intel_Lan_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_i210_Intel_Lan_Label.ForeColor = Color.DarkTurquoise
                        Build_i210_Intel_Lan_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_i210_Intel_Lan_Label.AutoSize = True
                        Form1.Controls.Add(Build_i210_Intel_Lan_Label)
                        Build_i210_Intel_Lan_Button.Name = "i210_Intel_Lan_Button"
                        Build_i210_Intel_Lan_Button.Text = "   "
                        Build_i210_Intel_Lan_Button.Image = My.Resources.install
                        Build_i210_Intel_Lan_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_i210_Intel_Lan_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_i210_Intel_Lan_Button.AutoSize = True
                        Form1.Controls.Add(Build_i210_Intel_Lan_Button)
                        AddHandler Build_i210_Intel_Lan_Button.Click, AddressOf i210_Intel_Lan_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            i210_Intel_Lan_CheckBox.Name = "i210_Intel_Lan_CheckBox"
                            i210_Intel_Lan_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            i210_Intel_Lan_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                i210_Intel_Lan_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(i210_Intel_Lan_CheckBox)
                            AddHandler i210_Intel_Lan_CheckBox.Click, AddressOf i210_Intel_Lan_CheckBox_Click
                        End If
                    End If
                End If
                ' The hyphen in the key is a literal for Like.
                If CIOPB_COM_Card_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_CIOPB-00 COM Card*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 28-character key text puts the
                        ' path at index 37. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_CIOPB-00 COM Card: \Driver\" & Version_Name)
                        ' With the example offset 37, a 50-character line leaves a 13-character
                        ' path.
                        Path_CIOPB_COM_Card = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_CIOPB_COM_Card_Label.Name = "CIOPB_COM_Card"
                        Build_CIOPB_COM_Card_Label.Text = "CIOPB-00 COM Card"
                        Build_CIOPB_COM_Card_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_CIOPB_COM_Card_Label.ForeColor = Color.DarkTurquoise
                        Build_CIOPB_COM_Card_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_CIOPB_COM_Card_Label.AutoSize = True
                        Form1.Controls.Add(Build_CIOPB_COM_Card_Label)
                        Build_CIOPB_COM_Card_Button.Name = "CIOPB_COM_Card_Button"
                        Build_CIOPB_COM_Card_Button.Text = "   "
                        Build_CIOPB_COM_Card_Button.Image = My.Resources.install
                        Build_CIOPB_COM_Card_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_CIOPB_COM_Card_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_CIOPB_COM_Card_Button.AutoSize = True
                        Form1.Controls.Add(Build_CIOPB_COM_Card_Button)
                        AddHandler Build_CIOPB_COM_Card_Button.Click, AddressOf CIOPB_COM_Card_Button_Click
                    End If
                End If
                ' This prefix is short, so any key that starts with these three letters is taken
                ' here.
                If NIS_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_NIS*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 14-character key text puts the
                        ' path at index 23. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_NIS: \Driver\" & Version_Name)
                        ' With the example offset 23, a 40-character line leaves a 17-character
                        ' path. This is the shortest offset in the method.
                        Path_NIS = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_NIS_Label.Name = "NIS"
                        Build_NIS_Label.Text = "Norton internet security"
                        Build_NIS_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_NIS_Label.ForeColor = Color.DarkTurquoise
                        Build_NIS_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_NIS_Label.AutoSize = True
                        Form1.Controls.Add(Build_NIS_Label)
                        Build_NIS_Button.Name = "NIS_Button"
                        Build_NIS_Button.Text = "   "
                        Build_NIS_Button.Image = My.Resources.install
                        Build_NIS_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_NIS_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_NIS_Button.AutoSize = True
                        Form1.Controls.Add(Build_NIS_Button)
                        AddHandler Build_NIS_Button.Click, AddressOf NIS_Button_Click
                    End If
                End If
                ' This entry also places a version text box under its label.
                If USB_patch_Exist Like "1" Then
                    ' Under binary comparison the lower-case "p" also keeps this key apart from
                    ' the power-on and compatibility keys, whose last word starts with a capital.
                    If Scan_Line Like OS_Name & "_USB patch*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 20-character key text puts the
                        ' path at index 29.
                        SkipChar = OS_Name.Length + Len("_USB patch: \Driver\" & Version_Name)
                        ' With the example offset 29, a 45-character line leaves a 16-character
                        ' path.
                        Path_USB_patch = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_USB_patch_Label.Name = "USB patch"
                        Build_USB_patch_Label.Text = "USB Patch"
                        Build_USB_patch_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_USB_patch_Label.ForeColor = Color.DarkTurquoise
                        Build_USB_patch_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_USB_patch_Label.AutoSize = True
                        Form1.Controls.Add(Build_USB_patch_Label)
                        Build_USB_patch_Button.Name = "USB_Button"
                        Build_USB_patch_Button.Text = "   "
                        Build_USB_patch_Button.Image = My.Resources.install
                        Build_USB_patch_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_USB_patch_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_USB_patch_Button.AutoSize = True
                        Form1.Controls.Add(Build_USB_patch_Button)
                        AddHandler Build_USB_patch_Button.Click, AddressOf USB_patch_Button_Click

                        Build_USB_patch_TextBox.Name = "USB_patch_TextBox"
                        ' GetName returns the last segment of the path cut out two statements
                        ' earlier. Example: a path ending in "\Patch\1.0.5" shows "1.0.5" on the
                        ' line under "Version:".
                        Build_USB_patch_TextBox.Text = "Version:" & ControlChars.NewLine & My.Computer.FileSystem.GetName(Path_USB_patch)
                        ' The text holds a line break, but Multiline is not set in this method;
                        ' whether it shows as two lines depends on how the box was created.
                        Build_USB_patch_TextBox.Font = New System.Drawing.Font("Arial", 10)
                        Build_USB_patch_TextBox.Location = New System.Drawing.Point(Page_X, Page_Y + 20)
                        Build_USB_patch_TextBox.Width = 300
                        Build_USB_patch_TextBox.AutoSize = True
                        Build_USB_patch_TextBox.ForeColor = Color.DarkGray
                        Form1.Controls.Add(Build_USB_patch_TextBox)
                    End If
                End If
                ' Same shape as the patch entry above, including the version text box.
                If USB_Compatibility_patch_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_USB Compatibility Patch*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 34-character key text puts the
                        ' path at index 43.
                        SkipChar = OS_Name.Length + Len("_USB Compatibility Patch: \Driver\" & Version_Name)
                        ' With the example offset 43, a 60-character line leaves a 17-character
                        ' path.
                        Path_USB_Compatibility_patch = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_USB_Compatibility_patch_Label.Name = "USB Compatibility Patch"
                        Build_USB_Compatibility_patch_Label.Text = "USB Compatibility Patch"
                        Build_USB_Compatibility_patch_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_USB_Compatibility_patch_Label.ForeColor = Color.DarkTurquoise
                        Build_USB_Compatibility_patch_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_USB_Compatibility_patch_Label.AutoSize = True
                        Form1.Controls.Add(Build_USB_Compatibility_patch_Label)
                        Build_USB_Compatibility_patch_Button.Name = "USB_Compatibility_Button"
                        Build_USB_Compatibility_patch_Button.Text = "   "
                        Build_USB_Compatibility_patch_Button.Image = My.Resources.install
                        Build_USB_Compatibility_patch_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_USB_Compatibility_patch_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_USB_Compatibility_patch_Button.AutoSize = True

                        Form1.Controls.Add(Build_USB_Compatibility_patch_Button)
                        AddHandler Build_USB_Compatibility_patch_Button.Click, AddressOf USB_Compatibility_patch_Button_Click

                        Build_USB_Compatibility_patch_TextBox.Name = "USB_Compatibility_patch_TextBox"
                        ' Shows the last segment of the path stored just above for this entry, on
                        ' a second line.
                        Build_USB_Compatibility_patch_TextBox.Text = "Version:" & ControlChars.NewLine & My.Computer.FileSystem.GetName(Path_USB_Compatibility_patch)
                        ' The box is placed at the label's x, 20 px below it, like the other row
                        ' text boxes.
                        Build_USB_Compatibility_patch_TextBox.Font = New System.Drawing.Font("Arial", 10)
                        Build_USB_Compatibility_patch_TextBox.Location = New System.Drawing.Point(Page_X, Page_Y + 20)
                        Build_USB_Compatibility_patch_TextBox.Width = 300
                        Build_USB_Compatibility_patch_TextBox.AutoSize = True
                        Build_USB_Compatibility_patch_TextBox.ForeColor = Color.DarkGray
                        Form1.Controls.Add(Build_USB_Compatibility_patch_TextBox)
                    End If
                End If

                ' This pattern needs "1060" right after "GTX ", so the "1050 Ti/1060" line does
                ' not match it.
                If GTX1060_Nvidia_Geforce_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_NVIDIA GeForce GTX 1060*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 34-character key text puts the
                        ' path at index 43.
                        SkipChar = OS_Name.Length + Len("_NVIDIA GeForce GTX 1060: \Driver\" & Version_Name)
                        ' With the example offset 43, a 60-character line leaves a 17-character
                        ' path.
                        Path_GTX1060_Nvidia_Geforce = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_GTX1060_Nvidia_Geforce_Label.Name = "NVIDIA_Geforce_GTX 1060__Label"
                        Build_GTX1060_Nvidia_Geforce_Label.Text = "NVIDIA Geforce GTX 1060"
                        Build_GTX1060_Nvidia_Geforce_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_GTX1060_Nvidia_Geforce_Label.ForeColor = Color.DarkTurquoise
                        Build_GTX1060_Nvidia_Geforce_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_GTX1060_Nvidia_Geforce_Label.AutoSize = True
                        Form1.Controls.Add(Build_GTX1060_Nvidia_Geforce_Label)
                        Build_GTX1060_Nvidia_Geforce_Button.Name = "Nvidia_Geforce_GTX1060_Button"
                        Build_GTX1060_Nvidia_Geforce_Button.Text = "   "
                        Build_GTX1060_Nvidia_Geforce_Button.Image = My.Resources.install
                        Build_GTX1060_Nvidia_Geforce_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_GTX1060_Nvidia_Geforce_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_GTX1060_Nvidia_Geforce_Button.AutoSize = True
                        Form1.Controls.Add(Build_GTX1060_Nvidia_Geforce_Button)
                        AddHandler Build_GTX1060_Nvidia_Geforce_Button.Click, AddressOf GTX1060_Nvidia_Geforce_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            GTX1060_Nvidia_Geforce_CheckBox.Name = "GTX1060_Nvidia_Geforce_CheckBox"
                            GTX1060_Nvidia_Geforce_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            GTX1060_Nvidia_Geforce_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                GTX1060_Nvidia_Geforce_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(GTX1060_Nvidia_Geforce_CheckBox)
                            AddHandler GTX1060_Nvidia_Geforce_CheckBox.Click, AddressOf GTX1060_Nvidia_Geforce_CheckBox_Click
                        End If
                    End If
                End If

                ' The "/" in the key is a literal for Like.
                If GTX1050Ti_1060_Nvidia_Geforce_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_NVIDIA GeForce GTX 1050 Ti/1060*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 42-character key text puts the
                        ' path at index 51.
                        SkipChar = OS_Name.Length + Len("_NVIDIA GeForce GTX 1050 Ti/1060: \Driver\" & Version_Name)
                        ' With the example offset 51, a 70-character line leaves a 19-character
                        ' path.
                        Path_GTX1050Ti_1060_Nvidia_Geforce = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.Name = "NVIDIA GeForce GTX 1050 Ti/1060__Label"
                        ' The CR/LF pair splits the label over two lines; AutoSize grows its
                        ' height to fit.
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.Text = "NVIDIA GeForce" + Chr(13) + Chr(10) + "GTX 1050 Ti/1060"
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.ForeColor = Color.DarkTurquoise
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Label.AutoSize = True
                        Form1.Controls.Add(Build_GTX1050Ti_1060_Nvidia_Geforce_Label)
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Name = "Nvidia_Geforce_GTX1050Ti_1060_Button"
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Text = "   "
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Image = My.Resources.install
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' The button is still placed 5 px above the label's top, so it lines up
                        ' with the first line of the two-line caption.
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_GTX1050Ti_1060_Nvidia_Geforce_Button.AutoSize = True
                        Form1.Controls.Add(Build_GTX1050Ti_1060_Nvidia_Geforce_Button)
                        AddHandler Build_GTX1050Ti_1060_Nvidia_Geforce_Button.Click, AddressOf GTX1050Ti_1060_Nvidia_Geforce_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Name = "GTX1050Ti_1060_Nvidia_Geforce_CheckBox"
                            GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            GTX1050Ti_1060_Nvidia_Geforce_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(GTX1050Ti_1060_Nvidia_Geforce_CheckBox)
                            AddHandler GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Click, AddressOf GTX1050Ti_1060_Nvidia_Geforce_CheckBox_Click
                        End If
                    End If
                End If


                ' Any key starting with these two words is taken.
                If COM_Port_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_COM Port*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 19-character key text puts the
                        ' path at index 28.
                        SkipChar = OS_Name.Length + Len("_COM Port: \Driver\" & Version_Name)
                        ' With the example offset 28, a 44-character line leaves a 16-character
                        ' path.
                        Path_COM_Port = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_COM_Port_Label.Name = "COM Port Label"
                        Build_COM_Port_Label.Text = "COM Port"
                        Build_COM_Port_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_COM_Port_Label.ForeColor = Color.DarkTurquoise
                        Build_COM_Port_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_COM_Port_Label.AutoSize = True
                        Form1.Controls.Add(Build_COM_Port_Label)
                        Build_COM_Port_Button.Name = "COM_Port_Button"
                        Build_COM_Port_Button.Text = "   "
                        Build_COM_Port_Button.Image = My.Resources.install
                        Build_COM_Port_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_COM_Port_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_COM_Port_Button.AutoSize = True
                        Form1.Controls.Add(Build_COM_Port_Button)
                        AddHandler Build_COM_Port_Button.Click, AddressOf COM_Port_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            COM_Port_CheckBox.Name = "COM_Port_CheckBox"
                            COM_Port_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            COM_Port_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                COM_Port_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(COM_Port_CheckBox)
                            AddHandler COM_Port_CheckBox.Click, AddressOf COM_Port_CheckBox_Click
                        End If
                    End If
                End If
                ' This entry gets no check box.
                If MSR_app_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_MSR APP*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 18-character key text puts the
                        ' path at index 27.
                        SkipChar = OS_Name.Length + Len("_MSR APP: \Driver\" & Version_Name)
                        ' With the example offset 27, the same as the other two APP-style entries.
                        Path_MSR_app = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_MSR_app_Label.Name = "Build_MSR_app_Label"
                        Build_MSR_app_Label.Text = "MSR APP"
                        Build_MSR_app_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_MSR_app_Label.ForeColor = Color.DarkTurquoise
                        Build_MSR_app_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_MSR_app_Label.AutoSize = True
                        Form1.Controls.Add(Build_MSR_app_Label)
                        Build_MSR_app_Button.Name = "MSR_app_Button"
                        Build_MSR_app_Button.Text = "   "
                        Build_MSR_app_Button.Image = My.Resources.install
                        Build_MSR_app_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_MSR_app_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_MSR_app_Button.AutoSize = True
                        Form1.Controls.Add(Build_MSR_app_Button)
                        AddHandler Build_MSR_app_Button.Click, AddressOf MSR_app_Button_Click
                    End If
                End If
                ' This entry gets no check box.
                If Intel_iOMT_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Optane Memory Tool*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 35-character key text puts the
                        ' path at index 44.
                        SkipChar = OS_Name.Length + Len("_Intel Optane Memory Tool: \Driver\" & Version_Name)
                        ' With the example offset 44, a 60-character line leaves a 16-character
                        ' path.
                        Path_Intel_iOMT = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_iOMT_Label.Name = "Build_Intel_iOMT_Label"
                        ' Three lines joined by CR/LF; AutoSize makes the label tall enough for
                        ' all of them.
                        Build_Intel_iOMT_Label.Text = "Intel OMT" + Chr(13) + Chr(10) + "(Please uninstall" + Chr(13) + Chr(10) + "previously IRST driver)"
                        Build_Intel_iOMT_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_iOMT_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_iOMT_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_iOMT_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_iOMT_Label)
                        Build_Intel_iOMT_Button.Name = "Build_Intel_iOMT_Button"
                        Build_Intel_iOMT_Button.Text = "   "
                        Build_Intel_iOMT_Button.Image = My.Resources.install
                        Build_Intel_iOMT_Button.Font = New System.Drawing.Font("Arial", 28)
                        ' As with the two-line caption earlier, the button lines up with the first
                        ' line of this taller label.
                        Build_Intel_iOMT_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_iOMT_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_iOMT_Button)
                        AddHandler Build_Intel_iOMT_Button.Click, AddressOf Intel_iOMT_Button_Click
                    End If
                End If
                ' The underscore inside the key is a literal for Like, unlike * or ?.
                If CIBGA_Card_LAN_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_CIBGA Card_LAN*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 25-character key text puts the
                        ' path at index 34. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_CIBGA Card_LAN: \Driver\" & Version_Name)
                        ' With the example offset 34, a 50-character line leaves a 16-character
                        ' path.
                        Path_CIBGA_Card_LAN = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_CIBGA_Card_LAN_Label.Name = "CIBGA Card_LAN Label"
                        Build_CIBGA_Card_LAN_Label.Text = "CIBGA Card_LAN"
                        Build_CIBGA_Card_LAN_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_CIBGA_Card_LAN_Label.ForeColor = Color.DarkTurquoise
                        Build_CIBGA_Card_LAN_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_CIBGA_Card_LAN_Label.AutoSize = True
                        Form1.Controls.Add(Build_CIBGA_Card_LAN_Label)
                        Build_CIBGA_Card_LAN_Button.Name = "CIBGA Card_LAN_Button"
                        Build_CIBGA_Card_LAN_Button.Text = "   "
                        Build_CIBGA_Card_LAN_Button.Image = My.Resources.install
                        Build_CIBGA_Card_LAN_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_CIBGA_Card_LAN_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_CIBGA_Card_LAN_Button.AutoSize = True
                        Form1.Controls.Add(Build_CIBGA_Card_LAN_Button)
                        AddHandler Build_CIBGA_Card_LAN_Button.Click, AddressOf CIBGA_Card_LAN_Button_Click
                    End If
                End If
                ' This differs from the LAN card key only in its last three letters.
                If CIBGA_Card_COM_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_CIBGA Card_COM*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 25-character key text puts the
                        ' path at index 34.
                        SkipChar = OS_Name.Length + Len("_CIBGA Card_COM: \Driver\" & Version_Name)
                        ' With the example offset 34, the same as the LAN card entry, since both
                        ' key texts are 25 characters long.
                        Path_CIBGA_Card_COM = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_CIBGA_Card_COM_Label.Name = "CIBGA Card_COM Label"
                        Build_CIBGA_Card_COM_Label.Text = "CIBGA Card_COM"
                        Build_CIBGA_Card_COM_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_CIBGA_Card_COM_Label.ForeColor = Color.DarkTurquoise
                        Build_CIBGA_Card_COM_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_CIBGA_Card_COM_Label.AutoSize = True
                        Form1.Controls.Add(Build_CIBGA_Card_COM_Label)
                        Build_CIBGA_Card_COM_Button.Name = "CIBGA Card_COM_Button"
                        Build_CIBGA_Card_COM_Button.Text = "   "
                        Build_CIBGA_Card_COM_Button.Image = My.Resources.install
                        Build_CIBGA_Card_COM_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_CIBGA_Card_COM_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_CIBGA_Card_COM_Button.AutoSize = True
                        Form1.Controls.Add(Build_CIBGA_Card_COM_Button)
                        AddHandler Build_CIBGA_Card_COM_Button.Click, AddressOf CIBGA_Card_COM_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            CIBGA_Card_COM_CheckBox.Name = "CIBGA_Card_COM_CheckBox"
                            CIBGA_Card_COM_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            CIBGA_Card_COM_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                CIBGA_Card_COM_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(CIBGA_Card_COM_CheckBox)
                            AddHandler CIBGA_Card_COM_CheckBox.Click, AddressOf CIBGA_Card_COM_CheckBox_Click
                        End If
                    End If
                End If
                ' The colon requires the key to end exactly there.
                If Realtek_Audio_Icon_Exist Like "1" Then
                    ' The key joins its words with underscores and ends in a colon, so the plain
                    ' audio key, which has a space after the vendor word, never matches here.
                    If Scan_Line Like OS_Name & "_Realtek_Audio_Icon:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 29-character key text puts the
                        ' path at index 38.
                        SkipChar = OS_Name.Length + Len("_Realtek_Audio_Icon: \Driver\" & Version_Name)
                        ' With the example offset 38, a 55-character line leaves a 17-character
                        ' path.
                        Path_Realtek_Audio_Icon = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Audio_Icon_Label.Name = "Build_Realtek_Audio_Icon_Label"
                        Build_Realtek_Audio_Icon_Label.Text = "Realtek_Audio_Icon"
                        Build_Realtek_Audio_Icon_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Audio_Icon_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Audio_Icon_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Audio_Icon_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Icon_Label)
                        Build_Realtek_Audio_Icon_Button.Name = "Build_Realtek_Audio_Icon_Button"
                        Build_Realtek_Audio_Icon_Button.Text = "   "
                        Build_Realtek_Audio_Icon_Button.Image = My.Resources.install
                        Build_Realtek_Audio_Icon_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Realtek_Audio_Icon_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Audio_Icon_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Icon_Button)
                        AddHandler Build_Realtek_Audio_Icon_Button.Click, AddressOf Realtek_Audio_Icon_Button_Click
                    End If
                End If

                ' Any key starting with these two words is taken.
                If AMD_Chipset_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_AMD Chipset*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 22-character key text puts the
                        ' path at index 31.
                        SkipChar = OS_Name.Length + Len("_AMD Chipset: \Driver\" & Version_Name)
                        ' With the example offset 31, a 48-character line leaves a 17-character
                        ' path.
                        Path_AMD_Chipset = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_AMD_Chipset_Label.Name = "AMD Chipset Label"
                        Build_AMD_Chipset_Label.Text = "AMD Chipset"
                        Build_AMD_Chipset_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_AMD_Chipset_Label.ForeColor = Color.DarkTurquoise
                        Build_AMD_Chipset_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_AMD_Chipset_Label.AutoSize = True
                        Form1.Controls.Add(Build_AMD_Chipset_Label)
                        Build_AMD_Chipset_Button.Name = "AMD_Chipset_Button"
                        Build_AMD_Chipset_Button.Text = "   "
                        Build_AMD_Chipset_Button.Image = My.Resources.install
                        Build_AMD_Chipset_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_AMD_Chipset_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_AMD_Chipset_Button.AutoSize = True
                        Form1.Controls.Add(Build_AMD_Chipset_Button)
                        AddHandler Build_AMD_Chipset_Button.Click, AddressOf AMD_Chipset_Button_Click
                        If OneKeyInstall_Flag = 1 Then
                            AMD_Chipset_CheckBox.Name = "AMD_Chipset_CheckBox"
                            AMD_Chipset_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            AMD_Chipset_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                AMD_Chipset_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(AMD_Chipset_CheckBox)
                            AddHandler AMD_Chipset_CheckBox.Click, AddressOf AMD_Chipset_CheckBox_Click
                        End If
                    End If
                End If

                ' Any key starting with these two words is taken.
                If AMD_VGA_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_AMD VGA*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 18-character key text puts the
                        ' path at index 27.
                        SkipChar = OS_Name.Length + Len("_AMD VGA: \Driver\" & Version_Name)
                        ' With the example offset 27, a 40-character line leaves a 13-character
                        ' path.
                        Path_AMD_VGA = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_AMD_VGA_Label.Name = "AMD VGA Label"
                        Build_AMD_VGA_Label.Text = "AMD VGA"
                        Build_AMD_VGA_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_AMD_VGA_Label.ForeColor = Color.DarkTurquoise
                        Build_AMD_VGA_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_AMD_VGA_Label.AutoSize = True
                        Form1.Controls.Add(Build_AMD_VGA_Label)
                        Build_AMD_VGA_Button.Name = "AMD_VGA_Button"
                        Build_AMD_VGA_Button.Text = "   "
                        Build_AMD_VGA_Button.Image = My.Resources.install
                        Build_AMD_VGA_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_AMD_VGA_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_AMD_VGA_Button.AutoSize = True
                        Form1.Controls.Add(Build_AMD_VGA_Button)
                        AddHandler Build_AMD_VGA_Button.Click, AddressOf AMD_VGA_Button_Click
                        If OneKeyInstall_Flag = 1 Then

                            AMD_VGA_CheckBox.Name = "AMD_VGA_CheckBox"
                            AMD_VGA_CheckBox.Location = New System.Drawing.Point(Page_X - 15, Page_Y)
                            AMD_VGA_CheckBox.AutoSize = True
                            If OneKeyInstallRun_Flag = 0 Then
                                AMD_VGA_CheckBox.Checked = True
                            End If
                            Form1.Controls.Add(AMD_VGA_CheckBox)
                            AddHandler AMD_VGA_CheckBox.Click, AddressOf AMD_VGA_CheckBox_Click
                        End If
                    End If
                End If

                ' The colon requires the key to end there. The Update entry below uses a space
                ' where this key has an underscore, so the two never share a line.
                If Realtek_Audio_Console_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Realtek_Audio_Console:*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 32-character key text puts the
                        ' path at index 41.
                        SkipChar = OS_Name.Length + Len("_Realtek_Audio_Console: \Driver\" & Version_Name)
                        ' With the example offset 41, a 60-character line leaves a 19-character
                        ' path.
                        Path_Realtek_Audio_Console = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Audio_Console_Label.Name = "Build_Realtek_Audio_Console_Label"
                        Build_Realtek_Audio_Console_Label.Text = "Realtek_Audio_Console"
                        Build_Realtek_Audio_Console_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Audio_Console_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Audio_Console_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Audio_Console_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Console_Label)
                        Build_Realtek_Audio_Console_Button.Name = "Build_Realtek_Audio_Console_Button"
                        Build_Realtek_Audio_Console_Button.Text = "   "
                        Build_Realtek_Audio_Console_Button.Image = My.Resources.install
                        Build_Realtek_Audio_Console_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Realtek_Audio_Console_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Audio_Console_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Console_Button)
                        AddHandler Build_Realtek_Audio_Console_Button.Click, AddressOf Realtek_Audio_Console_Button_Click
                    End If
                End If

                ' Like the earlier draw-once LAN entry, the label Text test lets this entry be
                ' drawn only once. Later matching lines, and later calls, are skipped while the
                ' label keeps the text set below.
                If i225v_Intel_LAN_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_i225v Intel LAN*" And Build_i225v_Intel_LAN_Label.Text <> "I225v Intel LAN" Then
                        ' This uses the same draw-once test as the i210 entry: Driver_Count rises
                        ' only on the first match.
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 26-character key text puts the
                        ' path at index 35. This entry gets no check box.
                        SkipChar = OS_Name.Length + Len("_i225v Intel LAN: \Driver\" & Version_Name)
                        Path_i225v_Intel_LAN = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_i225v_Intel_LAN_Label.Name = "i225v_Intel_LAN_Label"
                        ' This string must stay identical to the one compared in the test above.
                        Build_i225v_Intel_LAN_Label.Text = "I225v Intel LAN"
                        Build_i225v_Intel_LAN_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_i225v_Intel_LAN_Label.ForeColor = Color.DarkTurquoise
                        Build_i225v_Intel_LAN_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_i225v_Intel_LAN_Label.AutoSize = True
                        Form1.Controls.Add(Build_i225v_Intel_LAN_Label)
                        Build_i225v_Intel_LAN_Button.Name = "i225v_Intel_LAN_Button"
                        Build_i225v_Intel_LAN_Button.Text = "   "
                        Build_i225v_Intel_LAN_Button.Image = My.Resources.install
                        Build_i225v_Intel_LAN_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_i225v_Intel_LAN_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_i225v_Intel_LAN_Button.AutoSize = True
                        Form1.Controls.Add(Build_i225v_Intel_LAN_Button)
                        AddHandler Build_i225v_Intel_LAN_Button.Click, AddressOf i225v_Intel_LAN_Button_Click
                    End If
                End If

                ' This entry gets no check box.
                If Intel_Dynamic_Tuning_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Intel Dynamic Tuning*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 31-character key text puts the
                        ' path at index 40.
                        SkipChar = OS_Name.Length + Len("_Intel Dynamic Tuning: \Driver\" & Version_Name)
                        ' With the example offset 40, a 58-character line leaves an 18-character
                        ' path.
                        Path_Intel_Dynamic_Tuning = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Intel_Dynamic_Tuning_Label.Name = "Intel_Dynamic_Tuning_Label"
                        Build_Intel_Dynamic_Tuning_Label.Text = "Intel Dynamic Tuning"
                        Build_Intel_Dynamic_Tuning_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Intel_Dynamic_Tuning_Label.ForeColor = Color.DarkTurquoise
                        Build_Intel_Dynamic_Tuning_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Intel_Dynamic_Tuning_Label.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Dynamic_Tuning_Label)
                        Build_Intel_Dynamic_Tuning_Button.Name = "Intel_Dynamic_Tuning_Button"
                        Build_Intel_Dynamic_Tuning_Button.Text = "   "
                        Build_Intel_Dynamic_Tuning_Button.Image = My.Resources.install
                        Build_Intel_Dynamic_Tuning_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Intel_Dynamic_Tuning_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Intel_Dynamic_Tuning_Button.AutoSize = True
                        Form1.Controls.Add(Build_Intel_Dynamic_Tuning_Button)
                        AddHandler Build_Intel_Dynamic_Tuning_Button.Click, AddressOf Intel_Dynamic_Tuning_Button_Click
                    End If
                End If

                ' A space follows the underscore-joined words here, which keeps this entry apart
                ' from the console entry above.
                If Realtek_Audio_Console_Update_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_Realtek_Audio Console Update*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 39-character key text puts the
                        ' path at index 48.
                        SkipChar = OS_Name.Length + Len("_Realtek_Audio Console Update: \Driver\" & Version_Name)
                        ' With the example offset 48, a 65-character line leaves a 17-character
                        ' path.
                        Path_Realtek_Audio_Console_Update = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_Realtek_Audio_Console_Update_Label.Name = "Realtek_Audio_Console_Update_Label"
                        ' The CR/LF pair splits the label over two lines.
                        Build_Realtek_Audio_Console_Update_Label.Text = "Realtek_Audio Console" + Chr(13) + Chr(10) + "Update"
                        Build_Realtek_Audio_Console_Update_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_Realtek_Audio_Console_Update_Label.ForeColor = Color.DarkTurquoise
                        Build_Realtek_Audio_Console_Update_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_Realtek_Audio_Console_Update_Label.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Console_Update_Label)
                        Build_Realtek_Audio_Console_Update_Button.Name = "Realtek_Audio_Console_Update_Button"
                        Build_Realtek_Audio_Console_Update_Button.Text = "   "
                        Build_Realtek_Audio_Console_Update_Button.Image = My.Resources.install
                        Build_Realtek_Audio_Console_Update_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_Realtek_Audio_Console_Update_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_Realtek_Audio_Console_Update_Button.AutoSize = True
                        Form1.Controls.Add(Build_Realtek_Audio_Console_Update_Button)
                        AddHandler Build_Realtek_Audio_Console_Update_Button.Click, AddressOf Realtek_Audio_Console_Update_Button_Click
                    End If
                End If

                ' This entry gets no check box.
                If AMD_Catalyst_Control_Center_Exist Like "1" Then
                    If Scan_Line Like OS_Name & "_AMD Catalyst Control Center*" Then
                        Driver_Count = Driver_Count + 1
                        ' With the 5- and 4-character example, the 38-character key text puts the
                        ' path at index 47.
                        SkipChar = OS_Name.Length + Len("_AMD Catalyst Control Center: \Driver\" & Version_Name)
                        ' With the example offset 47, a 60-character line leaves a 13-character
                        ' path.
                        Path_AMD_Catalyst_Control_Center = Scan_Line.Substring(SkipChar)
                        Change_Location()
                        Build_AMD_Catalyst_Control_Center_Label.Name = "AMD_Catalyst_Control_Center_Label"
                        ' The CR/LF pair splits the label over two lines.
                        Build_AMD_Catalyst_Control_Center_Label.Text = "AMD Catalyst Control" + Chr(13) + Chr(10) + "Center"
                        Build_AMD_Catalyst_Control_Center_Label.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
                        Build_AMD_Catalyst_Control_Center_Label.ForeColor = Color.DarkTurquoise
                        Build_AMD_Catalyst_Control_Center_Label.Location = New System.Drawing.Point(Page_X, Page_Y)
                        Build_AMD_Catalyst_Control_Center_Label.AutoSize = True
                        Form1.Controls.Add(Build_AMD_Catalyst_Control_Center_Label)
                        Build_AMD_Catalyst_Control_Center_Button.Name = "AMD_Catalyst_Control_Center_Button"
                        Build_AMD_Catalyst_Control_Center_Button.Text = "   "
                        Build_AMD_Catalyst_Control_Center_Button.Image = My.Resources.install
                        Build_AMD_Catalyst_Control_Center_Button.Font = New System.Drawing.Font("Arial", 28)
                        Build_AMD_Catalyst_Control_Center_Button.Location = New System.Drawing.Point(Page_X + 195, Page_Y - 5)
                        Build_AMD_Catalyst_Control_Center_Button.AutoSize = True
                        Form1.Controls.Add(Build_AMD_Catalyst_Control_Center_Button)
                        AddHandler Build_AMD_Catalyst_Control_Center_Button.Click, AddressOf AMD_Catalyst_Control_Center_Button_Click
                    End If
                End If

            Loop Until Scan_Line = OS_Name & "End" OrElse Scan_Line Is Nothing
            ' Close and Dispose are inside the Try. They run only when the loop ends normally; an
            ' exception jumps to the Catch and skips both.
            reader.Close()
            ' Close and Dispose both release the reader and its stream, so on the normal path the
            ' file is free again once these run.
            reader.Dispose()
        Catch ex As Exception
            ' Only the exception's message is shown, not which line or entry failed.
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region


End Module
