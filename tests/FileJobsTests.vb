' The File menu's jobs: each format through the program's own writer and reader, and the slips
' mended on these paths. Two small pin lists (tests/data) make the project; a modal
' dialog (file dialog or message box) is answered by a timer, as a user would.
Imports System.IO
Imports Xunit
Imports WireBondExplorer

Public Class FileJobsTests

    Private Shared ReadOnly O As String = Path.Combine(Path.GetTempPath(), "FileJobsTests") & "/"
    Private Shared ReadOnly Answers As New Queue(Of String)
    Private Shared WithEvents Tm As New Timer With {.Interval = 100}

    Private Shared ReadOnly Property M As Main
        Get
            Return WireBondExplorer.My.MyProject.Forms.Main
        End Get
    End Property

    ''' <summary>
    ''' Answers the next modal window: a path fills a file dialog's name box and presses Open or
    ''' Save, any other answer presses the button of that text.
    ''' </summary>
    Private Shared Sub Tm_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Tm.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not F.Modal Or Answers.Count = 0 Then Continue For
            Dim A As String = Answers.Dequeue()
            If Answers.Count = 0 Then Tm.Stop()
            Dim Cs As List(Of Control) = AllControls(F)
            If A.Contains("/") Then
                Cs.OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = A
                A = If(Cs.OfType(Of Button).Any(Function(b) b.Text = "Save"), "Save", "Open")
            End If
            Cs.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = A).PerformClick()
            Exit For
        Next
    End Sub

    Private Shared Function AllControls(ByVal C As Control) As List(Of Control)
        Dim L As New List(Of Control)
        For Each K As Control In C.Controls
            L.Add(K)
            L.AddRange(AllControls(K))
        Next
        Return L
    End Function

    Private Shared Sub Reply(ByVal ParamArray A() As String)
        For Each S As String In A
            Answers.Enqueue(S)
        Next
        Tm.Start()
    End Sub

    ''' <summary>
    ''' New, then both pin lists through the typed command, tier 1 active, pads 1, 2 (U1) and 1a
    ''' (U2) placed on it as Assign places them, a wire offset and a stitch U1.4 - U2.2a.
    ''' </summary>
    Private Shared Sub TwoDies()
        Program.Start()
        Answers.Clear()
        Tm.Stop()
        If Directory.Exists(O) Then Directory.Delete(O, True)
        Directory.CreateDirectory(O)
        File.Copy(Program.Data() & "dieA.pinlist", O & "dieA.pinlist", True)
        File.Copy(Program.Data() & "dieB.pinlist", O & "dieB.pinlist", True)
        CCP.LogCmd = False
        M.FileNew(False)
        Assert.True(CCP.RunCCP("LoadPinlist=" & O & "dieA.pinlist"))
        Assert.True(CCP.RunCCP("LoadPinlist=" & O & "dieB.pinlist"))
        Assert.True(CCP.RunCCP("TierActive=1 True"))
        Assert.True(CCP.RunCCP("TierOK"))
        For Each i As Integer In {0, 1, 4}
            Vars.Pad(i).sbp.Tier = 0
            Vars.Pad(i).sbp.Edge = Vars.Pad(i).cbp.Edge
            WireBondExplorer.My.MyProject.Forms.Assign.Assign2Tier(i)
        Next
        Vars.Pad(0).wire.cbpXoff = 10000
        ReDim Vars.Stitch(1)
        With Vars.Stitch(0)
            .cbp1Pin = "4" : .cbp1Die = 0 : .cbp1Edg = "B"
            .cbp2Pin = "2a" : .cbp2Die = 1 : .cbp2Edg = "R"
        End With
    End Sub

    ''' <summary>
    ''' Dies, pads, tiers, wires and stitches as text. Pins in upper case: the LIQ reader upper-cases
    ''' its lines. Placed pads add their SBP and wire; Full adds what only the project keeps (origin,
    ''' back bias of the second die, package pins of unplaced pads).
    ''' </summary>
    Private Shared Function Snap(ByVal Full As Boolean) As String
        Dim S As New Text.StringBuilder
        For i As Integer = 0 To UBound(Vars.Project.Die) - 1
            With Vars.Project.Die(i)
                S.AppendLine(String.Join(" ", "Die", .Component, .Part, .H, .W, .T, .Z, If(Full Or i = 0, .BB, ""), If(Full, .Origin, "")))
            End With
        Next
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            With Vars.Pad(i)
                S.Append(String.Join(" ", "Pad", .cbp.dieID, UCase(.cbp.Pin), .cbp.Net, .cbp.Type, .cbp.Edge, .cbp.Rect, .cbp.W, .cbp.H, .cbp.X, .cbp.Y, .sbp.Tier))
                If .sbp.Tier <> -1 Then S.Append(String.Join(" ", "", .cbp.PPin, .sbp.X, .sbp.Y, .sbp.Edge, .wire.cbpXoff, .wire.cbpYoff, .wire.sbpXoff, .wire.sbpYoff))
                If Full Then S.Append(" " & .cbp.PPin)
                S.AppendLine()
            End With
        Next
        For i As Integer = 0 To 3
            With Vars.Project.Tiers(i)
                S.AppendLine(String.Join(" ", "Tier", i, .Active, .Dist, .Style, .Shape, .Bulge, .Type, .PadW, .PadH, .WW, .W2W, .W2P, .P2P, .MaxLen, .MaxAngle))
            End With
        Next
        For i As Integer = 0 To UBound(Vars.Stitch) - 1
            With Vars.Stitch(i)
                S.AppendLine(String.Join(" ", "Stitch", UCase(.cbp1Pin), .cbp1Die, UCase(.cbp2Pin), .cbp2Die))
            End With
        Next
        Return S.ToString()
    End Function

    Private Shared Function LastLogged() As String
        Return CCP.CmdList(UBound(CCP.CmdList) - 1)
    End Function

    <Fact>
    Public Sub ProjectSavedOpenedAndKeptInTheRecentList()
        TwoDies()
        Dim Before As String = Snap(True)
        Vars.Project.Files.NLFiln = O & "two.wrl"
        Assert.True(CCP.RunCCP("SaveProject=" & O & "two.prj"))
        M.FileNew(False)
        Vars.Project.Files.NLFiln = ""
        Assert.True(CCP.RunCCP("LoadProject=" & O & "two.prj"))
        Assert.Equal(Before, Snap(True))
        Assert.Equal(O & "two.prj", Vars.CurrentProject)
        Assert.Equal(O & "two.wrl", Vars.Project.Files.NLFiln)
        ' A bare name with another extension is saved as a project beside the open one.
        Assert.True(CCP.RunCCP("SaveProject=again.txt"))
        Assert.True(File.Exists(O & "again.prj"))
        Assert.True(CCP.RunCCP("LoadProject=" & O & "two.prj"))
        Assert.Equal(O & "two.prj", Vars.Project.Projects(0).Path)
        ' The recent list goes through WBE.ini, as at exit and the next start.
        Functions.SaveINI()
        Vars.Project.Projects(0).Path = ""
        Functions.LoadINI()
        Assert.Equal(O & "two.prj", Vars.Project.Projects(0).Path)
    End Sub

    <Fact>
    Public Sub LiqLongSavedAndLoadedBack()
        TwoDies()
        Dim Before As String = Snap(False)
        Assert.True(CCP.RunCCP("SaveLIQ=" & O & "two.liq"))
        ' A wire or substrate pad line whose pin no pad has is passed over.
        Dim Liq As List(Of String) = File.ReadAllLines(O & "two.liq").ToList()
        For Each Tag As String In {"WB  1 ", "SBP  1 "}
            Dim At As Integer = Liq.FindIndex(Function(L) L.StartsWith(Tag))
            Liq.Insert(At + 1, Liq(At).Replace(Tag, Tag.Replace("1", "ZZ")).Replace("0.000 ", "7.000 "))
        Next
        File.WriteAllLines(O & "two.liq", Liq)
        M.FileNew(False)
        Assert.True(CCP.RunCCP("LoadLIQ=" & O & "two.liq"))
        ' Back bias of die 0 included: its "* Back Bias" line was skipped as a comment.
        Assert.Equal(Before, Snap(False))
        ' Saved again, each wire starts on its die's top (CBPZ): U1 is 200 thick, U2 150 on top of it.
        Assert.True(CCP.RunCCP("SaveLIQ=" & O & "again.liq"))
        Dim CBPZ = File.ReadAllLines(O & "again.liq").Where(Function(L) L.StartsWith("WB ")).Select(Function(L) L.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Reverse().ElementAt(1))
        Assert.Equal({"200.000", "200.000", "350.000"}, CBPZ)
    End Sub

    ' Print to File: the report beside the project gives each die's thickness, and the footprint
    ' with its fractions.
    <Fact>
    Public Sub PrintToFileReportsEachDiesThickness()
        TwoDies()
        Assert.True(CCP.RunCCP("SaveProject=" & O & "two.prj"))
        Vars.PrintMode = Vars.PrintTypeOPTN.FILE_
        M.SaveToFile(1, 100, 2.38, 2.38, 0.00566)
        Dim Line As String = File.ReadAllLines(O & "two.rtf").First(Function(L) L.Contains("Die Thickness"))
        Assert.Matches("Die Thickness \(z\) = 200 +150 ", Line)
        Assert.Contains("Footprint Width   = 2.380 microns", File.ReadAllText(O & "two.rtf"))
    End Sub

    <Fact>
    Public Sub LiqShortExportedAndImported()
        TwoDies()
        ' The short format holds dies and CBPs only: after the import nothing is placed.
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            Vars.Pad(i).sbp.Tier = -1
        Next
        Vars.Project.Tiers(0).Active = False
        ReDim Vars.Stitch(0)
        Dim Before As String = Snap(False)
        Assert.True(CCP.RunCCP("ExportLIQ=" & O & "short.liq TRUE TRUE TRUE FALSE FALSE"))
        Assert.DoesNotContain("[TOOL SETUP]", File.ReadAllText(O & "short.liq"))
        Assert.True(CCP.RunCCP("ImportLIQ=" & O & "short.liq"))
        Assert.Equal(Before, Snap(False))
        Assert.Equal(O & "TEMP.prj", Vars.CurrentProject)
    End Sub

    <Fact>
    Public Sub PinListsSavedPerDieAndLoadedBack()
        TwoDies()
        For i As Integer = 0 To UBound(Vars.Pad) - 1
            Vars.Pad(i).sbp.Tier = -1
        Next
        ReDim Vars.Stitch(0)
        Dim Before As String = Snap(True)
        ' Save > PinList2 (two dies) logs the die 1-based, and the logged line replays.
        Reply(O & "b.pinlist")
        M.DoSavePinList2.PerformClick()
        Assert.Equal("SavePinlist=2 " & O & "b.pinlist", LastLogged())
        Assert.Contains("Component U2", File.ReadAllText(O & "b.pinlist"))
        File.Delete(O & "b.pinlist")
        Assert.True(CCP.RunCCP("SavePinlist=2 " & O & "b.pinlist"))
        Assert.Contains("Component U2", File.ReadAllText(O & "b.pinlist"))
        Assert.True(CCP.RunCCP("SavePinlist=1 " & O & "a.pinlist"))
        Assert.Contains("Component U1", File.ReadAllText(O & "a.pinlist"))
        M.FileNew(False)
        Assert.True(CCP.RunCCP("LoadPinlist=" & O & "a.pinlist"))
        Assert.True(CCP.RunCCP("LoadPinlist=" & O & "b.pinlist"))
        Vars.Project.Tiers(0).Active = True
        Assert.Equal(Before, Snap(True))
        ' A die turned 90 degrees turns every pad alike: 4 at (0, -700) goes to (700, 0).
        Vars.Project.Die(0).Rot = 90000
        Assert.True(CCP.RunCCP("SavePinlist=1 " & O & "turned.pinlist"))
        Assert.Matches("^4 .* 700\.000 +0\.000 ", File.ReadAllLines(O & "turned.pinlist").First(Function(L) L.StartsWith("4 ")))
    End Sub

    <Fact>
    Public Sub DefaultsSavedAndLoadedBack()
        TwoDies()
        Vars.Project.Tiers(2).Dist = 1234000
        Vars.Project.Attach.StylRows = 7
        Vars.Project.Fanout.Effort = 9
        Dim Before As String = Snap(False) & Vars.Project.Attach.StylRows & Vars.Project.Fanout.Effort
        Assert.True(CCP.RunCCP("SaveDefault=" & O & "mine.def"))
        Functions.LoadDefaults()
        Vars.Project.Tiers(0).Active = True
        Assert.Equal(1100000L, Vars.Project.Tiers(2).Dist)
        ' The chosen file's values stay: the built-in defaults were loaded over them.
        Assert.True(CCP.RunCCP("LoadDefault=" & O & "mine.def"))
        Assert.Equal(Before, Snap(False) & Vars.Project.Attach.StylRows & Vars.Project.Fanout.Effort)
    End Sub

    <Fact>
    Public Sub MenuPinListNamesTheProjectAfterTheChosenFile()
        TwoDies()
        M.FileNew(False)
        CCP.FILE_NAME = "/elsewhere/ToolTips.dat"
        Reply(O & "dieA.pinlist")
        M.DoLoadPinList.PerformClick()
        Assert.Equal(O & "dieA.prj", Vars.CurrentProject)
        Assert.Equal(O, Vars.WorkPath)
        Assert.Equal("LoadPinlist=" & O & "dieA.pinlist", LastLogged())
    End Sub

    <Fact>
    Public Sub SaveLiqWithMoreDiesThanPads()
        TwoDies()
        ReDim Vars.Pad(0)
        ReDim Vars.Stitch(0)
        Assert.True(CCP.RunCCP("SaveLIQ=" & O & "nopads.liq"))
        Assert.Contains("LIQ_COMPONENT U2", File.ReadAllText(O & "nopads.liq"))
        ' A stitch whose pads are gone is left out, and the rest of the file is still written.
        ReDim Vars.Stitch(1)
        Vars.Stitch(0).cbp1Pin = "4" : Vars.Stitch(0).cbp2Pin = "2a"
        Assert.True(CCP.RunCCP("SaveLIQ=" & O & "nopads.liq"))
        Assert.Contains("[End LIQ]", File.ReadAllText(O & "nopads.liq"))
    End Sub

    <Fact>
    Public Sub ExportDieToWordWritesUnplacedPads()
        TwoDies()
        Vars.CurrentProject = O & "two.prj"
        ' The stand-in editor returns at once; "Update Database?" is answered No.
        Reply("No")
        Assert.True(CCP.RunCCP("ExportDieToWord"))
        Dim Lines() As String = File.ReadAllLines(O & "CHIPADie.doc")
        Assert.Equal(5, Lines.Length)
        Assert.Contains("Right   Rect   Ground  VSS", Lines(3))
        ' Die -1: the selected pads of every die.
        Vars.Pad(1).cbp.S = True : Vars.Pad(4).cbp.S = True
        Reply("No")
        Assert.True(Functions.ExportDie2Word(-1))
        Assert.Equal(3, File.ReadAllLines(O & "SelectedDie.doc").Length)
    End Sub

    <Fact>
    Public Sub WireBondFilesBesideAPathWithSlashes()
        TwoDies()
        Assert.True(CCP.RunCCP("SaveProject=" & O & "two.prj"))
        Assert.True(M.SaveWireBondFiles(O & "two_LLC.wbp"))
        Assert.Equal("SaveWireBondFiles=" & O & "two", LastLogged())
        Assert.Contains("NETA  -- U2 --", File.ReadAllText(O & "two_CNTR.wbp"))
        Assert.True(File.Exists(O & "two_LLC.wbp"))
        ' "_LLC" inside the name is kept.
        Assert.True(M.SaveWireBondFiles(O & "my_LLCx.wbp"))
        Assert.True(File.Exists(O & "my_LLCx_LLC.wbp"))
    End Sub

    <Fact>
    Public Sub ImportedLiqOffersItsProjectBesideIt()
        TwoDies()
        Assert.True(CCP.RunCCP("ExportLIQ=" & O & "offer.liq TRUE FALSE FALSE FALSE FALSE"))
        ' The Save dialog opens in the LIQ's folder with its name; accepting it saves there.
        Reply(O & "offer.prj")
        Assert.Equal(O & "offer.prj", Functions.SaveTEMPProject(O & "offer.liq"))
        Assert.Equal(O, M.Fsave.InitialDirectory)
        Assert.True(File.Exists(O & "offer.prj"))
    End Sub

    <Fact>
    Public Sub CleanupDeletesOldLogsAndKeepsTheOpenOne()
        TwoDies()
        Dim Old As String = Functions.App_Path() & "01Jan20_0.Log"
        File.WriteAllText(Old, "New" & vbCrLf)
        Dim Open As String = CType(CCP.LogWriter.BaseStream, FileStream).Name
        Reply("Yes")
        M.DoCleanUpKmdFiles.PerformClick()
        Assert.False(File.Exists(Old))
        Assert.True(File.Exists(Open))
        Assert.Equal("0", CCP.LogNumber)
    End Sub

    <Fact>
    Public Sub RestoreDeletesTheSettingsFile()
        TwoDies()
        Dim Ini As String = Functions.App_Path() & "WBE.ini"
        Dim Excel As String = Vars.XPath.ExcelPath, Word As String = Vars.XPath.WordPath
        File.WriteAllLines(Ini, {"LastProjects|two|" & O & "two.prj|||||||", "EXCELPATH|" & Excel, "WORDPATH|" & Word})
        Try
            Reply("Yes")
            M.DoResetToInitialState.PerformClick()
            Assert.Equal("", Vars.Project.Projects(0).Path)
            Assert.DoesNotContain(O & "two.prj", File.ReadAllText(Ini))
            Assert.Equal(0, UBound(Vars.Project.Die))
        Finally
            File.WriteAllLines(Ini, {"EXCELPATH|" & Excel, "WORDPATH|" & Word})
            Functions.LoadINI()
        End Try
    End Sub

End Class
