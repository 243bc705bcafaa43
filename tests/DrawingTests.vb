Imports WireBondExplorer
Imports WireBondExplorer.Vars

''' <summary>The main window's drawing and the editing rules, on the two-die pin lists in data/.</summary>
Public Class DrawingTests

    ''' <summary>
    ''' Starts the program, opens a new project without prompting and loads both pin lists. Pad
    ''' keeps an unused last slot, since the loops here stop at UBound - 1, so a UBound of 6 means
    ''' six pads.
    ''' </summary>
    Private Shared Sub LoadTwoDies()
        Program.Start()
        WireBondExplorer.My.MyProject.Forms.Main.FileNew(False)
        Assert.True(CCP.RunCCP("LoadPinlist=" & Program.Data() & "dieA.pinlist"))
        Assert.True(CCP.RunCCP("LoadPinlist=" & Program.Data() & "dieB.pinlist"))
        Assert.Equal(6, UBound(Pad))
    End Sub

    ''' <summary>
    ''' Returns the index of the first pad whose chip pin matches Pin exactly, or -1 if none does.
    ''' </summary>
    Private Shared Function PadOf(ByVal Pin As String) As Integer
        For i As Integer = 0 To UBound(Pad) - 1
            If Pad(i).cbp.Pin = Pin Then Return i
        Next
        Return -1
    End Function

    ' Also with the die attach's corner links shown while no tier is active.
    <Fact>
    Public Sub RefreshAllDrawsPadsAndFillsSelectList()
        LoadTwoDies()
        Assert.True(CCP.RunCCP("SelectCBP=1 2a"))
        Project.Options.DDDieAttach = True
        Project.Attach.Styl = "Solid"
        Project.Attach.RingAttach = "Corner"
        Functions.RefreshAll()
        ' Both typed pins, 1 and 2a, are in the list; it keeps the same spare last slot as Pad.
        Assert.Equal(2, UBound(SelectList))
        For i As Integer = 0 To UBound(Pad) - 1
            Assert.True(Pad(i).cbp.CX <> 0 Or Pad(i).cbp.CY <> 0)
        Next
    End Sub

    <Fact>
    Public Sub DeleteRemovesSelectedChipPads()
        LoadTwoDies()
        Assert.True(CCP.RunCCP("SelectCBP=3"))
        Assert.True(CCP.RunCCP("DeleteSelected"))
        ' One pad fewer: UBound goes from 6 to 5.
        Assert.Equal(5, UBound(Pad))
        Assert.Equal(-1, PadOf("3"))
    End Sub

    <Fact>
    Public Sub MoveShiftsSelectedChipPads()
        LoadTwoDies()
        Dim N As Integer = PadOf("2")
        Dim X As Single = Pad(N).cbp.X, Y As Single = Pad(N).cbp.Y
        Assert.True(CCP.RunCCP("SelectCBP=2"))
        ' The typed offsets are multiplied by 1000 in pad units: 0.100 becomes +100 on X and
        ' -0.050 becomes -50 on Y.
        Assert.True(CCP.RunCCP("Move=(0.100:-0.050)"))
        Assert.Equal(X + 100, Pad(N).cbp.X)
        Assert.Equal(Y - 50, Pad(N).cbp.Y)
    End Sub

    ' The Move-to-tier buttons slide an SBP along its own edge, here the bottom one a drag gave it.
    <Fact>
    Public Sub MoveToTierSlidesSubstratePadsOnTheirEdge()
        LoadTwoDies()
        Assert.True(CCP.RunCCP("TierActive=1 True"))
        Assert.True(CCP.RunCCP("TierActive=2 True"))
        Assert.True(CCP.RunCCP("TierApply"))
        Assert.True(CCP.RunCCP("AssignToTier=1 Pin 1"))
        Assert.True(CCP.RunCCP("AssignOK"))
        Dim N As Integer = PadOf("1")
        ' Tiers are 0-based on pads but 1-based in commands, so "tier 1" is stored as 0.
        Assert.Equal(0, Pad(N).sbp.Tier)
        Pad(N).sbp.Edge = "B"
        Assert.True(CCP.RunCCP("SelectSBP=A1"))
        WireBondExplorer.My.MyProject.Forms.Main.TbTier2.PerformClick()
        Assert.Equal(1, Pad(N).sbp.Tier)
        Assert.Equal("B", Pad(N).sbp.Edge)
        ' The pad slid to tier 2 while keeping its bottom edge, so it lies below die 0's lower
        ' side at -H/2.
        Assert.True(Pad(N).sbp.Y < -Project.Die(0).H / 2)
    End Sub

End Class
