' The Properties and Tools windows driven through their typed commands, as the command box or a
' script runs them, on a two-die design; and the Options toggles.
Imports System.IO
Imports WireBondExplorer

Public Class ToolsTests

    ' Two dies (U1 with six pads, U2 with two), loaded through the typed command, with Tier 1 made
    ' active through the Defaults window and no pad on a tier yet. A third die's pin list (U3, pins
    ' 1 and 2) is written beside them.
    Private Sub LoadTwoDies()
        Program.Start()
        Dim Dir As String = Path.GetTempPath()
        File.WriteAllLines(Dir & "ToolsA.pinlist", {"COMPONENT U1", "PART CHIPA", "DIE WIDTH 2000",
            "DIE HEIGHT 1500", "DIE THICKNESS 200", "ORIGIN Center", "BACK BIAS GND",
            "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
            "1 80 60 -900 300 A1 Signal NETA", "2 80 60 -900 -300 A2 Signal NETC",
            "3 60 80 0 650 A3 Power VDD", "4 80 60 900 0 A4 Ground VSS",
            "5 60 80 0 -650 A5 Signal NETB", "6 60 80 400 -650 A6 Signal NETB"})
        File.WriteAllLines(Dir & "ToolsB.pinlist", {"COMPONENT U2", "PART CHIPB", "DIE WIDTH 1000",
            "DIE HEIGHT 1000", "DIE THICKNESS 150", "ORIGIN Center", "BACK BIAS NC",
            "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
            "1 50 50 -450 0 B1 Signal NETA", "2 50 50 450 0 B2 Signal NETB"})
        File.WriteAllLines(Dir & "ToolsC.pinlist", {"COMPONENT U3", "PART CHIPC", "DIE WIDTH 800",
            "DIE HEIGHT 800", "DIE THICKNESS 100", "ORIGIN Center", "BACK BIAS NC",
            "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET", "1 50 50 -350 0 C1 Signal NETA", "2 50 50 350 0 C2 Signal NETB"})
        Functions.ClearDB()
        ReDim Vars.Stitch(0)
        Assert.True(Typed("LoadPinList=" & Dir & "ToolsA.pinlist"))
        Assert.True(Typed("LoadPinList=" & Dir & "ToolsB.pinlist"))
        Assert.Equal(8, UBound(Vars.Pad))
        Assert.True(Typed("DefaultLoad=" & Functions.App_Path() & "Default.def"))
        Assert.True(Typed("DefaultTierActive=1 True"))
        Assert.True(Typed("DefaultOK"))
        Assert.True(Vars.Project.Tiers(0).Active)
    End Sub

    Private Function PadOf(ByVal Pin As String) As Vars.padData
        Return Vars.Pad(Array.FindIndex(Vars.Pad, Function(P) P.cbp.Pin = Pin))
    End Function

    ' Pins of both dies on Tier 1 through the Tier Assignment window's typed commands.
    Private Sub AssignAllToTier1()
        Assert.True(Typed("AssignToTier=1 Pin 1 2 3 4 5 6"))
        Assert.True(Typed("AssignDie=U2"))
        Assert.True(Typed("AssignToTier=1 Pin 1a 2a"))
        Assert.True(Typed("AssignOK"))
    End Sub

    ' As the command box runs a line: logging armed, then RunCCP.
    Private Function Typed(ByVal Line As String) As Boolean
        CCP.LogCmd = True
        Return CCP.RunCCP(Line)
    End Function

    Private Function LastLogged() As String
        Return CCP.CmdList(UBound(CCP.CmdList) - 1)
    End Function

    <Fact>
    Public Sub DefaultsApplySaveLoadAndCancel()
        LoadTwoDies()
        Dim Def As String = Path.GetTempPath() & "ToolsTests.def"
        Assert.True(Typed("DefaultTierDistance=1 700"))
        Assert.Equal(500000L, Vars.Project.Tiers(0).Dist)
        Assert.True(Typed("DefaultApply"))
        Assert.Equal(700000L, Vars.Project.Tiers(0).Dist)
        Assert.True(Typed("DefaultSave=" & Def))
        Assert.True(Typed("DefaultTierDistance=1 300"))
        Assert.True(Typed("DefaultCancel"))
        Assert.Equal(700000L, Vars.Project.Tiers(0).Dist)
        Assert.True(Typed("DefaultLoad=" & Functions.App_Path() & "Default.def"))
        Assert.Equal(500000L, Vars.Project.Tiers(0).Dist)
        Assert.True(Typed("DefaultLoad=" & Def))
        Assert.Equal(700000L, Vars.Project.Tiers(0).Dist)
        Assert.True(Typed("DefaultCancel"))
    End Sub

    ' Apply changes the die, and a stitch on a moved die keeps its end on its pad, also with wires
    ' hidden; Cancel leaves it.
    <Fact>
    Public Sub ProjectPropApplyChangesTheDieAndCancelLeavesIt()
        LoadTwoDies()
        Assert.True(Typed("AddStitch=2 1a"))
        Assert.True(Typed("StitchOK"))
        Assert.True(Typed("DieWidth=U1 2600"))
        Assert.True(Typed("ProjectApply"))
        Assert.Equal(2600000L, Vars.Project.Die(0).W)
        Assert.True(Typed("DieX=U2 500"))
        Assert.True(Typed("ProjectApply"))
        Assert.Equal({PadOf("1a").cbp.CX, PadOf("1a").cbp.CY}, {Vars.Stitch(0).cbp2x, Vars.Stitch(0).cbp2Y})
        Assert.True(Typed("Wires=False"))
        Assert.True(Typed("DieX=U2 -500"))
        Assert.True(Typed("ProjectApply"))
        Assert.Equal({PadOf("1a").cbp.CX, PadOf("1a").cbp.CY}, {Vars.Stitch(0).cbp2x, Vars.Stitch(0).cbp2Y})
        Assert.True(Typed("Wires=True"))
        Assert.True(Typed("DieHeight=U2 1200"))
        Assert.True(Typed("ProjectCancel"))
        Assert.Equal(1000000L, Vars.Project.Die(1).H)
        ' A die without a pin list shows none after another die, so Apply gives it none.
        Vars.Project.Die(1).PinList = ""
        Dim PP As ProjectProp = WireBondExplorer.My.MyProject.Forms.ProjectProp
        Assert.True(Typed("ProjectProperties"))
        PP.ComponentList.SelectedIndex = 0
        PP.ComponentList.SelectedIndex = 1
        Assert.True(Typed("ProjectApply"))
        Assert.Equal("", Vars.Project.Die(1).PinList)
        Assert.True(Typed("ProjectCancel"))
    End Sub

    <Fact>
    Public Sub TierPropApplyMovesTheTierAndItsPads()
        LoadTwoDies()
        Assert.True(Typed("AssignToTier=1 Pin 1"))
        Assert.True(Typed("AssignOK"))
        Assert.True(Typed("TierDistance=1 800"))
        Assert.True(Typed("TierApply"))
        Assert.Equal(800000L, Vars.Project.Tiers(0).Dist)
        ' Die edge 1000 + distance 800 + half the SBP width 50.
        Assert.Equal(-1850000L, PadOf("1").sbp.X)
        Assert.True(Typed("TierCancel"))
        ' With no dies the window does not open, and Apply is refused and changes nothing.
        Functions.ClearDB()
        Assert.False(Typed("TierApply"))
        Assert.Equal(800000L, Vars.Project.Tiers(0).Dist)
    End Sub

    ' Delete Component from the window, as its button does after Yes, and typed: the window
    ' stays on the remaining die. A refused name keeps the selected die.
    <Fact>
    Public Sub DeleteComponentRemovesTheDieAndItsPads()
        Dim PP As ProjectProp = WireBondExplorer.My.MyProject.Forms.ProjectProp
        For Each FromWindow As Boolean In {True, False}
            LoadTwoDies()
            If FromWindow Then
                Assert.True(Typed("ProjectProperties"))
                PP.ComponentList.SelectedIndex = 1
                Assert.False(Typed("DeleteComponent=NOPE"))
                Assert.Equal(1, PP.ComponentList.SelectedIndex)
                Assert.True(PP.DeleteComponent())
            Else
                Assert.True(Typed("DeleteComponent=U2"))
            End If
            Assert.Equal(1, UBound(Vars.Project.Die))
            Assert.Equal("U1", Vars.Project.Die(0).Component)
            Assert.Equal(6, UBound(Vars.Pad))
            Assert.True(PP.Visible)
            Assert.Equal("U1", PP.ComponentList.Text)
        Next
        ' With U1 left without pads, deleting U2 keeps U3's pads on U3.
        LoadTwoDies()
        Assert.True(Typed("LoadPinList=" & Path.GetTempPath() & "ToolsC.pinlist"))
        Vars.Pad = Vars.Pad.Where(Function(P, i) i = UBound(Vars.Pad) OrElse P.cbp.dieID <> 0).ToArray()
        Assert.True(Typed("DeleteComponent=U2"))
        Assert.Equal("U3", Vars.Project.Die(1).Component)
        Assert.Equal({1, 1}, Vars.Pad.Take(UBound(Vars.Pad)).Select(Function(P) P.cbp.dieID))
        Assert.True(Typed("ProjectCancel"))
    End Sub

    ' With three dies, deleting U1 keeps the other stitches on U2 and U3; each later delete takes
    ' the stitches of its die, the last one leaves none.
    <Fact>
    Public Sub DeleteComponentRenumbersTheRemainingStitches()
        LoadTwoDies()
        Assert.True(Typed("LoadPinList=" & Path.GetTempPath() & "ToolsC.pinlist"))
        Assert.True(Typed("StitchAutoApply=True"))
        For Each Pair As String In {"1 1b", "1a 2b", "1b 2b"}
            Assert.True(Typed("AddStitch=" & Pair))
        Next
        ' The Stitch Manager stays open through the delete; its pad boxes let go of U1's pad and
        ' its OK brings no stitch of U1 back.
        Dim SM As Stitches = WireBondExplorer.My.MyProject.Forms.Stitches
        SM.Pad1.Text = "1a"
        SM.Pad2.Text = "1"
        Assert.True(Typed("DeleteComponent=U1"))
        Assert.Equal({"", ""}, {SM.Pad1.Text, SM.Pad2.Text})
        Assert.False(SM.AddStitchBton.Enabled)
        Assert.True(Typed("StitchOK"))
        Assert.Equal(2, UBound(Vars.Stitch))
        Assert.Equal({0, 1, 1, 1}, {Vars.Stitch(0).cbp1Die, Vars.Stitch(0).cbp2Die, Vars.Stitch(1).cbp1Die, Vars.Stitch(1).cbp2Die})
        Assert.True(Typed("DeleteComponent=U2"))
        Assert.Equal(1, UBound(Vars.Stitch))
        Assert.Equal("1b", Vars.Stitch(0).cbp1Pin)
        Assert.True(Typed("DeleteComponent=U3"))
        Assert.Equal(0, UBound(Vars.Stitch))
        Assert.Equal(0, UBound(Vars.Project.Die))
        WireBondExplorer.My.MyProject.Forms.ProjectProp.Close()
    End Sub

    <Fact>
    Public Sub AttachApplySetsTheStyleAndCancelKeepsIt()
        LoadTwoDies()
        Assert.True(Typed("AttachStyle=Solid"))
        Assert.True(Typed("AttachApply"))
        Assert.Equal("Solid", Vars.Project.Attach.Styl)
        Assert.True(Typed("AttachStyle=Hatch"))
        Assert.True(Typed("AttachCancel"))
        Assert.Equal("Solid", Vars.Project.Attach.Styl)
    End Sub

    <Fact>
    Public Sub TierAssignmentMovesThePadsToTheTier()
        LoadTwoDies()
        Assert.True(Typed("AssignToTier=1 Pin 1 2"))
        Assert.True(Typed("AssignOK"))
        Assert.Equal(0, PadOf("1").sbp.Tier)
        Assert.Equal(0, PadOf("2").sbp.Tier)
        Assert.Equal(-1, PadOf("3").sbp.Tier)
        Assert.Equal(-1550000L, PadOf("1").sbp.X)
        Assert.Equal(-1550000L, PadOf("2").sbp.X)
    End Sub

    <Fact>
    Public Sub FanoutPlacesEverySBPOnItsTier()
        LoadTwoDies()
        AssignAllToTier1()
        ' Pin 4 and pin 2a start on the same spot of the right edge.
        Assert.Equal(PadOf("4").sbp.Y, PadOf("2a").sbp.Y)
        Vars.Project.Options.DDSound = True
        Assert.True(Typed("FanoutExecute"))
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            With Vars.Pad(i).sbp
                Assert.Equal(0, .Tier)
                Select Case .Edge
                    Case "L" : Assert.Equal(-1550000L, .X)
                    Case "R" : Assert.Equal(1550000L, .X)
                    Case "T" : Assert.Equal(1300000L, .Y)
                    Case "B" : Assert.Equal(-1300000L, .Y)
                End Select
            End With
        Next
        Assert.True(Math.Abs(PadOf("4").sbp.Y - PadOf("2a").sbp.Y) >= 100000)
        Assert.True(Typed("FanoutCancel"))
        ' Untangle on twin dies stacked alike: their pads share their points, so each twin pair
        ' meets after every re-fan. The run still ends.
        Functions.ClearDB()
        For Each C As String In {"U1", "U2"}
            File.WriteAllLines(Path.GetTempPath() & "Twin.pinlist", {"COMPONENT " & C, "PART TWIN", "DIE WIDTH 2000",
                "DIE HEIGHT 1500", "DIE THICKNESS 200", "ORIGIN Center", "BACK BIAS NC", "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
                "1 80 60 -900 300 A1 Signal NETA", "2 80 60 -900 -300 A2 Signal NETC"})
            Assert.True(Typed("LoadPinList=" & Path.GetTempPath() & "Twin.pinlist"))
        Next
        AssignAllToTier1()
        Assert.True(Typed("FanoutUntangle=True"))
        Assert.True(Typed("FanoutExecute"))
        Assert.True(Typed("FanoutCancel"))
    End Sub

    <Fact>
    Public Sub SelectByNetSelectsTheNetsPads()
        LoadTwoDies()
        AssignAllToTier1()
        Assert.True(Typed("SelectBy=SBP"))
        Assert.True(Typed("SelectNet=NETB True"))
        Assert.True(Typed("SelectApply"))
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            Assert.Equal(Vars.Pad(i).cbp.Net = "NETB", Vars.Pad(i).sbp.S)
        Next
        Assert.True(Typed("SelectOK"))
        Assert.Equal("SelectOK", LastLogged())
        ' Cancel is logged once.
        Assert.True(Typed("SelectTool"))
        Assert.True(Typed("SelectCancel"))
        Assert.Equal({"SelectTool", "SelectCancel"}, CCP.CmdList.Skip(UBound(CCP.CmdList) - 2).Take(2))
    End Sub

    ' Three edges and no tier: the SBPs on those edges.
    <Fact>
    Public Sub SelectByThreeEdgesSelectsTheirSBPs()
        LoadTwoDies()
        AssignAllToTier1()
        Assert.True(Typed("SelectBy=SBP"))
        Assert.True(Typed("SelectClear"))
        For Each E As String In {"Left", "Bottom", "Right"}
            Assert.True(Typed("SelectEdge=" & E & " True"))
        Next
        Assert.True(Typed("SelectApply"))
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            Assert.Equal(Vars.Pad(i).sbp.Edge <> "T", Vars.Pad(i).sbp.S)
        Next
        Assert.True(Typed("SelectOK"))
    End Sub

    ' Split deals the pads over the ticked boxes of active tiers only: tiers 3 and 4 are inactive
    ' and their boxes start ticked.
    <Fact>
    Public Sub SplitDealsOverActiveTiersOnly()
        LoadTwoDies()
        Assert.True(Typed("TierActive=2 True"))
        Assert.True(Typed("TierOK"))
        Assert.True(Typed("AssignSplit=1 True"))
        Assert.True(Typed("AssignSplit=2 True"))
        Assert.True(Typed("AssignSelectAll"))
        Assert.True(Typed("AssignSplit"))
        Assert.True(Typed("AssignOK"))
        Dim Tiers As New List(Of Integer)
        For i As Integer = 0 To 5
            Tiers.Add(Vars.Pad(i).sbp.Tier)
        Next
        Assert.Equal({0, 1}, Tiers.Distinct().OrderBy(Function(T) T).ToArray())
    End Sub

    <Fact>
    Public Sub SplitThenJoinRestoresThePad()
        LoadTwoDies()
        Dim Before As Vars.padData = PadOf("1")
        Assert.True(Typed("SplitCBP=1"))
        Assert.Equal(9, UBound(Vars.Pad))
        Assert.True(PadOf("1.1").cbp.Split)
        Assert.True(Typed("JoinCBP=1"))
        Assert.Equal(8, UBound(Vars.Pad))
        Assert.Equal(Before, PadOf("1"))
        Assert.True(Typed("SplitOK"))
    End Sub

    <Fact>
    Public Sub StitchesAddSaveRemoveLoad()
        LoadTwoDies()
        Dim Stch As String = Path.GetTempPath() & "ToolsTests.stch"
        Assert.True(Typed("AddStitch=2 1a"))
        Assert.Equal(1, UBound(Vars.Stitch))
        Assert.True(Typed("SaveStitch=" & Stch))
        Assert.True(Typed("RemoveStitch=*"))
        Assert.Equal(0, UBound(Vars.Stitch))
        Assert.True(Typed("LoadStitch=" & Stch))
        Assert.Equal(1, UBound(Vars.Stitch))
        Assert.Equal("2", Vars.Stitch(0).cbp1Pin)
        Assert.Equal("1a", Vars.Stitch(0).cbp2Pin)
        ' Its logged line replays.
        Assert.True(Typed("StitchAutoApply=False"))
        Assert.True(Typed(LastLogged()))
        WireBondExplorer.My.MyProject.Forms.Stitches.CancelBtonClick()
    End Sub

    ' Save Stitches to File follows the applied stitches: after Add then Apply, and after Add with
    ' Auto Apply.
    <Fact>
    Public Sub StitchSaveEnabledOnceTheStitchIsApplied()
        LoadTwoDies()
        For Each Auto As Boolean In {False, True}
            Assert.True(Typed("StitchAutoApply=" & Auto))
            Assert.True(Typed("AddStitch=2 1a"))
            If Not Auto Then Assert.True(Typed("StitchApply"))
            Assert.True(WireBondExplorer.My.MyProject.Forms.Stitches.SaveStitchBton.Enabled)
            Assert.True(Typed("StitchCancel"))
            ReDim Vars.Stitch(0)
        Next
    End Sub

    ' A script made of logged lines: the Stitch Manager opened, a stitch added and OKed, a zoom step,
    ' the Export LIQ window opened and cancelled.
    <Fact>
    Public Sub LoggedStitchAndZoomLinesRunAgainFromAKmd()
        LoadTwoDies()
        Dim Filn As String = Path.GetTempPath() & "ToolsStitch.kmd"
        File.WriteAllLines(Filn, {"StitchTool", "StitchAutoApply=False", "AddStitch=2 1a", "StitchOK", "Zout",
                                  "ExportLIQTool", "ExportLIQCancel"})
        Dim ZF As Single = Vars.ZF
        ReDim CCP.CmdList(0)
        Assert.True(Typed("Run=" & Filn))
        Assert.Equal(1, UBound(Vars.Stitch))
        Assert.Equal("1a", Vars.Stitch(0).cbp2Pin)
        Assert.Equal(ZF / 2, Vars.ZF)
        Assert.False(WireBondExplorer.My.MyProject.Forms.ExportLIQShort.Visible)
        Assert.DoesNotContain(CCP.CmdList, Function(L) L IsNot Nothing AndAlso L.StartsWith("***ERROR"))
    End Sub

    <Fact>
    Public Sub OptionsToggleTheirFlagCheckMarkAndButton()
        Program.Start()
        Dim M = WireBondExplorer.My.MyProject.Forms.Main
        For Each V As Boolean In {False, True}
            Assert.True(Typed("FillPads=" & V))
            Assert.Equal(V, Vars.Project.Options.DDFill)
            Assert.Equal(V, M.DoFillPads.Checked)
            Assert.Equal(V, M.TbFillPads.Checked)
            Assert.Equal("FillPads=" & V, LastLogged())
        Next
        ' "!" and Enter in the command box runs the last logged line again.
        Vars.Project.Options.DDFill = False
        M.Cmd.Text = "!"
        M.GetType().GetMethod("Cmd_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(M, {M.Cmd, New KeyEventArgs(Keys.Enter)})
        Assert.True(Vars.Project.Options.DDFill)
        ' Tool Tips from the menu item, both ways: the button follows and the tips follow.
        Dim Click = M.GetType().GetMethod("DoToolTips_MouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim Was As Boolean = Vars.Project.Options.DDToolTips
        For Each V As Boolean In {Not Was, Was}
            Click.Invoke(M, {M.DoToolTips, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
            Assert.Equal(V, Vars.Project.Options.DDToolTips)
            Assert.Equal(V, M.DoToolTips.Checked)
            Assert.Equal(V, M.TbToolTips.Checked)
            Assert.Equal(V, M.TsOptions.ShowItemToolTips)
        Next
    End Sub

End Class
