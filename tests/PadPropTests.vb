' Drives the PadProp window through the typed commands, as a script or the command box would.
Imports System.IO
Imports Xunit
Imports WireBondExplorer

Public Class PadPropTests

    <Fact>
    Public Sub TypedCBPxThenPadPropApplyMovesTheSelectedPad()
        Dim Filn As String = Path.Combine(Path.GetTempPath(), "PadPropTests.pinlist")
        File.WriteAllLines(Filn, New String() {
            "COMPONENT U1", "PART CHIPA", "DIE WIDTH 2000", "DIE HEIGHT 1500", "DIE THICKNESS 200",
            "ORIGIN Center", "PIN HEIGHT WIDTH X Y PKGPIN TYPE NET",
            "1 80 60 -900 0 A1 Signal NETA",
            "2 80 60 0 700 A2 Power VDD"})
        ReDim Vars.Project.Tiers(3)
        Functions.ClearDB()
        Functions.ReadPinList(Filn)
        Assert.Equal(2, UBound(Vars.Pad))

        ' Pad 0 selected, as the drawing pass records a selected CBP.
        Vars.Pad(0).cbp.S = True
        Vars.CBPSelectMode = True
        ReDim Vars.SelectList(1)
        Vars.SelectList(0).Type = "C"
        Vars.SelectList(0).Indx = 0

        Assert.True(CCP.RunCCP("CBPx=-850.5"))
        ' The command only fills the box; Apply commits it.
        Assert.Equal(-900000L, Vars.Pad(0).cbp.X)
        Assert.True(CCP.RunCCP("PadPropApply"))

        Assert.Equal(-850500L, Vars.Pad(0).cbp.X)
        Assert.Equal(0L, Vars.Pad(0).cbp.Y)
        Assert.Equal(0L, Vars.Pad(1).cbp.X)
        CCP.RunCCP("PadPropCancel")
    End Sub

End Class
