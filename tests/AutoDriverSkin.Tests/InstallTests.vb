Imports Xunit

Partial Public Class InstallTests
    <Fact>
    Public Sub OneKeyInstall_AfterSelectAll_RunsIntelLanWithItsOwnSwitch()
        Dim dvd As String = Nothing
        Dim run = ProgramRun.Create(Sub(d) dvd = d)
        run.Start()
        ' Select-all also checks Intel LAN, whose entry has no box of its own.
        run.ClickBox("One Key Installation")
        For Each entry In run.Checked().Where(Function(c) c <> "One Key Installation" AndAlso c <> "Microsoft .Net Framework")
            run.ClickBox(entry)
        Next
        run.ClickIcon("One Key Installation")
        Assert.Equal({"/Win7x64/DotNet/setup.exe /q", "/Win7x64/Intel LAN/setup.exe /s"}, Ran(dvd))
    End Sub
End Class
