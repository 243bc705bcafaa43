' Writes the sections of a LIQ bond pad text file to StreamWriters the caller opens: per-die
' component headers, component bond pads, substrate bond pads, wirebonds, stitches and rings. Each
' writer reads shared module state (Project, Pad, Stitch, MapCBP, MapNo, EDWinNos, MaxNetLen) and
' emits fixed-width rows, dividing stored lengths by 1000 and printing three decimals. When
' Project.Options.DDDieOrigin is False, positions are shifted by half the die width and height,
' which moves the origin away from the die centre. SaveLIQCBP rebuilds MapCBP and MapNo, and
' SaveLIQWires and SaveLIQSBP read reference numbers back from MapCBP when EDWinNos is set, so
' SaveLIQCBP has to run before them for those columns to be filled.
Imports System.Math
Imports System.IO
Imports System.Windows.Forms

Partial Module Functions
    'Save LIQ Rings
    Private Sub SaveLIQRings(ByVal objWriter As StreamWriter)
        Dim mi As Long
        Dim xi As Integer = 0

        Dim li As String = "", hi As Long, wi As Long

        li = ""

        ' Half-sizes of die 0, which every ring is sized around. CLng rounds to a whole number
        ' with halves going to the even value, so H=3001 gives 1500.
        hi = CLng(Project.Die(0).H / 2)
        wi = CLng(Project.Die(0).W / 2)

        Dim blx As Single = 0
        Dim bly As Single = 0
        Dim urx As Single = 0
        Dim ury As Single = 0

        objWriter.WriteLine("[Rings]")
        objWriter.WriteLine("*     No. Shape       UpperLeftX      UpperLeftY     LowerRightX     LowerRightY           Width            Bulg   Type")

        ' Only the first four tiers are examined. A tier yields a ring only when it is Active and
        ' its Style flag is False, and tier index ti is written as ring number ti+1.
        For ti = 0 To 3
            If Project.Tiers(ti).Active = True And Project.Tiers(ti).Style = False Then
                li = "RING  " & CStr(ti + 1) & "   "
                If Project.Tiers(ti).Shape = True Then
                    li = li & "Flat  "
                Else
                    li = li & "Arc   "
                End If
                ' The ring rectangle reaches Dist plus half the tier PadH beyond the die half-size
                ' on each side. The upper-left corner has negative X and positive Y, and the
                ' lower-right corner is its mirror. Example: W=4000, H=3000, Dist=500, PadH=200
                ' gives (-2.600, 2.100) and (2.600, -2.100).
                blx = -CSng((Project.Tiers(ti).Dist + (Project.Tiers(ti).PadH / 2) + wi) / 1000)
                bly = CSng((Project.Tiers(ti).Dist + (Project.Tiers(ti).PadH / 2) + hi) / 1000)
                urx = -blx
                ury = -bly
                ' Moving the origin shifts all four values by the die half-size, so the example
                ' above becomes (-0.600, 3.600) and (4.600, -0.600).
                If Project.Options.DDDieOrigin = False Then
                    blx = CSng(blx + (wi / 1000))
                    bly = CSng(bly + (hi / 1000))
                    urx = CSng(urx + (wi / 1000))
                    ury = CSng(ury + (hi / 1000))
                End If
                ' Each value is prefixed with spaces and passed to RightStr with width 16,
                ' building the fixed-width columns named in the header row.
                li = li & RightStr("                " & Format(blx, "0.000"), 16)
                li = li & RightStr("                " & Format(bly, "0.000"), 16)
                li = li & RightStr("                " & Format(urx, "0.000"), 16)
                li = li & RightStr("                " & Format(ury, "0.000"), 16)
                ' The Width column reuses the tier's PadH. Flat rings always report a bulge of 0,
                ' while arc rings report Bulge/1000.
                li = li & Right("                " & Format((Project.Tiers(ti).PadH / 1000), "0.000"), 16)
                If Project.Tiers(ti).Shape = True Then
                    li = li & Right("                " & Format(0, "0.000"), 16) 'bulge for flat
                Else
                    li = li & Right("                " & Format((Project.Tiers(ti).Bulge / 1000), "0.000"), 16) 'bulge
                End If
                li = li & "  "
                ' Type is compared after UCase, so "p", "Power" and "POWER" all match. Any other
                ' text falls back to Signal.
                Select Case UCase(Project.Tiers(ti).Type)
                    Case "P", "POWER"
                        li = li & " Power"
                    Case "G", "GROUND"
                        li = li & " Ground"
                    Case "S", "SIGNAL"
                        li = li & " Signal"
                    Case Else
                        li = li & " Signal"
                End Select
                objWriter.WriteLine(li)
            End If
        Next
        ' Every section in this module ends with a single * line, written even when no rows were
        ' produced.
        objWriter.WriteLine("*")
    End Sub

    'Save LIQ Stitches                    
    Private Sub SaveLIQStitches(ByVal objWriter As StreamWriter)
        Dim xi As Integer = 0
        Dim mi As Integer = 0

        Dim npi As Integer = 0
        Dim [me] As Integer = 0
        Dim id As Integer = 0
        Dim hi As Single = 0
        Dim wi As Single = 0

        ' Half-sizes of die 0 are kept as Single here, so odd sizes keep their .5 instead of being
        ' rounded as in SaveLIQRings.
        hi = CSng(Project.Die(0).H / 2)
        wi = CSng(Project.Die(0).W / 2)

        Dim di As Single = 0
        Dim ei As Single = 0
        Dim gi As Single = 0
        Dim ii As Single = 0

        Dim lie As String = ""

        ' Assign.GetPadZ runs before the loop, ahead of the Pad cbp.Z values written at the end of
        ' each row.
        Call Assign.GetPadZ()

        objWriter.WriteLine("[Stitches]")
        objWriter.WriteLine("*     Pad1#   Part              Xcoord          Ycoord     Xoffset     Yoffset  Pad2#   Part              Xcoord          Ycoord     Xoffset     Yoffset           Pad1Z           Pad2Z")

        ' The loops stop one short of UBound, so the last element of Stitch, and of Pad in the
        ' inner searches, is never read. MapCBP in SaveLIQCBP is built with the same unfilled
        ' trailing slot.
        For xi = 0 To UBound(Stitch) - 1
            ' The rotated offsets are reset for each stitch. A stitch whose pin finds no pad with
            ' an L, B, R or T edge therefore gets zero offsets.
            di = 0 : gi = 0 : ei = 0 : ii = 0
            For mi = 0 To UBound(Pad) - 1
                ' A pad matches on pin name plus the component of its die, so equal pin names on
                ' different components are told apart. Exit For inside the Select ends the search
                ' at the first match with a known edge.
                If Pad(mi).cbp.Pin = Stitch(xi).cbp1Pin And Project.Die(Pad(mi).cbp.dieID).Component = Project.Die(Stitch(xi).cbp1Die).Component Then
                    'rotate globally by origin, die rotation and bond pad rotation
                    Select Case Pad(mi).cbp.Edge
                        ' The stored offset (Xoff, Yoff) is turned to suit the pad's edge: L gives
                        ' (-Yoff, Xoff), B gives (-Xoff, -Yoff), R gives (Yoff, -Xoff) and T
                        ' leaves it unchanged, all divided by 1000. Example: Xoff=100, Yoff=50 on
                        ' edge L gives di=-0.050, gi=0.100.
                        Case "L"
                            di = CSng(-Stitch(xi).cbp1Yoff / 1000)
                            gi = CSng(Stitch(xi).cbp1Xoff / 1000)
                            Exit For
                        Case "B"
                            di = CSng(-Stitch(xi).cbp1Xoff / 1000)
                            gi = CSng(-Stitch(xi).cbp1Yoff / 1000)
                            Exit For
                        Case "R"
                            di = CSng(Stitch(xi).cbp1Yoff / 1000)
                            gi = CSng(-Stitch(xi).cbp1Xoff / 1000)
                            Exit For
                        Case "T"
                            di = CSng(Stitch(xi).cbp1Xoff / 1000)
                            gi = CSng(Stitch(xi).cbp1Yoff / 1000)
                            Exit For
                    End Select
                End If
            Next mi
            ' The same search and rotation run for the second pad of the stitch, filling ei and
            ' ii.
            For mi = 0 To UBound(Pad) - 1
                If Pad(mi).cbp.Pin = Stitch(xi).cbp2Pin And Project.Die(Pad(mi).cbp.dieID).Component = Project.Die(Stitch(xi).cbp2Die).Component Then
                    'rotate globally by origin, die rotation and bond pad rotation
                    Select Case Pad(mi).cbp.Edge
                        Case "L"
                            ei = CSng(-Stitch(xi).cbp2Yoff / 1000)
                            ii = CSng(Stitch(xi).cbp2Xoff / 1000)
                            Exit For
                        Case "B"
                            ei = CSng(-Stitch(xi).cbp2Xoff / 1000)
                            ii = CSng(-Stitch(xi).cbp2Yoff / 1000)
                            Exit For
                        Case "R"
                            ei = CSng(Stitch(xi).cbp2Yoff / 1000)
                            ii = CSng(-Stitch(xi).cbp2Xoff / 1000)
                            Exit For
                        Case "T"
                            ei = CSng(Stitch(xi).cbp2Xoff / 1000)
                            ii = CSng(Stitch(xi).cbp2Yoff / 1000)
                            Exit For
                    End Select
                End If
            Next mi
            lie = "STCH  "
            ' GetPtr matches on pin name only, unlike the component-aware search above. It picks
            ' the first pad with that pin for the Pad1# label, the component and the Z. If it
            ' finds none, the stitch is dropped and no row is written.
            npi = GetPtr(Stitch(xi).cbp1Pin)
            If npi = -1 Then
                Continue For
            End If
            lie = lie & LeftStr(Pad(npi).cbp.Pin & "           ", 8)
            id = Pad(npi).cbp.dieID
            lie = lie & LeftStr(Project.Die(id).Component & "        ", 8)
            If Project.Options.DDDieOrigin = False Then
                ' cbp1x and cbp1Y are added as they are, while the rotated offsets and the die
                ' half-sizes are divided by 1000.
                lie = lie & RightStr("                " & Format((Stitch(xi).cbp1x + di + (wi / 1000)), "0.000"), 16) &
                            RightStr("                " & Format((Stitch(xi).cbp1Y + gi + (hi / 1000)), "0.000"), 16)
            Else
                lie = lie & RightStr("                " & Format((Stitch(xi).cbp1x + di), "0.000"), 16) &
                            RightStr("                " & Format((Stitch(xi).cbp1Y + gi), "0.000"), 16)
            End If
            ' The offset columns show the raw stored offsets divided by 1000, not the rotated di
            ' and gi.
            lie = lie & RightStr("            " & Format((Stitch(xi).cbp1Xoff / 1000), "0.000"), 12) &
                        RightStr("            " & Format((Stitch(xi).cbp1Yoff / 1000), "0.000"), 12) & "  "
            ' A missing second pad also drops the whole row, even though the first half of lie is
            ' already built, because WriteLine is never reached.
            [me] = GetPtr(Stitch(xi).cbp2Pin)
            If [me] = -1 Then
                Continue For
            End If
            lie = lie & LeftStr(Pad([me]).cbp.Pin & "           ", 8)
            id = Pad([me]).cbp.dieID
            lie = lie & LeftStr(Project.Die(id).Component & "        ", 8)
            If Project.Options.DDDieOrigin = False Then
                lie = lie & RightStr("                " & Format((Stitch(xi).cbp2x + ei + (wi / 1000)), "0.000"), 16) &
                            RightStr("                " & Format((Stitch(xi).cbp2Y + ii + (hi / 1000)), "0.000"), 16)
            Else
                lie = lie & RightStr("                " & Format((Stitch(xi).cbp2x + ei), "0.000"), 16) &
                            RightStr("                " & Format((Stitch(xi).cbp2Y + ii), "0.000"), 16)
            End If
            ' The Z heights come from the two pads found by GetPtr and are divided by 1000 like
            ' the other lengths.
            lie = lie & RightStr("            " & Format((Stitch(xi).cbp2Xoff / 1000), "0.000"), 12) &
                        RightStr("            " & Format((Stitch(xi).cbp2Yoff / 1000), "0.000"), 12) &
                        RightStr("                " & Format((Pad(npi).cbp.Z / 1000), "0.000"), 16) &
                        RightStr("                " & Format((Pad([me]).cbp.Z / 1000), "0.000"), 16)
            objWriter.WriteLine(lie)
        Next xi
        objWriter.WriteLine("*")
    End Sub

    'Check pad exists in array
    Private Function GetPtr(ByVal P As String) As Integer
        ' Linear search over Pad, again skipping the last slot. It returns the first index whose
        ' cbp.Pin equals P, or -1, which SaveLIQStitches treats as a reason to skip the stitch.
        Dim ID As Integer = 0
        For ID = 0 To UBound(Pad) - 1
            If Pad(ID).cbp.Pin = P Then
                Return ID
            End If
        Next ID
        Return -1
    End Function

    'Save CBP
    Private Sub SaveLIQWires(ByVal filn As String, ByVal objWriter As StreamWriter)
        Dim xi As Integer = 0
        Dim mi As Integer = 0
        Dim li As String = "", bi As String = ""
        Dim ui As Single = 0
        Dim vi As Single = 0

        ' ui is half the height and vi half the width of die 0. When the origin is moved they are
        ' added to Y and X respectively.
        ui = CSng(Project.Die(0).H / 2)
        vi = CSng(Project.Die(0).W / 2)

        objWriter.WriteLine("[Wirebonds]")
        ' With EDWinNos the header gains an APRef# column, filled at the end of each row from
        ' MapCBP.
        If EDWinNos = True Then
            objWriter.WriteLine("*   CBP#    Part              Xcoord          Ycoord     Xoffset     Yoffset  SBP#              Xcoord          Ycoord     Xoffset     Yoffset            CBPZ            SBPZ  APRef#")
        Else
            objWriter.WriteLine("*   CBP#    Part              Xcoord          Ycoord     Xoffset     Yoffset  SBP#              Xcoord          Ycoord     Xoffset     Yoffset            CBPZ            SBPZ")
        End If

        For xi = 0 To UBound(Pad) - 1
            'Note: interpolating to wirebond when we do not know Z bond points is wrong 
            If Pad(xi).sbp.Tier <> -1 Then
                li = "WB  "
                li = li & LeftStr(Pad(xi).cbp.Pin & "           ", 8)
                bi = Project.Die(Pad(xi).cbp.dieID).Component
                li = li & LeftStr(bi & "        ", 8)
                If Project.Options.DDDieOrigin = False Then
                    ' The wire's CBP and SBP positions are used as stored, with only the die
                    ' half-sizes divided by 1000, whereas the offsets and Z values are divided.
                    li = li & RightStr("                " & Format((Pad(xi).wire.CBPx + (vi / 1000)), "0.000"), 16) &
                                RightStr("                " & Format((Pad(xi).wire.CBPy + (ui / 1000)), "0.000"), 16)
                Else
                    li = li & RightStr("                " & Format((Pad(xi).wire.CBPx), "0.000"), 16) &
                                RightStr("                " & Format((Pad(xi).wire.CBPy), "0.000"), 16)
                End If

                li = li & RightStr("            " & Format((Pad(xi).wire.cbpXoff / 1000), "0.000"), 12) &
                            RightStr("            " & Format((Pad(xi).wire.cbpYoff / 1000), "0.000"), 12) & "  "

                'Note: interpolating to wirebond when we do not know Z bond points is wrong
                li = li & LeftStr(Pad(xi).cbp.PPin & "           ", 8)
                If Project.Options.DDDieOrigin = False Then
                    li = li & RightStr("                " & Format((Pad(xi).wire.SBPx + (vi / 1000)), "0.000"), 16) & _
                                RightStr("                " & Format((Pad(xi).wire.SBPy + (ui / 1000)), "0.000"), 16)
                Else
                    li = li & RightStr("                " & Format((Pad(xi).wire.SBPx), "0.000"), 16) & _
                                RightStr("                " & Format((Pad(xi).wire.SBPy), "0.000"), 16)
                End If

                li = li & RightStr("            " & Format((Pad(xi).wire.sbpXoff / 1000), "0.000"), 12) &
                            RightStr("            " & Format((Pad(xi).wire.sbpYoff / 1000), "0.000"), 12) &
                            RightStr("                " & Format((Pad(xi).cbp.Z / 1000), "0.000"), 16) &
                            RightStr("                " & Format((Pad(xi).sbp.Z / 1000), "0.000"), 16)

                If EDWinNos Then
                    ' The lookup compares MapCBP CBP against wire.cbpIndex. When no entry matches,
                    ' the row ends without an APRef# value.
                    For mi = 0 To UBound(MapCBP) - 1
                        If MapCBP(mi).CBP = Pad(xi).wire.cbpIndex Then
                            li = li & "  " & MapCBP(mi).Ref
                            Exit For
                        End If
                    Next mi
                End If
                objWriter.WriteLine(li)
            End If
        Next xi
        objWriter.WriteLine("*")
    End Sub

    'Save SBP
    Private Sub SaveLIQSBP(ByVal OW1 As StreamWriter, ByVal OW2 As StreamWriter)
        ' OW1 receives the substrate bond pad section. OW2 is written only when EDWinNos is set
        ' and gets one cross-reference row per substrate pad: reference, component, CBP, SBP and
        ' net.
        Dim DieID As Integer

        Dim li As String = ""
        Dim ui As Single = 0
        Dim vi As Single = 0

        Dim mi As Integer = 0
        Dim xi As Integer = 0

        li = ""
        DieID = 0
        ui = CSng(Project.Die(0).H / 2)
        vi = CSng(Project.Die(0).W / 2)

        OW1.WriteLine("[Substrate Bond Pads]")

        If EDWinNos Then
            ' The net name is padded to MaxNetLen in the header and in each row, so the APRef#
            ' column after it lines up. Without EDWinNos the net ends the row and is not padded.
            OW1.WriteLine("*    CBP#   SBP#   Part            Xcoord          Ycoord  Layer           Length           Width       Rot  Shape        Row   Edge  Group  " & LeftStr("NetName" & Space(MaxNetLen), MaxNetLen) & "  APRef#")
        Else
            OW1.WriteLine("*    CBP#   SBP#   Part            Xcoord          Ycoord  Layer           Length           Width       Rot  Shape        Row   Edge  Group  NetName")
        End If

        For mi = 0 To UBound(Pad) - 1
            If Pad(mi).sbp.Tier <> -1 Then
                DieID = Pad(mi).cbp.dieID
                li = "SBP  "
                li = li & LeftStr(Pad(mi).cbp.Pin & "       ", 7)
                li = li & LeftStr(Pad(mi).cbp.PPin & "       ", 7)
                li = li & LeftStr(Project.Die(DieID).Component & "      ", 6)
                ' Here sbp X and Y are in the same undivided units as the die size, so the
                ' half-sizes are added before the sum is divided by 1000. Example: X=-1200 with
                ' W=4000 gives (-1200+2000)/1000 = 0.800.
                If Project.Options.DDDieOrigin Then
                    li = li & RightStr("                " & Format(Pad(mi).sbp.X / 1000, "0.000"), 16)
                    li = li & RightStr("                " & Format(Pad(mi).sbp.Y / 1000, "0.000"), 16)
                Else
                    li = li & RightStr("                " & Format((Pad(mi).sbp.X + vi) / 1000, "0.000"), 16)
                    li = li & RightStr("                " & Format((Pad(mi).sbp.Y + ui) / 1000, "0.000"), 16)
                End If
                li = li & "  " & "SBP-NS"
                ' Length and Width come from the pad's tier (PadH and PadW), so all pads on one
                ' tier share a size. Rot is divided by 1000 and fits a 10-character column.
                li = li & RightStr("                 " & Format(Project.Tiers(Pad(mi).sbp.Tier).PadH / 1000, "0.000"), 16)
                li = li & RightStr("                  " & Format(Project.Tiers(Pad(mi).sbp.Tier).PadW / 1000, "0.000"), 16)
                li = li & RightStr("          " & Format(Pad(mi).sbp.Rot / 1000, "0.000"), 10)
                ' EndCap True selects Rectangle, otherwise Oval. The Row column written next is
                ' the tier index plus one, matching the ring numbers in SaveLIQRings.
                If Project.Tiers(Pad(mi).sbp.Tier).EndCap Then
                    li = li & "  Rectangle  "
                Else
                    li = li & "  Oval       "
                End If

                li = li & "  " & LeftStr(Format(Pad(mi).sbp.Tier + 1, "0") & "      ", 6)
                li = li & Pad(mi).sbp.Edge & "     "
                li = li & RightStr("       " & CStr(Pad(mi).sbp.Group), 5) & "  "

                If EDWinNos Then
                    li = li & LeftStr(Pad(mi).cbp.Net & Space(MaxNetLen), MaxNetLen)
                Else
                    li = li & Pad(mi).cbp.Net
                End If

                If EDWinNos Then
                    ' Matches on cbp.Pin, the value SaveLIQCBP stored in MapCBP CBP. After Exit
                    ' For, xi still indexes the matched entry. If nothing matches, the loop leaves
                    ' xi at UBound(MapCBP), the trailing slot SaveLIQCBP never fills.
                    For xi = 0 To UBound(MapCBP) - 1
                        If MapCBP(xi).CBP = Pad(mi).cbp.Pin Then
                            li = li & "  " & MapCBP(xi).Ref
                            Exit For
                        End If
                    Next
                End If
                OW1.WriteLine(li)

                If EDWinNos Then
                    ' Reuses xi from the search above to pick this pad's reference for the
                    ' cross-reference row.
                    li = LeftStr(MapCBP(xi).Ref & "        ", 8)
                    li = li & LeftStr(Project.Die(Pad(mi).cbp.dieID).Component & "        ", 8)
                    li = li & LeftStr(Pad(mi).cbp.Pin & "        ", 8)
                    li = li & LeftStr(Pad(mi).cbp.PPin & "        ", 8)
                    li = li & Pad(mi).cbp.Net
                    OW2.WriteLine(li)
                End If
            End If
        Next mi
        OW1.WriteLine("*")

    End Sub

    'Save CBP
    Private Sub SaveLIQCBP(ByVal objWriter As StreamWriter)
        Dim mi As Integer = 0
        Dim li As String = ""
        Dim ci As Integer = 0
        Dim OA As Single = 0
        Dim OB As Single = 0
        Dim HP As Single = 0
        Dim WP As Single = 0
        Dim eli As String = ""
        ' On each call MapCBP restarts with one slot and MapNo at 1, so earlier results are
        ' discarded. With EDWinNos each pad fills the last slot and the array then grows by one,
        ' always leaving an unfilled trailing slot. Without EDWinNos the array stays at that
        ' single slot.
        MapCBP = New Map(0) {}
        MapNo = 1

        ' The header always reports origin (0,0) and rotation 0. The coordinates below use no die
        ' offset or rotation from SaveLIQDie, only the die half-size.
        objWriter.WriteLine("[Component Bond Pads]   *** Die (Origin = (0,0), Rotation = 0) ***")

        If EDWinNos Then
            objWriter.WriteLine("*    CBP#   Part            Xcoord          Ycoord  Layer           Height           Width    Edge Shape        Type    " & LeftStr("NetName" & Space(MaxNetLen), MaxNetLen) & "  APRef#")
        Else
            objWriter.WriteLine("*    CBP#   Part            Xcoord          Ycoord  Layer           Height           Width    Edge Shape        Type    NetName")
        End If

        For mi = 0 To UBound(Pad) - 1
            ' Width and height are exchanged by edge, and the Height column gets WP while the
            ' Width column gets HP. A pad with W=80, H=60 prints Height 0.060, Width 0.080 on T,
            ' and Height 0.080, Width 0.060 on L. Any other Edge leaves HP and WP as the previous
            ' pad set them, or zero for the first pad.
            Select Case Pad(mi).cbp.Edge
                Case "B", "T" 'Need to specify offset from centre of pad not centre of die
                    HP = Pad(mi).cbp.W
                    WP = Pad(mi).cbp.H
                Case "L", "R" 'Need to specify offset from centre of pad not centre of die
                    HP = Pad(mi).cbp.H
                    WP = Pad(mi).cbp.W
            End Select

            ' Unlike the other sections, the half-sizes come from the pad's own die (dieID), so
            ' pads on several dies are each shifted by their own die's size.
            ci = Pad(mi).cbp.dieID
            OB = CSng(Project.Die(ci).H / 2)
            OA = CSng(Project.Die(ci).W / 2)

            li = "CBP  "
            li = li & LeftStr(Pad(mi).cbp.Pin & "       ", 7)
            If Project.Options.DDDieOrigin Then
                li = li & LeftStr(Project.Die(ci).Component & "      ", 6)
                li = li & RightStr("                " & Format(Pad(mi).cbp.X / 1000, "0.000"), 16)
                li = li & RightStr("                " & Format(Pad(mi).cbp.Y / 1000, "0.000"), 16)
            Else
                li = li & LeftStr(Project.Die(ci).Component & "      ", 6)
                li = li & RightStr("                " & Format((Pad(mi).cbp.X + OA) / 1000, "0.000"), 16)
                li = li & RightStr("                " & Format((Pad(mi).cbp.Y + OB) / 1000, "0.000"), 16)
            End If
            li = li & "  CBP-NS"
            li = li & RightStr("                 " & Format(WP / 1000, "0.000"), 16)
            li = li & RightStr("                  " & Format(HP / 1000, "0.000"), 16)
            li = li & "  "
            ' Only the first letter of Edge is written, in upper case.
            li = li & "  " & UCase(LeftStr(Pad(mi).cbp.Edge, 1)) & "    "
            li = li & "Rectangle    "
            ' Type is matched here on single capital letters without UCase, unlike the ring types.
            ' Anything else is written as Signal.
            Select Case Pad(mi).cbp.Type
                Case "P" 'Power
                    eli = "Power   "
                Case "G" 'Ground
                    eli = "Ground  "
                Case "S" 'Signal
                    eli = "Signal  "
                Case Else
                    eli = "Signal  "
            End Select
            li = li & eli
            If EDWinNos Then
                li = li & LeftStr(Pad(mi).cbp.Net & Space(MaxNetLen), MaxNetLen)
            Else
                li = li & Pad(mi).cbp.Net
            End If

            ' Pads with a substrate tier take the current MapNo, starting at 1, and the counter
            ' then advances; pads without one get NC. Example: tiers -1, 0, 2 take NC, then MapNo
            ' 1, then MapNo 2.
            If EDWinNos Then
                MapCBP(UBound(MapCBP)).CBP = Pad(mi).cbp.Pin
                If Pad(mi).sbp.Tier <> -1 Then
                    MapCBP(UBound(MapCBP)).Ref = Format(MapNo, "")
                    MapNo = MapNo + 1
                Else
                    MapCBP(UBound(MapCBP)).Ref = "NC"
                End If
                li = li & "  " & MapCBP(UBound(MapCBP)).Ref
                ReDim Preserve MapCBP(UBound(MapCBP) + 1)
            End If
            objWriter.WriteLine(li)
        Next mi
        objWriter.WriteLine("*")

    End Sub

    'LIQ Bond Pad Header
    Private Sub SaveLIQDie(ByVal objWriter As StreamWriter)

        Dim ec As Single = 0
        Dim dc As Single = 0
        Dim mi As Integer = 0

        ' Writes one header block per die, again excluding the last element of Project.Die. The
        ' technology line is Flip or Wire_Bond depending on the die's Flip flag.
        For mi = 0 To UBound(Project.Die) - 1
            dc = CSng(Project.Die(mi).H / 2)
            ec = CSng(Project.Die(mi).W / 2)

            objWriter.WriteLine("LIQ_PART_NAME " & Project.Die(mi).Part)
            objWriter.WriteLine("LIQ_COMPONENT " & Project.Die(mi).Component)
            objWriter.WriteLine("UNITS Microns")
            If Project.Die(mi).Flip Then
                objWriter.WriteLine("TECHNOLOGY Flip")
            Else
                objWriter.WriteLine("TECHNOLOGY Wire_Bond")
            End If
            objWriter.WriteLine("[Component Size]")
            ' CompL is written from the die H and CompW from W. Thickness, rotation and offsets
            ' are all divided by 1000 like the other lengths.
            objWriter.WriteLine("CompL    " & RightStr("            " & Format(Project.Die(mi).H / 1000, "0.000"), 12))
            objWriter.WriteLine("CompW    " & RightStr("            " & Format(Project.Die(mi).W / 1000, "0.000"), 12))
            objWriter.WriteLine("CompZ    " & RightStr("            " & Format(Project.Die(mi).T / 1000, "0.000"), 12))
            objWriter.WriteLine("Rotation " & RightStr("            " & Format(Project.Die(mi).Rot / 1000, "0.000"), 12))
            objWriter.WriteLine("OffsetX  " & RightStr("            " & Format(Project.Die(mi).X / 1000, "0.000"), 12))
            objWriter.WriteLine("OffsetY  " & RightStr("            " & Format(Project.Die(mi).Y / 1000, "0.000"), 12))
            objWriter.WriteLine("OffsetZ  " & RightStr("            " & Format(Project.Die(mi).Z / 1000, "0.000"), 12))
            objWriter.WriteLine("*")
        Next mi

    End Sub

End Module
