Imports System.IO
Imports Xunit

''' <summary>
''' Installing from the running window: the stand-in installers of the sample DVD record their
''' path and arguments in the log that INSTALLER_LOG names. Each installer run of one-key install
''' waits a minute before and after, as the program does.
''' </summary>
Public Class InstallTests
    Friend Shared Function Log() As String()
        Dim file = Environment.GetEnvironmentVariable("INSTALLER_LOG")
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), New String() {})
    End Function

    Private Shared Function Ran(dvd As String) As String()
        Return Log().Where(Function(l) l.StartsWith(dvd & "/")).Select(Function(l) l.Substring(dvd.Length)).ToArray()
    End Function

    <Fact>
    Public Sub InstallIcon_RunsThatDriversInstallerFromTheDvd()
        Dim dvd As String = Nothing
        Dim run = ProgramRun.Create(Sub(d) dvd = d)
        run.Start()
        run.ClickIcon("Intel Chipset")
        Assert.Equal({"/Win7x64/Intel Chipset/setup.exe "}, Ran(dvd))
    End Sub

    ''' <summary>The key of Windows' Run entry and UAC setting, on the branch the program takes on this machine.</summary>
    Private Shared Function WindowsKey() As String
        Return If(Form1.IsPlatformX64(), "SOFTWARE\Wow6432Node", "SOFTWARE") & "\Microsoft\Windows\CurrentVersion"
    End Function

    <Fact>
    Public Sub OneKeyInstall_WithNothingChecked_SaysSoAndLeavesTheMachineAsItWas()
        Dim run = ProgramRun.Create()
        run.SetRegistryValue(WindowsKey() & "\Policies\System", "EnableLUA", 0)
        run.Start()
        For Each entry In run.Checked()
            run.ClickBox(entry)
        Next
        run.ClickIcon("One Key Installation")
        Assert.Equal({"No Driver Be Selected!!"}, run.Messages())
        Assert.Null(run.RegistryValue("SOFTWARE\InstallRun", "Step"))
        Assert.Null(run.RegistryValue(WindowsKey() & "\Run", "DriverInstall"))
        Assert.Equal("0", run.RegistryValue(WindowsKey() & "\Policies\System", "EnableLUA"))
    End Sub

    <Fact>
    Public Sub OneKeyInstall_InstallsTheCheckedDriverSilentlyThenCleansUpAndOffersTheRestart()
        Dim dvd As String = Nothing
        Dim run = ProgramRun.Create(Sub(d) dvd = d)
        run.Start()
        For Each entry In run.Checked().Where(Function(c) c <> "Intel USB 3.0")
            run.ClickBox(entry)
        Next
        run.ClickIcon("One Key Installation")
        Assert.Empty(run.Messages())
        Assert.Equal({"/Win7x64/USB3/setup.exe -s"}, Ran(dvd))
        Assert.Null(run.RegistryValue("SOFTWARE\InstallRun", "Step"))
        Assert.Null(run.RegistryValue(WindowsKey() & "\Run", "DriverInstall"))
        Assert.Equal("1", run.RegistryValue(WindowsKey() & "\Policies\System", "EnableLUA"))
        Assert.True(run.IsShown("RestartPage"))
    End Sub

    <Fact>
    Public Sub Start_AfterARestart_ResumesAtTheSavedStepWithTheSavedSelection()
        ' The GeForce entry's item and step: the last step of 002, one past 50 in 001.
        Dim nvidia = If(GetType(Form1).Namespace = "AutoDriverSkin", 51, 52)
        Dim dvd As String = Nothing
        Dim run = ProgramRun.Create(Sub(d)
                                        dvd = d
                                        Dim ini = Path.Combine(d, "ProjectItem.ini")
                                        File.WriteAllLines(ini, ProjectFileTests.WithEntry(File.ReadAllLines(ini), "NVIDIA GeForce GTX 950"))
                                        Directory.CreateDirectory(Path.Combine(d, "Win7x64", "NVIDIA GeForce GTX 950"))
                                        File.Copy(Path.Combine(d, "Win7x64", "USB3", "setup.exe"), Path.Combine(d, "Win7x64", "NVIDIA GeForce GTX 950", "setup.exe"))
                                    End Sub)
        ' Chipset (1) and USB 3.0 (43) were installed before the restart; the GeForce is still to come.
        run.SetRegistryValue("SOFTWARE\InstallRun", "Items", "Item,1,43," & nvidia)
        run.SetRegistryValue("SOFTWARE\InstallRun", "Step", nvidia)
        run.Start()
        Assert.Empty(run.Messages())
        Assert.Equal({"/Win7x64/NVIDIA GeForce GTX 950/setup.exe -s -n"}, Ran(dvd))
        Assert.Null(run.RegistryValue("SOFTWARE\InstallRun", "Step"))
        Assert.True(run.IsShown("RestartPage"))
    End Sub
End Class
