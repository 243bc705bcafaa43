' Handles rubber-band selection of bond pads, wires, stitches and dies, reads attach and fan-out
' settings from the split line in Tmps, and writes the net list with a statistics report. The
' Select routines read the shared drag line (StartX, StartY, EndX, EndY) and the Shift and Ctrl
' flags, then set each item's S flag and a per-kind select-mode flag. SaveWireList calls SortNL to
' build the sorted NLL array, writes the net list while filling NLStats, then calls SaveNLStats.
' SaveNLStats relies on NLStats, NLFiln and NLDateTime having been set by SaveWireList first. Most
' loops stop at UBound - 1, treating the top slot of Pad, Die, Stitch and NLStats as an unused
' spare.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Module Functions
    ''' <summary>
    ''' Copies fields 1 to 9 of Tmps into Project.Attach; field 0 is not read. With no error
    ''' handler, a missing field or failed conversion raises to the caller.
    ''' </summary>
    Private Sub ReadAttachLine()
        Project.Attach.Styl = Tmps(1)
        Project.Attach.StylRows = CVI(Tmps(2))
        Project.Attach.StylCols = CVI(Tmps(3))
        Project.Attach.StylWidth = CVI(Tmps(4))
        Project.Attach.Magin = CVI(Tmps(5))
        Project.Attach.RingAttach = Tmps(6)
        Project.Attach.RingWidth = CVI(Tmps(7))
        Project.Attach.RingCount = CVI(Tmps(8))
        Project.Attach.Ortho = CBool(Tmps(9))
    End Sub

    Private Sub ReadFanOutLine()
        ' Any failure jumps to err_ and returns quietly, so fields already read keep their new
        ' values. For example, if Tmps(11) fails to convert, Clear through OverRun are updated
        ' while Effort onward stay as they were.
        On Error GoTo err_
        Project.Fanout.Clear = CBool(Tmps(1))
        Project.Fanout.Center = CBool(Tmps(2))
        Project.Fanout.Left = CBool(Tmps(3))
        Project.Fanout.Bottom = CBool(Tmps(4))
        Project.Fanout.Right = CBool(Tmps(5))
        Project.Fanout.Top = CBool(Tmps(6))
        Project.Fanout.All = CBool(Tmps(7))
        Project.Fanout.KeepOrder = CBool(Tmps(8))
        Project.Fanout.KeepEdge = CBool(Tmps(9))
        Project.Fanout.OverRun = CInt(Tmps(10))
        Project.Fanout.Effort = CInt(Tmps(11))
        Project.Fanout.PushPull = CBool(Tmps(12))
        Project.Fanout.Precision = CInt(Tmps(13))
        Project.Fanout.KeepGroups = CBool(Tmps(14))
        Project.Fanout.CKDRC = CBool(Tmps(15))
        Project.Fanout.Untangle = CBool(Tmps(16))
err_:
    End Sub

    ''' <summary>
    ''' Marks the SBPs of pads lying strictly inside the drag box. Shift selects, Ctrl toggles, and
    ''' with neither held only SBPSelectMode is set.
    ''' </summary>
    Public Sub SelectSBP()
        Dim x1 As Single, y1, x2, y2 As Single
        Dim N As Integer
        x1 = StartX
        y1 = StartY
        x2 = EndX
        y2 = EndY
        ' Normalises the box so x1 is the smaller X and y1 the larger Y. For example, Start (5,2)
        ' and End (1,8) give x1=1, x2=5, y1=8, y2=2, and a pad at X=3000, Y=4000 tests as (3,4),
        ' which is inside.
        If StartX > EndX Then
            x1 = EndX
            x2 = StartX
        End If
        If StartY < EndY Then
            y1 = EndY
            y2 = StartY
        End If
        For N = 0 To UBound(Pad) - 1
            ' A tier of -1 marks a pad with no SBP, so it is never selected.
            If Pad(N).sbp.Tier = -1 Then Continue For
            If Pad(N).sbp.X / 1000 > x1 And Pad(N).sbp.X / 1000 < x2 And Pad(N).sbp.Y / 1000 < y1 And Pad(N).sbp.Y / 1000 > y2 Then
                If Shift Then
                    Pad(N).sbp.S = True
                Else
                    If Ctrl Then
                        Pad(N).sbp.S = Not Pad(N).sbp.S
                    End If
                End If
                SBPSelectMode = True
            End If
        Next N
    End Sub

    ''' <summary>
    ''' Works like SelectSBP but on each pad's CBP, with no tier filter.
    ''' </summary>
    Public Sub SelectCBP()
        Dim x1 As Single, y1, x2, y2 As Single
        Dim N As Integer
        x1 = StartX
        y1 = StartY
        x2 = EndX
        y2 = EndY
        If StartX > EndX Then
            x1 = EndX
            x2 = StartX
        End If
        If StartY < EndY Then
            y1 = EndY
            y2 = StartY
        End If
        For N = 0 To UBound(Pad) - 1
            If Pad(N).cbp.X / 1000 > x1 And Pad(N).cbp.X / 1000 < x2 And Pad(N).cbp.Y / 1000 < y1 And Pad(N).cbp.Y / 1000 > y2 Then
                If Shift Then
                    Pad(N).cbp.S = True
                Else
                    If Ctrl Then
                        Pad(N).cbp.S = Not Pad(N).cbp.S
                    End If
                End If
                CBPSelectMode = True
            End If
        Next N
    End Sub

    ''' <summary>
    ''' Selects wires whose CBP-to-SBP segment crosses the drag line. Shift sets the flag, Ctrl
    ''' toggles it, and with neither held nothing changes.
    ''' </summary>
    Public Sub SelectWire()
        Dim N As Integer
        For N = 0 To UBound(Pad) - 1
            If Shift And Intersect(N, True) Then
                Pad(N).wire.S = True
                WireSelectMode = True
            Else
                If Ctrl And Intersect(N, True) Then
                    Pad(N).wire.S = Not Pad(N).wire.S
                    WireSelectMode = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears every die selection. When DDDieOnly is set, it first records the highest previously
    ''' selected index in LastDieSelected.
    ''' </summary>
    Public Sub SelectDie()
        Dim N As Integer
        For N = 0 To UBound(Project.Die) - 1
            If Project.Die(N).S And Project.Options.DDDieOnly Then
                LastDieSelected = N
            End If
            Project.Die(N).S = False
        Next N
        ' Only the first die, by index, whose outline the drag line crosses is selected, and only
        ' while Shift is held.
        If Project.Options.DDDieOnly Then
            For N = 0 To UBound(Project.Die) - 1
                If Shift And DieIntersect(N) Then
                    Project.Die(N).S = True
                    CurrentDieSelected = N
                    DieSelectMode = True
                    Exit For
                End If
            Next N
        End If
    End Sub

    ''' <summary>
    ''' Same Shift-sets and Ctrl-toggles rule as SelectWire, applied to the segment between a
    ''' stitch's two CBP points.
    ''' </summary>
    Public Sub SelectStitch()
        Dim N As Integer
        For N = 0 To UBound(Stitch) - 1
            If Shift And Intersect(N, False) Then
                StitchSelectMode = True
                Stitch(N).S = True
            Else
                If Ctrl And Intersect(N, False) Then
                    Stitch(N).S = Not Stitch(N).S
                    StitchSelectMode = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Parametric segment test between the drag line and either wire N or stitch N. Ua is the
    ''' position along the drag line and Ub the position along the item, and both must lie in 0..1
    ''' with the ends included.
    ''' </summary>
    Public Function Intersect(ByVal N As Integer, ByVal wire As Boolean) As Boolean
        Dim X1, X2, Y1, Y2 As Single
        Dim Denom, Numer1, Numer2, Ua, Ub As Double
        Dim p1, p2, p3, p4 As Double
        If wire Then
            p1 = Pad(N).wire.CBPx
            p2 = Pad(N).wire.CBPy
            p3 = Pad(N).wire.SBPx
            p4 = Pad(N).wire.SBPy
        Else
            p1 = Stitch(N).cbp1x
            p2 = Stitch(N).cbp1Y
            p3 = Stitch(N).cbp2x
            p4 = Stitch(N).cbp2Y
        End If
        X1 = StartX              'Extents of rubber band box  
        Y1 = StartY
        X2 = EndX
        Y2 = EndY
        Denom = (p4 - p2) * (X2 - X1) - (p3 - p1) * (Y2 - Y1)
        Numer1 = (p3 - p1) * (Y1 - p2) - (p4 - p2) * (X1 - p1)
        Numer2 = (X2 - X1) * (Y1 - p2) - (Y2 - Y1) * (X1 - p1)
        ' A zero denominator covers parallel or collinear segments and a zero-length drag, and all
        ' of them count as no hit.
        If Denom = 0 Then
            Return False 'wires are parralel
        End If
        'Wires intersect
        Ua = Numer1 / Denom
        Ub = Numer2 / Denom
        ' For example, drag (0,0)-(2,2) against segment (0,2)-(2,0) gives Denom=-8, Numer1=-4 and
        ' Numer2=-4, so Ua=Ub=0.5 and the test returns True.
        If (Ua >= 0 And Ua <= 1 And Ub >= 0 And Ub <= 1) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Applies the same segment test to the four edges of die N and returns True on the first one
    ''' crossed. A drag line lying wholly inside the die crosses no edge and returns False.
    ''' </summary>
    Public Function DieIntersect(ByVal N As Integer) As Boolean
        Dim X1, X2, Y1, Y2 As Single
        Dim Denom, Numer1, Numer2, Ua, Ub As Double
        Dim p1, p2, p3, p4 As Double
        Dim I As Integer = 0
        X1 = StartX              'Extents of rubber band box  
        X2 = EndX
        Y1 = StartY
        Y2 = EndY
Line_:
        With Project.Die(N)
            p1 = .UL.X
            p2 = .UL.Y
            p3 = .UR.X
            p4 = .UR.Y
            GoTo Cont_
        End With
Line_1:
        With Project.Die(N)
            p1 = .UL.X
            p2 = .UL.Y
            p3 = .LL.X
            p4 = .LL.Y
            GoTo Cont_
        End With
Line_2:
        With Project.Die(N)
            p1 = .LL.X
            p2 = .LL.Y
            p3 = .LR.X
            p4 = .LR.Y
            GoTo Cont_
        End With
Line_3:
        With Project.Die(N)
            p1 = .UR.X
            p2 = .UR.Y
            p3 = .LR.X
            p4 = .LR.Y
        End With
Cont_:

        Denom = (p4 - p2) * (X2 - X1) - (p3 - p1) * (Y2 - Y1)
        Numer1 = (p3 - p1) * (Y1 - p2) - (p4 - p2) * (X1 - p1)
        Numer2 = (X2 - X1) * (Y1 - p2) - (Y2 - Y1) * (X1 - p1)
        If Denom = 0 Then
            GoTo NextEdge_ 'wires are parralel
        End If
        'Wires intersect
        Ua = Numer1 / Denom
        Ub = Numer2 / Denom
        If (Ua >= 0 And Ua <= 1 And Ub >= 0 And Ub <= 1) Then
            Return True
        End If
NextEdge_:
        ' Counts the edge just tested and jumps to the next one; after the fourth miss it returns
        ' False.
        I += 1
        If I = 1 Then GoTo Line_1
        If I = 2 Then GoTo Line_2
        If I = 3 Then GoTo Line_3
        Return False
    End Function

    ''' <summary>
    ''' Writes the net list in a nested-parenthesis format of components, values and nodes. Nodes
    ''' are grouped by net, with SBP added as an extra pseudo-component.
    ''' </summary>
    Public Function SaveWireList(ByVal filn As String) As Boolean
        Dim str As String = ""
        Dim N As Integer
        Dim keepComp As String = ""
        Dim tmp, tmp2 As String
        ' SortNL must run first, because grouping below relies on entries of the same net being
        ' adjacent in NLL.
        SortNL()
        keepComp = ""
        ReDim NLStats(0 To 0)
        CCP.LogCmd = True
        CCP.SaveToLog("SaveWirelist=" & filn)
        Dim sw As New StreamWriter(filn)
        sw.WriteLine("(PATH," & GetName(filn) & "(MAINHIER)")
        sw.WriteLine("(COMPONENTS")
        For N = 0 To UBound(Project.Die) - 1
            sw.WriteLine(Project.Die(N).Component & "," & Project.Die(N).Part)
        Next N
        sw.WriteLine("SBP,SBP")
        sw.WriteLine(")")
        sw.WriteLine("(VALUES")
        For N = 0 To UBound(Project.Die) - 1
            sw.WriteLine(Project.Die(N).Component & ",NONE")
        Next N
        sw.WriteLine("SBP,NONE")
        sw.WriteLine(")")
        sw.WriteLine("(NODES")
        For N = 0 To UBound(NLL)
            ' A new net name closes the previous group and opens another one.
            If NLL(N).Net <> keepComp Then
                If keepComp <> "" Then sw.WriteLine(")")
                keepComp = NLL(N).Net
                sw.WriteLine("(" & NLL(N).Net)
                ' Fills the current top slot of NLStats and then grows the array, so the net being
                ' built always sits at UBound - 1.
                NLStats(UBound(NLStats)).Net = NLL(N).Net
                NLStats(UBound(NLStats)).NodeCount = 0
                ReDim Preserve NLStats(0 To UBound(NLStats) + 1)

            End If
            If NLL(N).Type = "C" Then sw.WriteLine(Project.Die(NLL(N).Die).Component & "," & NLL(N).CBP)
            If NLL(N).Type = "S" Then sw.WriteLine("SBP," & NLL(N).SBP)
            ' Each node overwrites Component and Pin, so for a single-node net they hold that
            ' node, which SaveNLStats later lists.
            NLStats(UBound(NLStats) - 1).Component = Project.Die(NLL(N).Die).Component
            NLStats(UBound(NLStats) - 1).Pin = NLL(N).CBP
            NLStats(UBound(NLStats) - 1).NodeCount += 1
        Next N
        sw.WriteLine(")")
        sw.WriteLine(")")
        ' These three lines close the last net group, the NODES section and the PATH header.
        sw.WriteLine(")," & GetName(filn))
        sw.Close()
        sw.Dispose()
        Project.Files.NLFiln = filn
        Project.Files.NLDateTime = Format(Now, "Short Date") & " " & Format(Now, "Long Time")
        tmp = StripExt(Project.Files.NLFiln)
        ' Drops the last character of StripExt's result and appends _save_netlist.rpt.
        tmp = LeftStr(tmp, Len(tmp) - 1) & "_save_netlist.rpt"
        SaveNLStats(tmp)
        Return True
    End Function

    ''' <summary>
    ''' Writes a text report from NLStats and Project.Die, with counts per part, component and net,
    ''' then lists the nets that have only one node.
    ''' </summary>
    Public Sub SaveNLStats(ByVal filn As String)
        Dim TotalNodes, SingleNodeNets, N As Integer
        Dim sw As StreamWriter
        sw = New StreamWriter(filn)
        sw.WriteLine(StrDup(80, "*"))
        sw.WriteLine("*AsPacker - Ver. " & GetVersion)
        sw.WriteLine("*")
        sw.WriteLine("Work Path - " & StripFiln(filn))
        sw.WriteLine("*")
        sw.WriteLine("Output - Net List Statistics - " & GetName(filn))
        sw.WriteLine("Created - " & Format(Now, "Short Date") & " " & Format(Now, "Long Time"))
        sw.WriteLine("*")
        sw.WriteLine("*Input Net List - " & GetFiln(Project.Files.NLFiln))
        sw.WriteLine("*Created - " & Project.Files.NLDateTime)
        sw.WriteLine("*")
        sw.WriteLine(StrDup(80, "*"))
        sw.WriteLine("")
        ' The UBound count equals the dies listed (0 to UBound - 1) plus the SBP line.
        sw.WriteLine("Total Parts - " & CStr(UBound(Project.Die) + 1))
        For N = 0 To UBound(Project.Die) - 1
            sw.WriteLine("    " & Project.Die(N).Part & " - 1")
        Next N
        sw.WriteLine("    SBP - 1")
        sw.WriteLine("")
        sw.WriteLine("Total Components - " & CStr(UBound(Project.Die) + 1))
        For N = 0 To UBound(Project.Die) - 1
            sw.WriteLine("    " & Project.Die(N).Component & " - " & Project.Die(N).Part)
        Next N
        sw.WriteLine("    SBP - SBP")
        sw.WriteLine("")
        ' The spare top slot of NLStats means UBound equals the number of nets.
        sw.WriteLine("Total Nets - " & CStr(UBound(NLStats)) & "   (nodes)")
        For N = 0 To UBound(NLStats) - 1
            sw.WriteLine("    " & NLStats(N).Net & " (" & NLStats(N).NodeCount & ")")
            TotalNodes += NLStats(N).NodeCount
            If NLStats(N).NodeCount = 1 Then SingleNodeNets += 1
        Next N
        sw.WriteLine("")
        sw.WriteLine("Total Nodes - " & CStr(TotalNodes))
        sw.WriteLine("")
        sw.WriteLine("Single Node Nets - " & CStr(SingleNodeNets))
        For N = 0 To UBound(NLStats) - 1
            If NLStats(N).NodeCount = 1 Then
                sw.WriteLine(NLStats(N).Net & " - " & NLStats(N).Component & "." & NLStats(N).Pin)
            End If
        Next N
        sw.Close()
        sw.Dispose()
    End Sub

    ''' <summary>
    ''' Builds NLL in net order. Each pad adds a C entry and, when it has an SBP, also an S entry.
    ''' The sort key is a fixed-width string: padded net, 3-digit die ID, 4-digit pin, 4-digit pad
    ''' index and the type letter.
    ''' </summary>
    Public Sub SortNL()
        Dim n, n1 As Integer
        Dim p1, l As Integer
        Dim s1, s2 As String
        Dim Arr() As String
        Dim cn As Integer
        n = 0
        n1 = 0
        s1 = ""
        s2 = ""
        l = 0
        Dim cid, spin As String
        Dim tS, tT As String
        ReDim Arr(0 To 0)
        ReDim TmpNL(0 To 0)
        For n = 0 To UBound(Pad) - 1
            s1 = ""
            s2 = ""
            TmpNL(UBound(TmpNL)).Net = PadString(Pad(n).cbp.Net)
            TmpNL(UBound(TmpNL)).ID = RightStr("000" & Pad(n).cbp.dieID, 3)
            TmpNL(UBound(TmpNL)).Pin = RightStr("0000" & Pad(n).cbp.Pin, 4)
            TmpNL(UBound(TmpNL)).Index = RightStr("0000" & n, 4)
            TmpNL(UBound(TmpNL)).Type = "C"
            If Len(TmpNL(UBound(TmpNL)).Net) > l Then l = Len(TmpNL(UBound(TmpNL)).Net)
            ReDim Preserve TmpNL(0 To UBound(TmpNL) + 1)
            ' The S entry shares the pad's net and index, but its ID is "SBP" and its pin is PPin.
            If Pad(n).sbp.Tier <> -1 Then
                TmpNL(UBound(TmpNL)).Net = PadString(Pad(n).cbp.Net)
                TmpNL(UBound(TmpNL)).ID = "SBP"
                TmpNL(UBound(TmpNL)).Pin = RightStr("0000" & Pad(n).cbp.PPin, 4)
                TmpNL(UBound(TmpNL)).Index = RightStr("0000" & n, 4)
                TmpNL(UBound(TmpNL)).Type = "S"
                If Len(TmpNL(UBound(TmpNL)).Net) > l Then l = Len(TmpNL(UBound(TmpNL)).Net)
                ReDim Preserve TmpNL(0 To UBound(TmpNL) + 1)
            End If
        Next n
        For n1 = 0 To UBound(TmpNL) - 1
            cn = l - Len(TmpNL(n1).Net)
            ' Right-pads every net to the longest length l, so the fields that follow line up and
            ' the sort compares net first.
            TmpNL(n1).Net = TmpNL(n1).Net & StrDup(cn, " ")
            s1 = TmpNL(n1).Net & TmpNL(n1).ID & TmpNL(n1).Pin & TmpNL(n1).Index & TmpNL(n1).Type
            Arr(UBound(Arr)) = s1
            ReDim Preserve Arr(0 To UBound(Arr) + 1)
        Next n1
        ReDim Preserve Arr(0 To UBound(Arr) - 1)
        ' Array.Sort orders the keys as plain strings, so die ID, pin and index only break ties
        ' within one net.
        Array.Sort(Arr)
        ReDim NLL(0 To UBound(Arr))
        For n1 = 0 To UBound(Arr)
            ' The last five characters are the index and the type, and the first four of those
            ' give the pad index back. For example, "...0007C" recovers pad 7. RightStr keeps four
            ' digits, so only indices up to 9999 come back intact.
            cn = CVI(LeftStr(RightStr(Trim(Arr(n1)), 5), 4))
            p1 = cn
            NLL(n1).Die = Pad(cn).cbp.dieID
            NLL(n1).CBP = Pad(cn).cbp.Pin
            NLL(n1).SBP = Pad(cn).cbp.PPin
            ' Net is read from the pad unpadded, so the padding exists only for sorting.
            NLL(n1).Net = Pad(cn).cbp.Net
            NLL(n1).Type = RightStr(Arr(n1), 1)
        Next n1
    End Sub

    ''' <summary>
    ''' Left-pads each run of digits to 8 places so that numbers sort by value. For example, "A1B23"
    ''' becomes "A00000001B00000023", and "N2" sorts before "N10". Longer runs keep only their last
    ''' 8 digits, and an empty string returns empty.
    ''' </summary>
    Private Function PadString(ByVal s As String) As String
        Dim N As Integer
        Dim Str1 As String = ""
        Dim Str2 As String = ""
        N = 0
        For N = 1 To Len(s)
            If Mid(s, N, 1) < "0" Or Mid(s, N, 1) > "9" Then
                If Str1 <> "" Then
                    Str1 = RightStr("00000000" & Str1, 8)
                    Str2 = Str2 & Str1
                    Str1 = ""
                End If
                Str2 = Str2 & Mid(s, N, 1)
            Else
                Str1 = Str1 & Mid(s, N, 1)
            End If
        Next N
        ' Flushes a run of digits that ends the string, which the loop alone never writes.
        If Str1 <> "" Then
            Str1 = RightStr("00000000" & Str1, 8)
            Str2 = Str2 & Str1
            Str1 = ""
        End If
        Return Str2
    End Function

End Module
