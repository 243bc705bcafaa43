' Computes a fanout for the pads on each side of a die: each pad of a side (all of them, or only
' selected ones) has its sbp point slid along its tier until neighbouring pads and wires meet the
' tier spacing rules, and a text report is built up in FOlog. ExecuteFO drives the run. For each
' enabled side, ExecuteFOEdge loads that side's pads from Pad into FOpad through GetFOEdge, which
' rotates them into one common frame. It splits them into groups with FOBuildGroups and FORegroup,
' then repeatedly centres and spreads each group with FOCenterGroup and FOGroup, and PutFOEdge
' rotates the results back into Pad. The spacing measures FOGetP2P and FOGetP2W and the geometry
' helpers FOSlide2Tier, FORotateSBP and FOSetWirePoints all read and write the shared FOpad, FORG,
' FORad and FOOR state, so GetFOEdge must run before them and PutFOEdge after them. FOpad, TmpPad
' and the LME to TME copies keep one empty spare slot at the end, which is why their loops stop at
' UBound minus one.
Imports System.Math
Imports System
Imports LIQViewer

Module FOFunctions

    ''' <summary>
    ''' One group of neighbouring pads on the current side, held in FORG. GStart and GEnd are
    ''' inclusive FOpad indices. CenterOK, FirstCenter and FM carry the centring state from one pass
    ''' of ExecuteFOEdge to the next. MaxErr, with Pad1 and Pad2, keeps the worst spacing result and
    ''' the pins of the pair that produced it, as written by FOPostCheck.
    ''' </summary>
    Public Structure RG
        Dim GStart As Integer
        Dim GEnd As Integer
        Dim CenterOK As Boolean
        Dim FirstCenter As Boolean
        Dim FM As Boolean
        Dim MaxErr As Single
        Dim Pad1 As String
        Dim Pad2 As String
    End Structure

    ''' <summary>
    ''' Largest absolute wire angle and largest wire length found on one side, each with the cbp.Pin
    ''' of the pad that produced it. GetMaxValues fills MDTmp, and ExecuteFOEdge copies it into
    ''' MDLeft, MDBottom, MDRight or MDTop for the report.
    ''' </summary>
    Public Structure MD
        Dim MaxAngle As Single
        Dim MaxAnglePad As String
        Dim MaxLength As Single
        Dim MaxLengthPad As String
    End Structure

    ''' <summary>
    ''' Record type of the MaxDRC slots; ExecuteFO resets AnglePad and LengthPad to -1 and both
    ''' values to zero before each run.
    ''' </summary>
    Public Structure MM
        Dim AnglePad As Integer
        Dim Angle As Single
        Dim LengthPad As Integer
        Dim Length As Single
    End Structure

    ''' <summary>
    ''' One pad of the side being fanned out. Indx is the pad's slot in Pad, where PutFOEdge writes
    ''' it back. Group is its group number, or -1 until FOBuildGroups assigns one. pad is a copy of
    ''' the Pad record, transformed into the common side frame by GetFOEdge.
    ''' </summary>
    Public Structure FOG
        Dim Indx As Integer
        Dim Group As Integer
        Dim pad As padData
    End Structure

    ''' <summary>
    ''' Progress counters passed on through UpdateFOProg. ExecuteFO sets the maximum to the sum of
    ''' Effort*20+1 over the enabled sides, and ExecuteFOEdge adds one per pass, never going beyond
    ''' the maximum.
    ''' </summary>
    Public FanOutProgValue As Integer = 0
    Public FanOutProgMaximum As Integer = 0

    ''' <summary>
    ''' Report text built up through the run; ExecuteFO shows it in FanOut.Log whether the run ends
    ''' normally or through its error path.
    ''' </summary>
    Public FOlog As String = ""

    Public LeftCentered As Boolean = False
    Public BottomCentered As Boolean = False
    Public RightCentered As Boolean = False
    Public TopCentered As Boolean = False

    ''' <summary>
    ''' One line per angle or length violation found by GetMaxValues; an empty string at the end of
    ''' ExecuteFO selects the "No Errors" ending of the report.
    ''' </summary>
    Public DRCErrors As String = ""

    ''' <summary>
    ''' Four slots, indices 0 to 3, reset at the start of every run.
    ''' </summary>
    Public MaxDRC(3) As MM

    ''' <summary>
    ''' Wire-curve radius per tier for the current side. GetFOEdge loads it from RadTB or RadLR, and
    ''' FOSlide2Tier uses it when a tier's Shape is False.
    ''' </summary>
    Public FORad(3) As Single
    ''' <summary>
    ''' Error trail: each failing helper appends its own name and arguments, so a failed run shows
    ''' the chain of calls that gave up, innermost first.
    ''' </summary>
    Public FOErrMess As String = ""
    ''' <summary>
    ''' Groups of the current side in FOpad order. Unlike FOpad, this array has no spare slot, so
    ''' valid indices run from 0 to UBound(FORG).
    ''' </summary>
    Public FORG() As RG
    ''' <summary>
    ''' Working copy of the current side's pads, rebuilt by each GetFOEdge call. The last slot is
    ''' the empty spare added by ReDim Preserve, so the real pads run from 0 to UBound(FOpad) - 1.
    ''' </summary>
    Public FOpad() As FOG
    ''' <summary>
    ''' Die height and width as seen from the current side. GetFOEdge swaps them for L and R, and
    ''' PutFOEdge swaps them back into Project.Die(0).
    ''' </summary>
    Public FODieW As Long
    Public FODieH As Long
    ''' <summary>
    ''' Per-tier limit on sbp.X in the side frame: the tier's overrun value widened by
    ''' Project.Fanout.OverRun percent. FOGroupRight and FOGroupLeft fail the run when a moved pad
    ''' passes it.
    ''' </summary>
    Public FOOR(3) As Single

    ''' <summary>
    ''' MDTmp collects the maxima of the side in progress; the four side records keep the finished
    ''' results for the summary.
    ''' </summary>
    Public MDTmp As MD
    Public MDLeft As MD
    Public MDBottom As MD
    Public MDRight As MD
    Public MDTop As MD

    Private LCenter As Boolean = False
    Private BCenter As Boolean = False
    Private RCenter As Boolean = False
    Private TCenter As Boolean = False
    ''' <summary>
    ''' Set by GetFOEdge to each pad's tier while it walks the side, so it ends up holding the tier
    ''' of the last pad.
    ''' </summary>
    Private T As Integer
    ''' <summary>
    ''' Group results per side. ExecuteFOEdge copies them from FORG at its end and appends one spare
    ''' slot, so the summary loops stop at UBound - 1. ExecuteFO sets them back to a single slot,
    ''' which marks a side that produced no groups in this run.
    ''' </summary>
    Private LME() As RG
    Private BME() As RG
    Private RME() As RG
    Private TME() As RG

    ''' <summary>
    ''' Runs one complete fanout. It resets the report and maxima state, optionally reassigns edges
    ''' and reorders the pads, then fans out each enabled side inside its untangle loop. Finally it
    ''' writes the group summary, side maxima, DRC lines and run time to FOlog. It returns False,
    ''' with FOErrMess appended to the log, when any step fails. The Execute and ClearFanout buttons
    ''' are disabled for the duration and re-enabled on both exits.
    ''' </summary>
    Public Function ExecuteFO() As Boolean

        On Error GoTo Err

        ' ExecuteFOEdge checks Abort after every pass, so any stale request is cleared before
        ' starting.
        Abort = False
        FanOutInProgress = True
        FanOut.Execute.Enabled = False
        FanOut.ClearFanout.Enabled = False

        FanOutProgValue = 0
        UpdateFOProg()

        Dim Elapsed As TimeSpan
        Dim Tmp As String
        Dim StartTime, EndTime As DateTime

        Dim FON As Integer = 0
        Dim Pass As Integer = 0


        StartTime = Now

        DRCErrors = ""

        ' The side maxima are cleared here; each side that is fanned out replaces its whole record
        ' from MDTmp at the end of ExecuteFOEdge.
        MDLeft.MaxAngle = 0
        MDLeft.MaxAnglePad = ""
        MDLeft.MaxLength = 0
        MDLeft.MaxLengthPad = "'"
        MDRight.MaxAngle = 0
        MDRight.MaxAnglePad = ""
        MDRight.MaxLength = 0
        MDRight.MaxLengthPad = ""
        MDBottom.MaxAngle = 0
        MDBottom.MaxAnglePad = ""
        MDBottom.MaxLength = 0
        MDBottom.MaxLengthPad = ""
        MDTop.MaxAngle = 0
        MDTop.MaxAnglePad = ""
        MDTop.MaxLength = 0
        MDTop.MaxLengthPad = ""


        FOlog = "Fanout Report For " & GetFiln(CurrentProject) & ControlChars.NewLine
        ' The date is written as day, abbreviated month and year with no separators, followed by
        ' the long time pattern.
        FOlog = FOlog & Format(Now(), "ddMMMyyyy") & "  -  " & Format(Now(), "T") & ControlChars.NewLine & ControlChars.NewLine
        FOlog = FOlog & "Setup" & ControlChars.NewLine
        FOlog = FOlog & "    Clear Before Executing = " & Project.Fanout.Clear & ControlChars.NewLine
        FOlog = FOlog & "    Center Groups          = " & Project.Fanout.Center & ControlChars.NewLine

        ' Project.Die keeps a spare slot, so a UBound above 1 means at least two dies; this
        ' matches the single-die early exit in UnTangle.
        If UBound(Project.Die) > 1 Then
            FOlog = FOlog & "    Untangle Wires         = " & Project.Fanout.Untangle & ControlChars.NewLine
        End If

        FOlog = FOlog & "    Keep Groups            = " & Project.Fanout.KeepGroups & ControlChars.NewLine
        FOlog = FOlog & "    Push/Pull              = " & Project.Fanout.PushPull & ControlChars.NewLine
        FOlog = FOlog & "    Untangle               = " & Project.Fanout.Untangle & ControlChars.NewLine
        FOlog = FOlog & "    Fan Left               = " & Project.Fanout.Left & ControlChars.NewLine
        FOlog = FOlog & "    Fan Bottom             = " & Project.Fanout.Bottom & ControlChars.NewLine
        FOlog = FOlog & "    Fan Right              = " & Project.Fanout.Right & ControlChars.NewLine
        FOlog = FOlog & "    Fan Top                = " & Project.Fanout.Top & ControlChars.NewLine

        If Project.Fanout.All Then
            FOlog = FOlog & "    Fan All                = " & Project.Fanout.All & ControlChars.NewLine
        Else
            FOlog = FOlog & "    Fan Selected           = " & (Not Project.Fanout.All) & ControlChars.NewLine
        End If

        FOlog = FOlog & "    Keep Order             = " & Project.Fanout.KeepOrder & ControlChars.NewLine
        FOlog = FOlog & "    Keep Edges             = " & Project.Fanout.KeepEdge & ControlChars.NewLine
        FOlog = FOlog & "    Effort                 = " & Project.Fanout.Effort & ControlChars.NewLine
        FOlog = FOlog & "    Over Run               = " & Project.Fanout.OverRun & "%" & ControlChars.NewLine
        FOlog = FOlog & "    Check DRC              = " & Project.Fanout.CKDRC & ControlChars.NewLine & ControlChars.NewLine

        ' TmpPad collects the reordered pads from FOSortPads, so it starts with only its spare
        ' slot.
        ReDim TmpPad(0)

        FOErrMess = ""
        MaxError = 0.0F
        MaxErrorCount = 0

        ' Reset to the spare slot alone, so a side that is not fanned out prints no group lines in
        ' the summary.
        ReDim LME(0)
        ReDim BME(0)
        ReDim RME(0)
        ReDim TME(0)

        For FON = 0 To 3
            MaxDRC(FON).AnglePad = -1
            MaxDRC(FON).Angle = 0.0F
            MaxDRC(FON).LengthPad = -1
            MaxDRC(FON).Length = 0.0F
        Next

        ' Without KeepEdge, every pad on die 0 gets its cbp.Edge recomputed from its position
        ' before the sort below uses it.
        If Not Project.Fanout.KeepEdge Then
            If Not FOAssignEdge(0) Then
                GoTo Err
            End If
        End If

        ' FOSortPads appends each side's pads to TmpPad in the order L, B, R, T. Pad is replaced
        ' only after all four sorts succeed. Only pads whose cbp.Edge is one of those four letters
        ' are carried into the new Pad.
        If Not Project.Fanout.KeepOrder Then

            If Not FOSortPads("L") Then
                GoTo Err
            End If

            If Not FOSortPads("B") Then
                GoTo Err
            End If

            If Not FOSortPads("R") Then
                GoTo Err

            End If
            If Not FOSortPads("T") Then
                GoTo Err
            End If

            Pad = TmpPad

        End If

        ' Each enabled side is budgeted Effort*20+1 progress steps, the most passes ExecuteFOEdge
        ' can make. LCProgL to LCProgT hold the running total reached when that side is done. For
        ' example, with Effort 2 and only Left and Top enabled, LCProgL = 41, LCProgT = 82 and the
        ' maximum is 82.
        LCProg = 0
        LCProgL = 0
        LCProgB = 0
        LCProgR = 0
        LCProgT = 0

        FanOutProgValue = 0
        UpdateFOProg()

        If Project.Fanout.Left Then
            LCProg = LCProg + Project.Fanout.Effort * 20 + 1
            LCProgL = LCProg
        End If
        If Project.Fanout.Bottom Then
            LCProg = LCProg + Project.Fanout.Effort * 20 + 1
            LCProgB = LCProg
        End If
        If Project.Fanout.Right Then
            LCProg = LCProg + Project.Fanout.Effort * 20 + 1
            LCProgR = LCProg
        End If
        If Project.Fanout.Top Then
            LCProg = LCProg + Project.Fanout.Effort * 20 + 1
            LCProgT = LCProg
        End If

        FanOutProgMaximum = LCProg

        If Project.Fanout.Left Then
            ' ExecuteFOEdge has already written its result to Pad. The edge is then reloaded so
            ' crossing neighbours can be swapped, written back with the swap, and fanned out
            ' again. The loop ends when UnTangle returns False, or after as many swapping passes
            ' as the edge has pads, so a pair that crosses after every re-fan (twin pads of stacked
            ' dies share their CBP point) cannot hold the run. Any failing step abandons the whole
            ' run.
            Pass = 0
            Do
                If Not ExecuteFOEdge("L") Then
                    GoTo Err
                End If

                If Not GetFOEdge("L") Then
                    GoTo Err
                End If

                If Pass = UBound(FOpad) OrElse Not UnTangle() Then
                    Exit Do
                End If

                If Not PutFOEdge("L") Then
                    GoTo Err
                End If
                Pass = Pass + 1
            Loop
            ' Snaps the progress bar to this side's mark, since ExecuteFOEdge may stop early once
            ' the fanout is stable.
            FanOutProgValue = LCProgL
            UpdateFOProg()
        End If

        If Project.Fanout.Bottom Then
            Pass = 0
            Do
                If Not ExecuteFOEdge("B") Then
                    GoTo Err
                End If

                If Not GetFOEdge("B") Then
                    GoTo Err
                End If

                If Pass = UBound(FOpad) OrElse Not UnTangle() Then
                    Exit Do
                End If

                If Not PutFOEdge("B") Then
                    GoTo Err
                End If
                Pass = Pass + 1
            Loop
            FanOutProgValue = LCProgB
            UpdateFOProg()
        End If

        If Project.Fanout.Right Then

            Pass = 0
            Do
                If Not ExecuteFOEdge("R") Then
                    GoTo Err
                End If

                If Not GetFOEdge("R") Then
                    GoTo Err
                End If

                If Pass = UBound(FOpad) OrElse Not UnTangle() Then
                    Exit Do
                End If

                If Not PutFOEdge("R") Then
                    GoTo Err
                End If
                Pass = Pass + 1
            Loop
            FanOutProgValue = LCProgR
            UpdateFOProg()

        End If

        If Project.Fanout.Top Then
            Pass = 0
            Do
                If Not ExecuteFOEdge("T") Then
                    GoTo Err
                End If

                If Not GetFOEdge("T") Then
                    GoTo Err
                End If

                If Pass = UBound(FOpad) OrElse Not UnTangle() Then
                    Exit Do
                End If

                If Not PutFOEdge("T") Then
                    GoTo Err
                End If
                Pass = Pass + 1
            Loop
            FanOutProgValue = LCProgT
            UpdateFOProg()
        End If

        ' For each side, the summary lists every group's MaxErr as stored by FOPostCheck: a
        ' positive value is spare clearance and a negative one is a missed rule. The pin pair that
        ' produced the value follows it.
        FOlog = FOlog & "Fanout Summary" & ControlChars.NewLine
        If UBound(LME) > 0 Then
            FOlog = FOlog & "    MaxError Left" & ControlChars.NewLine

            ' Group numbers here are FORG indices from the last pass of the side, after any
            ' merges; the spare slot is skipped.
            For FON = 0 To UBound(LME) - 1
                If LME(FON).CenterOK Then
                    FOlog = FOlog & "        Group " & FON & " Centered OK" & ControlChars.NewLine
                End If

                FOlog = FOlog & "        Group " & FON & " = " & Format(Round(LME(FON).MaxErr, 4), "0.0000") & "  (" & LME(FON).Pad1 & ":" & LME(FON).Pad2 & ")" & ControlChars.NewLine
            Next
        End If


        If UBound(BME) > 0 Then
            FOlog = FOlog & "    MaxError Bottom" & ControlChars.NewLine

            For FON = 0 To UBound(BME) - 1
                If BME(FON).CenterOK Then
                    FOlog = FOlog & "        Group " & FON & " Centered OK" & ControlChars.NewLine
                End If

                FOlog = FOlog & "        Group " & FON & " = " & Format(Round(BME(FON).MaxErr, 4), "0.0000") & "  (" & BME(FON).Pad1 & ":" & BME(FON).Pad2 & ")" & ControlChars.NewLine
            Next
        End If

        If UBound(RME) > 0 Then
            FOlog = FOlog & "    MaxError Right" & ControlChars.NewLine

            For FON = 0 To UBound(RME) - 1
                If RME(FON).CenterOK Then
                    FOlog = FOlog & "        Group " & FON & " Centered OK" & ControlChars.NewLine
                End If

                FOlog = FOlog & "        Group " & FON & " = " & Format(Round(RME(FON).MaxErr, 4), "0.0000") & "  (" & RME(FON).Pad1 & ":" & RME(FON).Pad2 & ")" & ControlChars.NewLine
            Next
        End If

        If UBound(TME) > 0 Then
            FOlog = FOlog & "    MaxError Top" & ControlChars.NewLine

            For FON = 0 To UBound(TME) - 1
                If TME(FON).CenterOK Then
                    FOlog = FOlog & "        Group " & FON & " Centered OK" & ControlChars.NewLine
                End If

                FOlog = FOlog & "        Group " & FON & " = " & Format(Round(TME(FON).MaxErr, 4), "0.0000") & "  (" & TME(FON).Pad1 & ":" & TME(FON).Pad2 & ")" & ControlChars.NewLine
            Next
        End If


        FOlog = FOlog & ControlChars.NewLine

        ' Angle and length come from the side's MD record, written by GetMaxValues.
        If Project.Fanout.Left Then
            FOlog = FOlog & "    Max Left" & ControlChars.NewLine
            FOlog = FOlog & "        Angle  = " & Format(MDLeft.MaxAngle, "0.000") & " Pad " & MDLeft.MaxAnglePad & ControlChars.NewLine
            FOlog = FOlog & "        Length = " & Format(MDLeft.MaxLength, "0.000") & " Pad " & MDLeft.MaxLengthPad & ControlChars.NewLine

        End If

        If Project.Fanout.Bottom Then
            FOlog = FOlog & "    Max Bottom" & ControlChars.NewLine
            FOlog = FOlog & "        Angle  = " & Format(MDBottom.MaxAngle, "0.000") & " Pad " & MDBottom.MaxAnglePad & ControlChars.NewLine
            FOlog = FOlog & "        Length = " & Format(MDBottom.MaxLength, "0.000") & " Pad " & MDBottom.MaxLengthPad & ControlChars.NewLine
        End If

        If Project.Fanout.Right Then
            FOlog = FOlog & "    Max Right" & ControlChars.NewLine
            FOlog = FOlog & "        Angle  = " & Format(MDRight.MaxAngle, "0.000") & " Pad " & MDRight.MaxAnglePad & ControlChars.NewLine
            FOlog = FOlog & "        Length = " & Format(MDRight.MaxLength, "0.000") & " Pad " & MDRight.MaxLengthPad & ControlChars.NewLine
        End If

        If Project.Fanout.Top Then
            FOlog = FOlog & "    Max Top" & ControlChars.NewLine
            FOlog = FOlog & "        Angle  = " & Format(MDTop.MaxAngle, "0.000") & " Pad " & MDTop.MaxAnglePad & ControlChars.NewLine
            FOlog = FOlog & "        Length = " & Format(MDTop.MaxLength, "0.000") & " Pad " & MDTop.MaxLengthPad & ControlChars.NewLine

        End If

        ' DRCErrors is filled only when Check DRC is on, so with it off the report always ends
        ' with "No Errors".
        If DRCErrors = "" Then

            FOlog = FOlog + ControlChars.NewLine + "Fanout Completed With No Errors" + ControlChars.NewLine
        Else
            FOlog = FOlog + ControlChars.NewLine + "DRC Errors:" + ControlChars.NewLine
            FOlog = FOlog + DRCErrors + ControlChars.NewLine
            FOlog = FOlog + ControlChars.NewLine + "Fanout Completed With Some Errors" + ControlChars.NewLine
        End If

        EndTime = Now
        Elapsed = EndTime.Subtract(StartTime)

        ' Whole seconds come from TotalSeconds and the fraction from the milliseconds part, so
        ' 2.0345 s is shown as 2.034 Seconds.
        Tmp = CStr(Int(Elapsed.TotalSeconds)) & "." & Format(Elapsed.Milliseconds, "000") & " Seconds"

        FOlog = FOlog & "Run Time = " & Tmp & ControlChars.NewLine

        FanOut.Log.Text = FOlog
        Tmp = GetFiln(CurrentProject)
        ' Builds a report name by replacing the last four characters of the project file name, so
        ' job.prj gives job_fanout.rpt.
        Tmp = LeftStr(Tmp, Len(Tmp) - 4) & "_fanout.rpt"
        TakeSnapshot(True)
        FanOutInProgress = False

        FanOut.Execute.Enabled = True
        FanOut.ClearFanout.Enabled = True

        Return True

' Reached by any failing step. The log gets the accumulated FOErrMess and no summary. Sides
' already written back by PutFOEdge keep their moved pads in Pad.
Err:
        FOlog = FOlog & FOErrMess & ControlChars.NewLine

        FOErrMess = FOErrMess & "Fanout Failed" & ControlChars.NewLine

        FanOut.Log.Text = FOlog

        FanOutInProgress = False

        FanOut.Execute.Enabled = True
        FanOut.ClearFanout.Enabled = True

        Return False

    End Function

    ''' <summary>
    ''' Fans out one side. It loads and groups the side's pads, then repeats a pass over all groups
    ''' (centre, then spread) until the result is stable, the pass budget is spent or Abort is seen.
    ''' Afterwards it saves the groups for the summary, runs FOPostCheck, writes the pads back with
    ''' PutFOEdge and records the side's maxima. Edg is one of L, B, R or T.
    ''' </summary>
    Public Function ExecuteFOEdge(ByVal Edg As String) As Boolean

        On Error GoTo Err

        Dim Count As Integer
        Dim MYD, MD, MDX, TMD As Single
        Dim GN As Integer
        Dim MaxCount As Integer

        Select Case Edg

            Case "L"
                FOlog = FOlog & "Fanout Edge Left" & ControlChars.NewLine
            Case "B"
                FOlog = FOlog & "Fanout Edge Bottom" & ControlChars.NewLine
            Case "R"
                FOlog = FOlog & "Fanout Edge Right" & ControlChars.NewLine
            Case "T"
                FOlog = FOlog & "Fanout Edge Top" & ControlChars.NewLine

        End Select

        Count = 0
        MYD = 0
        MD = 0
        MDX = 0
        TMD = 0

        ' Pass budget: the loop exits once MaxCount drops below zero. Effort 1 therefore allows 21
        ' passes, counting 20 down to -1, which matches the Effort*20+1 progress steps set by
        ' ExecuteFO.
        MaxCount = Project.Fanout.Effort * 20

        MDTmp.MaxAngle = 0
        MDTmp.MaxAnglePad = ""
        MDTmp.MaxLength = 0
        MDTmp.MaxLengthPad = ""

        If Not GetFOEdge(Edg) Then
            GoTo Err
        End If

        ' Groups are first built from spacing or from stored group numbers, then merged wherever
        ' two neighbouring groups are already closer than the rules.
        If Not FOBuildGroups(Edg) Then
            GoTo Err
        End If
        If Not FORegroup(Edg) Then
            GoTo Err
        End If

        ' MaxErr = -1 marks a group not yet measured. FirstCenter lets FOCenterGroup skip moving
        ' on the first call that finds the group within tolerance.
        For GN = 0 To UBound(FORG)

            FORG(GN).CenterOK = False
            FORG(GN).FirstCenter = True
            FORG(GN).FM = False
            FORG(GN).MaxErr = -1
        Next

        ' MaxErrorCount and MaxLastError carry over from group to group and pass to pass, so
        ' stability can be reached partway through a pass. The remaining groups of that pass are
        ' then skipped, and the triggering group's MaxErr is not stored.
        MaxErrorCount = 0
        MaxLastError = 0.0#

        Do

            For GN = 0 To UBound(FORG)

                ' MaxLastError takes the previous group's result, scaled by 1/1000 and rounded to
                ' three places, before MaxError is cleared. FOGroupRight and FOGroupLeft then
                ' raise MaxError to the largest Delta they meet in this group.
                MaxLastError = Math.Round(MaxError / 1000.0F, 3)
                MaxError = 0.0F

                FOlog = FOlog & "    Group " & GN & ControlChars.NewLine

                'find center amount, move pads and set angle to safety rotation angle

                If Not FOCenterGroup(GN) Then
                    GoTo Err
                End If

                'slide pads toward center and determine if they cross another center that is ok

                If Not FOGroup(GN) Then
                    GoTo Err
                End If

                ' The logged value is negated and divided by 1000, giving the same sign convention
                ' and units as the MaxErr values in the summary.
                FOlog = FOlog & "        MaxError = " & Format(-MaxError / 1000.0F, "0.0000") & ControlChars.NewLine

                ' Stability only counts groups that are centred. Three consecutive centred groups
                ' whose rounded MaxError equals the preceding value end the whole loop. Groups
                ' that are not centred neither add to MaxErrorCount nor reset it.
                If FORG(GN).CenterOK Then
                    If Not FORG(GN).FM Then
                        FORG(GN).FM = True
                        FOlog = FOlog & "            Center OK" & ControlChars.NewLine
                    End If

                    If Math.Round(MaxError / 1000.0F, 3) = MaxLastError Then
                        MaxErrorCount = MaxErrorCount + 1
                        If MaxErrorCount = 3 Then
                            FOlog = FOlog & "            Fanout Stable" & ControlChars.NewLine

                            Exit Do
                        End If
                    Else
                        MaxErrorCount = 0
                    End If


                End If

                FORG(GN).MaxErr = MaxError

            Next

            ' Spreading can push groups into each other, so they are merged again after every
            ' pass. FORG may shrink here, and the next pass re-reads UBound(FORG) for that reason.
            If Not FORegroup(Edg) Then
                GoTo Err

            End If

            MaxCount = MaxCount - 1

            If FanOutProgValue < FanOutProgMaximum Then
                FanOutProgValue = FanOutProgValue + 1
                UpdateFOProg()
            End If

            ' An abort returns before PutFOEdge, so this load's moves never reach Pad; ExecuteFO
            ' then takes its error path.
            If Abort Then
                Abort = False
                FanOutInProgress = False

                FanOut.Execute.Enabled = True
                FanOut.ClearFanout.Enabled = True

                Return False

            End If

            If MaxCount < 0 Then
                Exit Do
            End If

        Loop

        ' Each iteration copies FORG into the side's array and appends one empty slot, so the
        ' result is always the groups plus one spare slot, whatever the group count.
        For GN = 0 To UBound(FORG)

            Select Case Edg

                Case "L"
                    LME = FORG
                    ReDim Preserve LME(UBound(LME) + 1)
                Case "B"
                    BME = FORG
                    ReDim Preserve BME(UBound(BME) + 1)
                Case "R"
                    RME = FORG
                    ReDim Preserve RME(UBound(RME) + 1)
                Case "T"
                    TME = FORG
                    ReDim Preserve TME(UBound(TME) + 1)

            End Select
        Next

        ' FOPostCheck writes into LME to TME, so it must follow the copy above. It also overwrites
        ' MaxError.
        FOPostCheck(Edg)

        If Not PutFOEdge(Edg) Then
            GoTo Err
        End If

        ' GetMaxValues reads wire angles and lengths from FOpad, which PutFOEdge does not change,
        ' so running it after the write-back still sees this side's pads.
        GetMaxValues(Edg)

        Select Case Edg

            Case "L"
                MDLeft = MDTmp
                FOlog = FOlog & "Fanout Edge Left Completed" & ControlChars.NewLine & ControlChars.NewLine
            Case "B"
                MDBottom = MDTmp
                FOlog = FOlog & "Fanout Edge Bottom Completed" & ControlChars.NewLine & ControlChars.NewLine
            Case "R"
                MDRight = MDTmp
                FOlog = FOlog & "Fanout Edge Right Completed" & ControlChars.NewLine & ControlChars.NewLine
            Case "T"
                MDTop = MDTmp
                FOlog = FOlog & "Fanout Edge Top Completed" & ControlChars.NewLine & ControlChars.NewLine

        End Select

        Return True

' On failure, the partial result is still written back to Pad before the snapshot, so the pads
' keep whatever moves were made before the error.
Err:
        FOErrMess = FOErrMess & "ExecuteFOEdge " & Edg & ControlChars.NewLine

        Call PutFOEdge(Edg)
        TakeSnapshot(True)

        Return False

    End Function

    ''' <summary>
    ''' Returns the pad number of FOpad(P): the part of cbp.Pin before the first '.', or the whole
    ''' pin when it has none. For example, "12.1" and "12.2" both give "12".
    ''' </summary>
    Public Function FOGetPadNo(ByVal P As Integer) As String

        Dim RI As Integer

        RI = InStr(FOpad(P).pad.cbp.Pin, ".")

        If RI > 0 Then
            Return LeftStr(FOpad(P).pad.cbp.Pin, RI - 1)
        Else
            Return FOpad(P).pad.cbp.Pin
        End If


    End Function

    ''' <summary>
    ''' Exchanges the Pad slots of neighbouring side pads whose wires cross, and returns True only
    ''' if at least one exchange was made. It returns False without looking when there is a single
    ''' die (the die list then holds one entry plus its spare slot) or when Untangle is off.
    ''' </summary>
    Public Function UnTangle() As Boolean

        If UBound(Project.Die) = 1 Then
            Return False
        End If


        If Not Project.Fanout.Untangle Then
            Return False
        End If

        Dim Group As Integer = 0
        Dim NP As Integer = 0
        Dim NW1 As Integer = 0
        Dim NW2 As Integer = 0
        Dim Sw As Boolean = False


        ' The loop covers every neighbouring pair of real pads; the last pair is UBound - 2 and
        ' UBound - 1.
        For Group = 0 To UBound(FOpad) - 2

            ' Two pads with the same pad number and the same cbpXoff share a bond point, so their
            ' wires meet by construction and are not counted as crossing.
            If FOGetPadNo(Group) = FOGetPadNo(Group + 1) Then
                If FOpad(Group).pad.wire.cbpXoff = FOpad(Group + 1).pad.wire.cbpXoff Then
                    GoTo Skip
                End If
            End If


            ' Exchanging Indx makes PutFOEdge write each record into the other's Pad slot. Because
            ' GetFOEdge reads Pad in index order, the pair comes back in the opposite order on the
            ' next load.
            If FOIntersect(Group, Group + 1) Then
                Sw = True
                NW1 = FOpad(Group).Indx
                NW2 = FOpad(Group + 1).Indx
                FOpad(Group).Indx = NW2
                FOpad(Group + 1).Indx = NW1

                FOlog = FOlog & "Untangle Wires " & FOpad(Group).pad.cbp.Pin & ":" & FOpad(Group + 1).pad.cbp.Pin & ControlChars.NewLine
            End If
Skip:
        Next

        Return Sw

    End Function

    ''' <summary>
    ''' Finds the largest absolute wire angle and the largest wire length among the side's pads and
    ''' stores them, with their pins, in MDTmp. With Check DRC on, only a pad that sets a new
    ''' running maximum is compared against its tier's limit, which is stored in thousandths. Only
    ''' such a pad can add a line to DRCErrors.
    ''' </summary>
    Private Function GetMaxValues(ByVal Edg As String) As Boolean

        Dim MAngle As Single
        Dim MLen As Single
        Dim Tier As Integer
        Dim T As Integer = 0
        Dim PID As Integer = 0
        Dim PinL As String = ""

        ' This T is local to the function and hides the module field of the same name.
        For T = 0 To UBound(FOpad) - 1

            PID = T

            MAngle = Abs(FOpad(PID).pad.wire.A)
            ' MLen holds the running maximum angle at this point, so the comparison below is
            ' between angles.
            MLen = Abs(MDTmp.MaxAngle)
            Tier = FOpad(T).pad.sbp.Tier

            ' PinL is the pin prefixed with four spaces and passed through RightStr with width 4,
            ' which gives the DRC lines a fixed-width pin column.
            PinL = RightStr("    " & FOpad(T).pad.cbp.Pin, 4)

            If MAngle > MLen Then
                MDTmp.MaxAngle = MAngle
                MDTmp.MaxAnglePad = FOpad(T).pad.cbp.Pin

                If Project.Fanout.CKDRC Then
                    ' Example: wire.A = 12.5 against a tier MaxAngle of 10000 gives 12500 > 10000,
                    ' so the line ends "= 12.500 > 10.000".
                    If MAngle * 1000.0F > Project.Tiers(Tier).MaxAngle Then
                        DRCErrors = DRCErrors & "Max Angle  Pad " & PinL & " = " & Format(FOpad(PID).pad.wire.A, "0.000") & " > " & Format(Project.Tiers(Tier).MaxAngle / 1000.0#, "0.000") & ControlChars.NewLine
                    End If
                End If
            End If
            ' Length is compared without Abs because FOSetWirePoints produces it as a square root,
            ' which is never negative.
            If FOpad(PID).pad.wire.L > MDTmp.MaxLength Then
                MDTmp.MaxLength = FOpad(PID).pad.wire.L
                MDTmp.MaxLengthPad = FOpad(T).pad.cbp.Pin

                If Project.Fanout.CKDRC Then
                    If FOpad(PID).pad.wire.L * 1000.0F > Project.Tiers(Tier).MaxLen Then
                        DRCErrors = DRCErrors & "Max Length Pad " & PinL & " = " & Format(FOpad(PID).pad.wire.L, "0.000") & " > " & Format(Project.Tiers(Tier).MaxLen / 1000.0#, "0.000") & ControlChars.NewLine
                    End If
                End If

            End If

        Next T

        Return False

    End Function

    ''' <summary>
    ''' Shifts every sbp of group GN sideways so that the middle of the group's sbp span lines up
    ''' with the middle of its cbp span, then re-seats each pad on its tier. It does nothing when
    ''' centring is off or when the group has fewer than three pads (GEnd - GStart &lt; 2).
    ''' </summary>
    Public Function FOCenterGroup(ByVal GN As Integer) As Boolean

        Dim MinX, MaxX, MinCX, MaxCX As Single
        Dim MP As Integer
        Dim I As Integer = 0
        Dim D As Long
        Dim DM As Long
        Dim CX, CX1, DLTX, RX, DLTXP As Single

        On Error GoTo EndError

        If Not Project.Fanout.Center Then
            Return True
        End If
        If FORG(GN).GEnd - FORG(GN).GStart < 2 Then
            Return True
        End If


        MinX = Single.MaxValue
        MaxX = Single.MinValue
        MinCX = Single.MaxValue
        MaxCX = Single.MinValue
        CX = 0
        CX1 = 0
        DLTX = 0
        DLTXP = 0

        ' Midpoints of the two X ranges. For example, sbp values from 1000 to 5000 and cbp values
        ' from 2500 to 4500 give CX1 = 3000, CX = 3500, DLTX = 500 and DLTXP = 0.5.
        For I = FORG(GN).GStart To FORG(GN).GEnd
            If FOpad(I).pad.sbp.X > MaxX Then
                MaxX = FOpad(I).pad.sbp.X
            End If
            If FOpad(I).pad.sbp.X < MinX Then
                MinX = FOpad(I).pad.sbp.X
            End If
            If FOpad(I).pad.cbp.X > MaxCX Then
                MaxCX = FOpad(I).pad.cbp.X
            End If
            If FOpad(I).pad.cbp.X < MinCX Then
                MinCX = FOpad(I).pad.cbp.X
            End If

        Next

        CX1 = (MaxX + MinX) / 2
        CX = (MaxCX + MinCX) / 2
        DLTX = CX - CX1
        DLTXP = Abs(DLTX / 1000.0F)

        ' Precision 1, 2 and 3 accept offsets below 10, 1 and 0.1 of DLTXP. Inside tolerance, the
        ' first call for a group returns without moving, and a group already CenterOK also
        ' returns. Otherwise CenterOK is set and the small remaining shift is still applied.
        ' Outside tolerance, CenterOK and FM are cleared and the shift is made. Any other
        ' Precision value matches no case and always shifts.
        Select Case Project.Fanout.Precision

            Case 1

                If DLTXP < 10.0F Then

                    If FORG(GN).FirstCenter Then
                        FORG(GN).FirstCenter = False
                        Return True
                    End If

                    If FORG(GN).CenterOK Then
                        Return True
                    End If

                    FORG(GN).CenterOK = True

                Else
                    FORG(GN).CenterOK = False
                    FORG(GN).FM = False
                End If

            Case 2

                If DLTXP < 1.0F Then

                    If FORG(GN).FirstCenter Then
                        FORG(GN).FirstCenter = False
                        Return True
                    End If

                    If FORG(GN).CenterOK Then
                        Return True
                    End If

                    FORG(GN).CenterOK = True

                Else
                    FORG(GN).CenterOK = False
                    FORG(GN).FM = False
                End If

            Case 3

                If DLTXP < 0.1 Then

                    If FORG(GN).FirstCenter Then
                        FORG(GN).FirstCenter = False
                        Return True
                    End If

                    If FORG(GN).CenterOK Then
                        Return True
                    End If

                    FORG(GN).CenterOK = True

                Else
                    FORG(GN).CenterOK = False
                    FORG(GN).FM = False
                End If

        End Select

        ' '/' divides as floating point, and assigning to an Integer rounds half to even. GStart 0
        ' with GEnd 5 gives 2.5, so MP = 2; GStart 0 with GEnd 3 gives 1.5, so MP = 2 as well.
        MP = (FORG(GN).GEnd + FORG(GN).GStart) / 2 'A Pad in the middle of the group

        DM = Project.Tiers(MaxTier).Dist
        D = Project.Tiers(FOpad(MP).pad.sbp.Tier).Dist

        ' The shift is scaled by the middle pad's tier distance over MaxTier's distance. Both are
        ' Long, but '/' divides as Double, so a tier at 2000 measured against 4000 halves DLTX.
        RX = D / DM

        DLTX = DLTX * RX

        For I = FORG(GN).GStart To FORG(GN).GEnd
            ' Each pad moves by the scaled shift times TierR of its own tier. FOSlide2Tier then
            ' puts it back on its tier, and FOSetWirePoints recomputes its wire.
            FOpad(I).pad.sbp.X = FOpad(I).pad.sbp.X + DLTX * TierR(FOpad(I).pad.sbp.Tier)
            Call FOSlide2Tier(I, FOpad(I).pad.sbp.Tier)
            Call FOSetWirePoints(I)
        Next


        Return True

EndError:
        Return False

    End Function

    ''' <summary>
    ''' Final spacing check of each group after the passes. For every neighbouring pair it takes the
    ''' required distance (pad to wire when the tiers differ, pad to pad when they are equal) minus
    ''' the measured distance. If any pair falls short, the group reports the largest shortfall;
    ''' otherwise it reports the most negative value. That value is stored negated, with the pair's
    ''' pins, in the side's LME to TME entry. A one-pad group stores 0 with empty pins.
    ''' </summary>
    Public Sub FOPostCheck(ByVal edg As String)

        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim D As Single = 0.0F
        Dim DD As Single = 0.0F
        Dim Pad1 As String = ""
        Dim Pad2 As String = ""
        Dim MinPad1 As String = ""
        Dim MinPad2 As String = ""
        Dim MaxPad1 As String = ""
        Dim MaxPad2 As String = ""
        Dim P2P As Single = 0.0F

        MaxError = 0.0F
        MinError = 0.0F

        For I = 0 To UBound(FORG)

            MaxError = 0.0F
            MinError = 0.0F

            For J = FORG(I).GStart To FORG(I).GEnd - 1
                ' When tiers differ, the lower-tier pad is measured against the higher-tier pad's
                ' wire, using the lower tier's W2P rule. For example, a rule of 0.05 with 0.047
                ' measured gives D = 0.003, a shortfall; 0.06 measured gives -0.01.
                If FOpad(J).pad.sbp.Tier > FOpad(J + 1).pad.sbp.Tier Then
                    D = FOGetP2W(J + 1, J, True)
                    DD = Project.Tiers(FOpad(J + 1).pad.sbp.Tier).W2P / 1000
                ElseIf FOpad(J).pad.sbp.Tier < FOpad(J + 1).pad.sbp.Tier Then
                    D = FOGetP2W(J, J + 1, False)
                    DD = Project.Tiers(FOpad(J).pad.sbp.Tier).W2P / 1000
                Else
                    D = FOGetP2P(J, J + 1)
                    DD = Project.Tiers(FOpad(J).pad.sbp.Tier).P2P / 1000
                End If

                P2P = D

                D = DD - D


                If D < 0 Then
                    If D < MinError Then
                        MinError = D
                        MinPad1 = FOpad(J).pad.cbp.Pin
                        MinPad2 = FOpad(J + 1).pad.cbp.Pin

                    End If
                Else
                    If D > MaxError Then
                        MaxError = D
                        MaxPad1 = FOpad(J).pad.cbp.Pin
                        MaxPad2 = FOpad(J + 1).pad.cbp.Pin

                    End If
                End If

            Next


            ' Any shortfall takes precedence over spare clearance when choosing what the group
            ' reports.
            If MaxError <> 0.0F Then
                D = MaxError
                Pad1 = MaxPad1
                Pad2 = MaxPad2
            Else
                D = MinError
                Pad1 = MinPad1
                Pad2 = MinPad2
            End If

            Select Case edg

                Case "L"
                    LME(I).MaxErr = -D
                    LME(I).Pad1 = Pad1
                    LME(I).Pad2 = Pad2
                Case "B"
                    BME(I).MaxErr = -D
                    BME(I).Pad1 = Pad1
                    BME(I).Pad2 = Pad2
                Case "R"
                    RME(I).MaxErr = -D
                    RME(I).Pad1 = Pad1
                    RME(I).Pad2 = Pad2
                Case "T"
                    TME(I).MaxErr = -D
                    TME(I).Pad1 = Pad1
                    TME(I).Pad2 = Pad2

            End Select

        Next


    End Sub

    ''' <summary>
    ''' Spreads group GN outward from its middle pad. FOGroupRight works from the middle toward
    ''' GStart and FOGroupLeft from the middle toward GEnd, so the middle pad itself is not moved
    ''' here. For GStart 0 and GEnd 4, MP is 2: the right pass moves pads 1 then 0, and the left
    ''' pass moves pads 3 then 4.
    ''' </summary>
    Public Function FOGroup(ByVal GN As Integer) As Boolean

        On Error GoTo Err

        Dim P As Integer = 0
        Dim GSize As Integer = 0
        Dim MP As Integer = 0

        GSize = FORG(GN).GEnd - FORG(GN).GStart

        MP = (FORG(GN).GEnd + FORG(GN).GStart) / 2

        ' A single pad has no neighbour to be spaced against.
        If GSize = 0 Then
            Return True
        End If

        ' For a two-pad group, half-to-even rounding puts MP on GStart or on GEnd (0 and 1 give 0;
        ' 1 and 2 give 2). That empties one of the two passes below, so the pair first gets an
        ' explicit right pass, which moves GStart.
        If (GSize = 1) AndAlso (Not FOGroupRight(GN, FORG(GN).GEnd, FORG(GN).GStart)) Then

            GoTo Err
        End If
        If Not FOGroupRight(GN, MP, FORG(GN).GStart) Then

            GoTo Err
        End If
        If Not FOGroupLeft(GN, MP, FORG(GN).GEnd) Then

            GoTo Err
        End If
        Return True

Err:
        Return False

    End Function

    ''' <summary>
    ''' Walks the pairs from S down to E+1 (S is at least E) and moves the lower-index pad, RWire-1,
    ''' by +Delta in X. Delta is the required distance minus the measured one, times 1000. A farther
    ''' pad on the same tier, found by FOLookLeft, replaces the pair's Delta when it demands more.
    ''' The function fails with a "Tier Overrun" message when a moved sbp.X passes FOOR for its
    ''' tier.
    ''' </summary>
    Public Function FOGroupRight(ByVal GN As Integer, ByVal S As Integer, ByVal E As Integer) As Boolean

        Dim P As Integer = 0
        Dim RP As Integer = 0
        Dim LP As Integer = 0
        Dim D, DRC, Delta As Single 'in mils
        Dim RPad As Integer = 0
        Dim RWire As Integer = 0
        Dim WRS As Boolean = False
        Dim CenterOK As Boolean = True
        Dim MErr As Single = 0


        For RWire = S To E + 1 Step -1
            ' When tiers differ, the lower-tier pad is measured against the higher-tier pad's wire
            ' with the lower tier's W2P rule; on equal tiers, pad-to-pad distance is used with the
            ' tier's P2P rule.
            If FOpad(RWire).pad.sbp.Tier > FOpad(RWire - 1).pad.sbp.Tier Then
                D = FOGetP2W(RWire - 1, RWire, False)
                DRC = Project.Tiers(FOpad(RWire - 1).pad.sbp.Tier).W2P / 1000
                Delta = (DRC - D) * 1000

                RPad = RWire - 1
                LP = RWire
                WRS = False
                CenterOK = True

            ElseIf FOpad(RWire).pad.sbp.Tier < FOpad(RWire - 1).pad.sbp.Tier Then

                D = FOGetP2W(RWire, RWire - 1, True)
                DRC = Project.Tiers(FOpad(RWire).pad.sbp.Tier).W2P / 1000
                Delta = (DRC - D) * 1000

                RPad = RWire
                LP = RWire - 1
                WRS = True
                CenterOK = True
            Else

                D = FOGetP2P(RWire, RWire - 1)
                DRC = Project.Tiers(FOpad(RWire).pad.sbp.Tier).P2P / 1000
                ' Example: a P2P rule of 50 gives DRC = 0.05. A measured 0.04 gives Delta = 10, so
                ' the pad moves 10 units toward +X; a measured 0.06 gives Delta = -10.
                Delta = (DRC - D) * 1000
                RPad = RWire
                LP = RWire - 1
                WRS = True
                CenterOK = True

            End If

            ' FOLookLeft scans upward from RWire+1 for the first pad on the tier of RWire-1 and
            ' leaves its measurement in LBD. That measurement wins only when its Delta is larger.
            If FOLookLeft(RWire, RWire - 1) Then
                If LBD.Dlta > Delta Then
                    D = LBD.D
                    Delta = LBD.Dlta
                    DRC = LBD.DRC
                    CenterOK = LBD.FanRight
                    RPad = LBD.Pad
                    LP = LBD.Wire
                    WRS = LBD.WRS
                End If

            End If

            ' MaxError keeps the largest Delta met in either pass of the group, whether or not the
            ' pad is then moved.
            If Delta > MaxError Then
                MaxError = Delta
            End If

            ' With PushPull off, a pad is only pushed apart: a pair already farther apart than the
            ' rule (D > DRC) is left in place. With PushPull on, a negative Delta pulls the pad
            ' closer.
            If Not ((Not Project.Fanout.PushPull) And (D > DRC)) Then

                ' Delta is back in the units of the tier rules, which are also the units of sbp.X.
                FOpad(RWire - 1).pad.sbp.X = FOpad(RWire - 1).pad.sbp.X + Delta

                Call FOSlide2Tier(RWire - 1, FOpad(RWire - 1).pad.sbp.Tier)
                Call FOSetWirePoints(RWire - 1)
                ' Overrun is checked after re-seating on the tier, so a pad that fails keeps its
                ' moved position in FOpad.
                If FOpad(RWire - 1).pad.sbp.X > FOOR(FOpad(RWire - 1).pad.sbp.Tier) Then
                    FOErrMess = FOErrMess & "Tier Overrun pad " & FOpad(RWire - 1).pad.cbp.Pin & ControlChars.NewLine
                    Return False
                End If

            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Finds the nearest pad below index S that shares the tier of pad P. It leaves in LBD that
    ''' pad's pad-to-pad distance from P, the tier's P2P rule, the Delta (rule minus distance, times
    ''' 1000) and both indices, with WRS False and FanRight True. When no such pad exists it returns
    ''' False and leaves LBD unchanged.
    ''' </summary>
    Public Function FOLookRight(ByVal S As Integer, ByVal P As Integer) As Boolean

        Dim LP As Integer = 0
        Dim F As Single = 0

        For LP = S - 1 To 0 Step -1

            If (FOpad(P).pad.sbp.Tier = FOpad(LP).pad.sbp.Tier) Then
                LBD.D = FOGetP2P(P, LP)
                LBD.DRC = Project.Tiers(FOpad(P).pad.sbp.Tier).P2P / 1000
                LBD.Dlta = (LBD.DRC - LBD.D) * 1000
                LBD.Pad = LP
                LBD.Wire = P
                LBD.WRS = False
                LBD.FanRight = True
                Return True

            End If

        Next

        Return False

    End Function

    ''' <summary>
    ''' Mirror of FOLookRight: searches upward from S+1 to the last real pad for one on the tier of
    ''' pad P, measuring FOGetP2P(LP, P), with WRS True and FanRight False.
    ''' </summary>
    Public Function FOLookLeft(ByVal S As Integer, ByVal P As Integer) As Boolean

        Dim LP As Integer = 0
        Dim F As Single = 0

        For LP = S + 1 To UBound(FOpad) - 1

            If FOpad(P).pad.sbp.Tier = FOpad(LP).pad.sbp.Tier Then

                LBD.D = FOGetP2P(LP, P)
                LBD.DRC = Project.Tiers(FOpad(LP).pad.sbp.Tier).P2P / 1000
                LBD.Dlta = (LBD.DRC - LBD.D) * 1000
                LBD.Pad = LP
                LBD.Wire = P
                LBD.WRS = True
                LBD.FanRight = False
                Return True

            End If

        Next

        Return False

    End Function


    ''' <summary>
    ''' Mirror of FOGroupRight for the other half of a group. It walks the pairs (P, P+1) from S up
    ''' to E and moves the higher-index pad by -Delta. The same PushPull rule applies. FOLookRight
    ''' supplies the alternative pad, on the tier of P+1, found below P.
    ''' </summary>
    Public Function FOGroupLeft(ByVal GN As Integer, ByVal S As Integer, ByVal E As Integer) As Boolean

        Dim P As Integer = 0
        Dim RP As Integer = 0
        Dim LP As Integer = 0
        Dim D, DRC, Delta As Single 'in mils
        Dim RPad As Integer = 0
        Dim RWire As Integer = 0
        Dim WRS As Boolean = False
        Dim CenterOK As Boolean = True
        Dim MErr As Single = 0


        D = 100000000.0F
        DRC = 0
        Delta = 0
        RPad = 0
        RWire = 0
        WRS = False
        CenterOK = False

        For P = S To E - 1

            If FOpad(P).pad.sbp.Tier > FOpad(P + 1).pad.sbp.Tier Then
                D = FOGetP2W(P + 1, P, True)
                DRC = Project.Tiers(FOpad(P + 1).pad.sbp.Tier).W2P / 1000
                Delta = (DRC - D) * 1000.0F
                RPad = P + 1
                RWire = P
                WRS = True
                CenterOK = False

            ElseIf FOpad(P).pad.sbp.Tier < FOpad(P + 1).pad.sbp.Tier Then
                D = FOGetP2W(P, P + 1, False)
                DRC = Project.Tiers(FOpad(P).pad.sbp.Tier).W2P / 1000
                Delta = (DRC - D) * 1000
                RPad = P
                RWire = P + 1
                WRS = True
                CenterOK = False
            Else
                D = FOGetP2P(P + 1, P)
                DRC = Project.Tiers(FOpad(P).pad.sbp.Tier).P2P / 1000
                Delta = (DRC - D) * 1000
                RPad = P + 1
                RWire = P
                WRS = True
                CenterOK = False
            End If

            ' FOLookRight scans downward from P-1 for the first pad on the tier of P+1.
            If FOLookRight(P, P + 1) Then
                If LBD.Dlta > Delta Then
                    D = LBD.D
                    Delta = LBD.Dlta
                    DRC = LBD.DRC
                    CenterOK = LBD.FanRight
                    RPad = LBD.Pad
                    RWire = LBD.Wire
                    WRS = LBD.WRS
                    CenterOK = LBD.FanRight
                End If
            End If

            If Delta > MaxError Then
                MaxError = Delta
            End If

            If Not ((Not Project.Fanout.PushPull) And (D > DRC)) Then

                FOpad(P + 1).pad.sbp.X = FOpad(P + 1).pad.sbp.X - Delta

                Call FOSlide2Tier(P + 1, FOpad(P + 1).pad.sbp.Tier)
                Call FOSetWirePoints(P + 1)

                ' Higher indices lie toward negative X in the side frame, so the overrun bound
                ' here is the negative of FOOR.
                If FOpad(P + 1).pad.sbp.X < -FOOR(FOpad(P + 1).pad.sbp.Tier) Then
                    FOErrMess = FOErrMess & "Tier Overrun pad " & FOpad(P + 1).pad.cbp.Pin & ControlChars.NewLine
                    Return False
                End If

            End If

        Next

        Return True

    End Function

    ''' <summary>
    ''' Appends the pads whose cbp.Edge is e to TmpPad, ordered by their bond position along that
    ''' side. Each pad becomes a text item in FanOut.SRT: a 36-character key built from the side
    ''' coordinate, shifted by cbpXoff, scaled by 1000 and lifted by a large constant, followed by
    ''' the pad index in 8 characters. The order in which the items are read back sets the TmpPad
    ''' order.
    ''' </summary>
    Public Function FOSortPads(ByVal e As String) As Boolean

        On Error GoTo EndError

        Dim P As Integer = 0
        Dim S As String = ""
        Dim D As Integer = 0

        With FanOut.SRT
            ' The list is emptied for each side, so only this side's items are read back.
            .Items.Clear()

            For P = 0 To UBound(Pad) - 1
                If e = "L" And Pad(P).cbp.Edge = "L" Then
                    ' Left uses Y + cbpXoff, bottom X - cbpXoff, right Y - cbpXoff and top X +
                    ' cbpXoff. The space-padded fixed widths make text comparison of the keys
                    ' follow numeric order, and the index tail keeps equal keys distinct.
                    S = RightStr(Space(36) & Format((Pad(P).cbp.Y + Pad(P).wire.cbpXoff) * 1000 + 100000000000000000, "0"), 36) & RightStr("        " & Format(P, "0"), 8)
                    .Items.Add(S)
                ElseIf e = "B" And Pad(P).cbp.Edge = "B" Then
                    S = RightStr(Space(36) & Format((Pad(P).cbp.X - Pad(P).wire.cbpXoff) * 1000 + 100000000000000000, "0"), 36) & RightStr("        " & Format(P, "0"), 8)
                    .Items.Add(S)
                ElseIf e = "R" And Pad(P).cbp.Edge = "R" Then
                    S = RightStr(Space(36) & Format((Pad(P).cbp.Y - Pad(P).wire.cbpXoff) * 1000 + 100000000000000000, "0"), 36) & RightStr("        " & Format(P, "0"), 8)
                    .Items.Add(S)
                ElseIf e = "T" And Pad(P).cbp.Edge = "T" Then
                    S = RightStr(Space(36) & Format((Pad(P).cbp.X + Pad(P).wire.cbpXoff) * 1000 + 100000000000000000, "0"), 36) & RightStr("        " & Format(P, "0"), 8)
                    .Items.Add(S)
                End If
            Next

            ' With the items in ascending key order, left and top are read back from the last item
            ' and bottom and right from the first. This lists left from top to bottom, bottom from
            ' left to right, right from bottom to top and top from right to left.
            Select Case e
                Case "L"
                    For P = .Items.Count - 1 To 0 Step -1
                        ' The last 8 characters carry the Pad index the item was built from.
                        D = CVI(RightStr(.Items(P).ToString, 8))
                        TmpPad(UBound(TmpPad)) = Pad(D)
                        ReDim Preserve TmpPad(UBound(TmpPad) + 1)
                    Next

                Case "B"
                    For P = 0 To .Items.Count - 1
                        D = CVI(RightStr(.Items(P).ToString, 8))
                        TmpPad(UBound(TmpPad)) = Pad(D)
                        ReDim Preserve TmpPad(UBound(TmpPad) + 1)
                    Next

                Case "R"
                    For P = 0 To .Items.Count - 1
                        D = CVI(RightStr(.Items(P).ToString, 8))
                        TmpPad(UBound(TmpPad)) = Pad(D)
                        ReDim Preserve TmpPad(UBound(TmpPad) + 1)
                    Next

                Case "T"
                    For P = .Items.Count - 1 To 0 Step -1
                        D = CVI(RightStr(.Items(P).ToString, 8))
                        TmpPad(UBound(TmpPad)) = Pad(D)
                        ReDim Preserve TmpPad(UBound(TmpPad) + 1)
                    Next
            End Select

        End With

        Return True


EndError:

        FOErrMess = FOErrMess & "FOSortPads " & e & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Scales a distance D by the ratio of two wire lengths, RWL of pad Pad and LWL of pad Wire.
    ''' When Pad's cbp lies at or above Wire's, LWL first shrinks by LWL*RWX/RWV, where RWX is the
    ''' cbp Y difference /1000 and RWV is Wire's vertical span. Otherwise RWL shrinks in the same
    ''' way using Pad's span, because RWX is then negative. The ratio is LWL/RWL when WRS and
    ''' FanRight agree, and RWL/LWL otherwise. The function returns Single.MinValue when an error is
    ''' raised.
    ''' </summary>
    Public Function FOCalcDlta(ByVal Pad As Integer, ByVal Wire As Integer, ByVal WRS As Boolean, ByVal FanRight As Boolean, ByVal D As Single) As Single

        On Error GoTo EndError

        Dim RWL As Single = FOpad(Pad).pad.wire.L
        Dim LWL As Single = FOpad(Wire).pad.wire.L
        Dim RWX As Single = 0.0F
        Dim LWX As Single = 0.0F
        Dim RWV As Single = 0.0F
        Dim RWVX As Single = 0.0F
        Dim R As Single = 0.0F
        Dim Delta As Single = 0.0F

        ' Example: LWL 2, RWL 1.5, RWX 0.1 and a span of 0.5 give RWVX 0.2 and LWL 1.6. With
        ' agreeing flags, R = 1.6/1.5, so D = 10 becomes about 10.67.
        RWX = (FOpad(Pad).pad.cbp.Y - FOpad(Wire).pad.cbp.Y) / 1000

        If RWX >= 0 Then
            RWV = FOpad(Wire).pad.wire.SBPy - FOpad(Wire).pad.wire.CBPy
            RWVX = RWX / RWV
            LWX = LWL * RWVX
            LWL -= LWX
        Else
            RWV = FOpad(Pad).pad.wire.SBPy - FOpad(Pad).pad.wire.CBPy
            RWVX = RWX / RWV
            LWX = RWL * RWVX
            RWL += LWX
        End If

        ' And binds tighter than Or, so this reads (WRS And FanRight) Or (Not WRS And Not
        ' FanRight).
        If WRS And FanRight Or Not WRS And Not FanRight Then
            R = LWL / RWL
        Else
            R = RWL / LWL
        End If

        Delta = D * R

        Return Delta

EndError:

        FOErrMess = FOErrMess & "FOCalcDlta " & D & " - " & Wire & ControlChars.NewLine

        Return Single.MinValue
    End Function

    ''' <summary>
    ''' Merges neighbouring FORG groups whenever any pad of one group is closer than the rules to
    ''' any pad of the next. After each merge it starts again from the first group, and it ends when
    ''' no neighbouring pair of groups is too close. Measured distances share the /1000 scale of the
    ''' cached rules.
    ''' </summary>
    Public Function FORegroup(ByVal Edg As String) As Boolean

        On Error GoTo EndError

        Dim P2PDist As Single
        Dim P2P() As Single = {0.0F, 0.0F, 0.0F, 0.0F}
        Dim W2PDist As Single
        Dim W2P() As Single = {0.0F, 0.0F, 0.0F, 0.0F}
        Dim Group As Integer
        Dim GStart As Integer
        Dim GEnd As Integer
        Dim I As Integer = 0
        Dim N As Integer = 0

        ' The P2P and W2P rules of tiers 0 to 3 are cached once per call.
        For I = 0 To 3
            P2P(I) = Project.Tiers(I).P2P / 1000
            W2P(I) = Project.Tiers(I).W2P / 1000
        Next

Regroup:
        ' A single group has nothing to merge with.
        If UBound(FORG) = 0 Then
            Return True
        End If

        For Group = 0 To UBound(FORG) - 1


            'start loop for every pad in the tier
            For GStart = FORG(Group).GStart To FORG(Group).GEnd


                'start loop for every pad in the next tier
                For GEnd = FORG(Group + 1).GStart To FORG(Group + 1).GEnd

                    'case wire to wire
                    If FOpad(GStart).pad.sbp.Tier = FOpad(GEnd).pad.sbp.Tier Then
                        P2PDist = FOGetP2P(GEnd, GStart)

                        ' Single.MinValue is the error return of FOGetP2P.
                        If P2PDist = Single.MinValue Then
                            GoTo EndError
                        End If

                        If P2PDist < P2P(FOpad(GStart).pad.sbp.Tier) Then
                            ' The merge works as follows. The next group's pads take this group's
                            ' number, and this group's GEnd grows to cover them. Every later pad's
                            ' Group drops by one, and the later FORG entries shift down. For
                            ' example, groups 0..2, 3..4 and 5..7, with pads 2 and 3 too close,
                            ' become 0..4 and 5..7, with pads 5 to 7 now in group 1.
                            For N = FORG(Group + 1).GStart To FORG(Group + 1).GEnd
                                FOpad(N).Group = Group
                            Next
                            FORG(Group).GEnd = FORG(Group + 1).GEnd
                            For N = (FORG(Group + 1).GEnd + 1) To UBound(FOpad) - 1
                                FOpad(N).Group = FOpad(N).Group - 1
                            Next

                            For N = Group + 1 To UBound(FORG) - 1
                                FORG(N) = FORG(N + 1)
                            Next
                            ReDim Preserve FORG(UBound(FORG) - 1)
                            FOlog = FOlog & "Groups " & Group & " - " & Group + 1 & " Combined" & ControlChars.NewLine

                            ' The merged group has to be centred again, so its centring flags are
                            ' cleared.
                            FORG(Group).CenterOK = False
                            FORG(Group).FM = False

                            ' A For loop fixes its bounds on entry, and those bounds came from the
                            ' FORG that just shrank, so the scan restarts from the top.
                            GoTo Regroup
                        End If

                    Else

                        ' When tiers differ, the lower-tier pad is measured against the
                        ' higher-tier pad's wire with the lower tier's W2P rule.
                        If FOpad(GStart).pad.sbp.Tier > FOpad(GEnd).pad.sbp.Tier Then
                            W2PDist = FOGetP2W(GEnd, GStart, True)
                            If FOGetP2W(GEnd, GStart, True) < W2P(FOpad(GEnd).pad.sbp.Tier) Then
                                For N = FORG(Group + 1).GStart To FORG(Group + 1).GEnd
                                    FOpad(N).Group = Group
                                Next
                                FORG(Group).GEnd = FORG(Group + 1).GEnd
                                For N = (FORG(Group + 1).GEnd + 1) To UBound(FOpad) - 1
                                    FOpad(N).Group = FOpad(N).Group - 1
                                Next
                                For N = Group + 1 To UBound(FORG) - 1
                                    FORG(N) = FORG(N + 1)
                                Next
                                ReDim Preserve FORG(UBound(FORG) - 1)
                                FOlog = FOlog & "Groups " & Group & " - " & Group + 1 & " Combined" & ControlChars.NewLine

                                FORG(Group).CenterOK = False
                                FORG(Group).FM = False

                                GoTo Regroup
                            End If
                        Else
                            W2PDist = FOGetP2W(GStart, GEnd, False)
                            If FOGetP2W(GStart, GEnd, False) < W2P(FOpad(GStart).pad.sbp.Tier) Then
                                For N = FORG(Group + 1).GStart To FORG(Group + 1).GEnd
                                    FOpad(N).Group = Group
                                Next
                                FORG(Group).GEnd = FORG(Group + 1).GEnd
                                For N = (FORG(Group + 1).GEnd + 1) To UBound(FOpad) - 1
                                    FOpad(N).Group = FOpad(N).Group - 1
                                Next
                                For N = Group + 1 To UBound(FORG) - 1
                                    FORG(N) = FORG(N + 1)
                                Next
                                ReDim Preserve FORG(UBound(FORG) - 1)
                                FOlog = FOlog & "Groups " & Group & " - " & Group + 1 & " Combined" & ControlChars.NewLine

                                FORG(Group).CenterOK = False
                                FORG(Group).FM = False

                                GoTo Regroup
                            End If

                        End If
                    End If
                Next
            Next
        Next

        Return True


EndError:

        FOErrMess = FOErrMess & "FORegroup " & Edg & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Splits FOpad into groups in FORG. With KeepGroups, the stored Group numbers are reused.
    ''' Otherwise, or when any pad has Group -1, pads are grouped by spacing: neighbours whose
    ''' facing pad sides are closer than the larger of their two tiers' P2P rules share a group.
    ''' </summary>
    Public Function FOBuildGroups(ByVal Edg As String) As Boolean

        On Error GoTo EndError

        Dim C, E, DX, D1, D2, MinGap As Single
        Dim I As Integer
        Dim N As Integer = 0
        Dim G As Integer = 0


        ReDim FORG(0)
        FORG(0).GStart = 0
        FORG(0).GEnd = 0


        If Project.Fanout.KeepGroups Then
            For I = 0 To UBound(FOpad) - 1

                ' A stored group of -1 on any pad discards the partial result and regroups the
                ' whole side by spacing.
                If FOpad(I).Group = -1 Then
                    ReDim FORG(0)
                    FORG(0).GStart = 0
                    FORG(0).GEnd = 0
                    GoTo NoKeepGroups
                End If

                ' G is the index of the newest FORG entry, and a new entry starts whenever a pad's
                ' Group differs from it. Stored groups 0,0,1,1,1,2 therefore give 0..1, 2..4 and
                ' 5..5.
                If FOpad(I).Group <> G Then

                    FORG(FORG.Count - 1).GEnd = I - 1

                    ReDim Preserve FORG(FORG.Count)
                    G = FORG.Count - 1
                    FORG(FORG.Count - 1).GStart = I

                End If
            Next
            FORG(FORG.Count - 1).GEnd = I - 1

            Return True
        End If

NoKeepGroups:
        ' Pad 0 always opens group 0.
        FOpad(0).Group = 0

        For I = 0 To UBound(FOpad) - 2

            C = FOpad(I).pad.sbp.X / 1000 - Project.Tiers(FOpad(I).pad.sbp.Tier).PadW / 2000
            E = (FOpad(I + 1).pad.sbp.X) / 1000 + Project.Tiers(FOpad(I + 1).pad.sbp.Tier).PadW / 2000
            D1 = Project.Tiers(FOpad(I).pad.sbp.Tier).P2P / 1000
            D2 = Project.Tiers(FOpad(I + 1).pad.sbp.Tier).P2P / 1000

            If D1 > D2 Then
                MinGap = D1
            Else
                MinGap = D2
            End If

            DX = C - E

            If (C - E) < MinGap Then
                FOpad(I + 1).Group = N
                FORG(FORG.Count - 1).GEnd = I
            Else
                FORG(FORG.Count - 1).GEnd = I
                N = N + 1
                FOpad(I + 1).Group = N
                ReDim Preserve FORG(FORG.Count)
                FORG(FORG.Count - 1).GStart = I + 1
                FORG(FORG.Count - 1).GEnd = I + 1
            End If

        Next

        FORG(FORG.Count - 1).GEnd = I

        Return True

EndError:

        FOErrMess = FOErrMess & "FOBuildGroups " & Edg & ControlChars.NewLine
        Return False


    End Function

    ''' <summary>
    ''' Gives each pad of die Die the edge letter of the die side nearest to it. It compares the gap
    ''' between each side of the pad and the matching die side, in /1000 units, and picks the
    ''' strictly smallest. Ties fall back to L when left equals top, B when left equals bottom, R
    ''' when right equals bottom and T when right equals top. Any other tie leaves cbp.Edge
    ''' unchanged.
    ''' </summary>
    Public Function FOAssignEdge(ByVal Die As Integer) As Boolean

        On Error GoTo EndError

        Dim V1, V1L, V2, V2L, PL, PR, PT, PB, DL, DT, DR, DB As Single
        Dim P As Integer

        ' The die is taken as centred on the origin: V1 and V1L are its left and right sides, V2
        ' and V2L its top and bottom.
        V1 = -Project.Die(Die).W / 2000
        V1L = Project.Die(Die).W / 2000
        V2 = Project.Die(Die).H / 2000
        V2L = -Project.Die(Die).H / 2000

        For P = 0 To UBound(Pad) - 1

            If Pad(P).cbp.dieID = Die Then

                PL = Pad(P).cbp.X / 1000 - Pad(P).cbp.W / 2000
                PR = Pad(P).cbp.X / 1000 + Pad(P).cbp.W / 2000
                PT = Pad(P).cbp.Y / 1000 + Pad(P).cbp.H / 2000
                PB = Pad(P).cbp.Y / 1000 - Pad(P).cbp.H / 2000

                ' Example: a die 10000 wide and 8000 high, with a pad at (-4800, 0) that is 100
                ' wide and 200 high, gives DL 0.15, DR 9.75, DT 3.9 and DB 3.9, so the pad goes to
                ' L.
                DL = Abs(V1 - PL)
                DR = Abs(V1L - PR)
                DT = Abs(V2 - PT)
                DB = Abs(V2L - PB)

                If DL < DR And DL < DT And DL < DB Then
                    Pad(P).cbp.Edge = "L"
                ElseIf DB < DR And DB < DT And DB < DL Then
                    Pad(P).cbp.Edge = "B"
                ElseIf DR < DL And DR < DT And DR < DB Then
                    Pad(P).cbp.Edge = "R"
                ElseIf DT < DR And DT < DL And DT < DB Then
                    Pad(P).cbp.Edge = "T"
                Else
                    If DL = DT Then
                        Pad(P).cbp.Edge = "L"
                    ElseIf DL = DB Then
                        Pad(P).cbp.Edge = "B"
                    ElseIf DR = DB Then
                        Pad(P).cbp.Edge = "R"
                    ElseIf DR = DT Then
                        Pad(P).cbp.Edge = "T"
                    End If
                End If

            End If

        Next


        Return True

EndError:
        FOErrMess = FOErrMess & "FOAssignEdge " & Die & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Fills FOpad with the pads of one side, matched on sbp.Edge ignoring case and skipping Tier
    ''' -1, taking all of them or only the selected ones (sbp.S). It then rotates each copy into a
    ''' common frame in which the side faces +Y, the frame of the top side. It also sets the side's
    ''' die dimensions, overrun limits and tier radii. PutFOEdge applies the inverse transform.
    ''' </summary>
    Public Function GetFOEdge(ByVal Edge As String) As Boolean

        On Error GoTo EndError

        Dim FOPP As padData
        Dim P As Integer
        ' FOpad is rebuilt from scratch on every call, so moves not yet written back by PutFOEdge
        ' are discarded.
        ReDim FOpad(0)

        Select Case UCase(Edge)
            Case "T", "B"

                FODieH = Project.Die(0).H
                FODieW = Project.Die(0).W

                For P = 0 To 3
                    ' Overrun per tier is the tier value widened by the OverRun percentage; for
                    ' example, 3000 with 10 percent gives 3300.
                    FOOR(P) = Project.Tiers(P).TORTB + Project.Tiers(P).TORTB * Project.Fanout.OverRun / 100.0F
                Next
            Case "L", "R"

                ' For the left and right sides the die is seen sideways, so width and height trade
                ' places.
                FODieH = Project.Die(0).W
                FODieW = Project.Die(0).H

                For P = 0 To 3
                    FOOR(P) = Project.Tiers(P).TORLR + Project.Tiers(P).TORLR * (Project.Fanout.OverRun / 100)
                Next
            Case Else
        End Select


        For P = 0 To UBound(Pad) - 1

            If UCase(Pad(P).sbp.Edge) = UCase(Edge) And Pad(P).sbp.Tier <> -1 Then

                ' Indx records the Pad slot for the write-back. Group is taken over only when
                ' KeepGroups is set; otherwise -1 tells FOBuildGroups to group by spacing.
                If Project.Fanout.All Then
                    FOpad(UBound(FOpad)).Indx = P
                    If Project.Fanout.KeepGroups Then
                        FOpad(UBound(FOpad)).Group = Pad(P).sbp.Group
                    Else
                        FOpad(UBound(FOpad)).Group = -1
                    End If

                    FOpad(UBound(FOpad)).pad = Pad(P)
                    ReDim Preserve FOpad(UBound(FOpad) + 1)
                Else

                    If Pad(P).sbp.S Then
                        FOpad(UBound(FOpad)).Indx = P
                        If Project.Fanout.KeepGroups Then
                            FOpad(UBound(FOpad)).Group = Pad(P).sbp.Group
                        Else
                            FOpad(UBound(FOpad)).Group = -1
                        End If

                        FOpad(UBound(FOpad)).pad = Pad(P)
                        ReDim Preserve FOpad(UBound(FOpad) + 1)
                    End If

                End If

            End If

        Next

        ' The radii are set inside the pad loop, so a side with no pads leaves FORad as the
        ' previous side set it.
        For P = 0 To UBound(FOpad) - 1

            T = FOpad(P).pad.sbp.Tier
            FOPP = FOpad(P).pad

            Select Case UCase(Edge)

                ' The top side already uses the common frame, so only its radii are set.
                Case "T"
                    FORad(0) = Project.Tiers(0).RadTB
                    FORad(1) = Project.Tiers(1).RadTB
                    FORad(2) = Project.Tiers(2).RadTB
                    FORad(3) = Project.Tiers(3).RadTB

                ' Left side: each point (x, y) becomes (y, -x), a quarter turn clockwise, so (-5,
                ' 1) maps to (1, 5); widths and heights swap. Rot and the wire offsets are kept as
                ' they are.
                Case "L"
                    FORad(0) = Project.Tiers(0).RadLR
                    FORad(1) = Project.Tiers(1).RadLR
                    FORad(2) = Project.Tiers(2).RadLR
                    FORad(3) = Project.Tiers(3).RadLR

                    FOpad(P).pad.cbp.CX = FOPP.cbp.CY
                    FOpad(P).pad.cbp.CY = -FOPP.cbp.CX

                    FOpad(P).pad.cbp.H = FOPP.cbp.W
                    FOpad(P).pad.cbp.W = FOPP.cbp.H

                    FOpad(P).pad.cbp.X = FOPP.cbp.Y
                    FOpad(P).pad.cbp.Y = -FOPP.cbp.X

                    FOpad(P).pad.sbp.EX = FOPP.sbp.EY
                    FOpad(P).pad.sbp.EY = -FOPP.sbp.EX

                    FOpad(P).pad.sbp.SX = FOPP.sbp.SY
                    FOpad(P).pad.sbp.SY = -FOPP.sbp.SX

                    FOpad(P).pad.sbp.Vx1 = FOPP.sbp.Vy1
                    FOpad(P).pad.sbp.Vy1 = -FOPP.sbp.Vx1
                    FOpad(P).pad.sbp.Vx2 = FOPP.sbp.Vy2
                    FOpad(P).pad.sbp.Vy2 = -FOPP.sbp.Vx2
                    FOpad(P).pad.sbp.Vx3 = FOPP.sbp.Vy3
                    FOpad(P).pad.sbp.Vy3 = -FOPP.sbp.Vx3
                    FOpad(P).pad.sbp.Vx4 = FOPP.sbp.Vy4
                    FOpad(P).pad.sbp.Vy4 = -FOPP.sbp.Vx4

                    FOpad(P).pad.sbp.X = FOPP.sbp.Y
                    FOpad(P).pad.sbp.Y = -FOPP.sbp.X

                    FOpad(P).pad.sbp.Rot = FOPP.sbp.Rot

                    FOpad(P).pad.wire.CBPx = FOPP.wire.CBPy
                    FOpad(P).pad.wire.CBPy = -FOPP.wire.CBPx
                    FOpad(P).pad.wire.SBPx = FOPP.wire.SBPy
                    FOpad(P).pad.wire.SBPy = -FOPP.wire.SBPx


                ' Bottom side: a half turn, in which (x, y) becomes (-x, -y), so (1, -4) maps to
                ' (-1, 4).
                Case "B"
                    FORad(0) = Project.Tiers(0).RadTB
                    FORad(1) = Project.Tiers(1).RadTB
                    FORad(2) = Project.Tiers(2).RadTB
                    FORad(3) = Project.Tiers(3).RadTB

                    FOpad(P).pad.cbp.CX = -FOPP.cbp.CX
                    FOpad(P).pad.cbp.CY = -FOPP.cbp.CY

                    FOpad(P).pad.cbp.X = -FOPP.cbp.X
                    FOpad(P).pad.cbp.Y = -FOPP.cbp.Y

                    FOpad(P).pad.sbp.EX = -FOPP.sbp.EX
                    FOpad(P).pad.sbp.EY = -FOPP.sbp.EY

                    FOpad(P).pad.sbp.SX = -FOPP.sbp.SX
                    FOpad(P).pad.sbp.SY = -FOPP.sbp.SY

                    FOpad(P).pad.sbp.Vx1 = -FOPP.sbp.Vx1
                    FOpad(P).pad.sbp.Vy1 = -FOPP.sbp.Vy1
                    FOpad(P).pad.sbp.Vx2 = -FOPP.sbp.Vx2
                    FOpad(P).pad.sbp.Vy2 = -FOPP.sbp.Vy2
                    FOpad(P).pad.sbp.Vx3 = -FOPP.sbp.Vx3
                    FOpad(P).pad.sbp.Vy3 = -FOPP.sbp.Vy3
                    FOpad(P).pad.sbp.Vx4 = -FOPP.sbp.Vx4
                    FOpad(P).pad.sbp.Vy4 = -FOPP.sbp.Vy4

                    FOpad(P).pad.sbp.X = -FOPP.sbp.X
                    FOpad(P).pad.sbp.Y = -FOPP.sbp.Y

                    FOpad(P).pad.sbp.Rot = FOPP.sbp.Rot

                    FOpad(P).pad.wire.CBPx = -FOPP.wire.CBPx
                    FOpad(P).pad.wire.CBPy = -FOPP.wire.CBPy
                    FOpad(P).pad.wire.SBPx = -FOPP.wire.SBPx
                    FOpad(P).pad.wire.SBPy = -FOPP.wire.SBPy


                ' Right side: a quarter turn counterclockwise, in which (x, y) becomes (-y, x), so
                ' (5, 1) maps to (-1, 5).
                Case "R"

                    FORad(0) = Project.Tiers(0).RadLR
                    FORad(1) = Project.Tiers(1).RadLR
                    FORad(2) = Project.Tiers(2).RadLR
                    FORad(3) = Project.Tiers(3).RadLR

                    FOpad(P).pad.cbp.CX = -FOPP.cbp.CY
                    FOpad(P).pad.cbp.CY = FOPP.cbp.CX

                    FOpad(P).pad.cbp.H = FOPP.cbp.W
                    FOpad(P).pad.cbp.W = FOPP.cbp.H

                    FOpad(P).pad.cbp.X = -FOPP.cbp.Y
                    FOpad(P).pad.cbp.Y = FOPP.cbp.X

                    FOpad(P).pad.sbp.EX = -FOPP.sbp.EY
                    FOpad(P).pad.sbp.EY = FOPP.sbp.EX

                    FOpad(P).pad.sbp.SX = -FOPP.sbp.SY
                    FOpad(P).pad.sbp.SY = FOPP.sbp.SX

                    FOpad(P).pad.sbp.Vx1 = -FOPP.sbp.Vy1
                    FOpad(P).pad.sbp.Vy1 = FOPP.sbp.Vx1
                    FOpad(P).pad.sbp.Vx2 = -FOPP.sbp.Vy2
                    FOpad(P).pad.sbp.Vy2 = FOPP.sbp.Vx2
                    FOpad(P).pad.sbp.Vx3 = -FOPP.sbp.Vy3
                    FOpad(P).pad.sbp.Vy3 = FOPP.sbp.Vx3
                    FOpad(P).pad.sbp.Vx4 = -FOPP.sbp.Vy4
                    FOpad(P).pad.sbp.Vy4 = FOPP.sbp.Vx4

                    FOpad(P).pad.sbp.X = -FOPP.sbp.Y
                    FOpad(P).pad.sbp.Y = FOPP.sbp.X

                    FOpad(P).pad.sbp.Rot = FOPP.sbp.Rot

                    FOpad(P).pad.wire.CBPx = -FOPP.wire.CBPy
                    FOpad(P).pad.wire.CBPy = FOPP.wire.CBPx
                    FOpad(P).pad.wire.SBPx = -FOPP.wire.SBPy
                    FOpad(P).pad.wire.SBPy = FOPP.wire.SBPx

            End Select

        Next

        Return True

EndError:
        FOErrMess = FOErrMess & "GetFOEdge " & Edge & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Writes FOpad back into Pad at each record's Indx, undoing the rotation GetFOEdge applied for
    ''' the same side. It restores Project.Die(0) from FODieW and FODieH and stores each pad's group
    ''' in sbp.Group. It must be called for the side that was last loaded, since the inverse assumes
    ''' that side's transform and die dimensions.
    ''' </summary>
    Public Function PutFOEdge(ByVal Edge As String) As Boolean

        On Error GoTo EndError

        Dim P As Integer

        Select Case UCase(Edge)


            Case "T", "B"
                Project.Die(0).H = FODieH
                Project.Die(0).W = FODieW

            Case "L", "R"

                Project.Die(0).W = FODieH
                Project.Die(0).H = FODieW

            Case Else

        End Select

        For P = 0 To UBound(FOpad) - 1

            Select Case UCase(Edge)

                Case "T"
                    ' The whole record is copied first, so fields that are not transformed, such
                    ' as tier, pin, wire offsets, wire length and wire angle, come back as they
                    ' are.
                    Pad(FOpad(P).Indx) = FOpad(P).pad
                    Pad(FOpad(P).Indx).cbp.CX = FOpad(P).pad.cbp.CX
                    Pad(FOpad(P).Indx).cbp.CY = FOpad(P).pad.cbp.CY
                    Pad(FOpad(P).Indx).cbp.H = FOpad(P).pad.cbp.H
                    Pad(FOpad(P).Indx).cbp.W = FOpad(P).pad.cbp.W
                    Pad(FOpad(P).Indx).cbp.X = FOpad(P).pad.cbp.X
                    Pad(FOpad(P).Indx).cbp.Y = FOpad(P).pad.cbp.Y

                    Pad(FOpad(P).Indx).sbp.EX = FOpad(P).pad.sbp.EX
                    Pad(FOpad(P).Indx).sbp.EY = FOpad(P).pad.sbp.EY
                    Pad(FOpad(P).Indx).sbp.SX = FOpad(P).pad.sbp.SX
                    Pad(FOpad(P).Indx).sbp.SY = FOpad(P).pad.sbp.SY
                    Pad(FOpad(P).Indx).sbp.Vx1 = FOpad(P).pad.sbp.Vx1
                    Pad(FOpad(P).Indx).sbp.Vy1 = FOpad(P).pad.sbp.Vy1
                    Pad(FOpad(P).Indx).sbp.Vx2 = FOpad(P).pad.sbp.Vx2
                    Pad(FOpad(P).Indx).sbp.Vy2 = FOpad(P).pad.sbp.Vy2
                    Pad(FOpad(P).Indx).sbp.Vx3 = FOpad(P).pad.sbp.Vx3
                    Pad(FOpad(P).Indx).sbp.Vy3 = FOpad(P).pad.sbp.Vy3
                    Pad(FOpad(P).Indx).sbp.Vx4 = FOpad(P).pad.sbp.Vx4
                    Pad(FOpad(P).Indx).sbp.Vy4 = FOpad(P).pad.sbp.Vy4
                    Pad(FOpad(P).Indx).sbp.X = FOpad(P).pad.sbp.X
                    Pad(FOpad(P).Indx).sbp.Y = FOpad(P).pad.sbp.Y
                    Pad(FOpad(P).Indx).sbp.Rot = FOpad(P).pad.sbp.Rot
                    Pad(FOpad(P).Indx).sbp.Group = FOpad(P).Group


                    Pad(FOpad(P).Indx).wire.CBPx = FOpad(P).pad.wire.CBPx
                    Pad(FOpad(P).Indx).wire.CBPy = FOpad(P).pad.wire.CBPy
                    Pad(FOpad(P).Indx).wire.SBPx = FOpad(P).pad.wire.SBPx
                    Pad(FOpad(P).Indx).wire.SBPy = FOpad(P).pad.wire.SBPy


                ' Left side: (x, y) returns to (-y, x), the inverse of the quarter turn made on
                ' load, so (1, 5) goes back to (-5, 1).
                Case "L"

                    Pad(FOpad(P).Indx) = FOpad(P).pad
                    Pad(FOpad(P).Indx).cbp.CX = -FOpad(P).pad.cbp.CY
                    Pad(FOpad(P).Indx).cbp.CY = FOpad(P).pad.cbp.CX
                    Pad(FOpad(P).Indx).cbp.H = FOpad(P).pad.cbp.W
                    Pad(FOpad(P).Indx).cbp.W = FOpad(P).pad.cbp.H
                    Pad(FOpad(P).Indx).cbp.X = -FOpad(P).pad.cbp.Y
                    Pad(FOpad(P).Indx).cbp.Y = FOpad(P).pad.cbp.X
                    Pad(FOpad(P).Indx).sbp.EX = -FOpad(P).pad.sbp.EY
                    Pad(FOpad(P).Indx).sbp.EY = FOpad(P).pad.sbp.EX
                    Pad(FOpad(P).Indx).sbp.SX = -FOpad(P).pad.sbp.SY
                    Pad(FOpad(P).Indx).sbp.SY = FOpad(P).pad.sbp.SX
                    Pad(FOpad(P).Indx).sbp.Vx1 = -FOpad(P).pad.sbp.Vy1
                    Pad(FOpad(P).Indx).sbp.Vy1 = FOpad(P).pad.sbp.Vx1
                    Pad(FOpad(P).Indx).sbp.Vx2 = -FOpad(P).pad.sbp.Vy2
                    Pad(FOpad(P).Indx).sbp.Vy2 = FOpad(P).pad.sbp.Vx2
                    Pad(FOpad(P).Indx).sbp.Vx3 = -FOpad(P).pad.sbp.Vy3
                    Pad(FOpad(P).Indx).sbp.Vy3 = FOpad(P).pad.sbp.Vx3
                    Pad(FOpad(P).Indx).sbp.Vx4 = -FOpad(P).pad.sbp.Vy4
                    Pad(FOpad(P).Indx).sbp.Vy4 = FOpad(P).pad.sbp.Vx4
                    Pad(FOpad(P).Indx).sbp.X = -FOpad(P).pad.sbp.Y
                    Pad(FOpad(P).Indx).sbp.Y = FOpad(P).pad.sbp.X
                    Pad(FOpad(P).Indx).sbp.Rot = FOpad(P).pad.sbp.Rot
                    Pad(FOpad(P).Indx).sbp.Group = FOpad(P).Group

                    Pad(FOpad(P).Indx).wire.CBPx = -FOpad(P).pad.wire.CBPy
                    Pad(FOpad(P).Indx).wire.CBPy = FOpad(P).pad.wire.CBPx
                    Pad(FOpad(P).Indx).wire.SBPx = -FOpad(P).pad.wire.SBPy
                    Pad(FOpad(P).Indx).wire.SBPy = FOpad(P).pad.wire.SBPx



                ' Bottom side: the half turn is its own inverse.
                Case "B"

                    Pad(FOpad(P).Indx) = FOpad(P).pad
                    Pad(FOpad(P).Indx).cbp.CX = -FOpad(P).pad.cbp.CX
                    Pad(FOpad(P).Indx).cbp.CY = -FOpad(P).pad.cbp.CY
                    Pad(FOpad(P).Indx).cbp.X = -FOpad(P).pad.cbp.X
                    Pad(FOpad(P).Indx).cbp.Y = -FOpad(P).pad.cbp.Y
                    Pad(FOpad(P).Indx).sbp.EX = -FOpad(P).pad.sbp.EX
                    Pad(FOpad(P).Indx).sbp.EY = -FOpad(P).pad.sbp.EY
                    Pad(FOpad(P).Indx).sbp.SX = -FOpad(P).pad.sbp.SX
                    Pad(FOpad(P).Indx).sbp.SY = -FOpad(P).pad.sbp.SY

                    Pad(FOpad(P).Indx).sbp.Vx1 = -FOpad(P).pad.sbp.Vx1
                    Pad(FOpad(P).Indx).sbp.Vy1 = -FOpad(P).pad.sbp.Vy1
                    Pad(FOpad(P).Indx).sbp.Vx2 = -FOpad(P).pad.sbp.Vx2
                    Pad(FOpad(P).Indx).sbp.Vy2 = -FOpad(P).pad.sbp.Vy2
                    Pad(FOpad(P).Indx).sbp.Vx3 = -FOpad(P).pad.sbp.Vx3
                    Pad(FOpad(P).Indx).sbp.Vy3 = -FOpad(P).pad.sbp.Vy3
                    Pad(FOpad(P).Indx).sbp.Vx4 = -FOpad(P).pad.sbp.Vx4
                    Pad(FOpad(P).Indx).sbp.Vy4 = -FOpad(P).pad.sbp.Vy4
                    Pad(FOpad(P).Indx).sbp.X = -FOpad(P).pad.sbp.X
                    Pad(FOpad(P).Indx).sbp.Y = -FOpad(P).pad.sbp.Y
                    Pad(FOpad(P).Indx).sbp.Rot = FOpad(P).pad.sbp.Rot
                    Pad(FOpad(P).Indx).sbp.Group = FOpad(P).Group

                    Pad(FOpad(P).Indx).wire.CBPx = -FOpad(P).pad.wire.CBPx
                    Pad(FOpad(P).Indx).wire.CBPy = -FOpad(P).pad.wire.CBPy
                    Pad(FOpad(P).Indx).wire.SBPx = -FOpad(P).pad.wire.SBPx
                    Pad(FOpad(P).Indx).wire.SBPy = -FOpad(P).pad.wire.SBPy


                ' Right side: (x, y) returns to (y, -x), so (-1, 5) goes back to (5, 1).
                Case "R"

                    Pad(FOpad(P).Indx) = FOpad(P).pad
                    Pad(FOpad(P).Indx).cbp.CX = FOpad(P).pad.cbp.CY
                    Pad(FOpad(P).Indx).cbp.CY = -FOpad(P).pad.cbp.CX
                    Pad(FOpad(P).Indx).cbp.H = FOpad(P).pad.cbp.W
                    Pad(FOpad(P).Indx).cbp.W = FOpad(P).pad.cbp.H
                    Pad(FOpad(P).Indx).cbp.X = FOpad(P).pad.cbp.Y
                    Pad(FOpad(P).Indx).cbp.Y = -FOpad(P).pad.cbp.X
                    Pad(FOpad(P).Indx).sbp.EX = FOpad(P).pad.sbp.EY
                    Pad(FOpad(P).Indx).sbp.EY = -FOpad(P).pad.sbp.EX
                    Pad(FOpad(P).Indx).sbp.SX = FOpad(P).pad.sbp.SY
                    Pad(FOpad(P).Indx).sbp.SY = -FOpad(P).pad.sbp.SX
                    Pad(FOpad(P).Indx).sbp.Vx1 = FOpad(P).pad.sbp.Vy1
                    Pad(FOpad(P).Indx).sbp.Vy1 = -FOpad(P).pad.sbp.Vx1
                    Pad(FOpad(P).Indx).sbp.Vx2 = FOpad(P).pad.sbp.Vy2
                    Pad(FOpad(P).Indx).sbp.Vy2 = -FOpad(P).pad.sbp.Vx2
                    Pad(FOpad(P).Indx).sbp.Vx3 = FOpad(P).pad.sbp.Vy3
                    Pad(FOpad(P).Indx).sbp.Vy3 = -FOpad(P).pad.sbp.Vx3
                    Pad(FOpad(P).Indx).sbp.Vx4 = FOpad(P).pad.sbp.Vy4
                    Pad(FOpad(P).Indx).sbp.Vy4 = -FOpad(P).pad.sbp.Vx4
                    Pad(FOpad(P).Indx).sbp.X = FOpad(P).pad.sbp.Y
                    Pad(FOpad(P).Indx).sbp.Y = -FOpad(P).pad.sbp.X
                    Pad(FOpad(P).Indx).sbp.Rot = FOpad(P).pad.sbp.Rot
                    Pad(FOpad(P).Indx).sbp.Group = FOpad(P).Group

                    Pad(FOpad(P).Indx).wire.CBPx = FOpad(P).pad.wire.CBPy
                    Pad(FOpad(P).Indx).wire.CBPy = -FOpad(P).pad.wire.CBPx
                    Pad(FOpad(P).Indx).wire.SBPx = FOpad(P).pad.wire.SBPy
                    Pad(FOpad(P).Indx).wire.SBPy = -FOpad(P).pad.wire.SBPx


            End Select

        Next

        Return True

EndError:
        FOErrMess = FOErrMess & "PutFOEdge " & Edge & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Moves pad P's sbp onto tier T while keeping it on the straight line from its cbp through its
    ''' current sbp, then sets its rotation and rebuilds its outline. The straight tier lies at Y =
    ''' Dist + PadH/2 + FODieH/2, measured from the die centre. An inactive tier returns the
    ''' function's default value, False, without touching the pad.
    ''' </summary>
    Public Function FOSlide2Tier(ByVal P As Integer, ByVal T As Integer) As Boolean

        On Error GoTo EndError

        If Not Project.Tiers(T).Active Then
            Return FOSlide2Tier
        End If

        ' The offsets are held as Long, so the slope is taken from whole-unit differences.
        Dim SCX As Long = FOpad(P).pad.sbp.X - FOpad(P).pad.cbp.X
        Dim SCY As Long = FOpad(P).pad.sbp.Y - FOpad(P).pad.cbp.Y
        Dim NY As Long = Project.Tiers(T).Dist + Project.Tiers(T).PadH / 2 + FODieH / 2

        Dim NX1, X1, RAD, X2 As Single
        Dim NY21, Y1, Y2 As Single

        ' The tier is recorded before the position is computed, so a failure later on still leaves
        ' the pad marked on tier T.
        FOpad(P).pad.sbp.Tier = T
        Dim SCYDivider As Single

        ' A zero vertical offset is replaced by 1 to avoid dividing by zero.
        If SCY = 0 Then
            SCY = 1
        End If

        ' Example: cbp at (1000, 2000) and sbp at (1500, 4000) give a slope of 0.25. With Dist
        ' 3000, PadH 100 and FODieH 8000, NY = 7050, DY = 5050 and the new sbp.X is 2262.5.
        SCYDivider = SCX / SCY
        Dim DY As Long = NY - FOpad(P).pad.cbp.Y

        FOpad(P).pad.sbp.X = SCYDivider * DY + FOpad(P).pad.cbp.X
        FOpad(P).pad.sbp.Y = NY

        ' For a tier whose Shape is False, the circle centred on (0, NY + Bulge - RAD) with radius
        ' FORad(T)*1000 is passed to GetTierPoints together with the cbp-to-sbp segment, and the
        ' point it leaves in Ix1 and Iy1 becomes the new sbp.
        If Not Project.Tiers(T).Shape Then
            RAD = FORad(T) * 1000.0F
            NX1 = 0.0F
            NY21 = NY + Project.Tiers(T).Bulge - RAD

            X1 = FOpad(P).pad.cbp.X
            Y1 = FOpad(P).pad.cbp.Y
            X2 = FOpad(P).pad.sbp.X
            Y2 = FOpad(P).pad.sbp.Y

            Call GetTierPoints(NX1, NY21, RAD, X1, Y1, X2, Y2)

            FOpad(P).pad.sbp.X = Ix1
            FOpad(P).pad.sbp.Y = Iy1

        End If


        ' The rotation depends on the final position, so it is computed only after the pad has
        ' been placed.
        Dim Angle As Long = FOGetAngl(P)
        If Angle = Single.MinValue Then
            GoTo EndError
        End If

        FOpad(P).pad.sbp.Rot = Angle

        FORotateSBP(P)

        Return True

EndError:
        FOErrMess = FOErrMess & "FOSlide2Tier " & P & " - " & T & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Computes the rotation of pad P's sbp, in thousandths. The angle of the line from the cbp
    ''' centre (CX, CY) to the sbp point (scaled by 1/1000) is passed through R2D and turned into
    ''' its offset from 90, keeping its sign. If R2D yields 60 the result is 30000, and for -60 it
    ''' is -30000. A vertical line (DX = 0) gives 0.
    ''' </summary>
    Private Function FOGetAngl(ByVal P As Integer) As Long

        On Error GoTo EndError

        Dim F As Double = 0L
        Dim DX1 As Double = FOpad(P).pad.sbp.X / 1000.0#
        Dim DX0 As Double = 0.0#
        Dim DY1 As Double = FOpad(P).pad.sbp.Y / 1000.0#
        Dim DY0 As Double = 0.0#
        Dim DX As Double = 0.0#
        Dim DY As Double = 0.0#

        ' The cbp centre is already in the /1000 scale, so only the sbp point needed scaling.
        DX0 = FOpad(P).pad.cbp.CX
        DY0 = FOpad(P).pad.cbp.CY
        DX = DX1 - DX0
        DY = DY1 - DY0

        If DX = 0.0# Then
            FOGetAngl = 0L
            Exit Function
        Else
            F = Math.Atan(DY / DX)
        End If


        F = R2D(F)

        FOGetAngl = Math.Round((90.0# - Math.Abs(F)) * Math.Sign(F) * 1000.0#, 0)
        Exit Function

EndError:
        FOErrMess = FOErrMess & "FOGetAngl " & P & ControlChars.NewLine
        Return Long.MinValue

    End Function

    ''' <summary>
    ''' Rebuilds pad P's outline around its sbp. The end points SX/SY and EX/EY lie at plus and
    ''' minus (PadH - PadW)/2 along Y, and the corners Vx1 to Vy4 at (-PadW/2, +PadH/2), (-,-),
    ''' (+,-) and (+,+). Each point goes through RotatePoint about the sbp with angle -Rot/1000. On
    ''' a PadOrtho tier, Rot is forced to 0 and the corners are not rotated. Corners are stored
    ''' divided by 1000, the scale of the wire points, while the end points keep the sbp scale.
    ''' </summary>
    Private Function FORotateSBP(ByVal P As Integer) As Boolean

        On Error GoTo EndError

        Dim EX1 As Single = 0.0F
        Dim EY1 As Single = 0.0F
        Dim EX2 As Single
        Dim EY2 As Single
        Dim X0 As Single
        Dim Y0 As Single
        Dim EX0 As Single
        Dim EY0 As Single
        Dim Radians As Single
        Dim DGTL As Single
        Dim DGTW As Single
        Dim DGTLM As Single
        Dim VX1 As Single = 0.0F
        Dim VY1 As Single = 0.0F
        Dim VX2 As Single = 0.0F
        Dim VY2 As Single = 0.0F
        Dim VX3 As Single = 0.0F
        Dim VY3 As Single = 0.0F
        Dim VX4 As Single = 0.0F
        Dim VY4 As Single = 0.0F
        Dim Ortho As Boolean = False

        If Project.Tiers(FOpad(P).pad.sbp.Tier).PadOrtho Then
            FOpad(P).pad.sbp.Rot = 0
            Ortho = True
        End If

        EX0 = FOpad(P).pad.sbp.X
        EY0 = FOpad(P).pad.sbp.Y
        ' Origin, OldPoint and NewPoint are shared scratch points, also written by FOGetP2P,
        ' FOGetP2W and FOSetWirePoints.
        Origin.X = EX0
        Origin.Y = EY0

        DGTL = Project.Tiers(FOpad(P).pad.sbp.Tier).PadW
        DGTW = Project.Tiers(FOpad(P).pad.sbp.Tier).PadH
        ' Example: PadW 100 and PadH 60 give DGTLM = -20, X0 = 30 and Y0 = 50, so the first corner
        ' before rotation sits at (X - 50, Y + 30).
        DGTLM = (DGTW - DGTL) / 2.0F
        X0 = DGTW / 2
        Y0 = DGTL / 2
        Radians = -FOpad(P).pad.sbp.Rot / 1000

        OldPoint.X = EX0
        OldPoint.Y = EY0 + DGTLM
        NewPoint = RotatePoint(OldPoint, Origin, Radians)
        EX1 = NewPoint.X
        EY1 = NewPoint.Y
        OldPoint.Y = EY0 - DGTLM
        NewPoint = RotatePoint(OldPoint, Origin, Radians)
        EX2 = NewPoint.X
        EY2 = NewPoint.Y

        If Ortho Then
            VX1 = EX0 - Y0
            VY1 = EY0 + X0

        Else
            ' OldPoint carries over between corners: V2 reuses V1's X, V3 reuses V2's Y and V4
            ' reuses V3's X, so the corners must be computed in this order.
            OldPoint.X = EX0 - Y0
            OldPoint.Y = EY0 + X0
            NewPoint = RotatePoint(OldPoint, Origin, Radians)
            VX1 = NewPoint.X
            VY1 = NewPoint.Y
        End If

        If Ortho Then
            VX2 = EX0 - Y0
            VY2 = EY0 - X0
        Else
            OldPoint.Y = EY0 - X0
            NewPoint = RotatePoint(OldPoint, Origin, Radians)
            VX2 = NewPoint.X
            VY2 = NewPoint.Y

        End If

        If Ortho Then
            VX3 = EX0 + Y0
            VY3 = EY0 - X0
        Else
            OldPoint.X = EX0 + Y0
            NewPoint = RotatePoint(OldPoint, Origin, Radians)
            VX3 = NewPoint.X
            VY3 = NewPoint.Y

        End If

        If Ortho Then
            VX4 = EX0 + Y0
            VY4 = EY0 + X0
        Else
            OldPoint.Y = EY0 + X0
            NewPoint = RotatePoint(OldPoint, Origin, Radians)
            VX4 = NewPoint.X
            VY4 = NewPoint.Y
        End If


        FOpad(P).pad.sbp.SX = EX1
        FOpad(P).pad.sbp.SY = EY1
        FOpad(P).pad.sbp.EX = EX2
        FOpad(P).pad.sbp.EY = EY2
        FOpad(P).pad.sbp.Vx1 = VX1 / 1000.0F
        FOpad(P).pad.sbp.Vy1 = VY1 / 1000.0F
        FOpad(P).pad.sbp.Vx2 = VX2 / 1000.0F
        FOpad(P).pad.sbp.Vy2 = VY2 / 1000.0F
        FOpad(P).pad.sbp.Vx3 = VX3 / 1000.0F
        FOpad(P).pad.sbp.Vy3 = VY3 / 1000.0F
        FOpad(P).pad.sbp.Vx4 = VX4 / 1000.0F
        FOpad(P).pad.sbp.Vy4 = VY4 / 1000.0F

        Return True


EndError:
        FOErrMess = FOErrMess & "FORotateSBP " & P & ControlChars.NewLine
        Return False

    End Function

    ''' <summary>
    ''' Measures the clearance between pad PL's V3-V4 side and pad PR's V1-V2 side. The points are
    ''' shifted so that PR's V2 is the origin, then rotated by -Angle so that PR's side lies along X
    ''' from 0 to DGTW; the Y values of PL's corners are then their perpendicular offsets. Depending
    ''' on where PL's side falls along that axis, the result is a corner offset, a Heron distance
    ''' from a point on PR's line to PL's side, or a pad-to-wire measure. The function returns the
    ''' smaller candidate, or Single.MinValue on error.
    ''' </summary>
    Public Function FOGetP2P(ByVal PL As Integer, ByVal PR As Integer) As Single

        On Error GoTo EndError

        Dim Angle As Single = 0.0F

        Dim VX As Single = 0.0F
        Dim VY As Single = 0.0F
        Dim S As Single = 0.0F
        Dim S1 As Single = 0.0F
        Dim S2 As Single = 0.0F
        Dim DGTW As Single = 0.0F

        VX = FOpad(PR).pad.sbp.Vx2
        VY = FOpad(PR).pad.sbp.Vy2

        ' DGTW is PR's PadH divided by 1000, the length of its V1-V2 side in this scale.
        DGTW = Project.Tiers(FOpad(PR).pad.sbp.Tier).PadH / 1000

        S1 = -Project.Tiers(FOpad(PL).pad.sbp.Tier).P2P / 1000

        S2 = Project.Tiers(FOpad(PL).pad.sbp.Tier).P2P / 1000 + DGTW

        Dim X1, X2, Y1, Y2 As Single

        Dim DX As Single = FOpad(PR).pad.sbp.Vx2 - FOpad(PR).pad.sbp.Vx1
        Dim DY As Single = FOpad(PR).pad.sbp.Vy2 - FOpad(PR).pad.sbp.Vy1

        ' Angle is normalised into [0, π): a vertical side gives π/2, and a negative arctangent is
        ' moved up by π.
        If DX = 0.0F Then
            Angle = Math.PI / 2.0F
        Else
            Angle = Math.Atan(DY / DX)
        End If

        If Math.Sign(Angle) = -1 Then
            Angle = Math.PI + Angle
        End If


        X1 = FOpad(PL).pad.sbp.Vx3 - VX
        Y1 = FOpad(PL).pad.sbp.Vy3 - VY
        X2 = FOpad(PL).pad.sbp.Vx4 - VX
        Y2 = FOpad(PL).pad.sbp.Vy4 - VY

        Origin.X = 0.0F
        Origin.Y = 0.0F

        OldPoint.X = X1
        OldPoint.Y = Y1
        NewPoint = FORRotate0(OldPoint, -Angle)

        X1 = NewPoint.X
        Y1 = NewPoint.Y

        OldPoint.X = X2
        OldPoint.Y = Y2
        NewPoint = FORRotate0(OldPoint, -Angle)

        X2 = NewPoint.X
        Y2 = NewPoint.Y

        ' S1 and S2 are the ends of PR's side extended by the P2P rule of PL's tier. When all of
        ' PL's side lies past S1, PL is measured against PR's wire instead; when it lies past S2,
        ' PR is measured against PL's wire.
        If X2 < S1 Then

            S = FOGetP2W(PL, PR, True)
            S2 = S

        ElseIf X2 < 0 Then

            ' When PL's side reaches past the low end of PR's side, corner 4's offset is used if
            ' it is no farther out than corner 3's. Otherwise the result is the signed distance
            ' from (S1, 0) to the line of PL's side.
            If Math.Abs(Y1) >= Math.Abs(Y2) Then
                S = Y2
                S2 = S
            Else
                S = Math.Sign(Y1) * FOGetVector(X1, Y1, S1, 0, X2, Y2)
                S2 = S
            End If

        ElseIf X1 > S2 Then
            S = FOGetP2W(PR, PL, False)
            S2 = S

        ElseIf X1 > DGTW Then

            If Math.Abs(Y1) <= Math.Abs(Y2) Then
                S = Y1
                S2 = S
            Else
                S = Math.Sign(Y1) * FOGetVector(X1, Y1, S2, 0, X2, Y2)
                S2 = S
            End If

        ElseIf X1 <= 0 Then
            If Math.Abs(Y2) <= Math.Abs(Y1) Then
                S = Y2
                S2 = Y2
            Else
                S = Math.Sign(Y1) * FOGetVector(X1, Y1, 0, 0, X2, Y2)
                S2 = S
            End If

        ElseIf X2 >= DGTW Then
            If Math.Abs(Y1) <= Math.Abs(Y2) Then
                S = Y1
                S2 = Y1
            Else
                S = Math.Sign(Y2) * FOGetVector(X2, Y2, DGTW, 0, X1, Y1)
                S2 = S
            End If

        Else
            ' Both corners lie over PR's side, and the smaller of their two offsets is returned
            ' below.
            S = Y1
            S2 = Y2

        End If

        If S < S2 Then
            Return S
        Else
            Return S2
        End If

EndError:
        FOErrMess = FOErrMess & "FOGetP2P " & PL & " - " & PR & ControlChars.NewLine
        Return Single.MinValue

    End Function

    ''' <summary>
    ''' Measures the perpendicular clearance from two corners of pad P to the edge of wire W, minus
    ''' half the wire width (WW/2000). The corners are taken relative to the wire's CBP and rotated
    ''' by -Angle so that the wire runs along +X; rotated Y is then the signed offset, positive on
    ''' the counterclockwise side of the wire direction. RightSide uses V4 and V3 and keeps that
    ''' sign; otherwise V1 and V2 are used with the sign flipped. The smaller result is returned.
    ''' </summary>
    Public Function FOGetP2W(ByVal P As Integer, ByVal W As Integer, ByVal RightSide As Boolean) As Single

        On Error GoTo EndError

        Dim D As Single = 0.0F
        Dim CBPX As Single = 0.0F
        Dim CBPY As Single = 0.0F
        Dim DX As Single = 0.0F
        Dim DY As Single = 0.0F
        Dim Angle As Single = 0.0F
        Dim DDD As Single = 0.0F
        Dim DDD1 As Single = 0.0F
        Dim DDD2 As Single = 0.0F

        CBPX = FOpad(W).pad.wire.CBPx
        CBPY = FOpad(W).pad.wire.CBPy
        DX = FOpad(W).pad.wire.SBPx - CBPX
        DY = FOpad(W).pad.wire.SBPy - CBPY

        If DX = 0.0F Then
            Angle = Math.PI / 2
        Else
            Angle = Math.Atan(DY / DX)
        End If

        D = Project.Tiers(FOpad(W).pad.sbp.Tier).WW / 2000

        If Math.Sign(Angle) = -1 Then
            Angle = Math.PI + Angle
        End If

        DDD = Angle * (180 / Math.PI)

        Dim NX1, NX2, NY1, NY2 As Single

        If RightSide Then
            NX1 = FOpad(P).pad.sbp.Vx4 - CBPX
            NY1 = FOpad(P).pad.sbp.Vy4 - CBPY
            NX2 = FOpad(P).pad.sbp.Vx3 - CBPX
            NY2 = FOpad(P).pad.sbp.Vy3 - CBPY
        Else
            NX1 = FOpad(P).pad.sbp.Vx1 - CBPX
            NY1 = FOpad(P).pad.sbp.Vy1 - CBPY
            NX2 = FOpad(P).pad.sbp.Vx2 - CBPX
            NY2 = FOpad(P).pad.sbp.Vy2 - CBPY
        End If

        OldPoint.X = NX1
        OldPoint.Y = NY1
        ' Example: a wire from (0, 0) straight up to (0, 5) has Angle π/2, and a corner at (-0.1,
        ' 2) rotates to (2, 0.1). With WW 20, RightSide gives 0.1 - 0.01 = 0.09, and the other
        ' side gives -0.11.
        NewPoint = FORRotate0(OldPoint, -Angle)

        If RightSide Then
            DDD1 = NewPoint.Y - D
        Else
            DDD1 = -NewPoint.Y - D
        End If

        OldPoint.X = NX2
        OldPoint.Y = NY2
        NewPoint = FORRotate0(OldPoint, -Angle)

        If RightSide Then
            DDD2 = NewPoint.Y - D
        Else
            DDD2 = -NewPoint.Y - D
        End If

        If DDD1 < DDD2 Then
            Return DDD1
        Else
            Return DDD2
        End If

EndError:
        FOErrMess = FOErrMess & "FOGetP2W " & P & " - " & W & ControlChars.NewLine
        Return Single.MinValue

    End Function

    ''' <summary>
    ''' Returns the distance from point (x2, y2) to the line through (x1, y1) and (x3, y3), using
    ''' Heron's formula: twice the triangle's area divided by the base length c. For (0, 0), (1, 1)
    ''' and (2, 0), the sides are √2, √2 and 2, the area is 1, and the result is 1.
    ''' </summary>
    Public Function FOGetVector(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x3 As Single, ByVal y3 As Single) As Single

        On Error GoTo EndError

        Dim Area As Single
        Dim s As Single
        Dim a, b, c As Single

        a = Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2)
        b = Math.Sqrt((x2 - x3) ^ 2 + (y2 - y3) ^ 2)
        c = Math.Sqrt((x3 - x1) ^ 2 + (y3 - y1) ^ 2)

        s = (a + b + c) / 2.0F

        Area = Math.Sqrt(s * (s - a) * (s - b) * (s - c))

        Return Area / (c / 2.0F)

EndError:
        FOErrMess = FOErrMess & "FOGetVector " & x1 & " - " & y1 & ControlChars.NewLine
        FOErrMess = FOErrMess & "            " & x2 & " - " & y2 & ControlChars.NewLine
        FOErrMess = FOErrMess & "            " & x3 & " - " & y3 & ControlChars.NewLine

        Return Single.MinValue
    End Function

    ''' <summary>
    ''' Recomputes pad p's wire. The CBP end is the cbp centre plus cbpXoff and cbpYoff (/1000),
    ''' passed to RotatePoint about that centre with angle -Rot/1000 of its die. The SBP end is the
    ''' sbp point plus sbpXoff and sbpYoff (both /1000), passed to RotatePoint about the sbp point
    ''' with angle -sbp.Rot/1000. L is the straight distance between the two ends, and A is the
    ''' angle from vertical in degrees, negative when the SBP end lies left of the CBP end.
    ''' </summary>
    Public Sub FOSetWirePoints(ByVal p As Integer)

        Dim X1, Y1, L, A, XOffC, YOffC, XX, YY, CBPx, CBPy, SBPx, SBPY, XOffS, YOffS, CX, CY, SX, SY As Single

        XOffC = FOpad(p).pad.wire.cbpXoff / 1000
        YOffC = FOpad(p).pad.wire.cbpYoff / 1000

        XOffS = FOpad(p).pad.wire.sbpXoff / 1000
        YOffS = FOpad(p).pad.wire.sbpYoff / 1000

        CX = FOpad(p).pad.cbp.CX
        CY = FOpad(p).pad.cbp.CY
        SX = (FOpad(p).pad.sbp.X) / 1000
        SY = (FOpad(p).pad.sbp.Y) / 1000

        CBPx = FOpad(p).pad.cbp.CX + XOffC
        CBPy = FOpad(p).pad.cbp.CY + YOffC
        SBPx = FOpad(p).pad.sbp.X / 1000 + XOffS
        SBPY = FOpad(p).pad.sbp.Y / 1000 + YOffS

        X1 = CX
        Y1 = CY
        XX = SX
        YY = SY

        Origin.X = X1
        Origin.Y = Y1

        ' The CBP end follows its die's rotation, while the SBP end follows the pad's own
        ' rotation.
        A = Project.Die(FOpad(p).pad.cbp.dieID).Rot / 1000
        OldPoint.X = CBPx
        OldPoint.Y = CBPy
        NewPoint = RotatePoint(OldPoint, Origin, -A)
        FOpad(p).pad.wire.CBPx = NewPoint.X
        FOpad(p).pad.wire.CBPy = NewPoint.Y
        CBPx = NewPoint.X
        CBPy = NewPoint.Y

        A = FOpad(p).pad.sbp.Rot / 1000


        Origin.X = XX
        Origin.Y = YY
        OldPoint.X = SBPx
        OldPoint.Y = SBPY
        NewPoint = RotatePoint(OldPoint, Origin, -A)
        FOpad(p).pad.wire.SBPx = NewPoint.X
        FOpad(p).pad.wire.SBPy = NewPoint.Y
        SBPx = NewPoint.X
        SBPY = NewPoint.Y

        L = Abs(CBPx - SBPx)
        A = Abs(CBPy - SBPY)

        ' Example: CBP at (0, 0) and SBP at (3, 4) give L = 5 and A = 90 - 53.13 = 36.87; with SBP
        ' at (-3, 4), A is -36.87.
        FOpad(p).pad.wire.L = Math.Sqrt(L ^ 2 + A ^ 2)

        FOpad(p).pad.wire.A = 90 - Math.Atan2(A, L) * (180 / Math.PI)

        If SBPx < CBPx Then FOpad(p).pad.wire.A = -FOpad(p).pad.wire.A

    End Sub


    ''' <summary>
    ''' Rotates a point about the origin by Radians, counterclockwise for positive values; pPoint is
    ''' only read.
    ''' </summary>
    Public Function FORRotate0(ByRef pPoint As APIPOINT, ByVal Radians As Single) As APIPOINT

        Dim X1, Y1 As Single

        X1 = pPoint.X
        Y1 = pPoint.Y
        FORRotate0.X = (Math.Cos(Radians) * X1) - (Math.Sin(Radians) * Y1)
        FORRotate0.Y = (Math.Sin(Radians) * X1) + (Math.Cos(Radians) * Y1)
    End Function

    ''' <summary>
    ''' Returns True when the CBP-to-SBP segments of the wires of P1 and P2 cross or touch. r and s
    ''' are the fractions along the two segments at which the lines meet, and both must lie in 0 to
    ''' 1. For wires (0, 0)-(2, 2) and (0, 2)-(2, 0), both are 0.5.
    ''' </summary>
    Public Function FOIntersect(ByVal P1 As Integer, ByVal P2 As Integer) As Boolean

        Dim x1 As Double = FOpad(P1).pad.wire.CBPx
        Dim x2 As Double = FOpad(P1).pad.wire.SBPx
        Dim x3 As Double = FOpad(P2).pad.wire.CBPx
        Dim x4 As Double = FOpad(P2).pad.wire.SBPx
        Dim y1 As Double = FOpad(P1).pad.wire.CBPy
        Dim y2 As Double = FOpad(P1).pad.wire.SBPy
        Dim y3 As Double = FOpad(P2).pad.wire.CBPy
        Dim y4 As Double = FOpad(P2).pad.wire.SBPy

        Dim denominator As Double = ((y2 - y1) * (x4 - x3)) - ((x2 - x1) * (y4 - y3))

        Dim numerator1 As Double = ((x2 - x1) * (y3 - y1)) - ((y2 - y1) * (x3 - x1))

        Dim numerator2 As Double = ((x4 - x3) * (y3 - y1)) - ((y4 - y3) * (x3 - x1))

        ' Parallel or collinear wires give a zero denominator and are never counted as crossing.
        If denominator = 0 Then
            Return False
        End If

        Dim r As Double = numerator1 / denominator
        Dim s As Double = numerator2 / denominator

        If 0 <= r And r <= 1 And 0 <= s And s <= 1 Then
            Return True
        End If
        Return False

    End Function

End Module
