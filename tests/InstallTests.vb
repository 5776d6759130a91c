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

    <Fact>
    Public Sub OneKeyInstall_WithNothingChecked_SaysSo()
        Dim run = ProgramRun.Create()
        run.Start()
        For Each entry In run.Checked()
            run.ClickBox(entry)
        Next
        run.ClickIcon("One Key Installation")
        Assert.Equal({"No Driver Be Selected!!"}, run.Messages())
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
        ' The branch the program takes on this machine: Wow6432Node on x64, the plain keys elsewhere.
        Dim windows = If(Form1.IsPlatformX64(), "SOFTWARE\Wow6432Node", "SOFTWARE") & "\Microsoft\Windows\CurrentVersion"
        Assert.Null(run.RegistryValue(windows & "\Run", "DriverInstall"))
        Assert.Equal("1", run.RegistryValue(windows & "\Policies\System", "EnableLUA"))
        Assert.True(run.IsShown("RestartPage"))
    End Sub

    <Fact>
    Public Sub Start_AfterARestart_ResumesAtTheSavedStepWithTheSavedSelection()
        Dim dvd As String = Nothing
        Dim run = ProgramRun.Create(Sub(d) dvd = d)
        ' Chipset (1) was installed before the restart; USB 3.0 (43) is still to come.
        run.SetRegistryValue("SOFTWARE\InstallRun", "Items", "Item,1,43")
        run.SetRegistryValue("SOFTWARE\InstallRun", "Step", 2)
        run.Start()
        Assert.Empty(run.Messages())
        Assert.Equal({"/Win7x64/USB3/setup.exe -s"}, Ran(dvd))
        Assert.Null(run.RegistryValue("SOFTWARE\InstallRun", "Step"))
        Assert.True(run.IsShown("RestartPage"))
    End Sub
End Class
