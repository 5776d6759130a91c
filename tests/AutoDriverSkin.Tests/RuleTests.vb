Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>The rules the jobs rest on that need no host: the device match, the ini's flags, the layout.</summary>
Public Class RuleTests
    Private Shared ReadOnly SkinModule As Type = GetType(Skin_Module)

    ''' <summary>
    ''' This finds a static field whether public or not. GetField gives Nothing for an unknown name,
    ''' so a misspelt name fails later with NullReferenceException.
    ''' </summary>
    Private Shared Function Field(name As String) As FieldInfo
        Return SkinModule.GetField(name, BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public)
    End Function

    Private Shared Sub UseDevices(ParamArray ids As String())
        ' A VB bound of 400 makes 401 slots. The IDs fill the first slots and the rest stay
        ' Nothing; more than 401 IDs make CopyTo throw.
        Dim list(400) As String
        ids.CopyTo(list, 0)
        Field("DeviceList").SetValue(Nothing, list)
    End Sub

    Private Shared Sub UseIni(ParamArray lines As String())
        ' Each call gets a fresh folder named by a GUID's 32 hex digits, so one test's ini is
        ' never read by another.
        Dim dvd = Path.Combine(Path.GetTempPath(), "ini-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dvd)
        File.WriteAllLines(Path.Combine(dvd, "ProjectItem.ini"), lines)
        Skin_Module.Current_Drive = dvd
    End Sub

    <Fact>
    Public Sub SetVidDidFlag_ShowsAnEntryWhenAnyChunkMatchesADevice()
        ' The first ID has vendor 8086 and device 8C31, which make the chunk 80868C31. One
        ' matching chunk should show the entry, while 80868C32 matches nothing; INT33C2 matches
        ' the ACPI ID.
        UseDevices("PCI\VEN_8086&DEV_8C31&SUBSYS_10021D05&REV_04\0000:00:14.0", "ACPI\INT33C2\1")
        Assert.Equal("1", CStr(Skin_Module.Set_VID_DID_Flag("Intel USB 3.0 VIDDID:10EC8168,80868C31.", 0)))
        Assert.Equal("0", CStr(Skin_Module.Set_VID_DID_Flag("Realtek LAN VIDDID:10EC8168,80868C32.", 0)))
        Assert.Equal("1", CStr(Skin_Module.Set_VID_DID_Flag("Intel Serial IO VIDDID:INT33C3,INT33C2.", 0)))
        Assert.Equal("0", CStr(Skin_Module.Set_VID_DID_Flag("Intel Serial IO VIDDID:INT33C3.", 0)))
    End Sub

    <Fact>
    Public Sub SetVidDidFlag_ShowsASpecialItemWithoutADevice()
        UseDevices()
        Assert.Equal("1", CStr(Skin_Module.Set_VID_DID_Flag("Microsoft .NET Framework VIDDID:SpecialItem.", 0)))
    End Sub

    <Fact>
    Public Sub SetVidDidFlag_SaysWhenAChunkEndsWrongly()
        Dim boxes As New ProgramRun()
        UseDevices()
        ' Record.Exception swallows whatever the call throws after its box, so the second call and
        ' the assert still run.
        Record.Exception(Function() Skin_Module.Set_VID_DID_Flag("Intel Chipset VIDDID:80860C00;", 0))
        Record.Exception(Function() Skin_Module.Set_VID_DID_Flag("Intel Serial IO VIDDID:INT33C2;", 0))
        Assert.Equal({"Drvier VIDDID format incorrect!!", "Drvier VIDDID INT format incorrect!!"}, boxes.Messages())
    End Sub

    <Fact>
    Public Sub CollecteSupportOs_SetsTheSectionsThatEndBeforeTheMarker()
        ' Win7x64End and WinVistaEnd come before the Collecte_OS_End marker and should give 1;
        ' Win2008End comes after it and should give 0.
        UseIni("Win7x64End", "WinVistaEnd", "Collecte_OS_End", "Win2008End")
        Skin_Module.Collecte_Support_OS()
        Assert.Equal(1, Field("Support_Win7x64").GetValue(Nothing))
        Assert.Equal(1, Field("Support_WinVista").GetValue(Nothing))
        Assert.Equal(0, Field("Support_Win2008").GetValue(Nothing))
    End Sub

    <Fact>
    Public Sub GetFlags_TakesOnlyAOneRightAfterTheKey()
        ' The later Brix_Product:0 must not clear the flag, and the space before ModelBP's 1
        ' leaves BP_flag at 0.
        UseIni("Brix_Product:1", "ModelBP: 1", "OneKeyInstall:1", "Brix_Product:0")
        Skin_Module.Get_Flags()
        Assert.Equal(1, Field("Brix_Flag").GetValue(Nothing))
        Assert.Equal(0, Field("BP_flag").GetValue(Nothing))
        Assert.Equal(1, Field("OneKeyInstall_Flag").GetValue(Nothing))
    End Sub

    <Fact>
    Public Sub DisplayDriverInfo_NamesTheFolderThatHoldsTheDriver()
        Assert.Equal("Intel LAN", CStr(Skin_Module.DisplayDriverInfo("/Win7x64/Intel LAN/setup.exe")))
        Assert.Equal("Win7x64", CStr(Skin_Module.DisplayDriverInfo("/Win7x64/Intel LAN/setup.exe", 2)))
    End Sub

    <Fact>
    Public Sub ChangeLocation_StartsANewColumnAfterEveryFifthEntry()
        Dim places As New List(Of Point)
        ' Starting from (30, 120), each entry moves 60 down, so the fifth lands at 120 + 5 × 60 =
        ' 420. The sixth starts a column 290 to the right at 180, and the eleventh a third column
        ' at 610.
        Field("Page_X").SetValue(Nothing, 30)
        Field("Page_Y").SetValue(Nothing, 120)
        For count = 1 To 11
            Field("Driver_Count").SetValue(Nothing, count)
            Skin_Module.Change_Location()
            places.Add(New Point(CInt(Field("Page_X").GetValue(Nothing)), CInt(Field("Page_Y").GetValue(Nothing))))
        Next
        Assert.Equal(New Point(30, 180), places(0))
        Assert.Equal(New Point(30, 420), places(4))
        Assert.Equal(New Point(320, 180), places(5))
        Assert.Equal(New Point(610, 180), places(10))
    End Sub
End Class
