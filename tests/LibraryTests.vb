Imports LIQViewer

''' <summary>The library's jobs that need no GL context, through V3DFunctions as the program calls it.</summary>
Public Class LibraryTests

    <Fact>
    Public Sub WireBondSetupSavedAndLoadedBack()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "liqtest") & "/"
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllText(Dir & "3D.liq", "LIQ_COMPONENT U1" & vbLf & "CompL 1000" & vbLf & "CompW 1000" & vbLf &
                             "CompZ 200" & vbLf & "OffsetX 0" & vbLf & "OffsetY 0" & vbLf & "OffsetZ 0" & vbLf)
        IO.Directory.SetCurrentDirectory(Dir)
        Dim View As New V3DFunctions
        Vars.VLIQ.SetKmd(New TextBox)
        View.ViewWBSetup(Nothing, Dir, Dir, 50, "T")
        Dim F As String = Dir & "wbsu_test.dat"
        For Each Kmd As String In {"3DModel=Complex", "3DMaterial=AL", "3DDiameter=1.25", "3DFrequency=GHZ",
                                   "3DFrequencyValue=2", "3DDefaultTo=1/4", "3DBaseLoopHeight=Custom",
                                   "3DBaseLoopHeightValue=150", "3DBaseExtension=Default", "3DStackLoopHeight=Custom",
                                   "3DStackLoopHeightValue=120", "3DStackExtension=BaseDieEdge",
                                   "3DStitchExtension=Default", "3DWireGap=Custom", "3DWireGapValue=33", "3DSave=" & F}
            Assert.True(View.CCP(Kmd), Kmd)
        Next
        Assert.True(View.CCP("3DReset"))
        Assert.Equal("Au", Vars.MaterialChecked)
        Assert.True(View.CCP("3DLoad=" & F))

        ' The file's values, as LoadWBSU reads them.
        Assert.Equal("AL", UCase(Vars.SUMaterial))
        Assert.Equal("COMPLEX", UCase(Vars.SUModel))
        Assert.Equal(1.25, Vars.SUDiameter)
        Assert.Equal(2000000000.0, Vars.SUFrequency)
        Assert.Equal("1/4", Vars.DefaultTo)
        Assert.Equal(150.0, Vars.SUBaseLoopHeight)
        Assert.Equal(50.0, Vars.SUBaseExtension)
        Assert.Equal(120.0, Vars.SUStackLoopHeight)
        Assert.Equal(-1.0, Vars.SUStackExtension)
        Assert.Equal(50.0, Vars.SUStichExtension)
        Assert.Equal(33.0, Vars.SUGap)
        ' The window's options, as LoadFormData sets them.
        With Vars.WBSU
            Assert.True(.ModelComplex.Checked)
            Assert.True(.Al.Checked)
            Assert.True(.WD1_25.Checked)
            Assert.True(.Ghz.Checked)
            Assert.Equal("2.000", .Freq.Text)
            Assert.True(.BLHCustom.Checked)
            Assert.True(.BLEDie.Checked)
            Assert.True(.SLHCustom.Checked)
            Assert.True(.SLEBD.Checked)
            Assert.True(.STLEDie.Checked)
            Assert.True(.GapCustom.Checked)
        End With
    End Sub

    ' The program's SaveLIQ writes 3D.liq for a two-die design with wires and a stitch; the
    ' library's LoadLIQ must put each SBP and each wire on its own pad.
    <Fact>
    Public Sub SavedLIQPutsEachWireOnItsOwnPad()
        Program.Start()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "liqtest2") & "/"
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllLines(Dir & "dieA.pinlist", {"COMPONENT U1", "PART CHIPA", "DIE WIDTH 2000", "DIE HEIGHT 1500",
            "DIE THICKNESS 200", "ORIGIN Center", "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
            "1 80 60 -900 0 A1 Signal NETA", "2 80 60 0 700 A2 Power VDD", "3 80 60 900 0 A3 Ground VSS",
            "4 80 60 0 -700 A4 Signal NETB"})
        IO.File.WriteAllLines(Dir & "dieB.pinlist", {"COMPONENT U2", "PART CHIPB", "DIE WIDTH 1000", "DIE HEIGHT 1000",
            "DIE THICKNESS 150", "ORIGIN Center", "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
            "1 50 50 -450 0 B1 Signal NETA", "2 50 50 450 0 B2 Signal NETB", "3 50 50 0 450 B3 Power VDD"})
        WireBondExplorer.Functions.ClearDB()
        For Each Kmd As String In {"LoadPinlist=" & Dir & "dieA.pinlist", "LoadPinlist=" & Dir & "dieB.pinlist",
                                   "TierActive=1 True", "TierApply", "TierOK", "AssignToTier=1 PIN 1 2 3 4 1a 3a",
                                   "AssignApply", "AssignOK", "AddStitch=2a 4", "StitchPropOK"}
            Assert.True(WireBondExplorer.CCP.RunCCP(Kmd), Kmd)
        Next
        Assert.True(WireBondExplorer.Functions.SaveLIQ(Dir & "3D.liq", False))

        Vars.LoadLIQ(Dir)
        Assert.Equal(7, UBound(Vars.PadDat))
        Dim SBPs As New List(Of String)
        For i As Integer = 0 To 6
            With Vars.PadDat(i)
                If .PadNo = "2a" Then
                    Assert.Equal(0.0, .PWBX)
                    Assert.Equal(0.0, .SBPX + .SBPY)
                Else
                    ' Dies are centred at 0, so the wire starts on the pad's own centre.
                    Assert.Equal(.PadX, .PWBX)
                    Assert.Equal(.PadY, .PWBY)
                    Assert.Equal(.SBPX, .SWBX)
                    Assert.Equal(.SBPY, .SWBY)
                    SBPs.Add(.SBPX & " " & .SBPY & " " & .PadZ)
                End If
            End With
        Next
        Assert.Equal(6, SBPs.Distinct.Count)
        Assert.Equal(1, UBound(Vars.StitchDat))
        Assert.Equal("2a", Vars.StitchDat(0).SPad)
        Assert.Equal(1, Vars.StitchDat(0).SDieID)
        Assert.Equal("4", Vars.StitchDat(0).EPad)
        ' The tool windows are owned by the main form: disposed now, not by a finalizer at unload.
        With WireBondExplorer.My.MyProject.Forms
            .TierProp.Dispose() : .Assign.Dispose() : .Stitches.Dispose()
        End With
    End Sub

    ' Die U1 with wires on pins 1 and 2, typed in and saved as <temp>/<Folder>/two.prj; returns the folder.
    Private Function SavedTwoWireProject(ByVal Folder As String) As String
        Program.Start()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), Folder) & "/"
        IO.Directory.CreateDirectory(Dir)
        IO.File.Copy(Program.Data() & "dieA.pinlist", Dir & "dieA.pinlist", True)
        WireBondExplorer.Functions.ClearDB()
        For Each Kmd As String In {"LoadPinlist=" & Dir & "dieA.pinlist", "TierActive=1 True", "TierOK",
                                   "AssignToTier=1 PIN 1 2", "AssignOK", "SaveProject=" & Dir & "two.prj"}
            Assert.True(WireBondExplorer.CCP.RunCCP(Kmd), Kmd)
        Next
        Return Dir
    End Function

    ' The typed ExportDXF=<file> of a saved project, as the first 3D action: it names the project
    ' as the LR report does and reads the work path's wire bond settings.
    <Fact>
    Public Sub TypedExportDXFNamesTheProjectAndReadsItsWireSetup()
        Dim Dir As String = SavedTwoWireProject("liqtest4")
        IO.File.WriteAllLines(Dir & "WBSU.dat", {"BaseLoopHeightChecked=Custom", "BaseLoopHeightValue=200"})
        Vars.SUBaseLoopHeight = 0
        Assert.True(WireBondExplorer.CCP.RunCCP("ExportDXF=" & Dir & "two.dxf"))
        Assert.Equal(Dir & "two_LR.doc", Vars.WorkPath & Vars.ProName & "_LR.doc")
        Assert.Equal(WireBondExplorer.Vars.Project.Tiers(0).W2W / 1000, Vars.W2W)
        Assert.Equal(200.0, Vars.SUBaseLoopHeight)
        WireBondExplorer.My.MyProject.Forms.TierProp.Dispose()
    End Sub

    ' Typed 3DLREstimator as the first 3D action of a session, started as the README starts it:
    ' Wire Bond Setup is opened as from the menu and the report is written beside the project.
    <Fact>
    Public Sub TypedLREstimatorFirstWritesTheReportBesideTheProject()
        Dim Dir As String = SavedTwoWireProject("liqtest5")
        Dim View As New V3DFunctions
        If View.WBSUisActive() Then View.CCP("3DCancel")
        Vars.AppPath = "" : Vars.WorkPath = "" : Vars.ProName = ""
        IO.Directory.SetCurrentDirectory(WireBondExplorer.Functions.App_Path())
        Assert.True(WireBondExplorer.CCP.RunCCP("3DLREstimator"))
        Assert.True(View.WBSUisActive())
        Assert.Matches("Pad: 2 .*\s+Length: +[1-9]", IO.File.ReadAllText(Dir & "two_LR.doc"))
        ' The window shows the report, and still does once its events have run.
        Threading.Thread.Sleep(300) : Application.DoEvents()
        Assert.Contains("Length:", Vars.WBSU.Vu.Text)
        ' At 1 MHz the skin depth passes a 1 mil wire's radius, so AC is about DC; the complex model
        ' gives each wire a self inductance.
        For Each Kmd As String In {"3DMaterial=AU", "3DDiameter=1", "3DFrequency=MHZ", "3DFrequencyValue=1", "3DModel=Complex", "3DApply"}
            Assert.True(View.CCP(Kmd), Kmd)
        Next
        Assert.True(WireBondExplorer.CCP.RunCCP("3DLREstimator"))
        Dim Report As String = IO.File.ReadAllText(Dir & "two_LR.doc")
        Dim Ohms As Double() = Text.RegularExpressions.Regex.Matches(Report, "Resistance [DA]C: +(\S+)").
            Cast(Of Text.RegularExpressions.Match).Select(Function(R) CDbl(R.Groups(1).Value)).ToArray()
        Assert.InRange(Ohms(1) / Ohms(0), 1.0, 1.3)
        Assert.DoesNotMatch("Inductance Self: +0\.000 ", Report)
        View.CCP("3DCancel")
        WireBondExplorer.My.MyProject.Forms.TierProp.Dispose()
    End Sub

    ' Typed values stay when a later typed line reopens Wire Bond Setup after 3DOK; each accepted
    ' line is logged once as typed, a refused one not; each press of Apply logs one plain line;
    ' Cancel keeps the applied values.
    <Fact>
    Public Sub TypedWireSetupKeptAfterOKAndLogged()
        Dim Dir As String = SavedTwoWireProject("liqtest6")
        Dim View As New V3DFunctions
        If View.WBSUisActive() Then View.CCP("3DCancel")
        IO.Directory.SetCurrentDirectory(WireBondExplorer.Functions.App_Path())
        Vars.VLIQ.SetKmd(WireBondExplorer.My.MyProject.Forms.Main.KMD)
        ReDim WireBondExplorer.CCP.CmdList(0)
        Dim Lines As String() = {"3DBaseLoopHeight=Custom", "3DBaseLoopHeightValue=900", "3DOK", "3DBaseLoopHeight=Bogus", "3DLREstimator"}
        For Each Kmd As String In Lines
            WireBondExplorer.CCP.LogCmd = True
            WireBondExplorer.CCP.RunCCP(Kmd)
        Next
        Assert.Matches("Base Loop Height: +900\.000", IO.File.ReadAllText(Dir & "two_LR.doc"))
        Vars.WBSU.BtonApply.PerformClick()
        Vars.WBSU.BtonApply.PerformClick()
        Assert.Equal(Lines.Where(Function(L) Not L.EndsWith("Bogus")).Concat({"3DApply", "3DApply"}),
                     WireBondExplorer.CCP.CmdList.Where(Function(L) L IsNot Nothing AndAlso L.StartsWith("3D") AndAlso L <> "3DWBSU"))
        ' Opened again while open, the window's applied values stay; after an OK, its close box logs.
        For Each Kmd As String In {"3DBaseLoopHeightValue=700", "3DApply", "3DWBSU", "3DLREstimator"}
            WireBondExplorer.CCP.LogCmd = True
            WireBondExplorer.CCP.RunCCP(Kmd)
        Next
        Assert.Matches("Base Loop Height: +700\.000", IO.File.ReadAllText(Dir & "two_LR.doc"))
        Vars.WBSU.BtonOK.PerformClick()
        WireBondExplorer.CCP.RunCCP("3DWBSU")
        Vars.WBSU.Close()
        Assert.Equal("3DCancel", WireBondExplorer.CCP.CmdList.Last(Function(L) L IsNot Nothing AndAlso L.StartsWith("3D")))
        ' Cancel drops an edit that was not applied.
        WireBondExplorer.CCP.RunCCP("3DWBSU")
        Vars.WBSU.BLHval.Text = "500"
        Vars.WBSU.BtonCancel.PerformClick()
        WireBondExplorer.CCP.RunCCP("3DLREstimator")
        Assert.Matches("Base Loop Height: +700\.000", IO.File.ReadAllText(Dir & "two_LR.doc"))
        WireBondExplorer.My.MyProject.Forms.TierProp.Dispose()
    End Sub

    ' ExportDXF=<file> with the 3D view never drawn: a 3DFACE per pad face, a POLYLINE per wire,
    ' and the stitch labelled with its own pad.
    <Fact>
    Public Sub DXFExportedWithoutTheView()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "liqtest3") & "/"
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllLines(Dir & "3D.liq", {"LIQ_COMPONENT U1", "CompL 1500", "CompW 2000", "CompZ 200", "OffsetZ 0",
            "LIQ_COMPONENT U2", "CompL 1000", "CompW 1000", "CompZ 150", "OffsetZ 200",
            "CBP  1      U1           -900.000           0.000  CBP-NS   60.000   80.000    L    Rectangle    Signal  NETA",
            "CBP  2      U1              0.000         700.000  CBP-NS   80.000   60.000    T    Rectangle    Power   VDD",
            "CBP  1a     U2           -450.000           0.000  CBP-NS   50.000   50.000    L    Rectangle    Signal  NETA",
            "CBP  2a     U2            450.000           0.000  CBP-NS   50.000   50.000    R    Rectangle    Signal  NETB",
            "SBP  1      A1     U1   -1550.000    0.000  SBP-NS   100.000   100.000   0.000  Oval   1     L        -1  NETA",
            "SBP  2      A2     U1       0.000 1300.000  SBP-NS   100.000   100.000   0.000  Oval   1     T        -1  VDD",
            "SBP  1a     B1     U2   -1550.000  300.000  SBP-NS   100.000   100.000   0.000  Oval   1     L        -1  NETA",
            "WB  1       U1   -900.000    0.000   0.000   0.000  A1   -1550.000    0.000   0.000   0.000   200.000   0.000",
            "WB  2       U1      0.000  700.000   0.000   0.000  A2       0.000 1300.000   0.000   0.000   200.000   0.000",
            "WB  1a      U2   -450.000    0.000   0.000   0.000  B1   -1550.000  300.000   0.000   0.000   350.000   0.000",
            "STCH  2a      U2   450.000   0.000   0.000   0.000  2       U1   0.000   700.000   0.000   0.000   350.000   200.000",
            "DAP  Line  -1000.000  -500.000  1000.000  500.000  50.000"})
        Dim View As New V3DFunctions
        Vars.VLIQ.SetKmd(New TextBox)
        Vars.BW = Nothing
        ' Written on a machine whose culture has a decimal comma.
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            View.DoExportDXF(Dir, Dir, 1, "T", Dir & "t.dxf")
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
        Assert.False(IO.File.Exists(Dir & "t.dxf_ENT"))

        Dim Lines As String() = IO.File.ReadAllLines(Dir & "t.dxf")
        Dim Layers As New List(Of String)
        For i As Integer = 0 To Lines.Length - 4
            If Lines(i) = "3DFACE" Or Lines(i) = "POLYLINE" Then Layers.Add(Lines(i) & " " & Lines(i + 4))
        Next
        Assert.Equal(4, Layers.Where(Function(L) L = "3DFACE CBP").Count)
        Assert.Equal(12, Layers.Where(Function(L) L = "3DFACE DIE").Count)
        Assert.Equal(4, Layers.Where(Function(L) L.StartsWith("POLYLINE")).Count)
        Assert.Contains("*WB*  Die: U2  CBP: 2a  Type: Signal  NetName: NETB", Lines)
        Assert.Equal("EOF", Lines.Last)
        Assert.DoesNotContain(Lines, Function(L) Text.RegularExpressions.Regex.IsMatch(L, "^-?\d+,\d+$"))
        ' The rising attach strip keeps its slope: its lowest corner is at its left end.
        Dim Face As Integer = Enumerable.Range(0, Lines.Length - 4).First(Function(i) Lines(i) = "3DFACE" And Lines(i + 4) = "ATTACH")
        Dim Corners = Enumerable.Range(0, 4).Select(Function(c) New PointF(CSng(Lines(Array.IndexOf(Lines, " 1" & c, Face) + 1)), CSng(Lines(Array.IndexOf(Lines, " 2" & c, Face) + 1))))
        Assert.True(Corners.OrderBy(Function(P) P.Y).First().X < 0)
    End Sub

End Class
