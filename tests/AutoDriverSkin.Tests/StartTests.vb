Imports System.IO
Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_ShowsTheDriversOfTheDetectedSectionThatTheMachineHas()
        Dim run = ProgramRun.Create()
        run.Start()
        Assert.Empty(run.Messages())
        ' The labels come in order: the two install icons first, then the drivers the machine has,
        ' then the model, DVD version, product type and manual.
        Assert.Equal({"One Key Installation", "Install Selected Driver", "Microsoft .Net Framework", "Intel Chipset", "Intel LAN",
                      "Intel USB 3.0", "Realtek Audio", "Intel Serial IO", "Model Name: NR-A76", "Driver DVD Version: 1.02",
                      "Product_Type: Desktop", "Manual"}, run.Labels())
    End Sub

    <Fact>
    Public Sub Start_OnAWindowsTheDvdLacks_SaysSo()
        ' Dropping the Win7x64End line from the sample ini leaves the section unmarked, so the
        ' start should report that Win7x64 is unsupported.
        Dim run = ProgramRun.Create(Sub(dvd) File.WriteAllLines(Path.Combine(dvd, "ProjectItem.ini"),
            File.ReadAllLines(Path.Combine(dvd, "ProjectItem.ini")).Where(Function(l) l <> "Win7x64End")))
        run.Start()
        Assert.Equal({"Driver not support Win7x64"}, run.Messages())
    End Sub
End Class
