Imports System.IO
Imports Xunit

''' <summary>A start on a DVD whose ProjectItem.ini differs from the sample's.</summary>
Public Class ProjectFileTests
    ''' <summary>Starts on the sample DVD with its ini's lines changed.</summary>
    Private Shared Function Started(change As Func(Of String(), IEnumerable(Of String))) As ProgramRun
        Dim run = ProgramRun.Create(Sub(dvd) File.WriteAllLines(Path.Combine(dvd, "ProjectItem.ini"),
            change(File.ReadAllLines(Path.Combine(dvd, "ProjectItem.ini")))))
        run.Start()
        Return run
    End Function

    ''' <summary>The lines of an entry that every machine has, put at the end of the Win7x64 section.</summary>
    Friend Shared Function WithEntry(lines As String(), name As String) As IEnumerable(Of String)
        Return {name & " VIDDID:SpecialItem."}.Concat(lines.TakeWhile(Function(l) l <> "Win7x64End")).
            Concat({"Win7x64_" & name & ": \Driver\1.02\Win7x64\" & name & "\setup.exe"}).Concat(lines.SkipWhile(Function(l) l <> "Win7x64End"))
    End Function

    <Fact>
    Public Sub Start_WithoutTheEndMarkerAndOneKeyLines_DrawsAUtilityApartFromItsDriver()
        Dim run = Started(Function(lines) WithEntry(lines.Where(Function(l) l <> "Collecte_OS_End" AndAlso l <> "OneKeyInstall:1").ToArray(), "Intel SAS RAID Utility"))
        Assert.Empty(run.Messages())
        Assert.Contains("Intel Chipset", run.Labels())
        Assert.Contains("Intel SAS RAID Utility", run.Labels())
    End Sub

    <Fact>
    Public Sub Start_InOneKeyMode_GivesTheWifiEntryItsCheckedBox()
        Dim run = Started(Function(lines) WithEntry(lines, "Intel Wifi"))
        Assert.Contains("Intel Wifi", run.Checked())
    End Sub
End Class
