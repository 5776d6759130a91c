Imports Xunit

Public Class StartTests
    <Fact>
    Public Sub Start_ShowsTheDriversOfTheDetectedSectionThatTheMachineHas()
        Dim run = ProgramRun.Create()
        run.Start()
        Assert.Empty(run.Messages())
        ' This is the other program's list plus the two Win7 tools, which come after the drivers
        ' and before the model line.
        Assert.Equal({"One Key Installation", "Install Selected Driver", "Microsoft .Net Framework", "Intel Chipset", "Intel LAN",
                      "Intel USB 3.0", "Realtek Audio", "Intel Serial IO", "Win7 USB3 Maker", "Windows Image Tool",
                      "Model Name: NR-A76", "Driver DVD Version: 1.02", "Product_Type: Desktop", "Manual"}, run.Labels())
    End Sub
End Class
