Imports System.Threading
Imports Xunit

''' <summary>The select-all check box of the one-key row, and RestartPage.</summary>
Public Class WindowTests
    <Fact>
    Public Sub SelectAll_ChecksTheRecommendedEntriesThenClearsThem()
        Dim run = ProgramRun.Create()
        run.Start()
        Dim shown = run.Checked()
        ' Each box checked at start is cleared first, so the select-all click below begins from
        ' nothing checked.
        For Each entry In shown
            run.ClickBox(entry)
        Next
        run.ClickBox("One Key Installation")
        ' The four recommended entries must all be checked afterwards; other checked entries do
        ' not fail this.
        Assert.Subset(New HashSet(Of String)(run.Checked()),
                      New HashSet(Of String)({"One Key Installation", "Intel Chipset", "Intel USB 3.0", "Realtek Audio"}))
        run.ClickBox("One Key Installation")
        Assert.Empty(run.Checked())
        Assert.Empty(run.Messages())
    End Sub

    <Fact>
    Public Sub RestartPage_RestartsNowOrClosesForLater()
        ' Counts are compared before and after the click, so restart lines already logged by
        ' earlier tests do not matter.
        Dim restarts = Function() InstallTests.Log().Count(Function(l) l = "shutdown.exe -r -t 0")
        Dim before = restarts()
        Dim page As New RestartPage()
        page.Show()
        page.Restart_Button.PerformClick()
        ' Waits up to five seconds; on timeout the equality below fails.
        SpinWait.SpinUntil(Function() restarts() > before, 5000)
        Assert.Equal(before + 1, restarts())
        page.Later_Button.PerformClick()
        Assert.False(page.Visible)
    End Sub
End Class
