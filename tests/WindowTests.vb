Imports Xunit

''' <summary>The select-all check box of the one-key row.</summary>
Public Class WindowTests
    <Fact>
    Public Sub SelectAll_ChecksTheRecommendedEntriesThenClearsThem()
        Dim run = ProgramRun.Create()
        run.Start()
        Dim shown = run.Checked()
        For Each entry In shown
            run.ClickBox(entry)
        Next
        run.ClickBox("One Key Installation")
        Assert.Subset(New HashSet(Of String)(run.Checked()),
                      New HashSet(Of String)({"One Key Installation", "Intel Chipset", "Intel USB 3.0", "Realtek Audio"}))
        run.ClickBox("One Key Installation")
        Assert.Empty(run.Checked())
        Assert.Empty(run.Messages())
    End Sub
End Class
