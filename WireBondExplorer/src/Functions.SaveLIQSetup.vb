' Writes the tool-setup and die-attach sections of a text file, one line at a time through a
' caller-supplied StreamWriter, from the global Project state. SaveLIQSetup emits fixed-width
' records for active tiers, their design-rule values, die-attach settings, display options and
' fanout flags, then closes with the [End LIQ] marker. SaveLIQDieAttach turns die size, margin and
' tier geometry into DAP Rectangle or DAP Line records. These records describe a solid or hatched
' attach pad and optional corner and side ties out to a ring tier. Both routines only read Project
' and leave opening and closing the writer to the caller.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO

Partial Module Functions

#Region "LIQ Writer"

    ''' <summary>
    ''' Writes the [TOOL SETUP] block as starred comment headers followed by fixed-width data rows,
    ''' and ends with [End LIQ]. Any lines written to the same stream after this call therefore
    ''' follow that marker. Each row is built by appending padded fields to strTmp2 and is written
    ''' once it is complete.
    ''' </summary>
    Private Sub SaveLIQSetup(ByVal objWriter As System.IO.StreamWriter)
        Dim strTmp2 As String
        objWriter.WriteLine("*")
        objWriter.WriteLine("[TOOL SETUP]")
        objWriter.WriteLine("*")
        objWriter.WriteLine("*Tiers")
        objWriter.WriteLine("*     #        Distance    Style    Shape          Bulge    Type      SBPOrientation    SBPShape      SBPWidth    SBPHeight")
        ' Tiers live in four slots, 0 to 3; inactive slots produce no row, so the section holds
        ' between zero and four TIER lines.
        For idx As Integer = 0 To 3
            Dim tid As Integer = idx
            If Project.Tiers(tid).Active Then
                ' The label is one-based, so slot 0 is written as TIER  1 and slot 3 as TIER  4.
                strTmp2 = "TIER  " & Format(idx + 1, "")
                ' Sixteen spaces go in front before the fixed-width cut, so short values come out
                ' right-aligned in a 16-character column under the header.
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).Dist), 16)
                ' The two Boolean flags become fixed words. Style True gives Guide and False gives
                ' Ring. Shape on the next line gives Flat or Arc. The trailing spaces on Ring and
                ' Arc keep every row the same width.
                If Project.Tiers(tid).Style Then strTmp2 = strTmp2 & "    Guide" Else strTmp2 = strTmp2 & "    Ring "
                If Project.Tiers(tid).Shape Then strTmp2 = strTmp2 & "    Flat" Else strTmp2 = strTmp2 & "    Arc "
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).Bulge), 16)
                ' Only the first character of Type is tested, ignoring case. For example "ground"
                ' and "G" both give Ground, and an empty or unknown Type gives the ?? placeholder.
                Select Case UCase(LeftStr(Project.Tiers(tid).Type, 1))
                    Case "P" : strTmp2 = strTmp2 & "    Power     "
                    Case "G" : strTmp2 = strTmp2 & "    Ground    "
                    Case "S" : strTmp2 = strTmp2 & "    Signal    "
                    Case Else : strTmp2 = strTmp2 & "    ??        "
                End Select
                ' The pad orientation and end-cap flags are written as Ortho/Angle and
                ' Rectangle/Oval, each padded to keep the following numeric columns aligned.
                If Project.Tiers(tid).PadOrtho Then strTmp2 = strTmp2 & "Ortho             " Else strTmp2 = strTmp2 & "Angle             "
                If Project.Tiers(tid).EndCap Then strTmp2 = strTmp2 & "Rectangle" Else strTmp2 = strTmp2 & "Oval     "
                ' Pad width and height use 13-character columns, narrower than the 16 used earlier
                ' in the row.
                strTmp2 = strTmp2 & Format(RightStr("           " & L2S(Project.Tiers(tid).PadW), 13), "")
                strTmp2 = strTmp2 & Format(RightStr("           " & L2S(Project.Tiers(tid).PadH), 13), "")
                objWriter.WriteLine(strTmp2)
            End If
        Next idx
        objWriter.WriteLine("*End Tiers")

        objWriter.WriteLine("*")
        objWriter.WriteLine("*DRC")
        objWriter.WriteLine("*    #       WireWidth      WireToWire       WireToPad        PadToPad       MaxLength        MaxAngle")
        ' Uses the same active-slot filter as the tier loop, so DRC rows correspond one-to-one
        ' with the TIER rows above, in the same order.
        For idx As Integer = 0 To 3
            Dim tid As Integer = idx
            If Project.Tiers(tid).Active Then
                ' The number after DRC is the slot index itself, 0 to 3, unlike the one-based TIER
                ' label.
                strTmp2 = "DRC  " & Format(idx, "")
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).WW), 16)
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).W2W), 16)
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).W2P), 16)
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).P2P), 16)
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).MaxLen), 16)
                strTmp2 = strTmp2 & RightStr("                " & L2S(Project.Tiers(tid).MaxAngle), 16)
                objWriter.WriteLine(strTmp2)
            End If
        Next
        objWriter.WriteLine("*End DRC")
        objWriter.WriteLine("*")
        objWriter.WriteLine("*Die Attach")
        objWriter.WriteLine("*         Style         Rows    Columns        Width       Margin    Points        Width    Count    Angle")
        ' A single ATTACH row describes the attach style, its hatch grid (rows, columns, stroke
        ' width), the margin, the ring-attach mode, tie width and count, and ortho or radial
        ' routing.
        strTmp2 = "ATTACH    "
        ' Left after appending spaces both pads and truncates to exactly five characters, so for
        ' example "Hatch" stays whole and "None" becomes "None ".
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Attach.Styl & "     ", 5)
        strTmp2 = strTmp2 & RightStr("             " & CStr(Project.Attach.StylRows), 13)
        strTmp2 = strTmp2 & RightStr("             " & CStr(Project.Attach.StylCols), 11)
        strTmp2 = strTmp2 & RightStr("             " & L2S(Project.Attach.StylWidth), 13)
        strTmp2 = strTmp2 & RightStr("             " & L2S(Project.Attach.Magin), 13)
        strTmp2 = strTmp2 & "    "
        ' The ring-attach mode is forced to six characters, e.g. "Side" becomes "Side  " and
        ' "Corner" fills the field exactly.
        strTmp2 = strTmp2 & LeftStr(Project.Attach.RingAttach & "      ", 6)
        strTmp2 = strTmp2 & RightStr("             " & L2S(Project.Attach.RingWidth), 13)
        strTmp2 = strTmp2 & RightStr("         " & CStr(Project.Attach.RingCount), 9)
        ' Ortho routing is written as Ortho and anything else as Radial. This is the last field,
        ' so it needs no padding.
        If Project.Attach.Ortho Then strTmp2 = strTmp2 & "    Ortho" Else strTmp2 = strTmp2 & "    Radial"
        objWriter.WriteLine(strTmp2)
        objWriter.WriteLine("*End Die Attach")
        objWriter.WriteLine("*")
        objWriter.WriteLine("*Options")
        objWriter.WriteLine("*     Fill    Text    Wires   Attach  DieOnly Origin  Tips    Mouse   Sound")
        ' The options row starts with DEF and gives each display flag an 8-character slot. A value
        ' is followed by only five pad spaces, so a value of three or more characters fills the
        ' slot; for example True becomes "True    ".
        strTmp2 = " DEF  "
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDFill & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDPadTxt & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDWires & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDDieAttach & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDDieOnly & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDDieOrigin & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDToolTips & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDMouseWheel & "     ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Options.DDSound & "     ", 8)
        objWriter.WriteLine(strTmp2)
        objWriter.WriteLine("*End Options")
        objWriter.WriteLine("*")
        objWriter.WriteLine("*Fanout")
        objWriter.WriteLine("*     Clear   Center  KGroups P/P     UTangle Left    Bottom  Right   Top     All     KOrder  KEdge   Effort  OverRun Prec.   CkCRC")
        ' The fanout row uses eight pad spaces before the 8-character cut, so every field is
        ' exactly eight wide whatever its length, matching the header's column spacing.
        strTmp2 = " FAN  "
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Clear & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Center & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.KeepGroups & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.PushPull & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Untangle & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Left & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Bottom & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Right & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Top & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.All & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.KeepOrder & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.KeepEdge & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Effort & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.OverRun & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.Precision & "        ", 8)
        strTmp2 = strTmp2 & Microsoft.VisualBasic.Left(Project.Fanout.CKDRC & "        ", 8)
        objWriter.WriteLine(strTmp2)
        objWriter.WriteLine("*End Fanout")
        ' Closes the setup section and then the whole file section with the bracketed [End LIQ]
        ' marker.
        objWriter.WriteLine("* ")
        objWriter.WriteLine("*End TOOL SETUP")
        objWriter.WriteLine("* ")
        objWriter.WriteLine("[End LIQ]")
    End Sub
    ''' <summary>
    ''' Writes the [Die Attach Pad] section from die size, margin and the first active ring tier.
    ''' Coordinates are computed in the project's units and divided by 1000 before printing with
    ''' three decimals. Most geometry is symmetric about the die centre, so a corner is computed
    ''' once and the others are found by sign changes.
    ''' </summary>
    Private Sub SaveLIQDieAttach(ByVal objWriter As System.IO.StreamWriter)
        ' Stays -1 when no active tier qualifies, and the ring-tie section later uses that value
        ' to skip itself.
        Dim LastTID As Integer = -1
        ' Half the die height and width of Die(0), used as the distance from the die centre to its
        ' edges.
        Dim DH As Single = CSng(Project.Die(0).H / 2)
        Dim DW As Single = CSng(Project.Die(0).W / 2)
        Dim TW, TH, Xmin, Xmax, Ymin, Ymax As Single
        Dim Xmin2, Xmax2, Ymin2, Ymax2 As Single
        Dim strTmp2 As String
        '   find the active straight tier
        For q As Integer = 0 To 3
            ' Picks the lowest-numbered tier that is active and has Style False, the setting
            ' SaveLIQSetup writes as Ring; Exit For stops at the first match.
            If Project.Tiers(q).Active And Project.Tiers(q).Style = False Then
                LastTID = q
                Exit For
            End If
        Next
        '********************************************************************
        '**** Die Attach ****************************************************
        '********************************************************************
        objWriter.WriteLine("[Die Attach Pad]")
        ' The section header has already been written, so NONE or any unrecognised style leaves an
        ' empty [Die Attach Pad] block. These cases return before the ring-tie part, so ties are
        ' only written for SOLID or HATCH.
        Select Case UCase(Project.Attach.Styl)
            Case "NONE"
                Exit Sub
            Case "SOLID"
                '****************************************************
                '**** Solid Attach Pad ******************************
                '****************************************************
                objWriter.WriteLine("*Attach Pad Solid")
                objWriter.WriteLine("*   Shape            UpperLeftX      UpperLeftY     LowerRightX     LowerRightY")
                strTmp2 = "DAP Rectangle  "
                ' The pad is the die grown by the margin on every side. For example, a die with W
                ' 2000 and H 1000 and a margin of 100 gives DW 1000 and DH 500, so Xmin -1.100 and
                ' Ymax 0.600. Xmax and Ymin mirror these to 1.100 and -0.600.
                Xmin = CSng(-(Project.Attach.Magin + DW) / 1000)
                Ymax = CSng((Project.Attach.Magin + DH) / 1000)
                Xmax = -Xmin
                Ymin = -Ymax
                ' When the die-origin option is off, the rectangle is shifted by half the die
                ' size. The example above then becomes -0.100, 1.100, 2.100, -0.100, which places
                ' the die's lower-left corner at zero.
                If Not Project.Options.DDDieOrigin Then
                    Xmin = Xmin + DW / 1000
                    Ymax = Ymax + DH / 1000
                    Xmax = Xmax + DW / 1000
                    Ymin = Ymin + DH / 1000
                End If

                ' The order is upper-left X, upper-left Y, lower-right X, lower-right Y, matching
                ' the header comment written just above.
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                objWriter.WriteLine(strTmp2)
                objWriter.WriteLine("*End Solid Attach Pad")
                objWriter.WriteLine("*")

            Case "HATCH"
                '****************************************************
                '**** Attach Pad Margin *****************************
                '****************************************************
                objWriter.WriteLine("*Attach Pad Margin")
                objWriter.WriteLine("*   Shape                StartX          Starty            EndX            EndY           Width")
                Xmin = CSng(-(DW + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                Ymax = CSng((DH + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                Xmax = -Xmin
                Ymin = -Ymax
                If Not Project.Options.DDDieOrigin Then
                    Xmin = Xmin + DW / 1000
                    Ymax = Ymax + DH / 1000
                    Xmax = Xmax + DW / 1000
                    Ymin = Ymin + DH / 1000
                End If

                '   left
                strTmp2 = "DAP Line       "
                ' The four margin strokes trace a closed loop: left edge top to bottom, then
                ' bottom edge left to right, right edge bottom to top, and top edge right to left.
                ' Each shares its end point with the next stroke's start.
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                objWriter.WriteLine(strTmp2)
                '   bottom
                strTmp2 = "DAP Line       "
                ' Bottom edge, from the lower-left to the lower-right corner of the inset outline.
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                objWriter.WriteLine(strTmp2)
                '   right
                strTmp2 = "DAP Line       "
                ' Right edge, going upward from the lower-right corner.
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                objWriter.WriteLine(strTmp2)
                '   top
                strTmp2 = "DAP Line       "
                ' Top edge, going back from the upper-right to the upper-left corner, which closes
                ' the loop.
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                objWriter.WriteLine(strTmp2)
                objWriter.WriteLine("*End Attach Pad Margin")

                '****************************************************
                '**** Hatch Fill ************************************
                '****************************************************
                objWriter.WriteLine("*")
                objWriter.WriteLine("*Attach Pad Hatch")
                objWriter.WriteLine("*   Shape                StartX          Starty            EndX            EndY           Width")
                ' TW holds the inset half-height and TH the inset half-width, the same extents
                ' used for the margin outline, so the hatch lines end on the outline's centre
                ' line.
                TW = CSng((DH + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                TH = CSng((DW + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                ' Dividing the full inner span into count+1 equal gaps puts the lines strictly
                ' inside the outline. For example, three rows with TW 0.5 give RS 0.25 and
                ' horizontal lines at y 0.25, 0 and -0.25.
                Dim TS As Single = CSng(TH * 2 / (Project.Attach.StylCols + 1))
                Dim RS As Single = CSng(TW * 2 / (Project.Attach.StylRows + 1))

                ' Each row line spans the full inner width, -TH to TH. Setting Ymin equal to Ymax
                ' keeps it horizontal.
                Xmin = -TH
                Ymax = CSng(TW - RS)
                Xmax = TH
                Ymin = Ymax

                '   rows
                For idx As Integer = 0 To Project.Attach.StylRows - 1
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    ' Steps down one gap per row and keeps both ends at the same height. A
                    ' StylRows of zero skips the loop entirely.
                    Ymax = CSng(Ymax - RS)
                    Ymin = Ymax
                Next idx
                ' Column lines start one gap in from the left edge and run the full inner height
                ' from TW down to -TW. Each column line writes Xmin for both ends, so the line is
                ' vertical.
                Xmin = CSng(-TH + TS)
                Ymax = TW
                Xmax = Xmin
                Ymin = -TW
                '   Columns
                For idx As Integer = 0 To Project.Attach.StylCols - 1
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    ' Moves right by one column gap. For example, TH 1.0 with three columns gives
                    ' TS 0.5 and lines at x -0.5, 0 and 0.5.
                    Xmin = CSng(Xmin + TS)
                    Xmax = Xmin
                Next idx
                objWriter.WriteLine("*End Attach Pad Hatch")

            ' Any style other than the handled ones returns without writing ties, like NONE.
            Case Else
                Exit Sub
        End Select
        '********************************************************************
        '**** Wire Bond Attach Ring******************************************
        '********************************************************************
        Select Case UCase(Project.Attach.RingAttach)
            ' NONE adds nothing after the pad. Every other value reaches the tie code, but only
            ' CORNER, SIDE and BOTH match the tests that follow.
            Case "NONE"
            Case Else
                ' Ties need a ring tier for their outer ends. Without one the method returns after
                ' the pad, which has already been written.
                If LastTID = -1 Then Exit Sub 'no active wire tiers
                If UCase(Project.Attach.RingAttach) = "CORNER" Or UCase(Project.Attach.RingAttach) = "BOTH" Then
                    ' The outer corner sits at the tier distance plus half the tier's pad height
                    ' beyond each die edge, mirrored into all four quadrants.
                    Xmin = CSng(-(Project.Tiers(LastTID).Dist + Project.Tiers(LastTID).PadH / 2 + DW) / 1000)
                    Ymax = CSng((Project.Tiers(LastTID).Dist + Project.Tiers(LastTID).PadH / 2 + DH) / 1000)
                    Xmax = -Xmin
                    Ymin = -Ymax
                    '   attach corners
                    Xmin2 = CSng(-(DW + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                    ' The inner corner uses the same inset half-extents as the hatch margin
                    ' outline, so each corner tie meets that outline's corner.
                    Ymax2 = CSng((DH + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                    Xmax2 = -Xmin2
                    Ymin2 = -Ymax2
                    ' Writes four diagonal ties: upper-left, lower-left, lower-right, then
                    ' upper-right. Each runs from the outer tier corner to the matching inner
                    ' corner and uses the hatch stroke width, not RingWidth.
                    objWriter.WriteLine("*")
                    objWriter.WriteLine("*Attach Corners")
                    objWriter.WriteLine("*   Shape                StartX          Starty            EndX            EndY           Width")
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmin2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmax2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymin2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    strTmp2 = "DAP Line       "
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Xmax2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Ymax2, "0.000"), 16)
                    strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.StylWidth / 1000, "0.000"), 16)
                    objWriter.WriteLine(strTmp2)
                    objWriter.WriteLine("*End Attach Corners")
                End If
                'attach side
                If UCase(Project.Attach.RingAttach) = "SIDE" Or UCase(Project.Attach.RingAttach) = "BOTH" Then
                    objWriter.WriteLine("*")
                    objWriter.WriteLine("*Attach Side")
                    objWriter.WriteLine("*   Shape                StartX          Starty            EndX            EndY           Width")
                    ' The side ties start on the inner margin outline and end near the ring tier.
                    ' TW and TH are recomputed here because SIDE alone never runs the corner
                    ' block.
                    TW = CSng((DH + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                    TH = CSng((DW + Project.Attach.Magin - Project.Attach.StylWidth / 2) / 1000)
                    ' TS and RS space RingCount tie starts evenly along the inner outline. TS2 and
                    ' RS2 below space the matching ends along the larger outer extents.
                    Dim TS As Single = CSng(TH * 2 / (Project.Attach.RingCount + 1))
                    Dim RS As Single = CSng(TW * 2 / (Project.Attach.RingCount + 1))

                    ' The outer half-extents reach the tier distance plus half its pad height
                    ' beyond the die edge, the same reach used for the corner ties.
                    Dim TW2 As Single = CSng((DH + Project.Tiers(LastTID).Dist + Project.Tiers(LastTID).PadH / 2) / 1000)
                    Dim TH2 As Single = CSng((DW + Project.Tiers(LastTID).Dist + Project.Tiers(LastTID).PadH / 2) / 1000)
                    Dim TS2 As Single = CSng(TH2 * 2 / (Project.Attach.RingCount + 1))
                    Dim RS2 As Single = CSng(TW2 * 2 / (Project.Attach.RingCount + 1))


                    ' For the left and right ties the start x is the inner half-width (negated for
                    ' the left side). Starts step down from one gap below the top.
                    Xmin = TH
                    Ymax = CSng(TW - RS)
                    Xmax = CSng(TH2)
                    Ymin = CSng(TW2 - RS2)
                    ' In ortho mode each tie ends at the height it starts, so it is horizontal.
                    ' Otherwise the end heights use the wider outer spacing, which fans the ties
                    ' out. For example, with three ties, TW 0.5 and TW2 0.9, the starts are 0.25,
                    ' 0 and -0.25 and the radial ends are 0.45, 0 and -0.45.
                    If Project.Attach.Ortho Then Ymin = Ymax

                    'left and right
                    For idx As Integer = 0 To Project.Attach.RingCount - 1
                        ' Each pass writes a mirrored pair, left then right, with the same start
                        ' and end heights.
                        strTmp2 = "DAP Line       "
                        strTmp2 = strTmp2 & RightStr("                " & Format(-Xmin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                        ' The end x is not written directly. It comes from Die2Ring, given the
                        ' ring tier, the end height, the signed outer half-width and a side
                        ' letter.
                        strTmp2 = strTmp2 & RightStr("                " & Format(Die2Ring(LastTID, Ymin, -Xmax, "L"), "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.RingWidth / 1000, "0.000"), 16)
                        objWriter.WriteLine(strTmp2)
                        strTmp2 = "DAP Line       "
                        strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Die2Ring(LastTID, Ymin, Xmax, "R"), "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Ymin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.RingWidth / 1000, "0.000"), 16)
                        objWriter.WriteLine(strTmp2)
                        ' Start and end heights advance together so each pair stays matched. A
                        ' RingCount of zero writes no side ties.
                        Ymax = CSng(Ymax - RS)
                        If Project.Attach.Ortho Then
                            Ymin = Ymax
                        Else
                            Ymin = CSng(Ymin - RS2)
                        End If
                    Next idx
                    ' The horizontal pass starts one gap in from the positive-x edge and steps
                    ' toward negative x. Its start heights are the inner half-height, TW, on both
                    ' sides.
                    Xmin = CSng(TH - TS)
                    Ymax = TW
                    Xmax = CSng(TH2 - TS2)
                    Ymin = TW2
                    ' Ortho makes these ties vertical by giving the end the same x as the start.
                    ' Radial mode spreads the ends using TS2.
                    If Project.Attach.Ortho Then Xmax = Xmin
                    'top and bottom
                    For idx As Integer = 0 To Project.Attach.RingCount - 1
                        ' For each x position, the first line starts on the negative-y inner edge
                        ' and the second on the positive-y edge. Each end y is resolved by
                        ' Die2Ring from the end x and the signed outer half-height.
                        strTmp2 = "DAP Line       "
                        strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(-Ymax, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Die2Ring(LastTID, Xmax, -Ymin, "T"), "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.RingWidth / 1000, "0.000"), 16)
                        objWriter.WriteLine(strTmp2)
                        strTmp2 = "DAP Line       "
                        strTmp2 = strTmp2 & RightStr("                " & Format(Xmin, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Ymax, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Xmax, "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Die2Ring(LastTID, Xmax, Ymin, "B"), "0.000"), 16)
                        strTmp2 = strTmp2 & RightStr("                " & Format(Project.Attach.RingWidth / 1000, "0.000"), 16)
                        objWriter.WriteLine(strTmp2)
                        ' Start and end x move left together, by TS and, in radial mode, by TS2,
                        ' keeping each pair on the same tie index.
                        Xmin = CSng(Xmin - TS)
                        If Project.Attach.Ortho Then
                            Xmax = Xmin
                        Else
                            Xmax = CSng(Xmax - TS2)
                        End If
                    Next idx
                    objWriter.WriteLine("*End Attach Side")
                End If

        End Select
    End Sub

#End Region

End Module
