Imports System.IO
Imports System.Threading
Imports System.ComponentModel
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO

''' <summary>
''' Runs a chain of silent installers picked by checkboxes, one item at a time, and resumes the
''' chain after a restart. One_Key_Install_Button_Click stores step 0, the selection list and the
''' saved EnableLUA value under HKLM\SOFTWARE\InstallRun. It also copies ProStartSu.exe into the
''' system directory, adds a Run value and sets EnableLUA to 0, then calls Install_All_driver. That
''' loop walks item numbers 0 to 74, storing the next step before each item, and hands the shared
''' Driver_Path and Silent_Command fields to one of three BackgroundWorkers while polling IsBusy.
''' End_One_Key undoes the registry and file changes.
''' </summary>
Public Class InstallWindow
#Region "Public Dim Declare"
    ''' <summary>
    ''' Number of checked items, used as the progress bar's Maximum, and reset to 0 after a full
    ''' run.
    ''' </summary>
    Dim CheckedCount As Integer = 0
    ''' <summary>
    ''' Shared with the background workers, which read these fields when they start.
    ''' </summary>
    Public Driver_Path As String
    ''' <summary>
    ''' Holds the argument text for the next install, and its form depends on the worker that reads
    ''' it. BackgroundWorker1 and BackgroundWorker2 put it after the quoted installer path inside a
    ''' cmd.exe /c line. BackgroundWorker_msi passes it whole as the started program's argument
    ''' string. Case 29 and Case 69 therefore build full command fragments here rather than short
    ''' switches.
    ''' </summary>
    Public Silent_Command As String
    ''' <summary>
    ''' Install_All_driver fills this only after a run finishes without an exception. A new Thread
    ''' is created each time, and the field keeps only the latest one. Nothing joins it, so the
    ''' tones may still be playing when RestartPage appears.
    ''' </summary>
    Public BeepThread As System.Threading.Thread
    Const S_OK As Integer = 0
    ''' <summary>
    ''' The ANSI alias is used, so the buffer travels as single-byte characters. Both callers pass
    ''' Space(255) with a size of 255 and ignore the returned length. Each then cuts the buffer at
    ''' its first null character to get the directory path.
    ''' </summary>
    Private Declare Function GetSystemDirectory Lib "kernel32" Alias _
"GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
#End Region

    Private Sub InstallWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only BackgroundWorker1 gets these flags. The other two workers keep the defaults, and
        ' CancelAsync on them would throw InvalidOperationException.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ''set windows without title icon min max close buttons
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.BackgroundImage = My.Resources.NORRANO         'fix driver install page bg image
        ' ImageLayout.None draws the background image once, at its own size and from the top-left
        ' corner, with no tiling or stretching. Any area it does not cover shows the black
        ' BackColor set on the next line.
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackColor = Color.Black
        ' Both labels start empty and are filled only by Install_All_driver, which puts a fixed
        ' heading in Label1 and the current item's message in Label2. AutoSize lets each label
        ' grow to fit the longer item messages. The matching black backgrounds keep the labels
        ' from showing a different color over the form.
        Label1.Text = ""
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Label1.ForeColor = Color.DarkTurquoise
        Label1.BackColor = Color.Black
        Label2.Text = ""
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold)
        Label2.ForeColor = Color.DarkTurquoise
        Label2.BackColor = Color.Black

    End Sub

    ''' <summary>
    ''' Appends a timestamped line to AutoInstall.log in the temp folder. Failures are swallowed so
    ''' logging never stops an install. Worker threads and the UI thread both write here, and a
    ''' write that collides on the file loses that line.
    ''' </summary>
    Sub debug_log(ByVal log_msg As String)
        ' Path.GetTempPath already ends with a separator, so plain concatenation gives a full name
        ' such as C:\Temp\AutoInstall.log. The temp folder belongs to the account running the
        ' program, so a run resumed under another logon writes to that user's temp folder.
        Dim logFilePath As String = Path.GetTempPath + "AutoInstall.log"
        Try
            ' AppendAllText creates the file when it is missing, then opens, writes and closes it
            ' on every call. Each line therefore reaches disk at once, even if the process ends
            ' right after. The timestamp uses DateTime.Now in the current culture's default
            ' format, and every message gets exactly one trailing newline.
            File.AppendAllText(logFilePath, _
                               String.Format("{0} {1}{2}", _
                                             DateTime.Now, _
                                             log_msg, _
                                             Environment.NewLine))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks whether any process with the same file name as exeName is running.
    ''' </summary>
    Private Function isRunningExe(ByVal exeName As String) As Boolean
        Dim Wql As String
        ' InStrRev gives a 1-based position, which used as a 0-based Substring start skips the
        ' backslash. "D:\A\setup.exe" gives 5 and then "setup.exe". A name without a backslash
        ' gives 0 and is used whole.
        Dim FilenameStartPos = InStrRev(exeName, "\")
        Dim ProcessName As String = exeName.Substring(FilenameStartPos)
        ' These are untyped Object variables, so ExecQuery and Count are bound at run time through
        ' COM. A member that does not exist fails only when the line runs, not at compile time.
        Dim ObjSWbemServices
        Dim queryResults
        ' Every poll from the wait loops calls this method, so a long-running installer adds one
        ' "check" line per second to AutoInstall.log. A 10-minute install, for example, adds about
        ' 600 such lines.
        debug_log("check " & ProcessName)

        ' Single quotes in the name are backslash-escaped so the WQL string literal stays closed.
        Wql = "SELECT Name FROM Win32_Process WHERE Name='" & ProcessName.Replace("'", "\'") & "'"
        ' The winmgmts: moniker connects to WMI on the local machine in its default namespace,
        ' with the rights of the running account. A new connection is made on each call, and
        ' nothing is cached between polls.
        ObjSWbemServices = GetObject("winmgmts:")
        ' Win32_Process.Name holds only the image file name, such as setup.exe, which is why the
        ' path was cut down above. WQL compares strings without regard to case, so a running
        ' SETUP.EXE also matches setup.exe.
        queryResults = ObjSWbemServices.ExecQuery(Wql)

        ' Any non-zero match count means true.
        Return CBool(queryResults.Count)
    End Function

    ''' <summary>
    ''' Runs on a thread-pool thread and reads the shared fields set by Install_All_driver at the
    ''' moment it starts.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        ''worker -> by sender
        Dim bgw As BackgroundWorker = CType(sender, BackgroundWorker)
        ' export_Command and Installed_Check are Skin_Module members. Install_All_driver assigns
        ' them without qualification before it starts this worker, so all four values must be set
        ' before RunWorkerAsync.
        Execute_Silent_Command_Change_Export(Driver_Path, Silent_Command, Skin_Module.export_Command, Skin_Module.Installed_Check, bgw, e)
    End Sub

    ''''overload Execute_Silent_Command as the param of export_Command Install_Check_Log ''''
    Public Sub Execute_Silent_Command_Change_Export(ByVal Driver_Path As String, ByVal Silent_Command As String, ByVal export_Command As String, ByVal Installed_Check As String, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' Runs on the worker thread and returns only after the installer's file name has left the
        ' process list and the trailing sleep has ended. The UI loop's IsBusy poll becomes false
        ' only then. The installer's exit code is not read, and e.Result is never set, so
        ' Install_All_driver sees only that the worker stopped.
        debug_log(Driver_Path)
        ' CancellationPending is checked only once, before the first wait. A cancel requested
        ' during the waits or the install is not seen by this method.
        If worker.CancellationPending = True Then
            ' e.Cancel tells the BackgroundWorker that this run was cancelled. On this branch no
            ' process is started and neither sleep happens, so the method returns at once.
            e.Cancel = True
        Else
            ' Like compares case-sensitively under the default Option Compare Binary, so only
            ' these exact spellings get the longer wait. The wait is 120000 ms (2 minutes) here
            ' and 60000 ms (1 minute) otherwise. Together with the wait after the install, each
            ' item takes at least 2 minutes beyond its install time, and an Intel Wifi path takes
            ' 4 minutes.
            If (Driver_Path Like "*Intel Wifi*") Or (Driver_Path Like "*Intel Bluetooth*") Then
                Thread.Sleep(120000)
            Else
                Thread.Sleep(60000)
            End If
            ' The Process object is created only after the leading sleep, so the sleep adds
            ' nothing to the time the process runs. Each call uses its own object, and it is
            ' released at the end of the Else branch.
            Dim installProcess As New Process()
            ' GetPathRoot gives only the drive root, e.g. "D:\" for "D:\Drivers\LAN\setup.exe".
            ' The installer therefore starts with the root as its current directory, not its own
            ' folder.
            installProcess.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
            ' UseShellExecute False is what lets CreateNoWindow take effect. It also makes Start
            ' resolve cmd.exe through the normal executable search rules rather than through shell
            ' file associations.
            installProcess.StartInfo.UseShellExecute = False
            ' This hides only the console window of cmd.exe. Any window the installer opens
            ' itself, such as a progress dialog, still appears on screen.
            installProcess.StartInfo.CreateNoWindow = True
            installProcess.StartInfo.FileName = "cmd.exe" ''header
            ' Worked example: with Driver_Path D:\Realtek\setup.exe, Silent_Command -s,
            ' export_Command /f2 and Installed_Check C:\Temp\R_LAN.log, the arguments become /c
            ' ""D:\Realtek\setup.exe" -s /f2"C:\Temp\R_LAN.log"". When the text after /c starts
            ' with a quote, cmd.exe strips the outermost pair, which leaves the quoted installer
            ' path and the quoted log path intact.
            installProcess.StartInfo.Arguments = "/c """"" + Driver_Path + """ " + Silent_Command + " " + export_Command + """" + Installed_Check + """" + """" '''mid
            debug_log(installProcess.StartInfo.Arguments)
            ' If Start throws, the exception ends DoWork, and the BackgroundWorker records it as
            ' the completed run's Error. Install_All_driver does not read that Error, so its poll
            ' sees IsBusy turn false and moves on to PerformStep.
            installProcess.Start()
            ' WaitForExit with no timeout blocks this worker thread for as long as cmd.exe runs.
            ' The UI thread stays in its own poll loop during that time.
            installProcess.WaitForExit()
            debug_log(installProcess.StartInfo.Arguments + "  End")
            ' cmd.exe returns at once when it starts a GUI program, so WaitForExit alone can
            ' finish while the installer is still running. This loop then polls WMI once a second
            ' for any process with the installer's file name. It matches any process of that name,
            ' not only the one started here, and it has no time limit.
            While isRunningExe(Driver_Path)
                Thread.Sleep(1000)
            End While

            ' This marker is written only after the WMI poll stops finding the file name. The time
            ' between the "End" line and this line in AutoInstall.log shows how long the installer
            ' kept running after cmd.exe returned.
            debug_log(installProcess.StartInfo.Arguments + " ----------------------------------End ")


            ' This pattern matches any path containing "Bluetooth", not only Intel ones. A Realtek
            ' Bluetooth path therefore waits 1 minute before the install and 2 minutes after it.
            If (Driver_Path Like "*Intel Wifi*") Or (Driver_Path Like "*Bluetooth*") Then
                Thread.Sleep(120000)
            Else
                Thread.Sleep(60000)
            End If

            ' Close and Dispose release this Process object only. They do not stop the installer
            ' or cmd.exe.
            installProcess.Close()                 '''' close  shell
            installProcess.Dispose()               '''' release  shell 
        End If
    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread. Driver_Path and Silent_Command are read here, not passed in by
    ''' RunWorkerAsync.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ''worker -> by sender
        Dim bgw As BackgroundWorker = CType(sender, BackgroundWorker)
        Execute_Silent_Command(Driver_Path, Silent_Command, bgw, e)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as Execute_Silent_Command_Change_Export, but the cmd.exe line
    ''' carries only the quoted installer path and Silent_Command, with no export switch or log
    ''' path. Paths that match any of the three patterns below sleep 2 minutes before and 2 minutes
    ''' after the install, and all other paths sleep 1 minute each time. A 5-minute install
    ''' therefore takes about 7 or 9 minutes in total.
    ''' </summary>
    Sub Execute_Silent_Command(ByVal Driver_Path As String, ByVal Silent_Command As String, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        debug_log(Driver_Path)
        ' As in the other two execute methods, cancellation is read only at this one point. Once
        ' the leading sleep has begun, the run always goes on to the end.
        If worker.CancellationPending = True Then
            e.Cancel = True
        Else
            ' Intel Chipset also gets the 2-minute waits in this method, but not in
            ' Execute_Silent_Command_Change_Export.
            If (Driver_Path Like "*Intel Wifi*") Or (Driver_Path Like "*Intel Bluetooth*") Or (Driver_Path Like "*Intel Chipset*") Then
                Thread.Sleep(120000)
            Else
                Thread.Sleep(60000)
            End If
            ' Everything from here to the end of the branch matches the export variant except the
            ' Arguments string. That includes the root-only working directory, the hidden cmd.exe
            ' window and the WMI poll on the installer's file name.
            Dim installProcess As New Process()
            installProcess.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
            installProcess.StartInfo.UseShellExecute = False
            installProcess.StartInfo.CreateNoWindow = True
            installProcess.StartInfo.FileName = "cmd.exe" ''header
            ' Worked example: Driver_Path D:\Intel\Chipset\setup.exe with Silent_Command -s gives
            ' /c "D:\Intel\Chipset\setup.exe" -s. The quotes keep a path with spaces as one token.
            installProcess.StartInfo.Arguments = "/c """ + Driver_Path + """ " + Silent_Command '''mid
            debug_log(installProcess.StartInfo.Arguments)
            installProcess.Start()
            installProcess.WaitForExit()
            debug_log(installProcess.StartInfo.Arguments + "  End")
            While isRunningExe(Driver_Path)
                Thread.Sleep(1000)
            End While

            debug_log(installProcess.StartInfo.Arguments + " ----------------------------------End ")


            ' The trailing sleep repeats the same three-pattern test as the leading one. A
            ' matching item spends 4 minutes in sleeps and any other item spends 2 minutes.
            If (Driver_Path Like "*Intel Wifi*") Or (Driver_Path Like "*Intel Bluetooth*") Or (Driver_Path Like "*Intel Chipset*") Then
                Thread.Sleep(120000)
            Else
                Thread.Sleep(60000)
            End If

            installProcess.Close()                 '''' close  shell
            installProcess.Dispose()               '''' release  shell 
        End If
    End Sub


    ''' <summary>
    ''' Used when the target is run directly rather than through cmd.exe, e.g. msiexec.exe for the
    ''' Smart Connect package.
    ''' </summary>
    Private Sub BackgroundWorker_msi_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker_msi.DoWork
        ''worker -> by sender
        Dim bgw As BackgroundWorker = CType(sender, BackgroundWorker)
        ' Like the other DoWork handlers, this reads the shared fields at the moment the worker
        ' starts. Case 29 and Case 69 assign both fields before RunWorkerAsync and leave them
        ' untouched until IsBusy turns false.
        Execute_Silent_MSICommand(Driver_Path, Silent_Command, bgw, e)
    End Sub

    ''' <summary> 
    ''' Execute_Silent_MSICommand 
    ''' </summary>
    ''' <param name="Driver_Path"></param>
    ''' <param name="Silent_Command"></param>
    ''' <param name="worker"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Sub Execute_Silent_MSICommand(ByVal Driver_Path As String, ByVal Silent_Command As String, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs)
        ' No path pattern is tested in this variant, so every item run through it gets the same
        ' fixed 10-second and 60-second sleeps, whatever its path. The cancellation check works
        ' the same way as in the other two methods.
        debug_log(Driver_Path)
        If worker.CancellationPending = True Then
            e.Cancel = True
        Else
            ' This path waits only 10 s before starting, but still waits 60 s after the process
            ' ends.
            Thread.Sleep(10000)
            ' As in the other methods, the Process object is created only after the leading sleep
            ' and is released at the end of the branch.
            Dim installProcess As New Process()
            ' A bare name such as msiexec.exe has no root, so GetPathRoot yields no directory and
            ' the process starts in the current directory.
            installProcess.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
            installProcess.StartInfo.UseShellExecute = False
            installProcess.StartInfo.CreateNoWindow = True
            ' The file runs directly, without cmd.exe, and Silent_Command is passed as its whole
            ' argument string. A bare name such as msiexec.exe is found through the system's
            ' search rules.
            installProcess.StartInfo.FileName = Driver_Path '''' driver path
            ' The program named in Driver_Path parses this string itself, since no cmd.exe stands
            ' in between. Case 29 builds an msiexec argument list here, and Case 69 builds a
            ' string that begins with START /WAIT.
            installProcess.StartInfo.Arguments = Silent_Command ''''silent command
            debug_log(installProcess.StartInfo.Arguments)
            ' With UseShellExecute False, Start must be given an executable file. A .msi package
            ' cannot be started this way, which is why Case 29 names msiexec.exe as the program
            ' and passes the package path inside Silent_Command.
            installProcess.Start()
            installProcess.WaitForExit()
            debug_log(installProcess.StartInfo.Arguments + "  End")
            ' When Driver_Path is msiexec.exe, this waits while any process named msiexec.exe
            ' exists.
            While isRunningExe(Driver_Path)
                Thread.Sleep(1000)
            End While

            debug_log(installProcess.StartInfo.Arguments + " ----------------------------------End ")
            Thread.Sleep(60000)

            installProcess.Close()                 '''' close  shell
            installProcess.Dispose()               '''' release  shell 
        End If
    End Sub

    ''' <summary>
    ''' Needs write access to HKLM\SOFTWARE. The step comes back as an Object, so the caller's
    ''' assignment converts it.
    ''' </summary>
    Function Get_Install_step()
        ' If HKLM\SOFTWARE cannot be opened for writing, OpenSubKey throws. Install_All_driver
        ' calls this method before its Try block, so that exception leaves Install_All_driver and
        ' reaches its caller.
        Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' This read-only open only tests whether InstallRun exists. A missing key gives Nothing,
        ' which leads to the -1 return.
        Dim regkey_Item As RegistryKey = regkey.OpenSubKey("InstallRun", False)

        If regkey_Item Is Nothing Then
            Return -1
        Else
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            ' This is reached only when InstallRun already exists, so CreateSubKey opens the
            ' existing key and creates nothing. The key it returns is not kept, and the next line
            ' opens InstallRun again as writable.
            regkey.CreateSubKey("InstallRun")
            regkey_Item = regkey.OpenSubKey("InstallRun", True)
            ' GetValue returns the stored DWORD as a boxed Integer, or Nothing if Step is absent.
            ' For example, after Set_Install_step(30) this returns 30, and Install_All_driver's
            ' loop then starts at Case 30.
            Return regkey_Item.GetValue("Step")
        End If
    End Function

    ''' <summary>
    ''' Does nothing until One_Key_Install_Button_Click has created InstallRun, so steps are stored
    ''' only for runs started there.
    ''' </summary>
    Sub Set_Install_step(ByVal step_no As Integer)
        ' Opens InstallRun directly and never creates it. Writes made before
        ' One_Key_Install_Button_Click has run, or after End_One_Key has deleted the key, are
        ' silently dropped.
        Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim regkey_Item As RegistryKey = regkey.OpenSubKey("InstallRun", True)

        If regkey_Item Is Nothing Then
            Exit Sub
        Else
            ' An Integer passed to SetValue is stored as REG_DWORD, which Get_Install_step reads
            ' back as a boxed Integer. Set_Install_step(8) followed by Get_Install_step gives 8.
            regkey_Item.SetValue("Step", step_no)
        End If

    End Sub

    ''' <summary>
    ''' Writes the checked items as a comma list to HKLM\SOFTWARE\InstallRun\Items, so the choice
    ''' survives a restart. An item is written only if both its *_Exist flag is "1" and its box is
    ''' checked.
    ''' </summary>
    Sub CheckBox2RegString()

        ' count starts at 0, and the For reuses it, so each number from 0 to 74 is visited once,
        ' in ascending order. Each number maps to one checkbox. RegString2CheckBox uses the same
        ' number for the same checkbox when it reads the list back.
        Dim count As Integer = 0
        ' The placeholder "Item" gives the list a first token before any ",n" is appended. For
        ' example, with items 1, 5 and 21 checked and .NET not chosen, the stored value is
        ' "Item,1,5,21". With nothing checked it stays "Item", which RegString2CheckBox reads as
        ' an empty selection.
        Dim key_str As String = "Item"

        For count = count To 74
            '''add check list Here'''''
            Select Case count
                Case 0
                    ' The .NET entry is written only when the OS string contains Win7.
                    If (SetOSVersion Like "*Win7*") Then
                        ''dot net''''
                        If MicroSoft_DotNet_Exist Like "1" AndAlso MicroSoft_DotNet_CheckBox.Checked = True Then
                            ' Assignment replaces the "Item" prefix. With .NET chosen the string
                            ' begins ",0" (e.g. ",0,1,6"); otherwise it begins "Item" (e.g.
                            ' "Item,1,6"). RegString2CheckBox ignores both "Item" and the empty
                            ' first token.
                            key_str = ",0"
                        End If
                    End If
                Case 1
                    ' Each Case tests its *_Exist string with Like "1". With no wildcard, Like is
                    ' an exact, case-sensitive comparison, so only the string "1" passes, and "1
                    ' ", "" or Nothing do not. The checkbox is read only when the flag passes.
                    If Intel_ChipsetItem_Exist Like "1" AndAlso Intel_Chipset_CheckBox.Checked = True Then
                        key_str += ",1"
                    End If
                Case 2

                    If MicroSoft_ME_HotFix_Exist Like "1" AndAlso MicroSoft_ME_HotFix_CheckBox.Checked = True Then
                        key_str += ",2"
                    End If
                Case 3
                    If Mar_SATAItem_Exist Like "1" AndAlso Mar_SATA_CheckBox.Checked = True Then
                        key_str += ",3"
                    End If
                Case 4
                    If Intel_ME_driverItem_Exist Like "1" AndAlso Intel_ME_CheckBox.Checked = True Then
                        key_str += ",4"
                    End If
                Case 5
                    If Intel_LANItem_Exist Like "1" AndAlso Intel_LAN_CheckBox.Checked = True Then
                        key_str += ",5"
                    End If
                Case 6
                    If Realtek_LANItem_Exist Like "1" AndAlso Realtek_LAN_CheckBox.Checked = True Then
                        key_str += ",6"
                    End If
                Case 7
                    If Intel_AHCIItem_Exist Like "1" AndAlso Intel_AHCI_CheckBox.Checked = True Then
                        key_str += ",7"
                    End If
                Case 8
                    If Intel_SATA_RAIDItem_Exist Like "1" AndAlso Intel_SATA_RAID_CheckBox.Checked = True Then
                        key_str += ",8"
                    End If
                Case 9
                    If Intel_SATA_RAID_UtilityItem_Exist Like "1" AndAlso Intel_SATA_RAID_Utility_CheckBox.Checked = True Then
                        key_str += ",9"
                    End If
                Case 10
                    If Intel_VGAItem_Exist Like "1" AndAlso Intel_VGA_CheckBox.Checked = True Then
                        key_str += ",10"
                    End If
                Case 11
                    If Aspeed_VGAItem_Exist Like "1" AndAlso Aspeed_VGA_CheckBox.Checked = True Then
                        key_str += ",11"
                    End If

                ''''''12 nuvoton no file 
                ''''''13 Nvdia vga no file

                Case 14
                    ' Numbers 12 and 13 have no Case, so those passes add nothing.
                    ' RegString2CheckBox also has no Case for them, so a stored "12" is ignored
                    ' when the list is read back.
                    If Mar_RAIDItem_Exist Like "1" AndAlso Mar_RAID_CheckBox.Checked = True Then
                        key_str += ",14"
                    End If
                Case 15
                    If Mar_RAID_UtilityItem_Exist Like "1" AndAlso Mar_RAID_Utility_CheckBox.Checked = True Then
                        key_str += ",15"
                    End If
                Case 16
                    If Intel_SAS_RAIDItem_Exist Like "1" AndAlso Intel_SAS_RAID_CheckBox.Checked = True Then
                        key_str += ",16"
                    End If
                Case 17
                    If Intel_SAS_RAID_UtilityItem_Exist Like "1" AndAlso Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
                        key_str += ",17"
                    End If
                Case 18
                    If LSI_SAS_RAIDItem_3008_Exist Like "1" AndAlso LSI_SAS_RAID_3008_CheckBox.Checked = True Then
                        key_str += ",18"
                    End If
                Case 19
                    If LSI_SAS_RAIDItem_2308_Exist Like "1" AndAlso LSI_SAS_RAID_2308_CheckBox.Checked = True Then
                        key_str += ",19"
                    End If
                Case 20
                    If LSI_SAS_RAID_UtilityItem_Exist Like "1" AndAlso LSI_SAS_RAID_Utility_CheckBox.Checked = True Then
                        key_str += ",20"
                    End If
                Case 21
                    If Realtek_AudioItem_Exist Like "1" AndAlso Realtek_Audio_CheckBox.Checked = True Then
                        key_str += ",21"
                    End If
                Case 22
                    If Intel_AudioItem_Exist Like "1" AndAlso Intel_Audio_CheckBox.Checked = True Then
                        key_str += ",22"
                    End If
                Case 23
                    If Realtek_Wifi_Exist Like "1" AndAlso Realtek_Wifi_CheckBox.Checked = True Then
                        key_str += ",23"
                    End If
                Case 24
                    If Realtek_Blue_Tooth_Exist Like "1" AndAlso Realtek_Blue_Tooth_CheckBox.Checked = True Then
                        key_str += ",24"
                    End If
                Case 25
                    If Intel_Wifi_Exist Like "1" AndAlso Intel_Wifi_CheckBox.Checked = True Then
                        key_str += ",25"
                    End If
                Case 26
                    If Intel_Blue_Tooth_Exist Like "1" AndAlso Intel_Blue_Tooth_CheckBox.Checked = True Then
                        key_str += ",26"
                    End If
                Case 27
                    If Intel_NFC_Exist Like "1" AndAlso Intel_NFC_CheckBox.Checked = True Then
                        key_str += ",27"
                    End If
                Case 28
                    If Intel_SIO_Exist Like "1" AndAlso Intel_SIO_CheckBox.Checked = True Then
                        key_str += ",28"
                    End If
                Case 29
                    If Intel_Smart_Connect_Exist Like "1" AndAlso Intel_Smart_Connect_CheckBox.Checked = True Then
                        key_str += ",29"
                    End If
                Case 30
                    If Intel_Small_Business_Advantage_Exist Like "1" AndAlso Intel_Small_Business_Advantage_CheckBox.Checked = True Then
                        key_str += ",30"
                    End If
                Case 31
                    If MicroSoft_3D_HotFix_Exist Like "1" AndAlso MicroSoft_3D_HotFix_CheckBox.Checked = True Then
                        key_str += ",31"
                    End If
                ' No Case handles 32, so it never appears in the string.
                Case 33
                    If NFC_Utility_Exist Like "1" AndAlso NFC_Utility_CheckBox.Checked = True Then
                        key_str += ",33"
                    End If
                Case 34
                    If NORRANO_Management_UI_Exist Like "1" AndAlso NORRANO_Management_UI_CheckBox.Checked = True Then
                        key_str += ",34"
                    End If
                Case 35
                    If NORRANO_Management_CMD_Exist Like "1" AndAlso NORRANO_Management_CMD_CheckBox.Checked = True Then
                        key_str += ",35"
                    End If
                Case 36
                    If Intel_MBI_Exist Like "1" AndAlso Intel_MBI_CheckBox.Checked = True Then
                        key_str += ",36"
                    End If
                Case 37
                    If Microsoft_TXE_HotFix_Exist Like "1" AndAlso Microsoft_TXE_Hotfix_CheckBox.Checked = True Then
                        key_str += ",37"
                    End If
                Case 38
                    If Intel_TXE_Exist Like "1" AndAlso Intel_TXE_CheckBox.Checked = True Then
                        key_str += ",38"
                    End If
                Case 39
                    If Asmedia_SATA_Exist Like "1" AndAlso Asmedia_SATA_CheckBox.Checked = True Then
                        key_str += ",39"
                    End If
                Case 40
                    If Microsoft_TPM20_HotFix_Exist Like "1" AndAlso Microsoft_TPM20_HotFix_CheckBox.Checked = True Then
                        key_str += ",40"
                    End If
                Case 41
                    If Card_Reader_Exist Like "1" AndAlso Card_Reader_CheckBox.Checked = True Then
                        key_str += ",41"
                    End If
                Case 42
                    If Intel_Serial_IO_Exist Like "1" AndAlso Intel_Serial_IO_CheckBox.Checked = True Then
                        key_str += ",42"
                    End If
                Case 43
                    If Intel_USB3Item_Exist Like "1" AndAlso Intel_USB3_CheckBox.Checked = True Then
                        key_str += ",43"
                    End If
                Case 44
                    If Etron_USB3Item_Exist Like "1" AndAlso Etron_USB3_CheckBox.Checked = True Then
                        key_str += ",44"
                    End If
                Case 45
                    If NORRANO_USB_PowerOn_Patch_Exist Like "1" AndAlso NORRANO_USB_Patch_CheckBox.Checked = True Then
                        key_str += ",45"
                    End If
                Case 46
                    If Intel_iRMT_Exist Like "1" AndAlso Intel_iRMT_CheckBox.Checked = True Then
                        key_str += ",46"
                    End If
                Case 47
                    If Asmedia_USB31Item_Exist Like "1" AndAlso Asmedia_USB31_CheckBox.Checked = True Then
                        key_str += ",47"
                    End If
                Case 48
                    If _2nd_Lan_card_Exist Like "1" AndAlso _2nd_Lan_card_CheckBox.Checked = True Then
                        key_str += ",48"
                    End If
                Case 49
                    If _2nd_COM_card_Exist Like "1" AndAlso _2nd_COM_card_CheckBox.Checked = True Then
                        key_str += ",49"
                    End If
                Case 50
                    If Intel_Thunderbolt_Exist Like "1" AndAlso Intel_Thunderbolt_CheckBox.Checked = True Then
                        key_str += ",50"
                    End If
                Case 51
                    If Nvidia_Geforce_Exist Like "1" AndAlso Nvidia_Geforce_CheckBox.Checked = True Then
                        key_str += ",51"
                    End If
                Case 52
                    If Nvidia_VGA_Exist Like "1" AndAlso Nvidia_VGA_CheckBox.Checked = True Then
                        key_str += ",52"
                    End If
                Case 53
                    If kill_Lan_Exist Like "1" AndAlso Kill_Lan_CheckBox.Checked = True Then
                        key_str += ",53"
                    End If
                Case 54
                    If LED_app_Exist Like "1" AndAlso LED_app_CheckBox.Checked = True Then
                        key_str += ",54"
                    End If
                Case 55
                    If MCU_app_Exist Like "1" AndAlso MCU_app_CheckBox.Checked = True Then
                        key_str += ",55"
                    End If
                Case 56
                    If i219_Intel_Lan_Exist Like "1" AndAlso i219_Intel_Lan_CheckBox.Checked = True Then
                        key_str += ",56"
                    End If
                Case 57
                    If i210_Intel_Lan_Exist Like "1" AndAlso i210_Intel_Lan_CheckBox.Checked = True Then
                        key_str += ",57"
                    End If
                Case 58
                    If CIOPB_COM_Card_Exist Like "1" AndAlso CIOPB_COM_Card_CheckBox.Checked = True Then
                        key_str += ",58"
                    End If
                Case 59
                    If GTX1060_Nvidia_Geforce_Exist Like "1" AndAlso GTX1060_Nvidia_Geforce_CheckBox.Checked = True Then
                        ''GTX1060''
                        key_str += ",59"
                    End If
                Case 60
                    If COM_Port_Exist Like "1" AndAlso COM_Port_CheckBox.Checked = True Then
                        key_str += ",60"
                    End If

                Case 61
                    If GTX1050Ti_1060_Nvidia_Geforce_Exist Like "1" AndAlso GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True Then
                        key_str += ",61"
                    End If
                Case 62
                    If MSR_app_Exist Like "1" AndAlso MSR_app_CheckBox.Checked = True Then
                        key_str += ",62"
                    End If
                Case 63
                    If Intel_iOMT_Exist Like "1" AndAlso Intel_iOMT_CheckBox.Checked = True Then
                        key_str += ",63"
                    End If
                Case 64
                    If Intel_ME_SPS_driverItem_Exist Like "1" AndAlso Intel_ME_SPS_CheckBox.Checked = True Then
                        key_str += ",64"
                    End If
                Case 65
                    If CIBGA_Card_LAN_Exist Like "1" AndAlso CIBGA_Card_LAN_CheckBox.Checked = True Then
                        key_str += ",65"
                    End If
                Case 66
                    If CIBGA_Card_COM_Exist Like "1" AndAlso CIBGA_Card_COM_CheckBox.Checked = True Then
                        key_str += ",66"
                    End If
                Case 67
                    If Realtek_Audio_Icon_Exist Like "1" AndAlso Realtek_Audio_Icon_CheckBox.Checked = True Then
                        key_str += ",67"
                    End If
                Case 68
                    If AMD_VGA_Exist Like "1" AndAlso AMD_VGA_CheckBox.Checked = True Then
                        key_str += ",68"
                    End If
                Case 69
                    If AMD_Chipset_Exist Like "1" AndAlso AMD_Chipset_CheckBox.Checked = True Then
                        key_str += ",69"
                    End If
                Case 70
                    If Realtek_Audio_Console_Exist Like "1" AndAlso Realtek_Audio_Console_CheckBox.Checked = True Then
                        key_str += ",70"
                    End If
                Case 71
                    If i225v_Intel_LAN_Exist Like "1" AndAlso i225v_Intel_LAN_CheckBox.Checked = True Then
                        key_str += ",71"
                    End If
                Case 72
                    If Intel_Dynamic_Tuning_Exist Like "1" AndAlso Intel_Dynamic_Tuning_CheckBox.Checked = True Then
                        key_str += ",72"
                    End If
                Case 73
                    If Realtek_Audio_Console_Update_Exist Like "1" AndAlso Realtek_Audio_Console_Update_CheckBox.Checked = True Then
                        key_str += ",73"
                    End If
                Case 74
                    ' 74 is the highest number. It is also the upper bound of the loop in
                    ' Install_All_driver and the finished-run limit tested there as count > 74. An
                    ' item added with a higher number would be left out by all three unless those
                    ' bounds are raised too.
                    If AMD_Catalyst_Control_Center_Exist Like "1" AndAlso AMD_Catalyst_Control_Center_CheckBox.Checked = True Then
                        key_str += ",74"
                    End If

            End Select
        Next count

        ' Overwrites any earlier Items value.
        Dim regkey As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' CreateSubKey makes InstallRun if it is missing. That lets this method also work when it
        ' is called before One_Key_Install_Button_Click has created the key. The handle it returns
        ' is not kept.
        regkey.CreateSubKey("InstallRun")
        Dim regkey_Item As RegistryKey = regkey.OpenSubKey("InstallRun", True)
        ' Stored as a REG_SZ string, which replaces any earlier list completely.
        ' RegString2CheckBox splits it on commas and checks each number's box again.
        regkey_Item.SetValue("Items", key_str)
        regkey_Item.Close()
        regkey.Close()
    End Sub

    ''' <summary>
    ''' Only ever checks boxes and never clears one, so boxes not in the list keep their current
    ''' state. Each entry is checked again against its *_Exist flag, so an item whose files are
    ''' absent now stays unchecked.
    ''' </summary>
    Sub RegString2CheckBox()
        ' Both keys are opened read-only, so reading the list back does not need write access to
        ' HKLM, unlike the methods that store the step and the list.
        Dim regkey1 As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        Dim regkey As RegistryKey = regkey1.OpenSubKey("InstallRun", False)
        Dim key_str As String

        If regkey Is Nothing Then
            Exit Sub
        Else
            ' GetValue returns an Object, and the assignment turns it into a String. The value is
            ' read before both keys are closed. A missing Items value gives Nothing, which the
            ' test below catches.
            key_str = regkey.GetValue("Items")
            regkey.Close()
            regkey1.Close()
        End If

        ' Returns when the key exists but has no Items value.
        If key_str Is Nothing Then
            Exit Sub
        End If

        Dim str_items() As String
        ' Example: ",0,1,6" splits into "", "0", "1" and "6". Tokens that match no Case, such as
        ' "" and "Item", are skipped.
        str_items = Split(key_str, ",")

        ' The order of the tokens does not matter, and a repeated number just checks the same box
        ' again. For example, "Item,6,1,6" checks boxes 6 and 1, exactly as "Item,1,6" would.
        For Each Str As String In str_items
            ' Select Case compares the token exactly as text. Tokens such as " 5" or "05" match no
            ' Case and are ignored, just like "Item" and the empty first token.
            Select Case Str
                ' The OS test is repeated on read, so a .NET entry stored in an earlier run is
                ' still ignored when SetOSVersion does not contain Win7.
                Case "0"
                    ''''dot net ''''
                    If SetOSVersion Like "*Win7*" Then
                        If MicroSoft_DotNet_Exist Like "1" Then
                            MicroSoft_DotNet_CheckBox.Checked = True
                        End If
                    End If

                Case "1" ''intel chipset
                    If Intel_ChipsetItem_Exist Like "1" Then
                        Intel_Chipset_CheckBox.Checked = True
                    End If
                Case "2" ''micro soft hot fix
                    If MicroSoft_ME_HotFix_Exist Like "1" Then
                        MicroSoft_ME_HotFix_CheckBox.Checked = True
                    End If

                Case "3"
                    If Mar_SATAItem_Exist Like "1" Then
                        Mar_SATA_CheckBox.Checked = True
                    End If
                Case "4" ''intel ME
                    If Intel_ME_driverItem_Exist Like "1" Then
                        Intel_ME_CheckBox.Checked = True
                    End If
                Case "5"
                    If Intel_LANItem_Exist Like "1" Then
                        Intel_LAN_CheckBox.Checked = True
                    End If
                Case "6"
                    If Realtek_LANItem_Exist Like "1" Then
                        Realtek_LAN_CheckBox.Checked = True
                    End If
                Case "7"
                    If Intel_AHCIItem_Exist Like "1" Then
                        Intel_AHCI_CheckBox.Checked = True
                    End If
                Case "8"
                    If Intel_SATA_RAIDItem_Exist Like "1" Then
                        Intel_SATA_RAID_CheckBox.Checked = True
                    End If
                Case "9"
                    If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then
                        Intel_SATA_RAID_Utility_CheckBox.Checked = True
                    End If
                Case "10"
                    If Intel_VGAItem_Exist Like "1" Then
                        Intel_VGA_CheckBox.Checked = True
                    End If
                Case "11"
                    If Aspeed_VGAItem_Exist Like "1" Then
                        Aspeed_VGA_CheckBox.Checked = True
                    End If
                    ''''''12 nuvoton no file 
                    ''''''13 Nvdia vga no file
                Case "14"
                    If Mar_RAIDItem_Exist Like "1" Then
                        Mar_RAID_CheckBox.Checked = True
                    End If
                Case "15"
                    If Mar_RAID_UtilityItem_Exist Like "1" Then
                        Mar_RAID_Utility_CheckBox.Checked = True
                    End If
                Case "16"
                    If Intel_SAS_RAIDItem_Exist Like "1" Then
                        Intel_SAS_RAID_CheckBox.Checked = True
                    End If
                Case "17"
                    If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                        Intel_SAS_RAID_Utility_CheckBox.Checked = True
                    End If
                Case "18"
                    If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                        LSI_SAS_RAID_3008_CheckBox.Checked = True
                    End If
                Case "19"
                    If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                        LSI_SAS_RAID_2308_CheckBox.Checked = True
                    End If
                Case "20"
                    If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                        LSI_SAS_RAID_Utility_CheckBox.Checked = True
                    End If
                Case "21"
                    If Realtek_AudioItem_Exist Like "1" Then
                        Realtek_Audio_CheckBox.Checked = True
                    End If
                Case "22"
                    If Intel_AudioItem_Exist Like "1" Then
                        Intel_Audio_CheckBox.Checked = True
                    End If
                Case "23"
                    If Realtek_Wifi_Exist Like "1" Then
                        Realtek_Wifi_CheckBox.Checked = True
                    End If
                Case "24"
                    If Realtek_Blue_Tooth_Exist Like "1" Then
                        Realtek_Blue_Tooth_CheckBox.Checked = True
                    End If
                Case "25"
                    If Intel_Wifi_Exist Like "1" Then
                        Intel_Wifi_CheckBox.Checked = True
                    End If
                Case "26"
                    If Intel_Blue_Tooth_Exist Like "1" Then
                        Intel_Blue_Tooth_CheckBox.Checked = True
                    End If
                Case "27"
                    If Intel_NFC_Exist Like "1" Then
                        Intel_NFC_CheckBox.Checked = True
                    End If
                Case "28"
                    If Intel_SIO_Exist Like "1" Then
                        Intel_SIO_CheckBox.Checked = True
                    End If
                Case "29"
                    If Intel_Smart_Connect_Exist Like "1" Then
                        Intel_Smart_Connect_CheckBox.Checked = True
                    End If
                Case "30"
                    If Intel_Small_Business_Advantage_Exist Like "1" Then
                        Intel_Small_Business_Advantage_CheckBox.Checked = True
                    End If
                Case "31"
                    If MicroSoft_3D_HotFix_Exist Like "1" Then
                        MicroSoft_3D_HotFix_CheckBox.Checked = True
                    End If
                Case "33"
                    If NFC_Utility_Exist Like "1" Then
                        NFC_Utility_CheckBox.Checked = True
                    End If
                Case "34"
                    If NORRANO_Management_UI_Exist Like "1" Then
                        NORRANO_Management_UI_CheckBox.Checked = True
                    End If
                Case "35"
                    If NORRANO_Management_CMD_Exist Like "1" Then
                        NORRANO_Management_CMD_CheckBox.Checked = True
                    End If
                Case "36"
                    If Intel_MBI_Exist Like "1" Then
                        Intel_MBI_CheckBox.Checked = True
                    End If
                Case "37"
                    If Microsoft_TXE_HotFix_Exist Like "1" Then
                        Microsoft_TXE_Hotfix_CheckBox.Checked = True
                    End If
                Case "38"
                    If Intel_TXE_Exist Like "1" Then
                        Intel_TXE_CheckBox.Checked = True
                    End If
                Case "39"
                    If Asmedia_SATA_Exist Like "1" Then
                        Asmedia_SATA_CheckBox.Checked = True
                    End If
                Case "40"
                    If Microsoft_TPM20_HotFix_Exist Like "1" Then
                        Microsoft_TPM20_HotFix_CheckBox.Checked = True
                    End If
                Case "41"
                    If Card_Reader_Exist Like "1" Then
                        Card_Reader_CheckBox.Checked = True
                    End If
                Case "42"
                    If Intel_Serial_IO_Exist Like "1" Then
                        Intel_Serial_IO_CheckBox.Checked = True
                    End If
                Case "43"
                    If Intel_USB3Item_Exist Like "1" Then
                        Intel_USB3_CheckBox.Checked = True
                    End If
                Case "44"
                    If Etron_USB3Item_Exist Like "1" Then
                        Etron_USB3_CheckBox.Checked = True
                    End If
                Case "45"
                    If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                        NORRANO_USB_Patch_CheckBox.Checked = True
                    End If
                Case "46"
                    If Intel_iRMT_Exist Like "1" Then
                        Intel_iRMT_CheckBox.Checked = True
                    End If
                Case "47"
                    If Asmedia_USB31Item_Exist Like "1" Then
                        Asmedia_USB31_CheckBox.Checked = True
                    End If
                Case "48"
                    If _2nd_Lan_card_Exist Like "1" Then
                        _2nd_Lan_card_CheckBox.Checked = True
                    End If
                Case "49"
                    If _2nd_COM_card_Exist Like "1" Then
                        _2nd_COM_card_CheckBox.Checked = True
                    End If
                Case "50"
                    If Intel_Thunderbolt_Exist Like "1" Then
                        Intel_Thunderbolt_CheckBox.Checked = True
                    End If
                Case "51"
                    If Nvidia_Geforce_Exist Like "1" Then
                        Nvidia_Geforce_CheckBox.Checked = True
                    End If
                Case "52"
                    If Nvidia_VGA_Exist Like "1" Then
                        Nvidia_VGA_CheckBox.Checked = True
                    End If
                Case "53"
                    If kill_Lan_Exist Like "1" Then
                        Kill_Lan_CheckBox.Checked = True
                    End If
                Case "54"
                    If LED_app_Exist Like "1" Then
                        LED_app_CheckBox.Checked = True
                    End If
                Case "55"
                    If MCU_app_Exist Like "1" Then
                        MCU_app_CheckBox.Checked = True
                    End If
                Case "56"
                    If i219_Intel_Lan_Exist Like "1" Then
                        i219_Intel_Lan_CheckBox.Checked = True
                    End If
                Case "57"
                    If i210_Intel_Lan_Exist Like "1" Then
                        i210_Intel_Lan_CheckBox.Checked = True
                    End If
                Case "58"
                    If CIOPB_COM_Card_Exist Like "1" Then
                        CIOPB_COM_Card_CheckBox.Checked = True
                    End If
                Case "59"
                    If GTX1060_Nvidia_Geforce_Exist Like "1" Then
                        'Gtx1060 nvidia geforce
                        GTX1060_Nvidia_Geforce_CheckBox.Checked = True
                    End If
                Case "60"
                    If COM_Port_Exist Like "1" Then
                        COM_Port_CheckBox.Checked = True
                    End If
                Case "61"
                    If GTX1050Ti_1060_Nvidia_Geforce_Exist Like "1" Then
                        GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True
                    End If
                Case "62"
                    If MSR_app_Exist Like "1" Then
                        MSR_app_CheckBox.Checked = True
                    End If
                Case "63"
                    If Intel_iOMT_Exist Like "1" Then
                        Intel_iOMT_CheckBox.Checked = True
                    End If
                Case "64"
                    If Intel_ME_SPS_driverItem_Exist Like "1" Then
                        Intel_ME_SPS_CheckBox.Checked = True
                    End If
                Case "65"
                    If CIBGA_Card_LAN_Exist Like "1" Then
                        CIBGA_Card_LAN_CheckBox.Checked = True
                    End If
                Case "66"
                    If CIBGA_Card_COM_Exist Like "1" Then
                        CIBGA_Card_COM_CheckBox.Checked = True
                    End If
                Case "67"
                    If Realtek_Audio_Icon_Exist Like "1" Then
                        Realtek_Audio_Icon_CheckBox.Checked = True
                    End If
                Case "68"
                    If AMD_VGA_Exist Like "1" Then
                        AMD_VGA_CheckBox.Checked = True
                    End If
                Case "69"
                    If AMD_Chipset_Exist Like "1" Then
                        AMD_Chipset_CheckBox.Checked = True
                    End If
                Case "70"
                    If Realtek_Audio_Console_Exist Like "1" Then
                        Realtek_Audio_Console_CheckBox.Checked = True
                    End If
                Case "71"
                    If i225v_Intel_LAN_Exist Like "1" Then
                        i225v_Intel_LAN_CheckBox.Checked = True
                    End If
                Case "72"
                    If Intel_Dynamic_Tuning_Exist Like "1" Then
                        Intel_Dynamic_Tuning_CheckBox.Checked = True
                    End If
                Case "73"
                    If Realtek_Audio_Console_Update_Exist Like "1" Then
                        Realtek_Audio_Console_Update_CheckBox.Checked = True
                    End If
                ' As in CheckBox2RegString, 74 is the last number recognized here. A larger token
                ' falls through every Case and changes nothing.
                Case "74"
                    If AMD_Catalyst_Control_Center_Exist Like "1" Then
                        AMD_Catalyst_Control_Center_CheckBox.Checked = True
                    End If
            End Select

        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread from start to finish. The form responds only inside the poll loops
    ''' that call DoEvents. The total time is the sum of every chosen item's sleeps and install
    ''' times, often several minutes per item. The next step is written to the registry before each
    ''' item is attempted.
    ''' </summary>
    Sub Install_All_driver()
        ' count serves as the loop variable and also, through Set_Install_step, as the resume
        ' point stored in the registry.
        Dim count As Integer = 0
        ' One_Key_Install_Button_Click has already written Step, Items, the autostart entry and
        ' EnableLUA, so End_One_Key takes them back before returning.
        CheckedCount = SelectedCheck_Count()
        If (CheckedCount = 0) Then
            ' The message box blocks until the user closes it, and End_One_Key runs only after
            ' that. Until then the autostart value and EnableLUA 0 are still in place.
            MsgBox("No Driver Be Selected!!", vbExclamation)
            End_One_Key()
            Exit Sub
        End If

        ' Form1 is hidden and this window is shown in its place. The swap is undone only at the
        ' end of a run that finishes without an exception.
        Form1.Visible = False
        ' StartPosition takes effect only when a form is first shown. If this window has already
        ' been visible, setting it again here does not move the window.
        StartPosition = FormStartPosition.CenterScreen
        Visible = True

        Label1.Text = "Installation"
        Label2.Text = ""
        ' Maximum is the number of checked items. Calling PerformStep before the loop means 5
        ' checked items start the bar at 1 of 5. PerformStep never goes past Maximum. The value is
        ' not stored, so after a resume the bar starts again at 1 whatever has already been
        ' installed.
        ProgressBar1.Maximum = CheckedCount
        ProgressBar1.Minimum = 0
        ProgressBar1.Step = 1
        ProgressBar1.PerformStep()
        ' GetTempPath ends with a separator, so log file names are appended directly, e.g.
        ' C:\Temp\ + R_LAN.log.
        Window_Temp_Folder = (Path.GetTempPath)
        ' Get_Install_step returns -1 when the InstallRun key is missing. The loop then makes one
        ' extra pass at -1 that matches no Case, and Set_Install_step writes nothing while the key
        ' is missing. If the key exists but has no Step value, Nothing is returned, which converts
        ' to 0 here.
        count = Get_Install_step()

        ' A stored step above 74 counts as a finished run. Cleanup removes the autostart entry and
        ' the InstallRun key, and no Case runs during this start.
        If count > 74 Then
            ' A finished run goes straight to cleanup here. The bar, Form1 and RestartPage are
            ' left as they are, since the success path at the end of the loop is never reached.
            End_One_Key()
            Exit Sub
        End If

        ' Any exception thrown by a step ends the whole loop in the Catch below, which only shows
        ' the message. End_One_Key is not reached on that path. The autostart entry, the
        ' InstallRun key and the EnableLUA value written by One_Key_Install_Button_Click stay in
        ' place, and the next start resumes after the step that threw.
        Try
            ' Starting the For at the stored step skips every earlier number, including checked
            ' ones, so a resumed run installs only the items that remain. If Step 22 is stored,
            ' the first pass is Case 22. The 100 ms pause at the top of each pass adds up to 7.5
            ' seconds over a full run from 0 to 74, even when nothing is installed.
            For count = count To 74
                ''''''''set step no'''''''''
                Thread.Sleep(100)
                ' The next step number is stored before this step runs. If an installer restarts
                ' the machine, the autostart entry relaunches the program and Get_Install_step
                ' returns count + 1, so the step that caused the restart is not repeated. For
                ' example, a restart during step 29 leaves Step = 30, and the resumed loop begins
                ' at Case 30. An exception behaves the same way: on the next start the step that
                ' threw is skipped.
                Set_Install_step(count + 1)

                ' The loop value selects at most one Case per pass. Numbers 12, 13 and 32 have no
                ' Case here, so those passes only store the next step and sleep 100 ms.
                Select Case count
                    Case 0
                        If SetOSVersion Like "*Win7*" Then
                            If MicroSoft_DotNet_Exist Like "1" Then
                                ' Each item goes through nested tests: its *_Exist flag, then its
                                ' checkbox, and for this item also the OS string. The same shape
                                ' repeats in every Case below. A missing file flag skips the item
                                ' even when its box is checked, and the bar does not move for it.
                                If MicroSoft_DotNet_CheckBox.Checked = True Then
                                    Label2.Text = "Microsoft .NET Start Install Please Wait..."
                                    Driver_Path = Current_Drive + Path_MicroSoft_DotNet
                                    Silent_Command = "/q"
                                    ' RunWorkerAsync returns at once. DoWork then runs on a
                                    ' thread-pool thread while this method carries on into the
                                    ' poll loop below.
                                    BackgroundWorker1.RunWorkerAsync()
                                    ' RunWorkerAsync throws InvalidOperationException while the
                                    ' worker is still busy, and every step reuses the same three
                                    ' workers. Each step must therefore wait here until IsBusy is
                                    ' false before the next step starts. Application.DoEvents
                                    ' keeps the form painting, and each Thread.Sleep blocks the UI
                                    ' thread for one poll interval. The worker thread reads
                                    ' Driver_Path and Silent_Command, so neither may change until
                                    ' this loop ends.
                                    While BackgroundWorker1.IsBusy
                                        ' DoEvents handles pending paint and input messages once
                                        ' per pass. The new Label2 text and the bar therefore
                                        ' redraw while the installer runs, even though this method
                                        ' never returns to the message loop.
                                        Application.DoEvents()
                                        ' Writes one line per poll with the step number. At one
                                        ' poll per second, a 5-minute item adds about 300 lines
                                        ' such as "0 DoEvents" to AutoInstall.log.
                                        debug_log(count & " DoEvents")
                                        Thread.Sleep(1000)
                                    End While
                                    ' PerformStep runs as soon as the worker stops, whatever
                                    ' happened inside it, so the bar counts attempted items rather
                                    ' than finished installs.
                                    ProgressBar1.PerformStep()
                                End If
                            End If
                        End If
                    Case 1
                        If Intel_ChipsetItem_Exist Like "1" Then
                            If Intel_Chipset_CheckBox.Checked = True Then
                                Label2.Text = "Intel Chipset Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Chipset
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 2
                        If MicroSoft_ME_HotFix_Exist Like "1" Then
                            If MicroSoft_ME_HotFix_CheckBox.Checked = True Then
                                Label2.Text = "Microsoft ME Hot Fix Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_MicroSoft_ME_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 3
                        If Mar_SATAItem_Exist Like "1" Then
                            If Mar_SATA_CheckBox.Checked = True Then
                                Label2.Text = "Marvell SATA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Marvell_SATA
                                Silent_Command = "/S"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 4
                        If Intel_ME_driverItem_Exist Like "1" Then
                            If Intel_ME_CheckBox.Checked = True Then
                                Label2.Text = "Intel ME Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_ME
                                Silent_Command = "-s -b"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 5
                        If Intel_LANItem_Exist Like "1" Then
                            If Intel_LAN_CheckBox.Checked = True Then
                                Label2.Text = "Intel LAN Start Install Please Wait..."
                                ' Like compares case-sensitively here. The second pattern has no
                                ' asterisk, so it matches only a SetOSVersion that is exactly
                                ' Win8.1x64. The first pattern matches any string that contains
                                ' Win8x64.
                                If (SetOSVersion Like "*Win8x64*") Or (SetOSVersion Like "Win8.1x64") Then
                                    ' GetDirectoryName drops the file name from the item's main
                                    ' path, and the SetupBD.exe found under that folder is run
                                    ' instead.
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_Intel_LAN) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                    Silent_Command = "/s"
                                ElseIf SetOSVersion Like "*Win10x64*" Then
                                    ' Example: with Current_Drive D: and an item path of
                                    ' \LAN\Setup.exe, GetDirectoryName gives D:\LAN, and the
                                    ' result is D:\LAN\APPS\SETUP\SETUPBD\Win10_x64\SetupBD.exe.
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_Intel_LAN) + "\APPS\SETUP\SETUPBD\Win10_x64\SetupBD.exe"
                                    ' If there is no Win10_x64 folder, the Winx64 SetupBD.exe is
                                    ' used.
                                    If File.Exists(Driver_Path) Then
                                        Silent_Command = "/s"
                                    Else
                                        ''Win10 x64 only one setupBD''''
                                        Driver_Path = Path.GetDirectoryName(Current_Drive + Path_Intel_LAN) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                        Silent_Command = "/s"
                                    End If
                                Else
                                    ' Any OS string that matches neither test above runs the
                                    ' item's own path unchanged with /s.
                                    Driver_Path = Current_Drive + Path_Intel_LAN
                                    Silent_Command = "/s"
                                End If
                                ' All three OS branches end in this one launch. BackgroundWorker1
                                ' wraps whichever path was chosen in cmd.exe /c, with the path in
                                ' quotes.
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If

                    Case 6
                        If Realtek_LANItem_Exist Like "1" Then
                            If Realtek_LAN_CheckBox.Checked = True Then
                                Label2.Text = "Realtek LAN Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Realtek_LAN
                                Silent_Command = "-s"
                                ' These two values are read only by BackgroundWorker2. Each item
                                ' writes its own log name in the temp folder, so one run does not
                                ' overwrite another item's log.
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_LAN.log"
                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If

                    Case 7
                        If Intel_AHCIItem_Exist Like "1" Then
                            If Intel_AHCI_CheckBox.Checked = True Then
                                Label2.Text = "Intel AHCI Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_AHCI
                                Silent_Command = "-s -accepteula"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 8
                        If Intel_SATA_RAIDItem_Exist Like "1" Then
                            If Intel_SATA_RAID_CheckBox.Checked = True Then
                                Label2.Text = "Intel SATA RAID Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_SATA_RAID
                                Silent_Command = "-s -accepteula"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    ' This poll, and those in Cases 10 and 11, sleep 100 ms rather
                                    ' than 1000 ms. The only effect is ten DoEvents calls and ten
                                    ' log lines per second instead of one.
                                    Thread.Sleep(100)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 9
                        If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then
                            If Intel_SATA_RAID_Utility_CheckBox.Checked = True Then
                                Label2.Text = "Intel SATA RAID Utility Start Install Please Wait..."
                                ' No installer is started for this item. The step shows the label
                                ' and moves the bar, so a checked item still counts toward
                                ' Maximum. The same holds for every Case below that has only these
                                ' two lines.
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 10
                        If Intel_VGAItem_Exist Like "1" Then
                            If Intel_VGA_CheckBox.Checked = True Then
                                Label2.Text = "Intel VGA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_VGA
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(100)
                                End While
                                ' Shell returns without waiting, so the batch file runs alongside
                                ' the next steps.
                                If BP_flag Like "1" Then
                                    ' Driver_Path is reused for the batch file only after the
                                    ' worker has finished, so the install that just ended is not
                                    ' affected. The next item then assigns Driver_Path again.
                                    Driver_Path = Current_Drive + "\NORRANO.bat"
                                    ' Shell starts the file minimized with focus and returns its
                                    ' process ID, which is not kept. The loop therefore goes on to
                                    ' the next item without waiting for the batch file.
                                    Shell(Driver_Path, AppWinStyle.MinimizedFocus)
                                End If
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 11
                        If Aspeed_VGAItem_Exist Like "1" Then
                            If Aspeed_VGA_CheckBox.Checked = True Then
                                Label2.Text = "Aspeed VGA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Aspeed_VGA
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(100)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    ' Cases 14 through 20 contain only the label and PerformStep, so checking any
                    ' of them starts no installer.
                    Case 14
                        If Mar_RAIDItem_Exist Like "1" Then
                            If Mar_RAID_CheckBox.Checked = True Then
                                Label2.Text = "Marvell RAID Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 15
                        If Mar_RAID_UtilityItem_Exist Like "1" Then
                            If Mar_RAID_Utility_CheckBox.Checked = True Then
                                Label2.Text = "Marvell RAID Utility Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 16
                        If Intel_SAS_RAIDItem_Exist Like "1" Then
                            If Intel_SAS_RAID_CheckBox.Checked = True Then
                                Label2.Text = "Intel SAS RAID Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 17
                        If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                            If Intel_SAS_RAID_Utility_CheckBox.Checked = True Then
                                Label2.Text = "Intel SAS RAID Utility Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 18
                        If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                            If LSI_SAS_RAID_3008_CheckBox.Checked = True Then
                                Label2.Text = "LSI SAS RAID 2008 Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 19
                        If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                            If LSI_SAS_RAID_2308_CheckBox.Checked = True Then
                                Label2.Text = "LSI SAS RAID 2308 Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 20
                        If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                            If LSI_SAS_RAID_Utility_CheckBox.Checked = True Then
                                Label2.Text = "LAI SAS RAID Utility Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 21
                        If Realtek_AudioItem_Exist Like "1" Then
                            If Realtek_Audio_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Audio Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Realtek_Audio
                                Silent_Command = "/s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_Audio.log"
                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 22
                        If Intel_AudioItem_Exist Like "1" Then
                            If Intel_Audio_CheckBox.Checked = True Then
                                Label2.Text = "Intel Audio Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Realtek_Audio
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 24
                        If Realtek_Wifi_Exist Like "1" Then
                            If Realtek_Wifi_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Wifi Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Realtek_Wifi
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_WIFI.log"
                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    ' The loop value, not the order of the Case clauses, decides which Case runs,
                    ' so 23 still runs before 24.
                    Case 23
                        If Realtek_Blue_Tooth_Exist Like "1" Then
                            If Realtek_Blue_Tooth_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Bluetooth Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_RealTek_Blue_Tooth
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_BT.log"
                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 25
                        If Intel_Wifi_Exist Like "1" Then
                            If Intel_Wifi_CheckBox.Checked = True Then
                                Label2.Text = "Intel Wifi Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Wifi
                                Silent_Command = "-s"
                                ' Execute_Silent_Command gives this item the 2-minute sleeps only
                                ' when Driver_Path contains the first pattern tested there.
                                ' Otherwise it gets the 1-minute sleeps.
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 26
                        If Intel_Blue_Tooth_Exist Like "1" Then
                            If Intel_Blue_Tooth_CheckBox.Checked = True Then
                                Label2.Text = "Intel Bluetooth Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Blue_Tooth
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 27
                        If Intel_NFC_Exist Like "1" Then
                            If Intel_NFC_CheckBox.Checked = True Then
                                Label2.Text = "Intel NFC Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_NFC
                                Silent_Command = "/sd /acceptlicense"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 28
                        If Intel_SIO_Exist Like "1" Then
                            If Intel_SIO_CheckBox.Checked = True Then
                                Label2.Text = "Intel SIO Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_SIO
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 29
                        If Intel_Smart_Connect_Exist Like "1" Then
                            If Intel_Smart_Connect_CheckBox.Checked = True Then
                                Label2.Text = "Intel Smart Connect Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Smart_Connect
                                ' Silent_Command has to be built from the package path before the
                                ' next line replaces Driver_Path with msiexec.exe. Example result:
                                ' /i "D:\Intel\SmartConnect\x.msi" /quiet /qn /forcerestart. With
                                ' /forcerestart, msiexec restarts the machine after installing.
                                ' Step 30 is already stored, so the run continues at Case 30 after
                                ' the restart.
                                Silent_Command = " /i " + """" + Driver_Path + """ " + "/quiet /qn /forcerestart"
                                Driver_Path = "msiexec.exe"
                                ' BackgroundWorker_msi sleeps only 10 seconds before starting
                                ' msiexec. With /forcerestart the machine may restart during the
                                ' WMI poll or the 60-second trailing sleep. In that case
                                ' PerformStep is never reached for this item, and the next start
                                ' resumes at step 30 with a fresh bar.
                                BackgroundWorker_msi.RunWorkerAsync()
                                While BackgroundWorker_msi.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 30
                        If Intel_Small_Business_Advantage_Exist Like "1" Then
                            If Intel_Small_Business_Advantage_CheckBox.Checked = True Then
                                Label2.Text = "Intel Small Business Advantage Start Install Please Wait..."
                                ' Only the first line of Install.bat is read. The text before its
                                ' first space is taken as the installer's file name in the same
                                ' folder. For example, the line "Setup.exe -x" yields Setup.exe.
                                Dim Reader As New StreamReader(Current_Drive + My.Computer.FileSystem.GetParentPath(Path_Intel_Small_Business_Advantage) + "\Install.bat")
                                ' Only the first line is read, and the StreamReader is not used
                                ' again after this.
                                Dim Command_Line As String = Reader.ReadLine
                                Dim Command_Words() As String
                                ' Split on a single space keeps empty tokens, so a first line that
                                ' begins with a space gives an empty Command_Words(0). The path
                                ' built below then ends at the folder's backslash.
                                Command_Words = Split(Command_Line, " ")
                                ' GetParentPath drops the last part of the item path, so the
                                ' installer is looked up in the same folder as the item's own
                                ' file. With Current_Drive D:, an item path of \Pkg\x.exe and a
                                ' first line of "Setup.exe -x", the result is D:\Pkg\Setup.exe.
                                Driver_Path = Current_Drive + My.Computer.FileSystem.GetParentPath(Path_Intel_Small_Business_Advantage) + "\" + Command_Words(0)
                                ' Only the file name is taken from Install.bat. Any arguments on
                                ' that line are ignored, and this fixed argument string is passed
                                ' instead.
                                Silent_Command = "-3.1 -silent"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 31
                        If MicroSoft_3D_HotFix_Exist Like "1" Then
                            If MicroSoft_3D_HotFix_CheckBox.Checked = True Then
                                Label2.Text = "Microsoft 3D Hot Fix Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_MicroSoft_3D_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 33
                        If NFC_Utility_Exist Like "1" Then
                            If NFC_Utility_CheckBox.Checked = True Then
                                Label2.Text = "NFC Utility Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_NFC_Utility
                                Dim file_full_path As String
                                Dim FileName As String
                                ' Copies the file to the current user's desktop and overwrites any
                                ' copy already there. Nothing is run. A failed copy throws into
                                ' the outer Catch.
                                FileName = System.IO.Path.GetFileName(Driver_Path)
                                ' DesktopDirectory is the desktop folder of the account running
                                ' this program. After a restart, the autostart value runs the
                                ' program under whoever logs on, so the copy goes to that user's
                                ' desktop.
                                file_full_path = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + "\" + FileName
                                My.Computer.FileSystem.CopyFile(Driver_Path, file_full_path, True)
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 34
                        If NORRANO_Management_UI_Exist Like "1" Then
                            If NORRANO_Management_UI_CheckBox.Checked = True Then
                                Label2.Text = "Management UI Start Install Please Wait..."
                                ' Cases 34 and 35 contain only the label and PerformStep, so no
                                ' installer runs for these checked items.
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 35
                        If NORRANO_Management_CMD_Exist Like "1" Then
                            If NORRANO_Management_CMD_CheckBox.Checked = True Then
                                Label2.Text = "Management CMD Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 36
                        If Intel_MBI_Exist Like "1" Then
                            If Intel_MBI_CheckBox.Checked = True Then
                                Label2.Text = "Intel MBI Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_MBI
                                Silent_Command = "-s"

                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 37
                        If Microsoft_TXE_HotFix_Exist Like "1" Then
                            If Microsoft_TXE_Hotfix_CheckBox.Checked = True Then
                                Label2.Text = "Microsoft TXE Hot Fix Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Microsoft_TXE_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 38
                        If Intel_TXE_Exist Like "1" Then
                            If Intel_TXE_CheckBox.Checked = True Then
                                Label2.Text = "Intel TXE Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_TXE
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 39
                        If Asmedia_SATA_Exist Like "1" Then
                            If Asmedia_SATA_CheckBox.Checked = True Then
                                Label2.Text = "Asmedia SATA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Asmedia_SATA
                                Silent_Command = "/s /v/qn"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 40
                        If Microsoft_TPM20_HotFix_Exist Like "1" Then
                            If Microsoft_TPM20_HotFix_CheckBox.Checked = True Then
                                Label2.Text = "Microsoft TPM 2.0 Hot Fix Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Microsoft_TPM20_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 41
                        If Card_Reader_Exist Like "1" Then
                            If Card_Reader_CheckBox.Checked = True Then
                                Label2.Text = "Card Reader Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Card_Reader
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_CardReader.log"
                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 42
                        If Intel_Serial_IO_Exist Like "1" Then
                            If Intel_Serial_IO_CheckBox.Checked = True Then
                                Label2.Text = "Intel Serial IO Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Serial_IO
                                If SetOSVersion Like "*Win8.1x64*" Then
                                    ' Combined by Execute_Silent_Command_Change_Export, these give
                                    ' /c ""<installer>" /Q /C:"dpinst64.exe /S"
                                    ' /T:"<temp>Intel_SerialIO.log"". Here export_Command /T: is
                                    ' directly followed by the quoted Installed_Check path.
                                    Silent_Command = "/Q /C:""dpinst.exe /S"""
                                Else
                                    Silent_Command = "/Q /C:""dpinst64.exe /S"""

                                End If
                                export_Command = "/T:"
                                Installed_Check = Window_Temp_Folder + "Intel_SerialIO.log"

                                BackgroundWorker2.RunWorkerAsync()
                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 43
                        If Intel_USB3Item_Exist Like "1" Then
                            If Intel_USB3_CheckBox.Checked = True Then
                                Label2.Text = "Intel USB3 Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_USB3
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 44
                        If Etron_USB3Item_Exist Like "1" Then
                            If Etron_USB3_CheckBox.Checked = True Then
                                Label2.Text = "Etron USB3 Start Install Please Wait..."
                                ' Silent_Command is set once, before the search, and reused for
                                ' every Setup.exe found under the folder.
                                Silent_Command = "/s /v /qn"
                                Dim findSetupPath() As String
                                ' Every Setup.exe below the folder is installed, one at a time,
                                ' and each advances the bar once. Several matches move the bar
                                ' more than once for a single checked item. No match installs
                                ' nothing and moves the bar not at all. A missing folder throws
                                ' DirectoryNotFoundException, which ends the run in the outer
                                ' Catch.
                                findSetupPath = Directory.GetFiles(Current_Drive + "\Etron USB 3.0", "Setup.exe", System.IO.SearchOption.AllDirectories)
                                ' Each pass waits until IsBusy turns false before the next
                                ' RunWorkerAsync. Calling it again while the worker is busy would
                                ' throw. The matches run in the order Directory.GetFiles returns
                                ' them.
                                For num = 0 To findSetupPath.Length - 1
                                    ' Each match replaces Driver_Path before its own launch. After
                                    ' the inner loop, Driver_Path holds the last Setup.exe found.
                                    Driver_Path = findSetupPath(num)
                                    BackgroundWorker1.RunWorkerAsync()
                                    While BackgroundWorker1.IsBusy
                                        Application.DoEvents()
                                        debug_log(count & " DoEvents")
                                        Thread.Sleep(1000)
                                    End While
                                    ProgressBar1.PerformStep()
                                Next
                            End If
                        End If
                    Case 45
                        If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                            If NORRANO_USB_Patch_CheckBox.Checked = True Then
                                Label2.Text = "USB Power-On Patch Start Install Please Wait..."
                                ' Case 45 contains only the label and PerformStep, so no installer
                                ' runs for this checked item.
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 46
                        If Intel_iRMT_Exist Like "1" Then
                            If Intel_iRMT_CheckBox.Checked = True Then
                                Label2.Text = "Intel Ready Mode Technology(iRMT) Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_iRMT
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 47
                        If Asmedia_USB31Item_Exist Like "1" Then
                            If Asmedia_USB31_CheckBox.Checked = True Then
                                Label2.Text = "Asmedia USB3.1 Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Asmedia_USB31
                                Silent_Command = "/S /v/qn"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 48 ''' 2nd Lan'''' check
                        If _2nd_Lan_card_Exist Like "1" Then
                            If _2nd_Lan_card_CheckBox.Checked = True Then
                                Label2.Text = "2nd Lan Start Install Please Wait..."
                                ' Unlike Case 5, there is no fallback: the Win10_x64 path is used
                                ' whether or not the file exists.
                                If (SetOSVersion Like "*Win8x64*") Or (SetOSVersion Like "Win8.1x64") Then
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_Lan_card) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                    Silent_Command = "/s"
                                ElseIf SetOSVersion Like "*Win10x64*" Then
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_Lan_card) + "\APPS\SETUP\SETUPBD\Win10_x64\SetupBD.exe"
                                    Silent_Command = "/s"
                                Else
                                    Driver_Path = Current_Drive + Path_2nd_Lan_card
                                    Silent_Command = "/s"
                                End If
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 49 ''' 2nd Com'''
                        If _2nd_COM_card_Exist Like "1" Then
                            If _2nd_COM_card_CheckBox.Checked = True Then
                                Label2.Text = "2nd COM Start Install Please Wait..."
                                ' Any OS string containing x64 selects the amd64 dpinst, and all
                                ' others select x86.
                                If SetOSVersion Like "*x64*" Then
                                    ' The dpinst program is taken from a subfolder next to the
                                    ' item's own file rather than from the item path itself. Only
                                    ' the x64 test picks which of the two files is used.
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_COM_card) + "\FTDI-Driver\dpinst-amd64.exe"
                                    Silent_Command = "/q /se"

                                Else
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_COM_card) + "\FTDI-Driver\dpinst-x86.exe"
                                    Silent_Command = "/q /se"

                                End If
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 50
                        If Intel_Thunderbolt_Exist Like "1" Then
                            If Intel_Thunderbolt_CheckBox.Checked = True Then
                                Label2.Text = "Intel Thunderbolt Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_Thunderbolt
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 51
                        If Nvidia_Geforce_Exist Like "1" Then
                            If Nvidia_Geforce_CheckBox.Checked = True Then
                                Label2.Text = "Nvidia Geforce Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Nvidia_Geforce
                                Silent_Command = "-s -n"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 52
                        If kill_Lan_Exist Like "1" Then
                            If Kill_Lan_CheckBox.Checked = True Then
                                Label2.Text = "Kill Lan Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_kill_Lan
                                Silent_Command = "/s /v/qn"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 53
                        If Nvidia_VGA_Exist Like "1" Then
                            If Nvidia_VGA_CheckBox.Checked = True Then
                                Label2.Text = "NVIDIA VGA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Nvidia_VGA
                                Silent_Command = "-s -n"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 54
                        If LED_app_Exist Like "1" Then
                            If LED_app_CheckBox.Checked = True Then
                                Label2.Text = "LED app Start Install Please Wait..."
                                ' Cases 54 and 55 contain only the label and PerformStep, so no
                                ' installer runs for these checked items.
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 55
                        If MCU_app_Exist Like "1" Then
                            If MCU_app_CheckBox.Checked = True Then
                                Label2.Text = "MCU app Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 56
                        If i219_Intel_Lan_Exist Like "1" Then
                            If i219_Intel_Lan_CheckBox.Checked = True Then
                                Label2.Text = "I219 INTEL Lan Start Install Please Wait..."
                                ''''''i219 Intel Lan
                                'Just one selection, no OS to choose'
                                Driver_Path = Path.GetDirectoryName(Current_Drive + Path_i219_Intel_Lan) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 57
                        If i210_Intel_Lan_Exist Like "1" Then
                            If i210_Intel_Lan_CheckBox.Checked = True Then
                                ' This Case uses the folder spelled WINX64 and Case 56 uses
                                ' Winx64. Windows paths ignore case, so both spellings name the
                                ' same folder.
                                Label2.Text = "I210 INTEL Lan Start Install Please Wait..."
                                ''''''i210 Intel Lan
                                'Just one selection, no OS to choose'
                                Driver_Path = Path.GetDirectoryName(Current_Drive + Path_i210_Intel_Lan) + "\APPS\SETUP\SETUPBD\WINX64\SetupBD.exe"
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 58
                        If CIOPB_COM_Card_Exist Like "1" Then
                            If CIOPB_COM_Card_CheckBox.Checked = True Then
                                Label2.Text = "CIOPB-00 COM Card Start Install Please Wait..."
                                ' Case 58 contains only the label and PerformStep, so no installer
                                ' runs for this checked item.
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 59
                        If GTX1060_Nvidia_Geforce_Exist Like "1" Then
                            If GTX1060_Nvidia_Geforce_CheckBox.Checked = True Then
                                Label2.Text = "Nvidia Geforce GTX1060 Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_GTX1060_Nvidia_Geforce
                                Silent_Command = "-s -n"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 60
                        If COM_Port_Exist Like "1" Then
                            If COM_Port_CheckBox.Checked = True Then
                                Label2.Text = "COM Port Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_COM_Port
                                ' Both branches set /S, so the x64 test does not change the
                                ' command that is run.
                                If SetOSVersion Like "*x64*" Then
                                    Silent_Command = "/S"
                                Else
                                    Silent_Command = "/S"
                                End If
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 61
                        If GTX1050Ti_1060_Nvidia_Geforce_Exist Like "1" Then
                            If GTX1050Ti_1060_Nvidia_Geforce_CheckBox.Checked = True Then
                                Label2.Text = "NVIDIA GeForce GTX 1050 Ti/1060 Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_GTX1050Ti_1060_Nvidia_Geforce
                                Silent_Command = "-s -n"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 62
                        If MSR_app_Exist Like "1" Then
                            If MSR_app_CheckBox.Checked = True Then
                                Label2.Text = "MSR app Start Install Please Wait..."
                                ' Cases 62 and 63 contain only the label and PerformStep, so no
                                ' installer runs for these checked items.
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 63
                        If Intel_iOMT_Exist Like "1" Then
                            If Intel_iOMT_CheckBox.Checked = True Then
                                Label2.Text = "Intel OMT Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 64
                        If Intel_ME_SPS_driverItem_Exist Like "1" Then
                            If Intel_ME_SPS_CheckBox.Checked = True Then
                                Label2.Text = "Intel ME SPS Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_Intel_ME_SPS
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 65
                        If CIBGA_Card_LAN_Exist Like "1" Then
                            If CIBGA_Card_LAN_CheckBox.Checked = True Then
                                Label2.Text = "CIBGA Card LAN Install Please Wait..."
                                ' Case 65 contains only the label and PerformStep, so no installer
                                ' runs for this checked item.
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 66
                        If CIBGA_Card_COM_Exist Like "1" Then
                            If CIBGA_Card_COM_CheckBox.Checked = True Then
                                Label2.Text = "CIBGA Card COM Install Please Wait..."
                                ' Example: with Current_Drive D: and an item path of \Card\x.inf,
                                ' the result is D:\Card\X64\DPInst.exe. The X64 folder is used
                                ' without any OS test.
                                Driver_Path = Path.GetDirectoryName(Current_Drive + Path_CIBGA_Card_COM) + "\X64\DPInst.exe"
                                Silent_Command = "/S"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 67
                        If Realtek_Audio_Icon_Exist Like "1" Then
                            If Realtek_Audio_Icon_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Audio Icon Start Install Please Wait..."
                                ' Case 67 contains only the label and PerformStep, so no installer
                                ' runs for this checked item.
                                ProgressBar1.PerformStep()
                            End If

                        End If
                    Case 68
                        If AMD_VGA_Exist Like "1" Then
                            If AMD_VGA_CheckBox.Checked = True Then
                                Label2.Text = "AMD VGA Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_AMD_VGA
                                Silent_Command = "-INSTALL"
                                BackgroundWorker1.RunWorkerAsync()
                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 69
                        If AMD_Chipset_Exist Like "1" Then
                            If AMD_Chipset_CheckBox.Checked = True Then
                                Label2.Text = "AMD Chipset Start Install Please Wait..."
                                Driver_Path = Current_Drive + Path_AMD_Chipset
                                ' BackgroundWorker_msi runs Driver_Path directly and passes this
                                ' whole string as its arguments. Example result: START /WAIT " "
                                ' "D:\AMD\Chipset\setup.exe" /S.
                                Silent_Command = "START /WAIT " + """" + " " + """" + " " + """" + Driver_Path + """" + " /S"
                                ' Driver_Path is still the item's own setup path.
                                ' BackgroundWorker_msi starts that file directly with the whole
                                ' string above as its arguments, and the WMI poll waits on that
                                ' file's name.
                                BackgroundWorker_msi.RunWorkerAsync()
                                While BackgroundWorker_msi.IsBusy
                                    Application.DoEvents()
                                    debug_log(count & " DoEvents")
                                    Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 70
                        If Realtek_Audio_Console_Exist Like "1" Then
                            If Realtek_Audio_Console_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Audio Console Start Install Please Wait..."
                                ' Cases 70 through 74 contain only the label and PerformStep, so
                                ' checking any of them starts no installer.
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 71
                        If i225v_Intel_LAN_Exist Like "1" Then
                            If i225v_Intel_LAN_CheckBox.Checked = True Then
                                Label2.Text = "i225v Intel LAN Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 72
                        If Intel_Dynamic_Tuning_Exist Like "1" Then
                            If Intel_Dynamic_Tuning_CheckBox.Checked = True Then
                                Label2.Text = "Intel Dynamic Tuning Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 73
                        If Realtek_Audio_Console_Update_Exist Like "1" Then
                            If Realtek_Audio_Console_Update_CheckBox.Checked = True Then
                                Label2.Text = "Realtek Audio Console Update Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 74
                        If AMD_Catalyst_Control_Center_Exist Like "1" Then
                            If AMD_Catalyst_Control_Center_CheckBox.Checked = True Then
                                Label2.Text = "AMD Catalyst Control Center Start Install Please Wait..."
                                ProgressBar1.PerformStep()
                            End If
                        End If

                End Select
            Next count
            ' Reached only when the loop finishes without an exception. End_One_Key then removes
            ' the autostart entry before the restart page is shown.
            Me.Visible = False
            ' Showing Form1 again undoes the swap made before the loop.
            Form1.Visible = True
            ' Resetting CheckedCount and the bar's Value lets a later run in the same session
            ' start from an empty bar.
            CheckedCount = 0
            ProgressBar1.Value = 0
            End_One_Key()
            ' Console.Beep blocks for the length of each tone. The two 500 ms tones take 1 s,
            ' which would delay the restart page on the UI thread, so they play on their own
            ' thread.
            BeepThread = New System.Threading.Thread(AddressOf BeepFunction)
            ' A new Thread is a foreground thread by default, so the process stays alive until
            ' both tones have played even if every form closes first.
            BeepThread.Start()

            ' RestartPage is shown without blocking, and this method returns right after it,
            ' leaving RestartPage in front.
            RestartPage.StartPosition = FormStartPosition.CenterScreen
            RestartPage.Visible = True
            RestartPage.BringToFront()
        Catch ex As Exception
            ' Only the message is shown. This window stays visible with the bar partly filled,
            ' Form1 stays hidden, and the stored step points past the item that threw.
            MsgBox(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Reverses One_Key_Install_Button_Click: it deletes the helper copy, the InstallRun key and
    ''' the autostart value, and sets EnableLUA back to the value kept in InstallRun, or 1. Every
    ''' step tolerates an item that is already gone, so running it twice does no harm.
    ''' </summary>
    Private Sub End_One_Key()
        ' The order matters. The saved EnableLUA value is read from InstallRun before InstallRun
        ' is deleted, and only then are the Run value removed and the policy written back.
        Dim regkey As RegistryKey
        Dim file_status As Boolean
        'Delete copy of pro run file
        Dim System_Dir As String = Space(255)
        ' The API fills the 255-character buffer with the path followed by a null character.
        ' Everything from the first null on is dropped, e.g. "C:\Windows\system32" plus a null
        ' keeps 19 characters.
        GetSystemDirectory(System_Dir, 255)
        System_Dir = Strings.Left(System_Dir, InStr(1, System_Dir, vbNullChar) - 1)
        ' Lowercasing first lets the Replace below match "System32" in any case. Example:
        ' "C:\Windows\System32" becomes "c:\windows\SysWOW64".
        System_Dir = LCase(System_Dir)
        Dim WinDir64 As String = System_Dir.Replace("system32", "SysWOW64")

        ' SysWOW64 exists only on 64-bit Windows. The choice matches the one in
        ' One_Key_Install_Button_Click, so the file deleted is the one that was copied.
        If My.Computer.FileSystem.DirectoryExists(WinDir64) Then
            System_Dir = WinDir64
        End If
        file_status = My.Computer.FileSystem.FileExists(System_Dir + "\ProStartSu.exe")
        If file_status = True Then
            ' DeletePermanently skips the Recycle Bin. OnlyErrorDialogs shows a dialog only if the
            ' delete fails.
            My.Computer.FileSystem.DeleteFile(System_Dir & "\ProStartSu.exe", UIOption.OnlyErrorDialogs, RecycleOption.DeletePermanently)

        End If
        ' Registry.GetValue returns Nothing when InstallRun is missing and the default 1 when only
        ' the value is missing, and the If operator turns Nothing into 1 as well. A saved 0
        ' therefore restores 0, a saved 1 restores 1, and a missing key restores 1.
        Dim EnableLUA As Object = If(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", 1), 1)
        ' Registry key names ignore case, so "Software" here opens the same key as "SOFTWARE"
        ' elsewhere in this class.
        regkey = Registry.LocalMachine.OpenSubKey("Software", True)
        ' False means a key that is already gone raises no exception.
        regkey.DeleteSubKey("InstallRun", False)
        regkey.Close()

        ' Both branches do the same two things under different key paths: they remove
        ' DriverInstall from Run and write the saved EnableLUA value back under Policies\System.
        If Form1.IsPlatformX64() = True Then
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", True)
            ' False means a value that is already gone raises no exception.
            regkey.DeleteValue("DriverInstall", False)
            regkey.Close()
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Policies\System", True)
            ' The value comes from the registry or from the literal 1, so it is written back as a
            ' DWORD, restoring what was there before the run.
            regkey.SetValue("EnableLUA", EnableLUA)
            regkey.Close()
        Else
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            regkey.DeleteValue("DriverInstall", False)
            regkey.Close()
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", True)
            regkey.SetValue("EnableLUA", EnableLUA)
            regkey.Close()
        End If

    End Sub

    ''' <summary>
    ''' The order matters. Step 0, the selection, the helper copy, the autostart entry and EnableLUA
    ''' are all written before Install_All_driver starts any installer. A restart during any step
    ''' then finds everything it needs to resume.
    ''' </summary>
    Public Sub One_Key_Install_Button_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This method has no Handles clause, so it runs only when it is called directly or
        ' attached to an event. It has no Try block, so any failure in the registry or file steps
        ' below leaves the method before Install_All_driver runs.
        Dim regkey As RegistryKey
        ''get windows path''''
        Dim System_Dir As String = Space(255)
        ' Same directory choice as End_One_Key, which deletes the copy from there.
        GetSystemDirectory(System_Dir, 255)
        System_Dir = Strings.Left(System_Dir, InStr(1, System_Dir, vbNullChar) - 1)
        System_Dir = LCase(System_Dir)
        Dim WinDir64 As String = System_Dir.Replace("system32", "SysWOW64")
        Dim Windir As String

        ' Windir is used twice below: as the target of the copy and inside the autostart command
        ' line. Both uses must name the same folder for the Run value to find the helper.
        If My.Computer.FileSystem.DirectoryExists(WinDir64) Then
            Windir = WinDir64
        Else
            Windir = System_Dir
        End If


        ''''check item
        regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        ' CreateSubKey returns the existing key if it is there. The key is then opened again
        ' writable for SetValue.
        regkey.CreateSubKey("InstallRun")
        Dim regkey_Item As RegistryKey = regkey.OpenSubKey("InstallRun", True)
        ' Resetting Step to 0 makes a new run start at Case 0 even if an earlier run left a higher
        ' step.
        regkey_Item.SetValue("Step", 0)
        regkey_Item.Close()
        regkey.Close()
        ' CheckBox2RegString opens InstallRun itself and stores the list only after Step has been
        ' reset to 0.
        CheckBox2RegString()

        ''reg set
        Dim source_file As String = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) + "\ProStartSu.exe"
        ' source_file expects ProStartSu.exe in the same folder as this program's assembly. If it
        ' is not there, File.Copy throws. Step and Items have already been written by then, but
        ' the autostart value and EnableLUA have not.
        Dim dest_file As String = Windir + "\ProStartSu.exe"
        ''copy pro start to windows dir
        File.Copy(source_file, dest_file, True)
        ' End_One_Key picks the key with the same IsPlatformX64 test, so the value written here is
        ' the one it deletes.
        If Form1.IsPlatformX64() = True Then
            ' Windows reads the Run value at the next logon. It starts the copied helper with the
            ' full path of this program as its one quoted argument.
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", True) ''create new registry
            If System_Dir IsNot Nothing Then
                ' Worked example of the stored value: "c:\windows\SysWOW64\ProStartSu.exe" "<full
                ' path of this program>". The quotes keep paths with spaces as single arguments.
                ' Windows runs HKLM ...\Run values at logon.
                regkey.SetValue("DriverInstall", """" + Windir + "\ProStartSu.exe" + """" + " " + """" + Reflection.Assembly.GetExecutingAssembly.Location + """") ''write registry
            Else
                regkey.SetValue("DriverInstall", Reflection.Assembly.GetExecutingAssembly.Location)
            End If
            regkey.Close()
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Policies\System", True)
            ' End_One_Key sets back the value kept in InstallRun here, once per run, and must use
            ' the same 32- or 64-bit branch. EnableLUA is read at boot, so a change takes effect
            ' after a restart.
            If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", Nothing) Is Nothing Then Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", regkey.GetValue("EnableLUA", 1))
            ' 0 is written on every click, but the original value is saved only once. Example: an
            ' original 1 is kept in InstallRun and the policy becomes 0. A second click finds the
            ' saved 1 and leaves it, so End_One_Key still restores 1.
            regkey.SetValue("EnableLUA", 0)
            regkey.Close()
        Else
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True) ''create new registry
            If System_Dir IsNot Nothing Then
                regkey.SetValue("DriverInstall", """" + Windir + "\ProStartSu.exe" + """" + " " + """" + Reflection.Assembly.GetExecutingAssembly.Location + """") ''write registry
            Else
                regkey.SetValue("DriverInstall", Reflection.Assembly.GetExecutingAssembly.Location)
            End If
            regkey.Close()
            regkey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", True)
            If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", Nothing) Is Nothing Then Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", regkey.GetValue("EnableLUA", 1))
            ' Same save-then-clear order as the x64 branch, applied to the key path used on the
            ' other platform.
            regkey.SetValue("EnableLUA", 0)
            regkey.Close()
        End If
        ' Runs the whole install on this same call stack, so the caller gets control back only
        ' after every chosen item has run, the run stops early, or an exception ends the loop.
        Install_All_driver()

    End Sub

    ''' <summary>
    ''' Plays two 500 ms tones, 552 Hz and then 669 Hz. Console.Beep blocks its calling thread, here
    ''' BeepThread, for the length of each tone.
    ''' </summary>
    Public Sub BeepFunction()
        Console.Beep(552, 500)
        Console.Beep(669, 500)
    End Sub

End Class
