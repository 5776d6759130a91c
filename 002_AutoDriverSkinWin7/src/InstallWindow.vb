' Runs a chosen set of silent driver and utility installers one at a time, and can resume after a
' restart. One_Key_Install_Button_Click stores a step counter and the ticked items under
' HKLM\SOFTWARE\InstallRun, adds a DriverInstall Run entry, saves EnableLUA and sets it to 0, then
' calls Install_All_driver. Install_All_driver walks indices from the stored step to 52 and writes
' the next index to the registry before each item. For each item it sets the shared Driver_Path
' and Silent_Command fields, starts one of three BackgroundWorkers and pumps UI messages until
' that worker is idle. Each worker launches the installer, waits for it and for any process with
' the same file name, then pauses. End_One_Key reverses the registry changes and deletes the
' copied helper.
Imports System.IO
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32

''' <summary>
''' A form that shows install progress and also runs the whole install sequence on its UI thread.
''' The public fields, together with export_Command and Installed_Check, are the only channel
''' between the install loop and the worker threads. The loop assigns them, starts a worker, and
''' must not change them until that worker's IsBusy turns false, because each DoWork handler reads
''' them when it starts.
''' </summary>
Public Class InstallWindow
    ''' <summary>
    ''' Full path of the program the next worker will start. In the msiexec case it holds only
    ''' "msiexec.exe". Install_All_driver assigns it again for every item.
    ''' </summary>
    Public Driver_Path As String
    ''' <summary>
    ''' Command-line switches placed after Driver_Path, for example "-s" or "/quiet /norestart". In
    ''' the msiexec case it also carries the quoted package path after /i.
    ''' </summary>
    Public Silent_Command As String

    ''' <summary>
    ''' Number of ticked items, taken from SelectedCheck_Count when Install_All_driver starts. It
    ''' sets the progress bar's Maximum and is reset to 0 when the sequence ends.
    ''' </summary>
    Dim CheckedCount As Integer = 0

    ''' <summary>
    ''' Holds the thread that plays the completion tones, so the beeps do not hold up the UI thread
    ''' while the restart page appears.
    ''' </summary>
    Public BeepThread As Threading.Thread
    Private Const S_OK As Integer = 0

    ''' <summary>
    ''' ANSI import of the Windows call that writes the null-terminated system directory path into
    ''' lpBuffer and returns its length. Callers pass a string of 255 spaces and cut it at the first
    ''' null character, so the path has to fit in that buffer.
    ''' </summary>
    Private Declare Function GetSystemDirectory _
        Lib "kernel32" _
        Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, _
                                        ByVal nSize As Integer) As Integer


    ''' <summary>
    ''' Sets the worker flags and the black look of the form. Both labels start empty and auto-size,
    ''' so Install_All_driver can put text of any length in them.
    ''' </summary>
    Private Sub InstallWindow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' These flags are set only for BackgroundWorker1. None of the DoWork handlers here call
        ' ReportProgress, so progress comes from the UI loop stepping ProgressBar1 after each
        ' item.
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow

        ' ImageLayout.None draws the resource image once, at the top-left and at its own size. The
        ' black BackColor fills the rest of the form.
        Me.BackgroundImage = My.Resources.NORRANO
        Me.BackgroundImageLayout = ImageLayout.None
        Me.BackColor = Drawing.Color.Black
        Label1.Text = ""
        Label1.AutoSize = True
        Label1.Font = New Font("Arial", 10, FontStyle.Bold)
        Label1.ForeColor = Color.DarkTurquoise
        Label1.BackColor = Color.Black

        Label2.Text = ""
        Label2.AutoSize = True
        Label2.Font = New Font("Arial", 10, FontStyle.Bold)
        Label2.ForeColor = Color.DarkTurquoise
        Label2.BackColor = Color.Black
    End Sub
    ''' <summary>
    ''' Appends one line to AutoInstall.log in the user's temp folder: the current time in the
    ''' current culture's default format, a space and the message. The file is opened, written and
    ''' closed on every call, so lines written before a crash or restart are kept. Any I/O error is
    ''' swallowed, so logging can never stop an install. It is called from the UI thread and from
    ''' the worker threads.
    ''' </summary>
    Sub debug_log(ByVal log_msg As String)
        Dim tempFolder As String = System.IO.Path.GetTempPath()
        ' GetTempPath returns a path that ends in a backslash, which is why the file name is
        ' simply appended.
        Dim filePath As String = tempFolder + "AutoInstall.log"
        Try
            System.IO.File.AppendAllText(filePath, String.Format("{0} {1}{2}", DateTime.Now, log_msg, Environment.NewLine))
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Returns True while at least one process with the same file name as exeName is running, using
    ''' a WMI query. Only the file name is compared, so the directory is ignored and an unrelated
    ''' process with that name also counts. Each runner calls it once a second after its launched
    ''' process exits, and keeps waiting while such a process remains.
    ''' </summary>
    Private Function isRunningExe(ByVal exeName As String) As Boolean
        ' InStrRev gives the 1-based position of the last backslash, and used as a 0-based
        ' Substring index that points just past it. For "D:\Drv\setup.exe" it returns 7, and
        ' Substring(7) yields "setup.exe". A name with no backslash gives 0 and is kept whole.
        Dim start As Integer = InStrRev(exeName, "\")
        Dim Filename As String = exeName.Substring(start)
        debug_log("check " + Filename)

        ' The name sits inside a quoted WQL string, so each single quote is escaped with a
        ' backslash. A file named "o'k.exe" becomes Name='o\'k.exe'.
        Dim Query As String = "SELECT Name FROM Win32_Process WHERE Name='" + Filename.Replace("'", "\'") + "'"

        ' GetObject with the "winmgmts:" moniker returns the local WMI service, and the calls on
        ' it are late-bound. The Count of matching processes converts to Boolean on return: 0
        ' gives False and any positive count gives True.
        With GetObject("winmgmts:")
            Dim queryResults As Object = .ExecQuery(Query)
            Return queryResults.Count
        End With

    End Function
    ''' <summary>
    ''' Runs on a pool thread when BackgroundWorker2 starts. It reads Driver_Path, Silent_Command,
    ''' export_Command and Installed_Check as they are at that moment, so the install loop sets all
    ''' four before it calls RunWorkerAsync.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Execute_Silent_Command_Change_Export(Driver_Path, Silent_Command, export_Command, Installed_Check, worker, e)
    End Sub
    ''' <summary>
    ''' Runs one installer that takes an extra switch followed directly by a quoted file path, for
    ''' the cases that set export_Command to "/f2" and Installed_Check to a log file in the temp
    ''' folder. The order is: a pre-wait, the launch through cmd.exe, waiting for cmd to exit,
    ''' polling until no process with the installer's file name remains, then a post-wait. There is
    ''' no Try here, so an exception ends DoWork. BackgroundWorker keeps the exception for
    ''' RunWorkerCompleted and IsBusy turns false, which lets the waiting loop move on.
    ''' </summary>
    Sub Execute_Silent_Command_Change_Export(ByVal Driver_Path As String, ByVal Silent_Command As String, ByVal export_Command As String,
                                ByVal Installed_Check As String,
                                ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)
        ' Check for cancellation at the start 
        ' to avoid unnecessary processing 
        If (worker.CancellationPending = True) Then

            ' Cancellation is seen only when CancellationPending is already True as this thread
            ' starts. Nothing below checks it again, so a cancel made during the long sleeps has
            ' no effect until the installer has finished.
            e.Cancel = True

        Else

            ' Paths that match the wifi or Bluetooth patterns wait 120000 ms (2 minutes) before
            ' launching, and all others wait 60000 ms (1 minute). The sleep blocks only this
            ' worker thread; the UI loop keeps pumping messages meanwhile.
            If Driver_Path Like "*Intel Wifi*" Or Driver_Path Like "*Intel Bluetooth*" Then
                Threading.Thread.Sleep(120000)
            Else
                Threading.Thread.Sleep(60000)
            End If
            'Intel Wifi need 2 minutes 
            Dim p As New Process

            ' Path.GetPathRoot keeps only the root, so "D:\Drv\LAN\setup.exe" runs with "D:\" as
            ' its working directory, not its own folder. Any relative path the installer uses is
            ' resolved against the drive root.
            p.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
            ' UseShellExecute False is needed for CreateNoWindow to take effect, so cmd.exe runs
            ' without a console window of its own.
            p.StartInfo.UseShellExecute = False
            p.StartInfo.CreateNoWindow = True

            p.StartInfo.FileName = "cmd.exe"
            p.StartInfo.Arguments = "/c """"" + Driver_Path + """ " & Silent_Command & " " & export_Command + """" + Installed_Check + """"""
            debug_log(p.StartInfo.Arguments)
            p.Start()
            ' WaitForExit returns when cmd.exe ends. The finished install is judged below by image
            ' name, not by this handle, so a process with the same name that is still running
            ' keeps the worker waiting.
            p.WaitForExit()
            debug_log(p.StartInfo.Arguments + "  End")
            ' Polls WMI once a second. The loop ends only when no process with the installer's
            ' file name is running, so a process of that name that never ends keeps this worker,
            ' and the whole sequence, waiting.
            Do
                Threading.Thread.Sleep(1000)
            Loop While isRunningExe(Driver_Path)
            ' Pause after the installer has gone: 120000 ms for paths that match the wifi pattern
            ' or contain "Bluetooth" anywhere, and 60000 ms for all others. IsBusy stays True
            ' through this sleep, so the next item cannot start during it.
            If Driver_Path Like "*Intel Wifi*" Or Driver_Path Like "*Bluetooth*" Then
                Threading.Thread.Sleep(120000)
            Else
                Threading.Thread.Sleep(60000)
            End If

            p.Close()
            p.Dispose()

        End If
    End Sub
    ''' <summary>
    ''' Runs on a pool thread when BackgroundWorker1 starts and passes the current Driver_Path and
    ''' Silent_Command to Execute_Silent_Command. Most install cases use this worker.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Execute_Silent_Command(Driver_Path, Silent_Command, worker, e)
    End Sub
    ''' <summary>
    ''' Runs one installer given only a path and switches, through cmd.exe, with the same timing as
    ''' Execute_Silent_Command_Change_Export: pre-wait, launch, wait for cmd, poll by image name,
    ''' post-wait. Here the launch and the waits after it sit inside a Try whose Catch is empty. A
    ''' missing file, a failed WMI query or any other error therefore ends the worker quietly, and
    ''' the sequence goes on to the next item without a message.
    ''' </summary>
    Sub Execute_Silent_Command(ByVal Driver_Path As String, ByVal Silent_Command As String,
                               ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)
        ' Check for cancellation at the start 
        ' to avoid unnecessary processing 
        If (worker.CancellationPending = True) Then

            e.Cancel = True

        Else

            ' The upper-case pattern is listed on its own, so paths written in capitals also get
            ' the 2-minute wait when Like compares case-sensitively.
            If Driver_Path Like "*Intel Wifi*" Or Driver_Path Like "*Intel Bluetooth*" Or Driver_Path Like "*INTEL BLUETOOTH*" Then
                Threading.Thread.Sleep(120000)
            Else
                Threading.Thread.Sleep(60000)
            End If
            'Intel Wifi need 2 minutes 
            Try
                Dim p As New Process

                p.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
                p.StartInfo.UseShellExecute = False
                p.StartInfo.CreateNoWindow = True

                p.StartInfo.FileName = "cmd.exe"
                ' Builds /c ""<exe>" <switches>". cmd.exe strips the outer pair of quotes and runs
                ' "<exe>" <switches>, which keeps a path with spaces as one token. For D:\Drv\Set
                ' up.exe and "-s", cmd runs "D:\Drv\Set up.exe" -s.
                p.StartInfo.Arguments = "/c """"" + Driver_Path + """ " & Silent_Command + """"
                debug_log(p.StartInfo.Arguments)
                p.Start()
                p.WaitForExit()
                debug_log(p.StartInfo.Arguments + "  End")
                ' DoWork does not return until this poll and the sleep after it finish. IsBusy
                ' therefore stays True, and Install_All_driver cannot start the next item early.
                Do
                    Threading.Thread.Sleep(1000)
                Loop While isRunningExe(Driver_Path)
                If Driver_Path Like "*Intel Wifi*" Or Driver_Path Like "*Intel Bluetooth*" Or Driver_Path Like "*INTEL BLUETOOTH*" Then
                    Threading.Thread.Sleep(120000)
                Else
                    Threading.Thread.Sleep(60000)
                End If

                p.Close()
                p.Dispose()

            Catch ex As Exception

            End Try

        End If
    End Sub
    ''' <summary>
    ''' Runs on a pool thread when BackgroundWorker_msi starts. The only case that uses it sets
    ''' Driver_Path to msiexec.exe and puts the /i package argument in Silent_Command.
    ''' </summary>
    Private Sub BackgroundWorker_msi_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles BackgroundWorker_msi.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Execute_Silent_MSICommand(Driver_Path, Silent_Command, worker, e)
    End Sub
    ''' <summary>
    ''' Starts Driver_Path directly, without cmd.exe, with Silent_Command as its arguments. Each
    ''' pass of the outer Do loop waits 10 s, starts the program, waits for it and for every process
    ''' with the same file name to end, waits 60 s more, then begins the next pass. The loop has no
    ''' exit condition. A failure in one pass shows a message box, and the loop goes on to the next
    ''' pass.
    ''' </summary>
    Sub Execute_Silent_MSICommand(ByVal Driver_Path As String, ByVal Silent_Command As String,
                                  ByVal worker As BackgroundWorker, ByVal e As DoWorkEventArgs)
        ' Check for cancellation at the start 
        ' to avoid unnecessary processing 
        If (worker.CancellationPending = True) Then

            e.Cancel = True

        Else
            Do
                Try
                    Threading.Thread.Sleep(10000)
                    Dim p As New Process

                    p.StartInfo.WorkingDirectory = Path.GetPathRoot(Driver_Path)
                    p.StartInfo.UseShellExecute = False
                    p.StartInfo.CreateNoWindow = True

                    ' FileName is msiexec.exe and is found through the normal executable search,
                    ' because UseShellExecute is False. The package path is already quoted inside
                    ' Silent_Command.
                    p.StartInfo.FileName = Driver_Path
                    p.StartInfo.Arguments = Silent_Command

                    debug_log(p.StartInfo.Arguments)
                    Threading.Thread.Sleep(100)
                    p.Start()

                    p.WaitForExit()
                    debug_log(p.StartInfo.Arguments + "  End")
                    Do
                        Threading.Thread.Sleep(1000)
                    Loop While isRunningExe(Driver_Path)
                    Threading.Thread.Sleep(60000)
                    p.Close()
                    p.Dispose()

                Catch ex As Exception
                    ' The message box is shown from the worker thread, so the form does not own
                    ' it. After it is closed, the Do loop starts another pass after the 10-second
                    ' wait.
                    MsgBox("Exception when installing""" & Driver_Path & """ " + Silent_Command)
                End Try
            Loop

        End If
    End Sub
    ''' <summary>
    ''' Returns the resume index stored as Step under HKLM\SOFTWARE\InstallRun, or -1 when that key
    ''' does not exist. It has no declared return type, so it returns Object. Step comes back as the
    ''' stored Integer, or as Nothing if the value is missing, which becomes 0 when assigned to an
    ''' Integer. Opening SOFTWARE for writing needs administrator rights, and OpenSubKey throws
    ''' without them. Example: Step = 22 makes Install_All_driver restart its loop at index 22.
    ''' </summary>
    Function Get_Install_step() 'used for variable saving , 
        Dim RegKey_local As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim key As RegistryKey = RegKey_local.OpenSubKey("InstallRun", False)
        If key Is Nothing Then
            Return (-1)
        Else
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
            RegKey_local.CreateSubKey("InstallRun")
            key = RegKey_local.OpenSubKey("InstallRun", True)

            Return (key.GetValue("Step"))
        End If
    End Function

    ''' <summary>
    ''' Writes step_no as Step only when InstallRun already exists and never creates the key. Before
    ''' One_Key_Install_Button_Click has made the key, or after End_One_Key has deleted it, the call
    ''' does nothing.
    ''' </summary>
    Sub Set_Install_step(ByVal step_no As Integer)
        Dim RegKey_local As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        Dim key As RegistryKey = RegKey_local.OpenSubKey("InstallRun", True)
        If key Is Nothing Then
            Return
        Else
            key.SetValue("Step", step_no)
        End If
    End Sub

    ''' <summary>
    ''' Saves the ticked items as a comma list in HKLM\SOFTWARE\InstallRun\Items, so
    ''' RegString2CheckBox can restore the same choice after a restart. An index from 0 to 52 that
    ''' has a Case is added when its Exist flag is "1" and its box is ticked. Indices 12, 13 and 32
    ''' have no Case and never appear. Example: with index 0 unticked and indices 1 and 21 ticked,
    ''' the value is "Item,1,21".
    ''' </summary>
    Sub CheckBox2RegString()
        Dim i As Integer = 0

        Dim TaskItem As String = "Item"

        For i = 0 To 52 Step 1
            Select Case (i)
                Case 0
                    ' Index 0 is considered only when SetOSVersion contains Win7. It replaces the
                    ' "Item" prefix instead of appending to it, so a list that includes it begins
                    ' ",0", for example ",0,1,21". RegString2CheckBox then sees an empty first
                    ' token, which matches no Case.
                    If SetOSVersion Like "*Win7*" Then
                        If MicroSoft_DotNet_Exist Like "1" Then
                            If MicroSoft_DotNet_CheckBox.Checked Then
                                TaskItem = ",0"
                            End If
                        End If
                    End If
                Case 1
                    If Intel_ChipsetItem_Exist Like "1" Then
                        If Intel_Chipset_CheckBox.Checked Then
                            TaskItem = TaskItem & ",1"
                        End If
                    End If
                Case 2
                    If MicroSoft_ME_HotFix_Exist Like "1" Then
                        If MicroSoft_ME_HotFix_CheckBox.Checked Then
                            TaskItem = TaskItem & ",2"
                        End If
                    End If
                Case 3
                    If Intel_ME_SPS_driverItem_Exist Like "1" Then
                        If Intel_ME_SPS_CheckBox.Checked Then
                            TaskItem = TaskItem & ",3"
                        End If
                    End If
                Case 4
                    If Intel_ME_driverItem_Exist Like "1" Then
                        If Intel_ME_CheckBox.Checked Then
                            TaskItem = TaskItem & ",4"
                        End If
                    End If
                Case 5
                    If Intel_LANItem_Exist Like "1" Then
                        If Intel_LAN_CheckBox.Checked Then
                            TaskItem = TaskItem & ",5"
                        End If
                    End If
                Case 6
                    If Realtek_LANItem_Exist Like "1" Then
                        If Realtek_LAN_CheckBox.Checked Then
                            TaskItem = TaskItem & ",6"
                        End If
                    End If
                Case 7
                    If Intel_AHCIItem_Exist Like "1" Then
                        If Intel_AHCI_CheckBox.Checked Then
                            TaskItem = TaskItem & ",7"
                        End If
                    End If
                Case 8
                    If Intel_SATA_RAIDItem_Exist Like "1" Then
                        If Intel_SATA_RAID_CheckBox.Checked Then
                            TaskItem = TaskItem & ",8"
                        End If
                    End If
                Case 9
                    If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then
                        If Intel_SATA_RAID_Utility_CheckBox.Checked Then
                            TaskItem = TaskItem & ",9"
                        End If
                    End If
                Case 10
                    If Intel_VGAItem_Exist Like "1" Then
                        If Intel_VGA_CheckBox.Checked Then
                            TaskItem = TaskItem & ",10"
                        End If
                    End If
                Case 11
                    If Aspeed_VGAItem_Exist Like "1" Then
                        If Aspeed_VGA_CheckBox.Checked Then
                            TaskItem = TaskItem & ",11"
                        End If
                    End If
                Case 14
                    If Mar_RAIDItem_Exist Like "1" Then
                        If Mar_RAID_CheckBox.Checked Then
                            TaskItem = TaskItem & ",14"
                        End If
                    End If
                Case 15
                    If Mar_RAID_UtilityItem_Exist Like "1" Then
                        If Mar_RAID_Utility_CheckBox.Checked Then
                            TaskItem = TaskItem & ",15"
                        End If
                    End If
                Case 16
                    If Intel_SAS_RAIDItem_Exist Like "1" Then
                        If Intel_SAS_RAID_CheckBox.Checked Then
                            TaskItem = TaskItem & ",16"
                        End If
                    End If
                Case 17
                    If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                        If Intel_SAS_RAID_Utility_CheckBox.Checked Then
                            TaskItem = TaskItem & ",17"
                        End If
                    End If
                Case 18
                    If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                        If LSI_SAS_RAID_3008_CheckBox.Checked Then
                            TaskItem = TaskItem & ",18"
                        End If
                    End If
                Case 19
                    If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                        If LSI_SAS_RAID_2308_CheckBox.Checked Then
                            TaskItem = TaskItem & ",19"
                        End If
                    End If
                Case 20
                    If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                        If LSI_SAS_RAID_Utility_CheckBox.Checked Then
                            TaskItem = TaskItem & ",20"
                        End If
                    End If
                Case 21
                    If Realtek_AudioItem_Exist Like "1" Then
                        If Realtek_Audio_CheckBox.Checked Then
                            TaskItem = TaskItem & ",21"
                        End If
                    End If
                Case 22
                    If Intel_AudioItem_Exist Like "1" Then
                        If Intel_Audio_CheckBox.Checked Then
                            TaskItem = TaskItem & ",22"
                        End If
                    End If
                Case 23
                    If Realtek_Wifi_Exist Like "1" Then
                        If Realtek_Wifi_CheckBox.Checked Then
                            TaskItem = TaskItem & ",23"
                        End If
                    End If
                Case 24
                    If Realtek_Blue_Tooth_Exist Like "1" Then
                        If Realtek_Blue_Tooth_CheckBox.Checked Then
                            TaskItem = TaskItem & ",24"
                        End If
                    End If
                Case 25
                    If Intel_Wifi_Exist Like "1" Then
                        If Intel_Wifi_CheckBox.Checked Then
                            TaskItem = TaskItem & ",25"
                        End If
                    End If
                Case 26
                    If Intel_Blue_Tooth_Exist Like "1" Then
                        If Intel_Blue_Tooth_CheckBox.Checked Then
                            TaskItem = TaskItem & ",26"
                        End If
                    End If
                Case 27
                    If Intel_NFC_Exist Like "1" Then
                        If Intel_NFC_CheckBox.Checked Then
                            TaskItem = TaskItem & ",27"
                        End If
                    End If
                Case 28
                    If Intel_SIO_Exist Like "1" Then
                        If Intel_SIO_CheckBox.Checked Then
                            TaskItem = TaskItem & ",28"
                        End If
                    End If
                Case 29
                    If Intel_Smart_Connect_Exist Like "1" Then
                        If Intel_Smart_Connect_CheckBox.Checked Then
                            TaskItem = TaskItem & ",29"
                        End If
                    End If
                Case 30
                    If Intel_Small_Business_Advantage_Exist Like "1" Then
                        If Intel_Small_Business_Advantage_CheckBox.Checked Then
                            TaskItem = TaskItem & ",30"
                        End If
                    End If
                Case 31
                    If MicroSoft_3D_HotFix_Exist Like "1" Then
                        If MicroSoft_3D_HotFix_CheckBox.Checked Then
                            TaskItem = TaskItem & ",31"
                        End If
                    End If
                Case 33
                    If NFC_Utility_Exist Like "1" Then
                        If NFC_Utility_CheckBox.Checked Then
                            TaskItem = TaskItem & ",33"
                        End If
                    End If
                Case 34
                    If NORRANO_Management_UI_Exist Like "1" Then
                        If NORRANO_Management_UI_CheckBox.Checked Then
                            TaskItem = TaskItem & ",34"
                        End If
                    End If
                Case 35
                    If NORRANO_Management_CMD_Exist Like "1" Then
                        If NORRANO_Management_CMD_CheckBox.Checked Then
                            TaskItem = TaskItem & ",35"
                        End If
                    End If
                Case 36
                    If Intel_MBI_Exist Like "1" Then
                        If Intel_MBI_CheckBox.Checked Then
                            TaskItem = TaskItem & ",36"
                        End If
                    End If
                Case 37
                    If Microsoft_TXE_HotFix_Exist Like "1" Then
                        If Microsoft_TXE_Hotfix_CheckBox.Checked Then
                            TaskItem = TaskItem & ",37"
                        End If
                    End If
                Case 38
                    If Intel_TXE_Exist Like "1" Then
                        If Intel_TXE_CheckBox.Checked Then
                            TaskItem = TaskItem & ",38"
                        End If
                    End If
                Case 39
                    If Asmedia_SATA_Exist Like "1" Then
                        If Asmedia_SATA_CheckBox.Checked Then
                            TaskItem = TaskItem & ",39"
                        End If
                    End If
                Case 40
                    If Microsoft_TPM20_HotFix_Exist Like "1" Then
                        If Microsoft_TPM20_HotFix_CheckBox.Checked Then
                            TaskItem = TaskItem & ",40"
                        End If
                    End If
                Case 41
                    If Card_Reader_Exist Like "1" Then
                        If Card_Reader_CheckBox.Checked Then
                            TaskItem = TaskItem & ",41"
                        End If
                    End If
                Case 42
                    If Intel_Serial_IO_Exist Like "1" Then
                        If Intel_Serial_IO_CheckBox.Checked Then
                            TaskItem = TaskItem & ",42"
                        End If
                    End If
                Case 43
                    If Intel_USB3Item_Exist Like "1" Then
                        If Intel_USB3_CheckBox.Checked Then
                            TaskItem = TaskItem & ",43"
                        End If
                    End If
                Case 44
                    If Etron_USB3Item_Exist Like "1" Then
                        If Etron_USB3_CheckBox.Checked Then
                            TaskItem = TaskItem & ",44"
                        End If
                    End If
                Case 45
                    If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                        If NORRANO_USB_Patch_CheckBox.Checked Then
                            TaskItem = TaskItem & ",45"
                        End If
                    End If
                Case 46
                    If Intel_iRMT_Exist Like "1" Then
                        If Intel_iRMT_CheckBox.Checked Then
                            TaskItem = TaskItem & ",46"
                        End If
                    End If
                Case 47
                    If Intel_USB31Item_Exist Like "1" Then
                        If Intel_USB31_CheckBox.Checked Then
                            TaskItem = TaskItem & ",47"
                        End If
                    End If
                Case 48
                    If Asmedia_USB31Item_Exist Like "1" Then
                        If Asmedia_USB31_CheckBox.Checked Then
                            TaskItem = TaskItem & ",48"
                        End If
                    End If
                Case 49
                    If _2nd_Lan_card_Exist Like "1" Then
                        If _2nd_Lan_card_CheckBox.Checked Then
                            TaskItem = TaskItem & ",49"
                        End If
                    End If
                Case 50
                    If _2nd_COM_card_Exist Like "1" Then
                        If _2nd_COM_card_CheckBox.Checked Then
                            TaskItem = TaskItem & ",50"
                        End If
                    End If
                Case 51
                    If Intel_Thunderbolt_Exist Like "1" Then
                        If Intel_Thunderbolt_CheckBox.Checked Then
                            TaskItem = TaskItem & ",51"
                        End If
                    End If
                Case 52
                    If Nvidia_Geforce_Exist Like "1" Then
                        If Nvidia_Geforce_CheckBox.Checked Then
                            TaskItem = TaskItem & ",52"
                        End If
                    End If
            End Select

        Next

        ' CreateSubKey opens InstallRun if it exists and creates it otherwise, so this works
        ' whether or not Step has been written yet. Items is replaced on every call; earlier
        ' selections are not merged in.
        Dim RegKey_local As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        RegKey_local.CreateSubKey("InstallRun")
        Dim key As RegistryKey = RegKey_local.OpenSubKey("InstallRun", True)
        key.SetValue("Items", TaskItem)
        key.Close()
        RegKey_local.Close()

    End Sub

    ''' <summary>
    ''' Reads the Items list back and ticks each listed box whose Exist flag is still "1". It only
    ''' ever sets Checked to True, so boxes that are already ticked stay ticked and unlisted boxes
    ''' are left as they are. Unknown tokens, such as the "Item" prefix or an empty token, match no
    ''' Case and are ignored. If InstallRun or Items is missing, it returns without changing
    ''' anything.
    ''' </summary>
    Sub RegString2CheckBox()
        Dim key As RegistryKey
        ' SOFTWARE is opened read-only here, so unlike the other registry methods in this class
        ' this one does not need write access to it.
        Dim RegKey_local As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE", False)
        key = RegKey_local.OpenSubKey("InstallRun", False)
        If key Is Nothing Then
            Return
        End If

        Dim TaskItem As String = key.GetValue("Items")
        ' Both keys are closed before any box is touched, since the list has already been read
        ' into TaskItem.
        key.Close()
        RegKey_local.Close()

        If TaskItem Is Nothing Then
            Return
        Else
            Dim TaskItemArray() As String
            ' Split on commas turns "Item,1,21" into "Item", "1" and "21". Each token is compared
            ' as text, so " 1" with a leading space would not match "1".
            TaskItemArray = Split(TaskItem, ",")
            Dim elementValue As String
            For Each elementValue In TaskItemArray

                Select Case elementValue

                    Case "0"
                        If SetOSVersion Like "*Win7*" Then
                            If MicroSoft_DotNet_Exist Like "1" Then

                                MicroSoft_DotNet_CheckBox.Checked = True

                            End If
                        End If

                    Case "1"
                        If Intel_ChipsetItem_Exist Like "1" Then

                            Intel_Chipset_CheckBox.Checked = True

                        End If

                    Case "2"
                        If MicroSoft_ME_HotFix_Exist Like "1" Then

                            MicroSoft_ME_HotFix_CheckBox.Checked = True

                        End If

                    Case "3"
                        If Intel_ME_SPS_driverItem_Exist Like "1" Then

                            Intel_ME_SPS_CheckBox.Checked = True

                        End If

                    Case "4"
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
                        If Intel_USB31Item_Exist Like "1" Then

                            Intel_USB31_CheckBox.Checked = True
                        End If

                    Case "48"
                        If Asmedia_USB31Item_Exist Like "1" Then

                            Asmedia_USB31_CheckBox.Checked = True
                        End If

                    Case "49"
                        If _2nd_Lan_card_Exist Like "1" Then

                            _2nd_Lan_card_CheckBox.Checked = True
                        End If

                    Case "50"
                        If _2nd_COM_card_Exist Like "1" Then

                            _2nd_COM_card_CheckBox.Checked = True
                        End If


                    Case "51"
                        If Intel_Thunderbolt_Exist Like "1" Then

                            Intel_Thunderbolt_CheckBox.Checked = True
                        End If

                    Case "52"
                        If Nvidia_Geforce_Exist Like "1" Then

                            Nvidia_Geforce_CheckBox.Checked = True
                        End If

                End Select

            Next


        End If



    End Sub

    ''' <summary>
    ''' Runs every ticked install in index order on the UI thread, from the stored resume step to
    ''' 52, then undoes the setup changes and shows the restart page. For each ticked item whose
    ''' Exist flag is "1", it sets Label2, fills Driver_Path and Silent_Command, starts a worker and
    ''' blocks in a DoEvents loop until that worker is idle, then steps the progress bar. The index
    ''' written to the registry before each item lets a later run continue where this one stopped.
    ''' </summary>
    Sub Install_All_driver()
        Dim totalCount As Integer
        Dim i As Integer = 0
        CheckedCount = SelectedCheck_Count()
        ' When nothing is selected, End_One_Key takes back what One_Key_Install_Button_Click has
        ' already written.
        If CheckedCount = 0 Then
            MsgBox("No Driver Be Selected!!", MsgBoxStyle.Exclamation)
            End_One_Key()
            Return
        End If
        ' Form1 is hidden and this form is shown centred. StartPosition is set before Visible, so
        ' the placement applies when the form first appears.
        Form1.Visible = False
        StartPosition = FormStartPosition.CenterScreen
        Visible = True
        Label1.Text = "Installation"
        Label2.Text = ""
        ' The bar runs from 0 to the number of ticked items and gets one step before any install,
        ' so with 3 items it shows 1 of 3 at the start. Some items step twice, and one steps once
        ' per file it finds, which can go past the count; PerformStep stops at Maximum.
        ProgressBar1.Maximum = CheckedCount
        ProgressBar1.Minimum = 0
        ProgressBar1.Step = 1
        ProgressBar1.PerformStep()
        ' Window_Temp_Folder ends with a backslash, so the worker-2 cases can append a log file
        ' name such as R_LAN.log directly.
        Window_Temp_Folder = Path.GetTempPath()
        ' i comes from the registry. It is -1 when InstallRun is missing, 0 on a fresh run because
        ' One_Key_Install_Button_Click writes Step 0, or the next index after a restart. With -1
        ' the first pass matches no Case, and Set_Install_step writes nothing because the key is
        ' absent.
        i = Get_Install_step()

        ' A stored step above 52 skips the loop and goes straight to cleanup.
        If i > 52 Then
            End_One_Key()
            Return
        End If

        ' Any exception in the loop jumps to the Catch at the end, such as a missing file in the
        ' cases that open, copy or search files here. The message is shown, and End_One_Key does
        ' not run. InstallRun, the Run entry and the changed EnableLUA stay in place, and Step
        ' already points past the item that failed.
        Try


            ' Indices 12, 13 and 28 have no Case here; they pass straight through and only advance
            ' Step. The Case numbers are the resume indices stored in Step, and this loop never
            ' reads the Items list. What runs depends on the check boxes and Exist flags at this
            ' moment.
            For totalCount = i To 52 Step 1

                ' A 100 ms pause per index adds about 5.3 s over all 53 indices, most of them on
                ' indices that do nothing.
                System.Threading.Thread.Sleep(100)
                ' Step is written before the item runs and holds the next index. If the machine
                ' restarts during item 21, the next run starts at 22 and the interrupted item is
                ' not repeated. Example: totalCount = 21 writes Step = 22.
                Set_Install_step(totalCount + 1)

                Select Case (totalCount)

                    Case 0
                        If SetOSVersion Like "*Win7*" Then
                            If MicroSoft_DotNet_Exist Like "1" Then
                                If MicroSoft_DotNet_CheckBox.Checked Then
                                    Label2.Text = "Microsoft .NET Start Install Please Wait..."

                                    ' Current_Drive and the Path_ value are joined as plain
                                    ' strings, so together they must form a full path. This case
                                    ' runs only when SetOSVersion contains Win7.
                                    Driver_Path = Current_Drive + Path_MicroSoft_DotNet
                                    Silent_Command = "/q /norestart"
                                    ' RunWorkerAsync throws InvalidOperationException if the
                                    ' worker is still busy, so each case waits for IsBusy to turn
                                    ' false before the next item reuses the same worker. DoEvents
                                    ' keeps the form painting and Label2 visible during the wait.
                                    ' Because of the worker's pre- and post-waits, each wait lasts
                                    ' at least two minutes, and every pass writes a DoEvents line
                                    ' to the log.
                                    BackgroundWorker1.RunWorkerAsync()

                                    While BackgroundWorker1.IsBusy
                                        Application.DoEvents()
                                        debug_log(totalCount & " DoEvents")
                                        System.Threading.Thread.Sleep(1000)
                                    End While
                                    ProgressBar1.PerformStep()
                                End If
                            End If
                        End If

                    Case 1
                        If Intel_ChipsetItem_Exist Like "1" Then
                            If Intel_Chipset_CheckBox.Checked Then
                                Label2.Text = "Intel Chipset Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Chipset
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 2
                        If MicroSoft_ME_HotFix_Exist Like "1" Then
                            If MicroSoft_ME_HotFix_CheckBox.Checked Then
                                Label2.Text = "Microsoft ME Hot Fix Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_MicroSoft_ME_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 3
                        If Intel_ME_SPS_driverItem_Exist Like "1" Then
                            If Intel_ME_SPS_CheckBox.Checked Then
                                Label2.Text = "Intel ME SPS Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_ME_SPS
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 4
                        If Intel_ME_driverItem_Exist Like "1" Then
                            If Intel_ME_CheckBox.Checked Then
                                Label2.Text = "Intel ME Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_ME
                                Silent_Command = "-s -b"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 5
                        If Intel_LANItem_Exist Like "1" Then
                            If Intel_LAN_CheckBox.Checked Then
                                Label2.Text = "Intel LAN Start Install Please Wait..."

                                ' The installer is not the packaged path itself. Its folder is
                                ' taken and a fixed sub-path is appended: Winx64 when SetOSVersion
                                ' contains Win7x64, Win32 otherwise. If Current_Drive plus the
                                ' packaged path is X:\L\a.exe, x64 runs
                                ' X:\L\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe.
                                If SetOSVersion Like "*Win7x64*" Then
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_Intel_LAN) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                    Silent_Command = "/s"
                                Else
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_Intel_LAN) + "\APPS\SETUP\SETUPBD\Win32\SetupBD.exe"
                                    Silent_Command = "/s"
                                End If

                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 6
                        If Realtek_LANItem_Exist Like "1" Then
                            If Realtek_LAN_CheckBox.Checked Then
                                Label2.Text = "Realtek LAN Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Realtek_LAN
                                Silent_Command = "-s"
                                ' Worker 2 also needs export_Command and Installed_Check, so it
                                ' passes "/f2" and a log path under the temp folder. This case
                                ' steps the bar once before the install and once after it, two
                                ' steps for one item.
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_LAN.log"
                                ProgressBar1.PerformStep()
                                BackgroundWorker2.RunWorkerAsync()

                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 7
                        If Intel_AHCIItem_Exist Like "1" Then
                            If Intel_AHCI_CheckBox.Checked Then
                                Label2.Text = "Intel AHCI Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_AHCI
                                Silent_Command = "-s"

                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 8
                        If Intel_SATA_RAIDItem_Exist Like "1" Then
                            If Intel_SATA_RAID_CheckBox.Checked Then
                                Label2.Text = "Intel SATA RAID Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_SATA_RAID
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    ' This case, like cases 14 to 20, 32, 33 and 45, only shows its label and
                    ' steps the bar. No program is run for it.
                    Case 9
                        If Intel_SATA_RAID_UtilityItem_Exist Like "1" Then
                            If Intel_SATA_RAID_Utility_CheckBox.Checked Then
                                Label2.Text = "Intel SATA RAID Utility Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 10
                        If Intel_VGAItem_Exist Like "1" Then
                            If Intel_VGA_CheckBox.Checked Then
                                Label2.Text = "Intel VGA Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_VGA
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ' When BP_flag is "1", a fixed batch file in the root of
                                ' Current_Drive is started with Shell after the VGA install. Shell
                                ' returns at once without waiting, so the loop carries on while
                                ' the batch file runs.
                                If BP_flag Like "1" Then
                                    Driver_Path = Current_Drive + "GIGABYTE.bat"
                                    Shell(Driver_Path, AppWinStyle.MinimizedFocus)
                                End If
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 11
                        If Aspeed_VGAItem_Exist Like "1" Then
                            If Aspeed_VGA_CheckBox.Checked Then
                                Label2.Text = "Aspeed VGA Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Aspeed_VGA
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 14
                        If Mar_RAIDItem_Exist Like "1" Then
                            If Mar_RAID_CheckBox.Checked Then
                                Label2.Text = "Marvell RAID Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 15
                        If Mar_RAID_UtilityItem_Exist Like "1" Then
                            If Mar_RAID_Utility_CheckBox.Checked Then
                                Label2.Text = "Marvell RAID Utility Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 16
                        If Intel_SAS_RAIDItem_Exist Like "1" Then
                            If Intel_SAS_RAID_CheckBox.Checked Then
                                Label2.Text = "Intel SAS RAID Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 17
                        If Intel_SAS_RAID_UtilityItem_Exist Like "1" Then
                            If Intel_SAS_RAID_Utility_CheckBox.Checked Then
                                Label2.Text = "Intel SAS RAID Utility Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 18

                        If LSI_SAS_RAIDItem_3008_Exist Like "1" Then
                            If LSI_SAS_RAID_3008_CheckBox.Checked Then
                                Label2.Text = "LSI SAS RAID 2008 Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 19
                        If LSI_SAS_RAIDItem_2308_Exist Like "1" Then
                            If LSI_SAS_RAID_2308_CheckBox.Checked Then
                                Label2.Text = "LSI SAS RAID 2308 Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 20
                        If LSI_SAS_RAID_UtilityItem_Exist Like "1" Then
                            If LSI_SAS_RAID_Utility_CheckBox.Checked Then
                                Label2.Text = "LAI SAS RAID Utility Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 21
                        If Realtek_AudioItem_Exist Like "1" Then
                            If Realtek_Audio_CheckBox.Checked Then
                                Label2.Text = "Realtek Audio Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Realtek_Audio
                                Silent_Command = "/s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_Audio.log"

                                BackgroundWorker2.RunWorkerAsync()

                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 22
                        If Intel_AudioItem_Exist Like "1" Then
                            If Intel_Audio_CheckBox.Checked Then
                                Label2.Text = "Intel Audio Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Realtek_Audio
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    ' Select Case matches by value, so placing Case 24 before Case 23 does not
                    ' change the order. Index 23 still runs before 24 as the loop counts up.
                    Case 24
                        If Realtek_Wifi_Exist Like "1" Then
                            If Realtek_Wifi_CheckBox.Checked Then
                                Label2.Text = "Realtek Wifi Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Realtek_Wifi
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_WIFI.log"

                                BackgroundWorker2.RunWorkerAsync()

                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 23
                        If Realtek_Blue_Tooth_Exist Like "1" Then
                            If Realtek_Blue_Tooth_CheckBox.Checked Then
                                Label2.Text = "Realtek Bluetooth Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_RealTek_Blue_Tooth
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_BT.log"
                                ' Like case 6, this item steps the bar before starting the worker
                                ' and again after it, counting twice.
                                ProgressBar1.PerformStep()
                                BackgroundWorker2.RunWorkerAsync()

                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 25
                        If Intel_Wifi_Exist Like "1" Then
                            If Intel_Wifi_CheckBox.Checked Then
                                Label2.Text = "Intel Wifi Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Wifi
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 26
                        If Intel_Blue_Tooth_Exist Like "1" Then
                            If Intel_Blue_Tooth_CheckBox.Checked Then
                                Label2.Text = "Intel Bluetooth Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Blue_Tooth
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 27
                        If Intel_SIO_Exist Like "1" Then
                            If Intel_SIO_CheckBox.Checked Then
                                Label2.Text = "Intel SIO Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_SIO
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 29
                        If MicroSoft_3D_HotFix_Exist Like "1" Then
                            If MicroSoft_3D_HotFix_CheckBox.Checked Then
                                Label2.Text = "Microsoft 3D Hot Fix Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_MicroSoft_3D_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 30
                        If Intel_Small_Business_Advantage_Exist Like "1" Then
                            If Intel_Small_Business_Advantage_CheckBox.Checked Then
                                Label2.Text = "Intel Small Business Advantage Start Install Please Wait..."
                                Dim Silent_Command_File As StreamReader
                                Dim Command_Line As String
                                Dim Command_Words() As String
                                ' The installer name comes from the first line of Install.bat in
                                ' the package's folder: the first space-separated word is joined
                                ' to that folder. A first line "setup.exe -x" gives a Driver_Path
                                ' ending in \setup.exe, and the batch file's own switches are
                                ' replaced by Silent_Command. A missing Install.bat throws here,
                                ' and the Catch at the end of the method handles it.
                                Silent_Command_File = New IO.StreamReader(Current_Drive + My.Computer.FileSystem.GetParentPath(Path_Intel_Small_Business_Advantage) + "\Install.bat")
                                Command_Line = Silent_Command_File.ReadLine
                                Command_Words = Split(Command_Line, " ")
                                Driver_Path = Current_Drive + My.Computer.FileSystem.GetParentPath(Path_Intel_Small_Business_Advantage) + "\" + Command_Words(0)
                                Silent_Command = "-3.1 -silent"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 31
                        If NFC_Utility_Exist Like "1" Then
                            If NFC_Utility_CheckBox.Checked Then
                                Label2.Text = "NFC Utility Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_NFC_Utility
                                Dim FileName_utility As String
                                Dim Filepath_utility As String
                                FileName_utility = System.IO.Path.GetFileName(Driver_Path)
                                ' Nothing is installed for this case. The file at Driver_Path is
                                ' copied to the current user's desktop under its own name,
                                ' overwriting any file of that name there.
                                Filepath_utility = System.Environment.GetFolderPath(System.Environment.SpecialFolder.DesktopDirectory) + "\" + FileName_utility
                                My.Computer.FileSystem.CopyFile(Driver_Path, Filepath_utility, True)
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 32
                        If NORRANO_Management_UI_Exist Like "1" Then
                            If NORRANO_Management_UI_CheckBox.Checked Then
                                Label2.Text = "Management UI Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 33
                        If NORRANO_Management_CMD_Exist Like "1" Then
                            If NORRANO_Management_CMD_CheckBox.Checked Then
                                Label2.Text = "Management CMD Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 34
                        If Intel_MBI_Exist Like "1" Then
                            If Intel_MBI_CheckBox.Checked Then
                                Label2.Text = "Intel MBI Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_MBI
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 35
                        If Microsoft_TXE_HotFix_Exist Like "1" Then
                            If Microsoft_TXE_Hotfix_CheckBox.Checked Then
                                Label2.Text = "Microsoft TXE Hot Fix Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Microsoft_TXE_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 36
                        If Intel_TXE_Exist Like "1" Then
                            If Intel_TXE_CheckBox.Checked Then
                                Label2.Text = "Intel TXE Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_TXE
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 37
                        If Asmedia_SATA_Exist Like "1" Then
                            If Asmedia_SATA_CheckBox.Checked Then
                                Label2.Text = "Asmedia SATA Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Asmedia_SATA
                                Silent_Command = "/s /v/qn"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 38
                        If Microsoft_TPM20_HotFix_Exist Like "1" Then
                            If Microsoft_TPM20_HotFix_CheckBox.Checked Then
                                Label2.Text = "Microsoft TPM 2.0 Hot Fix Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Microsoft_TPM20_HotFix
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 39
                        If Intel_NFC_Exist Like "1" Then
                            If Intel_NFC_CheckBox.Checked Then
                                Label2.Text = "Intel NFC Start Install Please Wait..."

                                ' Both branches assign the same path and switches, so SetOSVersion
                                ' does not change the command this case runs.
                                If SetOSVersion Like "*Win7*" Then
                                    Driver_Path = Current_Drive + Path_Intel_NFC
                                    Silent_Command = "/sd /acceptlicense"
                                Else
                                    Driver_Path = Current_Drive + Path_Intel_NFC
                                    Silent_Command = "/sd /acceptlicense"
                                End If

                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 40
                        If Intel_Smart_Connect_Exist Like "1" Then
                            If Intel_Smart_Connect_CheckBox.Checked Then
                                Label2.Text = "Intel Smart Connect Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Smart_Connect
                                ' Silent_Command becomes ' /i "<package>" /quiet /qn
                                ' /forcerestart', and only then is Driver_Path replaced with
                                ' msiexec.exe, so these two lines must stay in this order.
                                ' /forcerestart makes Windows Installer restart the machine after
                                ' the install. Step already holds 41, so a run after that restart
                                ' continues at index 41.
                                Silent_Command = " /i """ & Driver_Path & """ /quiet /qn /forcerestart"
                                Driver_Path = "msiexec.exe"
                                BackgroundWorker_msi.RunWorkerAsync()

                                While BackgroundWorker_msi.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If
                    Case 41
                        If Card_Reader_Exist Like "1" Then
                            If Card_Reader_CheckBox.Checked Then
                                Label2.Text = "Card Reader Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Card_Reader
                                Silent_Command = "-s"
                                export_Command = "/f2"
                                Installed_Check = Window_Temp_Folder + "R_CardReader.log"
                                BackgroundWorker2.RunWorkerAsync()

                                While BackgroundWorker2.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 42
                        If Intel_Serial_IO_Exist Like "1" Then
                            If Intel_Serial_IO_CheckBox.Checked Then
                                Label2.Text = "Intel Serial IO Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Serial_IO
                                Silent_Command = "/Q"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 43
                        If Intel_USB3Item_Exist Like "1" Then
                            If Intel_USB3_CheckBox.Checked Then
                                Label2.Text = "Intel USB3 Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_USB3
                                Silent_Command = "-s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 44
                        If Etron_USB3Item_Exist Like "1" Then
                            If Etron_USB3_CheckBox.Checked Then
                                Label2.Text = "Etron USB3 Start Install Please Wait..."


                                Silent_Command = "/s /v /qn"
                                Dim SearchFolder As String
                                ' Every Setup.exe below the search folder, at any depth, is run in
                                ' turn with the same switches; each is waited for and steps the
                                ' bar once. GetFiles throws if the folder does not exist, which
                                ' ends the sequence through the final Catch. i, the resume index
                                ' read earlier, is reused as the file counter. The outer loop
                                ' counts with totalCount, so the order is not affected.
                                SearchFolder = Current_Drive & "\Etron USB 3.0"
                                Dim FilesFound() As String
                                Dim ScanDirectory As String = SearchFolder


                                FilesFound = System.IO.Directory.GetFiles((ScanDirectory), _
                                "Setup.exe", System.IO.SearchOption.AllDirectories)

                                For i = 0 To FilesFound.Length - 1
                                    Driver_Path = FilesFound(i)

                                    BackgroundWorker1.RunWorkerAsync()

                                    While BackgroundWorker1.IsBusy
                                        Application.DoEvents()
                                        debug_log(totalCount & " DoEvents")
                                        System.Threading.Thread.Sleep(1000)
                                    End While
                                    ProgressBar1.PerformStep()
                                Next
                            End If
                        End If
                    Case 45
                        If NORRANO_USB_PowerOn_Patch_Exist Like "1" Then
                            If NORRANO_USB_Patch_CheckBox.Checked Then
                                Label2.Text = "USB Power-On Patch Start Install Please Wait..."

                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 46
                        If Intel_iRMT_Exist Like "1" Then
                            If Intel_iRMT_CheckBox.Checked Then
                                Label2.Text = "Intel Ready Mode Technology Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_iRMT
                                Silent_Command = "/s"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 47
                        If Intel_USB31Item_Exist Like "1" Then
                            If Intel_USB31_CheckBox.Checked Then
                                Label2.Text = "Intel USB3.1 Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_USB31
                                Silent_Command = "/quiet"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 48
                        If Asmedia_USB31Item_Exist Like "1" Then
                            If Asmedia_USB31_CheckBox.Checked Then
                                Label2.Text = "Asmedia USB3.1 Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Asmedia_USB31
                                Silent_Command = "/s /v/qn"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                    Case 49
                        If _2nd_Lan_card_Exist Like "1" Then
                            If _2nd_Lan_card_CheckBox.Checked Then
                                Label2.Text = "2nd Lan Start Install Please Wait..."

                                ' Same layout as case 5: the folder of the packaged path plus a
                                ' fixed SetupBD sub-path, chosen by whether SetOSVersion contains
                                ' Win7x64.
                                If SetOSVersion Like "*Win7x64*" Then
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_Lan_card) + "\APPS\SETUP\SETUPBD\Winx64\SetupBD.exe"
                                    Silent_Command = "/s"
                                Else
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_Lan_card) + "\APPS\SETUP\SETUPBD\Win32\SetupBD.exe"
                                    Silent_Command = "/s"
                                End If

                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 50
                        If _2nd_COM_card_Exist Like "1" Then
                            If _2nd_COM_card_CheckBox.Checked Then
                                Label2.Text = "2nd COM Start Install Please Wait..."

                                ' Chooses the amd64 or x86 build of the installer by the same
                                ' Win7x64 test, from a fixed sub-folder beside the packaged path,
                                ' with the switches "/q /se".
                                If SetOSVersion Like "*Win7x64*" Then
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_COM_card) + "\FTDI-Driver\dpinst-amd64.exe"
                                    Silent_Command = "/q /se"
                                Else
                                    Driver_Path = Path.GetDirectoryName(Current_Drive + Path_2nd_COM_card) + "\FTDI-Driver\dpinst-x86.exe"
                                    Silent_Command = "/q /se"
                                End If

                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While

                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 51
                        If Intel_Thunderbolt_Exist Like "1" Then
                            If Intel_Thunderbolt_CheckBox.Checked Then
                                Label2.Text = "Intel Thunderbolt Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Intel_Thunderbolt
                                Silent_Command = "/quiet /norestart"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If

                    Case 52
                        If Nvidia_Geforce_Exist Like "1" Then
                            If Nvidia_Geforce_CheckBox.Checked Then
                                Label2.Text = "Nvidia Geforce Start Install Please Wait..."

                                Driver_Path = Current_Drive + Path_Nvidia_Geforce
                                Silent_Command = "-s -n"
                                BackgroundWorker1.RunWorkerAsync()

                                While BackgroundWorker1.IsBusy
                                    Application.DoEvents()
                                    debug_log(totalCount & " DoEvents")
                                    System.Threading.Thread.Sleep(1000)
                                End While
                                ProgressBar1.PerformStep()
                            End If
                        End If


                End Select


            Next

            ' After index 52, this form hides and Form1 returns, and the counter and bar are
            ' reset. End_One_Key removes InstallRun, the Run entry and the helper copy and
            ' restores EnableLUA. The tones then play on their own thread while RestartPage is
            ' shown.
            Me.Visible = False


            Form1.Visible = True
            CheckedCount = 0
            ProgressBar1.Value = 0


            End_One_Key()
            BeepThread = New System.Threading.Thread(AddressOf BeepFunction)
            BeepThread.Start()
            RestartPage.StartPosition = FormStartPosition.CenterScreen
            RestartPage.Visible = True

        Catch ex As Exception
            ' Only the message text is shown. The steps after the loop are skipped, so this form
            ' stays visible with its progress as it was and Form1 stays hidden.
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Undoes what One_Key_Install_Button_Click set up. It deletes the copied ProStartSu.exe, the
    ''' InstallRun key and the DriverInstall Run value, and sets EnableLUA back to the value kept in
    ''' InstallRun, or 1.
    ''' </summary>
    Sub End_One_Key()
        Dim isFileExisting As Boolean
        Dim RegKey_local As RegistryKey
        Dim TargetDirectory As String
        ' The API writes a null-terminated path into the 255-space buffer, and Left keeps what
        ' comes before the first null. LCase makes the Replace below match however the path is
        ' cased: "C:\Windows\System32" becomes "c:\windows\system32", and WinDir64 becomes
        ' "c:\windows\SysWOW64".
        Dim System_Dir = Space(255)
        GetSystemDirectory(System_Dir, 255)
        System_Dir = Strings.Left(System_Dir, InStr(1, System_Dir, vbNullChar) - 1)
        System_Dir = LCase(System_Dir)
        Dim WinDir64 = System_Dir.Replace("system32", "SysWOW64")
        ' On 64-bit Windows the SysWOW64 folder exists and is used; otherwise the system directory
        ' itself is used. One_Key_Install_Button_Click picks its copy target by the same steps, so
        ' both look in the same folder.
        If My.Computer.FileSystem.DirectoryExists(WinDir64) Then
            TargetDirectory = WinDir64
        Else
            TargetDirectory = System_Dir
        End If
        isFileExisting = My.Computer.FileSystem.FileExists(TargetDirectory & "\" & "ProStartSu.exe")
        If isFileExisting Then
            ' DeletePermanently skips the Recycle Bin, and OnlyErrorDialogs shows a dialog only if
            ' the delete fails.
            My.Computer.FileSystem.DeleteFile(TargetDirectory & "\" & "ProStartSu.exe", Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently)
        End If
        ' EnableLUA is read before InstallRun is deleted below, because that key holds the value
        ' from before the run. Registry.GetValue gives Nothing when the key is gone and the
        ' default 1 when only the value is missing. The If(…, 1) covers the first case, so either
        ' way EnableLUA becomes 1.
        Dim EnableLUA As Object = If(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", 1), 1)
        RegKey_local = Registry.LocalMachine.OpenSubKey("Software", True)
        ' Passing False means no error when InstallRun is already gone, so a repeat call does not
        ' fail here.
        RegKey_local.DeleteSubKey("InstallRun", False)
        RegKey_local.Close()
        ' IsPlatformX64 chooses the Wow6432Node copies of the Run and Policies\System keys.
        ' One_Key_Install_Button_Click writes to the same pair, so the two stay in step.
        If Form1.IsPlatformX64() Then
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", True)
            ' Passing False means no error if the DriverInstall value is absent.
            RegKey_local.DeleteValue("DriverInstall", False)
            RegKey_local.Close()
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Policies\System", True)
            ' Sets UAC back as it was before the run. Windows applies an EnableLUA change only
            ' after a restart, which the restart page then asks for.
            RegKey_local.SetValue("EnableLUA", EnableLUA)
            RegKey_local.Close()
        Else
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            RegKey_local.DeleteValue("DriverInstall", False)
            RegKey_local.Close()
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", True)
            RegKey_local.SetValue("EnableLUA", EnableLUA)
            RegKey_local.Close()
        End If



    End Sub


    ''' <summary>
    ''' Prepares an install that survives restarts, then runs it. First Step is reset to 0 in
    ''' InstallRun and the ticked boxes are saved as Items. ProStartSu.exe is copied from the
    ''' program's folder into SysWOW64 or System32. A DriverInstall Run value is set to start that
    ''' copy with this program's path as its argument. The current EnableLUA is saved once and set
    ''' to 0, and Install_All_driver is called. All of this writes to HKLM and the system folder, so
    ''' it needs administrator rights; End_One_Key undoes it.
    ''' </summary>
    Sub One_Key_Install_Button_Click(sender As Object, e As EventArgs)
        Dim TargetDirectory As String

        Dim System_Dir = Space(255)
        GetSystemDirectory(System_Dir, 255)
        System_Dir = Strings.Left(System_Dir, InStr(1, System_Dir, vbNullChar) - 1)
        System_Dir = LCase(System_Dir)

        Dim WinDir64 = System_Dir.Replace("system32", "SysWOW64")
        Dim RegKey_local As RegistryKey
        Dim key As RegistryKey
        If My.Computer.FileSystem.DirectoryExists(WinDir64) Then
            TargetDirectory = WinDir64
        Else
            TargetDirectory = System_Dir
        End If
        RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
        RegKey_local.CreateSubKey("InstallRun")
        key = RegKey_local.OpenSubKey("InstallRun", True)
        ' Step 0 makes this run start from the first index, replacing any resume point left by an
        ' earlier run that was not cleaned up.
        key.SetValue("Step", 0)
        key.Close()
        RegKey_local.Close()

        CheckBox2RegString()
        Dim target_path As String
        Dim source_path As String
        ' The helper is taken from the folder of the running assembly. File.Copy with overwrite
        ' True replaces an older copy, and it throws if the source is missing, before any Run
        ' entry is written.
        source_path = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) + "\ProStartSu.exe"

        target_path = TargetDirectory + "\ProStartSu.exe"

        System.IO.File.Copy(source_path, target_path, True)

        If Form1.IsPlatformX64() Then
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Run", True)

            If System_Dir IsNot Nothing Then
                ' The value quotes both paths, "<dir>\ProStartSu.exe" "<program path>", so each
                ' path with spaces stays a single argument. Windows starts values under the HKLM
                ' Run key at each user logon, which brings the program back after a restart.
                RegKey_local.SetValue("DriverInstall", """" + TargetDirectory + "\ProStartSu.exe"" """ + System.Reflection.Assembly.GetExecutingAssembly.Location + """")
            Else
                RegKey_local.SetValue("DriverInstall", System.Reflection.Assembly.GetExecutingAssembly.Location)
            End If

            RegKey_local.Close()

            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Microsoft\Windows\CurrentVersion\Policies\System", True)
            ' Turns UAC off for the duration of the run. End_One_Key sets back the value kept in
            ' InstallRun here, once per run.
            If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", Nothing) Is Nothing Then Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", RegKey_local.GetValue("EnableLUA", 1))
            RegKey_local.SetValue("EnableLUA", 0)
            RegKey_local.Close()
        Else
            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

            If System_Dir IsNot Nothing Then
                RegKey_local.SetValue("DriverInstall", """" + TargetDirectory + "\ProStartSu.exe"" """ + System.Reflection.Assembly.GetExecutingAssembly.Location + """")
            Else
                RegKey_local.SetValue("DriverInstall", System.Reflection.Assembly.GetExecutingAssembly.Location)
            End If

            RegKey_local.Close()

            RegKey_local = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Policies\System", True)
            ' Same save-once rule as the 64-bit branch. The original value is copied into
            ' InstallRun only when none is stored yet, so a repeated call does not overwrite it
            ' with the 0 set by the call before. A missing value is saved as 1.
            If Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", Nothing) Is Nothing Then Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\InstallRun", "EnableLUA", RegKey_local.GetValue("EnableLUA", 1))
            RegKey_local.SetValue("EnableLUA", 0)
            RegKey_local.Close()
        End If

        ' Install_All_driver runs here on the UI thread and returns only when the whole sequence
        ' has finished or failed, so this handler stays on the stack for the entire install.
        Install_All_driver()


    End Sub

    ''' <summary>
    ''' Plays two 500 ms tones, 552 Hz then 669 Hz, about one second in all. Console.Beep blocks its
    ''' caller, which is why Install_All_driver runs this on BeepThread.
    ''' </summary>
    Sub BeepFunction()
        Console.Beep(552, 500)
        Console.Beep(669, 500)
    End Sub


End Class
