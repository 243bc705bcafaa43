' Draws the wire-bond view and holds the small text and number helpers around it. RefreshAll sets
' the pan offset ZXoff/ZYoff for the pass and then paints, in order, tiers, die attach, dies,
' pads, wires, stitches and the origin cross. Each layer draws onto the shared myGraphics.
' Coordinates are kept in thousandths. Pads are mapped into a frame for their edge (T, B, L or R),
' zoomed by ZF, turned back to world axes, flipped in y for the screen and shifted by the pan
' offset. SplitStr fills the shared Tmps array that SplitLIQFilnLine then reads, and the
' CV/L2S/Format helpers convert between text and thousandths.
Partial Module Functions

    ''' <summary>
    ''' Draws the wire of pad p and stores its two ends in world units in Pad(p).wire, together with
    ''' their straight-line length L. E picks the edge frame for the drawing, while the stored
    ''' values are turned back with the pad's own cbp.Edge, so the two must agree for the stored
    ''' points to come out in world coordinates. Nothing is drawn or stored unless DDWires is on.
    ''' </summary>
    Public Sub DrawWire(ByVal p As Integer, ByVal E As String)
        ' If the SBP doesn't exist, then exit the sub.
        If Pad(p).sbp.Tier = -1 Then Exit Sub
        Dim myPen As Pen
        Dim SBPx, SBPy, CBPx, CBPy As Single
        Dim ACBPx, ACBPy, ASBPx, ASBPy As Single
        Dim wirex, wirey As Single
        Dim Zsbpx, Zsbpy, Zcbpx, Zcbpy As Single
        Dim awx, awy As Single
        Dim color As System.Drawing.Color
        Dim Rot As Single
        Dim LW As Single
        Dim x, y As Single
        Dim xU, yU As Single
        Dim xd, yd As Single
        Dim afx, afy As Single

        ' Get X and Y offsets - If there are no offsets, then Xoff = 0 and Yoff = 0
        If Project.Options.DDWires = True Then
            ' Offsets are in thousandths and are added after the point is mapped into the edge
            ' frame, so they act along and across that edge rather than along the world axes.
            xd = (Pad(p).wire.cbpXoff) / 1000
            yd = (Pad(p).wire.cbpYoff) / 1000
            xU = (Pad(p).wire.sbpXoff) / 1000
            yU = (Pad(p).wire.sbpYoff) / 1000

            ' The chip pad's cX and cY are used as they stand, while the substrate pad's x and y
            ' are divided by 1000.
            x = Pad(p).cbp.cX
            y = Pad(p).cbp.cY
            afx = Pad(p).sbp.x / 1000
            afy = Pad(p).sbp.y / 1000

            'calculate bp's WITH offset
            Select Case E
                'TOP EDGE
                Case "T"
                    Zcbpx = Pad(p).cbp.cX + xd
                    Zcbpy = Pad(p).cbp.cY + yd
                    Zsbpx = Pad(p).sbp.x / 1000 + xU
                    Zsbpy = Pad(p).sbp.y / 1000 + yU

                    ACBPx = x
                    ACBPy = y
                    ASBPx = afx
                    ASBPy = afy

                    'BOTTOM EDGE
                Case "B"
                    Zcbpx = -(Pad(p).cbp.cX - xd)
                    Zcbpy = -(Pad(p).cbp.cY - yd)
                    Zsbpx = -(Pad(p).sbp.x / 1000 - xU)
                    Zsbpy = -(Pad(p).sbp.y / 1000 - yU)

                    ACBPx = -x
                    ACBPy = -y
                    ASBPx = -afx
                    ASBPy = -afy

                    'LEFT EDGE
                Case "L"
                    ' Example for L: a cbp at (2, 3) with xd = 0.1 and yd = 0 gives Zcbp = (3.1,
                    ' -2). The later switch on the pad's edge turns this back to (2, 3.1), so the
                    ' x offset moved the point along world y.
                    Zcbpx = Pad(p).cbp.cY + xd
                    Zcbpy = -(Pad(p).cbp.cX - yd)
                    Zsbpx = Pad(p).sbp.y / 1000 + xU
                    Zsbpy = -(Pad(p).sbp.x / 1000 - yU)

                    ACBPx = y
                    ACBPy = -x
                    ASBPx = afy
                    ASBPy = -afx

                    'Right EDGE
                Case "R"
                    Zcbpx = -(Pad(p).cbp.cY - xd)
                    Zcbpy = Pad(p).cbp.cX + yd
                    Zsbpx = -(Pad(p).sbp.y / 1000 - xU)
                    Zsbpy = Pad(p).sbp.x / 1000 + yU

                    ACBPx = -y
                    ACBPy = x
                    ASBPx = -afy
                    ASBPy = afx

            End Select

            ' Only the chip end is zoomed here; the substrate end is zoomed after its rotation.
            wirex = Zcbpx * ZF
            wirey = Zcbpy * ZF

            ' Each case is the inverse of the matching E case: T stays, B negates both, L gives
            ' (-y, x) and R gives (y, -x). The result is a world point with no zoom or pan.
            Select Case Pad(p).cbp.Edge
                Case "T" 'top
                    Pad(p).wire.CBPx = Zcbpx
                    Pad(p).wire.CBPy = Zcbpy

                Case "L" 'left
                    Pad(p).wire.CBPx = -Zcbpy
                    Pad(p).wire.CBPy = Zcbpx

                Case "B" 'bottom
                    Pad(p).wire.CBPx = -Zcbpx
                    Pad(p).wire.CBPy = -Zcbpy

                Case "R" 'right
                    Pad(p).wire.CBPx = Zcbpy
                    Pad(p).wire.CBPy = -Zcbpx

            End Select

            'rotate SBP (if the rotation exists)
            Rot = CSng(Pad(p).sbp.Rot / 1000)
            ' The offset substrate point is turned around the pad's un-offset position by the
            ' pad's rotation, stored in thousandths. A rotated pad therefore carries its bond
            ' offset round with it. With zero offsets the point is its own center and does not
            ' move.
            Origin.x = ASBPx : Origin.y = ASBPy            'pads location
            OldPoint.x = Zsbpx : OldPoint.y = Zsbpy           'bp's location
            NewPoint = RotatePoint(OldPoint, Origin, -Rot)
            awx = NewPoint.x * ZF
            awy = NewPoint.y * ZF

            ' Uses the same inverse mapping as the chip end, so the rotated substrate end is
            ' stored in world coordinates.
            Select Case Pad(p).cbp.Edge
                Case "T" 'top
                    Pad(p).wire.SBPx = NewPoint.x
                    Pad(p).wire.SBPy = NewPoint.y

                Case "L" 'left
                    Pad(p).wire.SBPx = -NewPoint.y
                    Pad(p).wire.SBPy = NewPoint.x

                Case "B" 'bottom
                    Pad(p).wire.SBPx = -NewPoint.x
                    Pad(p).wire.SBPy = -NewPoint.y

                Case "R" 'right
                    Pad(p).wire.SBPx = NewPoint.y
                    Pad(p).wire.SBPy = -NewPoint.x

            End Select

            ' Maps the zoomed edge-frame points back to world axes, negates y because screen y
            ' grows downward, and adds the pan. Here SBPx/SBPy take the chip end and CBPx/CBPy the
            ' substrate end. Continuing the L example with ZF = 1 gives a screen point of (2 +
            ' ZXoff, -3.1 + ZYoff).
            Select Case E
                'TOP EDGE
                Case "T"
                    SBPx = wirex + ZXoff
                    SBPy = -wirey + ZYoff
                    CBPx = awx + ZXoff
                    CBPy = -awy + ZYoff

                    'BOTTOM EDGE
                Case "B"
                    SBPx = -wirex + ZXoff
                    SBPy = wirey + ZYoff
                    CBPx = -awx + ZXoff
                    CBPy = awy + ZYoff

                    'LEFT EDGE
                Case "L"
                    SBPx = -wirey + ZXoff
                    SBPy = -wirex + ZYoff
                    CBPx = -awy + ZXoff
                    CBPy = -awx + ZYoff

                    'Right EDGE
                Case "R"
                    SBPx = wirey + ZXoff
                    SBPy = wirex + ZYoff
                    CBPx = awy + ZXoff
                    CBPy = awx + ZYoff

            End Select

            ' Calculate the straight line distance between SBP and CBP.
            With Pad(p)
                ' Uses the stored world coordinates without zoom, so the length does not change
                ' when zooming.
                .wire.L = Math.Sqrt(Math.Pow((.wire.SBPx - .wire.CBPx), 2) + Math.Pow((.wire.SBPy - .wire.CBPy), 2))

            End With

            ' Width is the tier's WW in thousandths, zoomed so it stays in proportion to the
            ' drawing. sbp.Tier cannot be -1 here because of the exit at the top.
            LW = Project.Tiers(Pad(p).sbp.Tier).WW / 1000 * ZF
            ' Yellow when the wire's S flag is set, cyan otherwise.
            If Pad(p).wire.S Then
                color = System.Drawing.Color.Yellow
            Else
                color = System.Drawing.Color.Cyan
            End If
            myPen = New Pen(color, LW)

            myGraphics.DrawLine(myPen, SBPx, SBPy, CBPx, CBPy)

            ' A new pen is made on each call, so it is disposed as soon as the line is drawn.
            myPen.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Draws stitch S, a wire between two chip pads, using the same edge frames as DrawWire but
    ''' with no rotation step. Each end uses its own edge and offset: end 1 uses the cbp1 offsets
    ''' and end 2 the cbp2 offsets. The line is drawn only when DDWires is on, though the end points
    ''' are refreshed either way.
    ''' </summary>
    Sub DrawStitch(ByVal S As Integer)

        Dim myPen As Pen
        Dim SP1x, SP1y, SP2x, SP2y As Single
        Dim sx, sy As Single
        Dim LW As Single

        Dim color As System.Drawing.Color

        Dim aSP1x, aSP1y As Single
        Dim xU, yU As Single
        Dim xd, yd As Single
        Dim aCP1x, aCP1y, aCP2x, aCP2y As Single

        Dim T1, T2 As String
        T1 = "" : T2 = ""

        ' Stitch points are absolute, with their die's offset already in them. The two ends can
        ' be on different dies. They are taken again from the pads, drawn just before, so they
        ' follow a die that was moved or turned, as the wires do, also while wires are hidden.
        Stitch(S).cbp1x = GetPadX(Stitch(S).cbp1Pin) : Stitch(S).cbp1Y = GetPadY(Stitch(S).cbp1Pin)
        Stitch(S).cbp2x = GetPadX(Stitch(S).cbp2Pin) : Stitch(S).cbp2Y = GetPadY(Stitch(S).cbp2Pin)
        Stitch(S).cbp1Edg = GetPadEdge(Stitch(S).cbp1Pin) : Stitch(S).cbp2Edg = GetPadEdge(Stitch(S).cbp2Pin)
        ' Get X and Y Offsets.  (Can be 0 for both of they don't exists.
        If Project.Options.DDWires = True Then
            ' xd/yd hold end 1's offset and xU/yU hold end 2's. The same variables are reused
            ' further down for the zoomed points.
            xd = (Stitch(S).cbp1xoff) / 1000
            yd = (Stitch(S).cbp1yoff) / 1000
            xU = (Stitch(S).cbp2xoff) / 1000
            yU = (Stitch(S).cbp2yoff) / 1000
            aCP1x = (Stitch(S).cBp1x)
            aCP1Y = (Stitch(S).cBp1y)
            aCP2x = (Stitch(S).cBp2x)
            aCP2Y = (Stitch(S).cBp2y)

            'calculate bp's WITH offset
            Select Case Stitch(S).cBp1Edg
                'TOP EDGE
                Case "T"
                    sx = (aCP1x) + xd
                    sy = (aCP1Y) + yd

                    'BOTTOM EDGE
                Case "B"
                    sx = -((aCP1x) - xd)
                    sy = -((aCP1Y) - yd)

                    'LEFT EDGE
                Case "L"
                    sx = (aCP1Y) + xd
                    sy = -((aCP1x) - yd)

                    'Right EDGE
                Case "R"
                    sx = -((aCP1Y) - xd)
                    sy = (aCP1x) + yd

            End Select

            ' Calculate the coordinates of the CBP.
            Select Case Stitch(S).cBp2Edg
                Case "T"
                    SP1x = aCP2x + xU
                    SP1y = aCP2Y + yU
                Case "B"
                    SP1x = -(aCP2x - xU)
                    SP1y = -(aCP2Y - yU)
                Case "L"
                    SP1x = (aCP2Y + xU)
                    SP1y = -(aCP2x - yU)
                Case "R"
                    SP1x = (-(aCP2Y - xU))
                    SP1y = (aCP2x + yU)

            End Select

            'Take into account any applied zoom factor.
            xd = sx * ZF
            yd = sy * ZF
            xU = SP1x * ZF
            yU = SP1y * ZF

            ' Turns each end back to world axes by its own edge, flips y and adds the pan. For
            ' example, end 1 on edge R lands at (yd + ZXoff, xd + ZYoff).
            Select Case Stitch(S).cBp1Edg
                Case "T"
                    aSP1x = xd + ZXoff
                    aSP1y = -yd + ZYoff
                Case "B"
                    aSP1x = -xd + ZXoff
                    aSP1y = yd + ZYoff
                Case "L"
                    aSP1x = -yd + ZXoff
                    aSP1y = -xd + ZYoff
                Case "R"
                    aSP1x = yd + ZXoff
                    aSP1y = xd + ZYoff

            End Select

            Select Case Stitch(S).cBp2Edg
                Case "T"
                    SP2x = xU + ZXoff
                    SP2y = -yU + ZYoff
                Case "B"
                    SP2x = -xU + ZXoff
                    SP2y = yU + ZYoff
                Case "L"
                    SP2x = -yU + ZXoff
                    SP2y = -xU + ZYoff
                Case "R"
                    SP2x = yU + ZXoff
                    SP2y = xU + ZYoff

            End Select

            ' Draw the line between both bond points
            ' Before tier assignment the first pad's tier is -1; tier 1's wire width is used then.
            LW = Project.Tiers(Math.Max(Pad(0).sbp.Tier, 0)).WW / 1000 * ZF
            ' Yellow when the stitch's S flag is set, cyan otherwise.
            If Stitch(S).S Then
                color = System.Drawing.Color.Yellow
            Else
                color = System.Drawing.Color.Cyan
            End If
            myPen = New Pen(color, LW)

            myGraphics.DrawLine(myPen, aSP1x, aSP1y, SP2x, SP2y)
            myPen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Works out the four world corners of die Indx into LL, UL, UR and LR, and draws the die
    ''' outline through the shared Pts array. DrawPolygon reads Pts, so it must be filled first. The
    ''' half extents are y from W and x from H, each taken in thousandths, halved by the /2000 and
    ''' zoomed.
    ''' </summary>
    Public Sub DrawDie(ByVal Indx As Integer)
        Dim n As Integer
        Dim x, y As Single
        Dim myPt As APIPOINT
        Dim rot As Single
        Dim NewPt, OldPt, Orig As APIPOINT
        Dim DieX, DieY As Single
        Dim i As Integer

        n = Indx
        ' Get the H and W of the die.
        y = (Project.Die(n).W / 2000) * ZF
        x = (Project.Die(n).H / 2000) * ZF
        ' Get the Angle of rotation.
        rot = CSng(Project.Die(n).Rot / 1000)
        ' Get the center of the die.
        DieX = (Project.Die(n).x) / 1000
        DieY = (Project.Die(n).y) / 1000
        Orig.x = 0 : Orig.y = 0

        ' Load the Pts array with the 4 corners of the die
        Pts(0).x = -y : Pts(0).y = -x
        Pts(1).x = -y : Pts(1).y = x
        Pts(2).x = y : Pts(2).y = x
        Pts(3).x = y : Pts(3).y = -x

        For i = 0 To 3
            myPt.x = Pts(i).x : myPt.y = Pts(i).y

            ' get the new rotated location of the corner
            NewPt = RotatePoint(myPt, Orig, rot)
            OldPt = RotatePoint(myPt, Orig, -rot)

            Select Case i
                Case 0
                    ' Divides by ZF to remove the zoom, then adds the die center in world units.
                    Project.Die(n).LL.x = (OldPt.x) / ZF + DieX
                    Project.Die(n).LL.y = (OldPt.y) / ZF + DieY
                Case 1
                    Project.Die(n).UL.x = (OldPt.x) / ZF + DieX
                    Project.Die(n).UL.y = (OldPt.y) / ZF + DieY
                Case 2
                    Project.Die(n).UR.x = (OldPt.x) / ZF + DieX
                    Project.Die(n).UR.y = (OldPt.y) / ZF + DieY
                Case 3
                    Project.Die(n).LR.x = (OldPt.x) / ZF + DieX
                    Project.Die(n).LR.y = (OldPt.y) / ZF + DieY
            End Select

            ' adjust the rotated location to the center and the X and Y offsets
            Pts(i).x = NewPt.x + ZXoff + DieX * ZF
            Pts(i).y = NewPt.y + ZYoff - DieY * ZF
        Next

        ' Yellow pen when the die's S flag is set, light green otherwise.
        If Project.Die(Indx).S = True Then

            DrawPolygon(yellowPen)
        Else
            DrawPolygon(Pens.LightGreen)
        End If

    End Sub

    ''' <summary>
    ''' Multiplies all four values by ZF with no pan added. Height is taken before width but passed
    ''' to DrawRectangle after it.
    ''' </summary>
    Public Sub DrawRectangle(ByVal P As Pen, ByVal X As Single, ByVal Y As Single, ByVal H As Single, ByVal W As Single)
        myGraphics.DrawRectangle(P, X * ZF, Y * ZF, W * ZF, H * ZF)
    End Sub

    Public Sub DrawPolygon(ByVal p As Pen)
        myGraphics.DrawPolygon(p, Pts)
    End Sub

    Public Sub DrawFillPolygon(ByVal B As Brush)
        myGraphics.FillPolygon(B, Pts)
    End Sub

    ''' <summary>
    ''' x2 and y2 are the width and height of the bounding rectangle, not a second corner. CInt
    ''' rounds all four to integers. sa and sw are the start and sweep angles in degrees.
    ''' </summary>
    Public Sub DrawArc(ByVal P As Pen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal sa As Single, ByVal sw As Single)
        Dim myrect As Rectangle = New Rectangle(CInt(x1), CInt(y1), CInt(x2), CInt(y2))
        myGraphics.DrawArc(P, myrect, sa, sw)
    End Sub


    Public Function App_Path() As String       'return the path of the application 
        App_Path = System.AppDomain.CurrentDomain.BaseDirectory.ToString
    End Function


    Public Function GetVersion() As String
        GetVersion = Application.ProductVersion
    End Function


    ''' <summary>
    ''' Splits a line that SplitStr has already broken into Tmps into a date string and a file name.
    ''' SplitStr leaves one empty slot past the last token, so Tmps(UBound - 1) is the last token.
    ''' Fewer than five tokens, or a last token other than AM or PM, leaves both results empty.
    ''' </summary>
    Public Sub SplitLIQFilnLine(ByVal fn As String)
        LIQFilnDate = ""
        LIQFilnFiln = ""

        If UBound(Tmps) < 5 Then Exit Sub

        ' Example: the tokens a b c d my file.liq D T PM give UBound 9. The date "D T PM" comes
        ' from slots 6 to 8, the name "my file.liq" from slots 4 and 5, and the first four tokens
        ' are skipped.
        If Tmps(UBound(Tmps) - 1) = "AM" Or Tmps(UBound(Tmps) - 1) = "PM" Then
            LIQFilnDate = " " & Tmps(UBound(Tmps) - 1)
            LIQFilnDate = " " & Tmps(UBound(Tmps) - 2) & LIQFilnDate
            LIQFilnDate = Tmps(UBound(Tmps) - 3) & LIQFilnDate

            Dim i As Integer
            For i = 4 To UBound(Tmps) - 4
                LIQFilnFiln = LIQFilnFiln & Tmps(i) & " "
            Next
            If RightStr(LIQFilnFiln, 1) = " " Then LIQFilnFiln = LeftStr(LIQFilnFiln, Len(LIQFilnFiln) - 1)
        End If
    End Sub

    ''' <summary>
    ''' Splits S on Dlm into the shared Tmps array after stripping trailing CR/LF and outer blanks.
    ''' Each remainder is trimmed, so with a space delimiter a run of spaces counts as one. Tmps
    ''' always ends with one unassigned slot: "a b" gives "a", "b" and that empty slot, and an empty
    ''' S gives UBound 1 with no token set.
    ''' </summary>
    Public Sub SplitStr(ByVal S As String, ByVal Dlm As String)
        Dim D As Integer
        Dim qt As String
        ReDim Tmps(0)
        While RightStr(S, 1) = vbCr Or RightStr(S, 1) = vbLf
            S = LeftStr(S, Len(S) - 1)
        End While
        qt = Trim$(S)

        Do
            D = InStr(qt, Dlm)
            If D > 0 Then
                Tmps(UBound(Tmps)) = LeftStr(qt, D - 1)
            ElseIf D = 0 And qt <> "" Then
                Tmps(UBound(Tmps)) = qt
            End If
            ' Removes the token and the delimiter after it, then trims what is left.
            qt = Trim$(RightStr(qt, Len(qt) - D - (Len(Dlm) - 1)))
            ReDim Preserve Tmps(UBound(Tmps) + 1)
        Loop While D > 0
    End Sub

    ''' <summary>
    ''' Turns a comma into a dot, because Val reads only a dot as the decimal mark. Text that Val
    ''' cannot parse gives 0.
    ''' </summary>
    Public Function CVS(ByVal S As String) As Single
        CVS = CSng(Val(Replace(S, ",", ".")))
    End Function

    ''' <summary>
    ''' CInt rounds halves to even, so "2.5" gives 2.
    ''' </summary>
    Public Function CVI(ByVal S As String) As Integer
        CVI = CInt(Val(S))
    End Function

    ''' <summary>
    ''' Converts text in units to a Long in thousandths: "2,5" gives 2500, and CLng rounds the last
    ''' place.
    ''' </summary>
    Public Function CVL(ByVal S As String) As Long
        ' Replace "," with "."
        CVL = CLng(Val(Replace(S, ",", ".")) * 1000)
    End Function

    ''' <summary>
    ''' Converts thousandths back to text: 2500 becomes "2.500", with the decimal mark of the
    ''' current culture.
    ''' </summary>
    Public Function L2S(ByVal N As Long) As String
        L2S = Format((N / 1000), "0.000")
    End Function

    Public Function S2S(ByVal n As Single) As String
        S2S = Format((n), "0.000")
    End Function

    ''' <summary>
    ''' Empty text stays empty; any other text is rounded to thousandths by CVL and shown with three
    ''' decimals.
    ''' </summary>
    Public Function FormatString(ByVal s As String) As String
        If s = "" Then
            FormatString = ""
        Else
            FormatString = Format((CVL(s) / 1000), "0.000")
        End If
    End Function

    ''' <summary>
    ''' Keeps the text after the first "=". A leading + or - is kept together with the "=", so
    ''' "+=0,5" becomes "+=0.500". "X=2" becomes "2.000", and text with no "=" is formatted whole.
    ''' </summary>
    Public Function SFormatString(ByVal TS As String) As String
        Dim Leader As String : Leader = ""
        Dim TS2 As String, D As Integer : D = 0
        TS2 = TS

        D = InStr(TS, "=")
        If D > 0 Then
            TS2 = RightStr(TS, Len(TS) - D)
            If LeftStr(TS, 1) = "+" Or LeftStr(TS, 1) = "-" Then
                Leader = LeftStr(TS, 1) & "="
            End If
        End If
        SFormatString = Leader & FormatString(TS2)
    End Function


    ''' <summary>
    ''' Any type code other than P, G or S gives "?".
    ''' </summary>
    Function Type2String(ByVal n As Integer) As String
        Select Case Pad(n).cbp.Type
            Case "P"
                Return "Power"
            Case "G"
                Return "Ground"
            Case "S"
                Return "Signal"
            Case Else
                Return "?"
        End Select
    End Function

    ''' <summary>
    ''' Any edge code other than T, L, B or R gives an empty string.
    ''' </summary>
    Function CBPEdge2String(ByVal n As Integer) As String
        Select Case Pad(n).cbp.Edge
            Case "T"
                Return "Top"
            Case "L"
                Return "Left"
            Case "B"
                Return "Bottom"
            Case "R"
                Return "Right"
            Case Else
                Return ""
        End Select
    End Function

    Function SBPEdge2String(ByVal n As Integer) As String
        Select Case Pad(n).sbp.Edge
            Case "T"
                Return "Top"
            Case "L"
                Return "Left"
            Case "B"
                Return "Bottom"
            Case "R"
                Return "Right"
            Case Else
                Return ""
        End Select
    End Function

    ''' <summary>
    ''' Redraws the whole view and logs the selection when it has changed. A run-time error anywhere
    ''' jumps to Out and skips the selection compare.
    ''' </summary>
    Sub RefreshAll()
        On Error GoTo Out

        ' ReDim allocates a new array, so TmpSelectList keeps the list from before drawing for the
        ' compare afterwards, while SelectList starts again empty.
        TmpSelectList = SelectList
        ReDim SelectList(0)
        SelectListChanged = False

        Dim i As Integer
        Dim ft As Single

        ' Die slots run from 0 to UBound - 1, so nothing is drawn when only the last slot exists.
        If UBound(Project.Die) > 0 Then

            ' Every draw routine adds this pan offset, in screen pixels.
            ZXoff = Xoff * ZF + DPCX
            ZYoff = Yoff * ZF + DPCY

            ' Each layer paints over the ones before it. DDDieOnly leaves out the tiers, die
            ' attach, substrate pads, wires and stitches.
            If Not Project.Options.DDDieOnly Then
                For i = 0 To 3
                    If Project.Tiers(i).Active = True Then DrawTier(i)
                Next

                DrawDieAttach()
            End If


            For i = 0 To UBound(Project.Die) - 1
                DrawDie(i)
            Next


            ' Fonts follow the zoom and are needed only while pads are drawn, so they are created
            ' and disposed around those two calls.
            ft = FontHeight * ZF


            MyFont = New Font("Times New Roman", ft)
            MyFont2 = New Font("Times New Roman", ft * 2)

            DrawCBPs()
            If Not Project.Options.DDDieOnly Then DrawSBPs()
            MyFont.Dispose()
            MyFont2.Dispose()

            If Not Project.Options.DDDieOnly Then DrawWires()
            If Not Project.Options.DDDieOnly Then DrawStitches()
            DrawDieOrigin()

        End If

        ' A different count, an Indx or Type mismatch at the same position, or a change of
        ' selected die counts as a change. The compare stops at UBound - 1, matching the
        ' trailing-slot convention.
        If UBound(TmpSelectList) <> UBound(SelectList) Then
            SelectListChanged = True
        Else
            For i = 0 To UBound(SelectList) - 1
                If SelectList(i).Indx <> TmpSelectList(i).Indx Or SelectList(i).Type <> TmpSelectList(i).Type Then
                    SelectListChanged = True
                    Exit For
                End If
            Next
        End If

        If LastDieSelected <> CurrentDieSelected Then SelectListChanged = True

        If SelectListChanged = True Then LogSelected()

Out:
        ' Runs after a normal pass and after an error alike.
        If PadProp.Visible And UBound(SelectList) > 0 And LastZoomState = 7 Then
            PadProp.UpdateProp("-1")
            LastZoomState = 0
        End If

    End Sub

    ''' <summary>
    ''' Draws a red cross sized from die 0. Each arm's half-length is a tenth of die 0's half width
    ''' or half height, and the pen width is a tenth of the sum of those two half-lengths.
    ''' </summary>
    Private Sub DrawDieOrigin()
        Dim y1, x1 As Single
        Dim H, W As Single

        H = (Project.Die(0).W / 20000)
        W = (Project.Die(0).H / 20000)

        Dim yoff, myOff, Xresiz As Single
        Dim x2, y2 As Single
        myOff = (H + W) / 10

        If UBound(Project.Die) = 0 Then Exit Sub

        ' With DDDieOrigin on, the cross sits on the pan origin. Otherwise it sits at screen
        ' offset (-W/2, +H/2) of die 0, the lower-left corner of an unrotated die centered on the
        ' origin; die 0's position and rotation are not applied.
        If Project.Options.DDDieOrigin Then
            x1 = (-H) * ZF + ZXoff
            y1 = (-W) * ZF + ZYoff
            x2 = (H) * ZF + ZXoff
            y2 = (W) * ZF + ZYoff
            Dim Ppen As New Pen(System.Drawing.Color.Red, myOff * ZF)

            myGraphics.DrawLine(Ppen, ZXoff, y1, ZXoff, y2)
            myGraphics.DrawLine(Ppen, x1, ZYoff, x2, ZYoff)

            Ppen.Dispose()

        Else

            yoff = (Project.Die(0).H / 2000)
            Xresiz = -((Project.Die(0).W) / 2000)

            x1 = (Xresiz - H) * ZF + ZXoff
            y1 = (yoff - W) * ZF + ZYoff
            x2 = (Xresiz + H) * ZF + ZXoff
            y2 = (yoff + W) * ZF + ZYoff


            Dim Rpen As New Pen(System.Drawing.Color.Red, (myOff) * ZF)
            myGraphics.DrawLine(Rpen, Xresiz * ZF + ZXoff, y1, (Xresiz * ZF + ZXoff), y2)
            myGraphics.DrawLine(Rpen, x1, yoff * ZF + ZYoff, x2, yoff * ZF + ZYoff)

            Rpen.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Doubles the zoom factor and takes a snapshot. ZoomState is saved before ClearEditMode and
    ''' restored if it was 3 or 4, with a cross cursor. Otherwise the cursor read on entry is set
    ''' again after the snapshot.
    ''' </summary>
    Sub Zin()
        Dim Cur As Cursor = Main.DP.Cursor
        ZS = ZoomState
        SaveToLog("Zin")

        ClearEditMode()

        ZF *= 2  ' Zoom in by twice

        ' Get back if this is a selection or not
        If ZS = 3 Or ZS = 4 Then
            ZoomState = ZS
            ZS = 0
            Cur = Cursors.Cross
        End If
        TakeSnapshot(True)
        Main.DP.Cursor = Cur

    End Sub

End Module
