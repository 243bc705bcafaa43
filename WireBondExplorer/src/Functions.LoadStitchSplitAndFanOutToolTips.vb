' Fills in hover help for the Stitches, Split and FanOut dialogs. Each routine first gives every
' listed control a built-in English tip on that form's own ToolTip component. It then walks the
' shared TTip array of name/text entries and, when Project.Options.DDToolTips is True, replaces
' the tip of any control whose key matches. The built-in text is set before the scan so that
' loaded entries win. TTip and the option are read as they stand at call time, so calling a
' routine again after either changes refreshes that dialog's tips.
Partial Module Functions
    ''' <summary>
    ''' Inside the With blocks .TTip is the Stitches form's ToolTip component, while bare TTip is
    ''' the shared array of entries with Name and Tip fields; the two are distinct despite the
    ''' shared name.
    ''' </summary>
    Sub LoadStitchToolTips()
        ' The loop below uses I, which is this same local, because Visual Basic identifiers ignore
        ' case.
        Dim i As Integer
        With Stitches
            ' Defaults come first because SetToolTip replaces a control's existing text, so any
            ' matching entry applied below overwrites these; reversing the order would leave only
            ' the defaults.
            .TTip.SetToolTip(.StitchList, "List of all the Stitches used in the design")
            .TTip.SetToolTip(.Pad1, "The first pad used in the stitch")
            .TTip.SetToolTip(.Pad2, "The second pad used in the stitch")
            .TTip.SetToolTip(.AddStitchBton, "Add the selected pads to the stitch list")
            .TTip.SetToolTip(.DeleteAllBton, "Remove all stitches from the stitch list")
            .TTip.SetToolTip(.DeleteSelectBton, "Remove Selected stitches from the stitch List")
            .TTip.SetToolTip(.LoadStitchBton, "Load a saved stitch file into the stitch list")
            .TTip.SetToolTip(.SaveStitchBton, "Save the stitch list to a stitch file")
            .TTip.SetToolTip(.ApplyBton, "Apply the stitches in the stitch list to the Project")
            .TTip.SetToolTip(.OKBton, "Apply the stitches in the stitch list to the project and close the dialog box")
            .TTip.SetToolTip(.CancelBton, "Cancel changes made to the stitch list and closes the dialog box")
            .TTip.SetToolTip(.AutoApply, "If checked, any changes made to the stitch list will be automatilcy applied to the project")
        End With
        ' An upper bound of 0 or less skips the scan and leaves the defaults. Otherwise indexes 0
        ' through one below the upper bound are visited, so an upper bound of 5 scans entries 0 to
        ' 4.
        If UBound(TTip) > 0 Then
            For I = 0 To UBound(TTip) - 1
                With Stitches
                    ' The option is tested on every entry rather than once before the loop; when
                    ' it is False, the loop still runs but applies nothing.
                    If Project.Options.DDToolTips = True Then
                        ' Keys not listed here are ignored, so entries meant for the Split or
                        ' FanOut dialogs pass through without effect. If a key appears twice, the
                        ' later entry's text is the one left on the control.
                        Select Case TTip(I).Name
                            Case "STITCHLIST"
                                .TTip.SetToolTip(.StitchList, TTip(I).Tip)
                            Case "STITCHPAD1"
                                .TTip.SetToolTip(.Pad1, TTip(I).Tip)
                            Case "STITCHPAD2"
                                .TTip.SetToolTip(.Pad2, TTip(I).Tip)
                            Case "STITCHADD"
                                .TTip.SetToolTip(.AddStitchBton, TTip(I).Tip)
                            Case "STITCHDELETEALL"
                                .TTip.SetToolTip(.DeleteAllBton, TTip(I).Tip)
                            Case "STITCHDELETESELECT"
                                .TTip.SetToolTip(.DeleteSelectBton, TTip(I).Tip)
                            Case "STITCHLOAD"
                                .TTip.SetToolTip(.LoadStitchBton, TTip(I).Tip)
                            Case "STITCHSAVE"
                                .TTip.SetToolTip(.SaveStitchBton, TTip(I).Tip)
                            Case "STITCHAPPLY"
                                .TTip.SetToolTip(.ApplyBton, TTip(I).Tip)
                            Case "STITCHOK"
                                .TTip.SetToolTip(.OKBton, TTip(I).Tip)
                            Case "STITCHCANCEL"
                                .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
                            Case "STITCHAUTO"
                                .TTip.SetToolTip(.AutoApply, TTip(I).Tip)
                        End Select
                    End If
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same two-stage scheme as LoadStitchToolTips, applied to the Split form's CBP list, its split
    ''' and join buttons and its Apply, OK and Cancel buttons.
    ''' </summary>
    Sub LoadSplitToolTips()
        Dim i As Integer
        With Split
            .TTip.SetToolTip(.SplitList, "List of all the CBPs in the design and indicates those which have been split")
            .TTip.SetToolTip(.SplitBton, "Splits the selected CBP adding a new segment")
            .TTip.SetToolTip(.JoinBton, "Joins a previously split CBP into 1 segment")
            .TTip.SetToolTip(.ApplyBton, "Applies the current split information to the project")
            .TTip.SetToolTip(.OKBton, "Applies the current split information to the project and closes the dialog box")
            .TTip.SetToolTip(.CancelBton, "Discards the current split information and closes the dialog box")
        End With
        ' Same scan range and guard as the stitch routine: the loop runs only when the upper bound
        ' exceeds 0.
        If UBound(TTip) > 0 Then
            For I = 0 To UBound(TTip) - 1
                With Split
                    If Project.Options.DDToolTips = True Then
                        ' Only the six Split keys below are honoured; any other name, including
                        ' Stitch or FanOut keys, leaves the current tip untouched.
                        Select Case TTip(I).Name
                            Case "SPLITLIST"
                                .TTip.SetToolTip(.SplitList, TTip(I).Tip)
                            ' The split and join buttons use SPLITCBP and JOINCBP, so the join key
                            ' lacks the SPLIT prefix that the other keys of this dialog share.
                            Case "SPLITCBP"
                                .TTip.SetToolTip(.SplitBton, TTip(I).Tip)
                            Case "JOINCBP"
                                .TTip.SetToolTip(.JoinBton, TTip(I).Tip)
                            Case "SPLITAPPLY"
                                .TTip.SetToolTip(.ApplyBton, TTip(I).Tip)
                            Case "SPLITOK"
                                .TTip.SetToolTip(.OKBton, TTip(I).Tip)
                            Case "SPLITCANCEL"
                                .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
                        End Select
                    End If
                End With
            Next
        End If
    End Sub
    ''' <summary>
    ''' Same two-stage scheme for the FanOut tool, covering its option boxes, edge and pad-scope
    ''' choices, numeric settings, precision choices and action buttons.
    ''' </summary>
    Sub LoadFanOutToolTips()
        Dim i As Integer
        With FanOut
            .TTip.SetToolTip(.ClearBeforeFanout, "Clear Fanout Before Executing a Fanout")
            .TTip.SetToolTip(.CenterGroups, "Center Groups during the Fanout Process")
            .TTip.SetToolTip(.KeepGroups, "Keep Group Assignments from Previous Fanout")
            .TTip.SetToolTip(.PushPull, "Push and Pull the SBP Location During the Fanout Process")
            .TTip.SetToolTip(.LeftEdge, "Execute the Fanout on the Left Edge Pads")
            .TTip.SetToolTip(.BottomEdge, "Execute the Fanout on the Bottom Edge Pads")
            .TTip.SetToolTip(.RightEdge, "Execute the Fanout on the Right Edge Pads")
            .TTip.SetToolTip(.TopEdge, "Execute the Fanout on the Top Edge Pads")
            .TTip.SetToolTip(.All, "Execute the Fanout on All Pads")
            .TTip.SetToolTip(.Selected, "Execute the Fanout on Sekected Pads")
            .TTip.SetToolTip(.KeepOrder, "Keep Pad Order from Previous Fanout")
            .TTip.SetToolTip(.KeepEdges, "Keep Pad Edge Assignmemt from Previous Fanout")
            ' Effort and OverRun take numbers from the user (an iteration count and a tier-overrun
            ' limit), so their tips describe the meaning of the value rather than an on/off
            ' effect.
            .TTip.SetToolTip(.Effort, "Execute n Number of Iterations During the Fanout Process")
            .TTip.SetToolTip(.OverRun, "Maximum Tier Overrun Allowed Before an Error is Declared")
            ' The three precision choices differ only in decimal places, as the default texts
            ' state: Precision0 is 1, Precision00 is 2 and Precision000 is 3, and each applies
            ' only while Center Groups is active.
            .TTip.SetToolTip(.Precision0, "If Center Groups is Active then the Precision of the Centering is 1 Decimal Place")
            .TTip.SetToolTip(.Precision00, "If Center Groups is Active then the Precision of the Centering is 2 Decimal Places")
            .TTip.SetToolTip(.Precision000, "If Center Groups is Active then the Precision of the Centering is 3 Decimal Places")
            .TTip.SetToolTip(.CKDRC, "Post Fanout DRC Checking will be Done and Errors Reported")
            .TTip.SetToolTip(.Log, "Displays the Fanout Log and Reports DRC Errors if DRC Checking is Enabled")
            .TTip.SetToolTip(.ClearFanout, "Clears the Fanout and Sets the SBPs Back to the Start Position")
            .TTip.SetToolTip(.Execute, "Initiates the Fanout Process")
            .TTip.SetToolTip(.CancelBton, "Cancels the Fanout Process and Closes the Tool")
            .TTip.SetToolTip(.Untangle, "Untangle overlaping Wire Bonds created during a Stacked Die Fanout")
        End With
        ' Same guard and range as the other routines; with an upper bound of 0 or less, every
        ' FanOut control keeps the default text set above.
        If UBound(TTip) > 0 Then
            For I = 0 To UBound(TTip) - 1
                With FanOut
                    If Project.Options.DDToolTips = True Then
                        ' Each key carries the FANOUT prefix, so entries for the other two dialogs
                        ' never match here; a repeated key leaves the text of its last occurrence.
                        Select Case TTip(I).Name
                            Case "FANOUTCLEARBEFOREFANOUT"
                                .TTip.SetToolTip(.ClearBeforeFanout, TTip(I).Tip)
                            Case "FANOUTCENTERGROUPS"
                                .TTip.SetToolTip(.CenterGroups, TTip(I).Tip)
                            Case "FANOUTKEEPGROUPS"
                                .TTip.SetToolTip(.KeepGroups, TTip(I).Tip)
                            Case "FANOUTPUSHPULL"
                                .TTip.SetToolTip(.PushPull, TTip(I).Tip)
                            Case "FANOUTLEFTEDGE"
                                .TTip.SetToolTip(.LeftEdge, TTip(I).Tip)
                            Case "FANOUTBOTTOMEDGE"
                                .TTip.SetToolTip(.BottomEdge, TTip(I).Tip)
                            Case "FANOUTRIGHTEDGE"
                                .TTip.SetToolTip(.RightEdge, TTip(I).Tip)
                            Case "FANOUTTOPEDGE"
                                .TTip.SetToolTip(.TopEdge, TTip(I).Tip)
                            Case "FANOUTALL"
                                .TTip.SetToolTip(.All, TTip(I).Tip)
                            Case "FANOUTSELECTED"
                                .TTip.SetToolTip(.Selected, TTip(I).Tip)
                            Case "FANOUTKEEPORDER"
                                .TTip.SetToolTip(.KeepOrder, TTip(I).Tip)
                            Case "FANOUTKEEPEDGES"
                                .TTip.SetToolTip(.KeepEdges, TTip(I).Tip)
                            ' Two spellings both map to Effort, so an entry under either key sets
                            ' the same tip; if both appear, whichever comes later in TTip wins.
                            Case "FANOUTEFFORT", "FANOUOTEFFORT"
                                .TTip.SetToolTip(.Effort, TTip(I).Tip)
                            Case "FANOUTOVERRUN"
                                .TTip.SetToolTip(.OverRun, TTip(I).Tip)
                            ' As with Effort, two spellings are accepted for Precision0, and a
                            ' later entry under either one replaces an earlier one.
                            Case "FANOUTPRECISION0", "FANOUTRECISION0"
                                .TTip.SetToolTip(.Precision0, TTip(I).Tip)
                            Case "FANOUTPRECISION00"
                                .TTip.SetToolTip(.Precision00, TTip(I).Tip)
                            Case "FANOUTPRECISION000"
                                .TTip.SetToolTip(.Precision000, TTip(I).Tip)
                            Case "FANOUTCKDRC"
                                .TTip.SetToolTip(.CKDRC, TTip(I).Tip)
                            Case "FANOUTLOG"
                                .TTip.SetToolTip(.Log, TTip(I).Tip)
                            Case "FANOUTCLEARFANOUT"
                                .TTip.SetToolTip(.ClearFanout, TTip(I).Tip)
                            Case "FANOUTEXECUTE"
                                .TTip.SetToolTip(.Execute, TTip(I).Tip)
                            ' The cancel key is FANOUTCANCEL, not FANOUTCANCELBTON, even though
                            ' the control it targets is CancelBton.
                            Case "FANOUTCANCEL"
                                .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
                            Case "FANOUTUNTANGLE"
                                .TTip.SetToolTip(.Untangle, TTip(I).Tip)
                        End Select
                    End If
                End With
            Next
        End If
    End Sub
End Module
