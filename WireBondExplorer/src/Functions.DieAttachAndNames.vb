' Resets the shared project, pad and stitch data, draws the tier ring and die attach around a
' centre at ZXoff, ZYoff, and handles small path and file chores. Stored sizes are divided by 1000
' and multiplied by ZF before drawing onto myGraphics. Each routine that needs a rectangle first
' writes its four corners into Pts, then calls DrawPolygon or DrawFillPolygon. DrawTier also
' writes arc radii and centre offsets back into the tier, unzoomed. LoadDefFile reads a
' pipe-separated defaults file line by line; the first field chooses which reader fills Project
' from Tmps.
Partial Module Functions

    ''' <summary>
    ''' Only tiers 0 to 3 are touched, and only their Active flag is cleared; distances, pad sizes
    ''' and other settings stay as they were.
    ''' </summary>
    Public Sub ClearTiers()
        For T As Integer = 0 To 3
            Project.Tiers(T).Active = False
        Next
    End Sub
    ''' <summary>
    ''' Leaves one die at index 0, marked as origin, plus one blank pad and one blank stitch entry,
    ''' so code that reads index 0 still finds an element after a reset.
    ''' </summary>
    Public Sub ClearDB()
        Vars.CurrentProject = ""
        Vars.WorkPath = ""
        ReDim Project.Die(0)
        With Project.Die(0)
            .BB = ""
            .Component = ""
            .Flip = False
            .H = 0
            .ID = 0
            .Level = 0
            .Origin = True
            .Part = ""
            .Rot = 0
            .T = 0
            .W = 0
            .X = 0
            .Y = 0
            .Z = 0
        End With
        ReDim Pad(0)
        With Pad(0).cbp
            .CX = 0
            .CY = 0
            .dieID = 0
            .Edge = ""
            .H = 0
            .Net = ""
            .Pin = ""
            .PPin = ""
            .Rect = True
            .Split = False
            .Type = ""
            .W = 0
            .X = 0
            .Y = 0
            .Z = 0
        End With
        With Pad(0).sbp
            .Edge = ""
            .EX = 0
            .EY = 0
            .Rot = 0
            .SX = 0
            .SY = 0
            ' Tier -1 marks the placeholder pad as belonging to no tier, since 0 is a valid tier
            ' index.
            .Tier = -1
            .Vx1 = 0
            .Vx2 = 0
            .Vx3 = 0
            .Vx4 = 0
            .Vy1 = 0
            .Vy2 = 0
            .Vy3 = 0
            .Vy4 = 0
            .X = 0
            .Y = 0
            .Z = 0
        End With
        With Pad(0).wire
            .cbpIndex = ""
            .CBPx = 0
            .cbpXoff = 0
            .CBPy = 0
            .cbpYoff = 0
            .sbpIndex = ""
            .SBPx = 0
            .sbpXoff = 0
            .SBPy = 0
            .sbpYoff = 0
        End With
        ReDim Stitch(0)
        With Stitch(0)
            .cbp1Die = 0
            .cbp1Edg = ""
            .cbp1Pin = ""
            .cbp1x = 0
            .cbp1Xoff = 0
            .cbp1Y = 0
            .cbp1Yoff = 0
            .cbp2Die = 0
            .cbp2Edg = ""
            .cbp2Pin = ""
            .cbp2x = 0
            .cbp2Xoff = 0
            .cbp2Y = 0
            .cbp2Yoff = 0
            .S = False
        End With
    End Sub
    ''' <summary>
    ''' Draws tier T around the die and stores its unzoomed geometry in the tier. When Shape is True
    ''' it draws the rectangle in Pts; otherwise it draws four outward-bulging arcs.
    ''' </summary>
    Public Sub DrawTier(ByVal T As Integer)
        Dim rotx, Roty As Double
        Dim A, Wd, Ht As Single, Ro As Double, Cx, Cy As Single, Rad1, Rad2 As Single '// a=bulge, wd=half width
        Dim X2 As Single, Y2 As Single
        Dim Apn As Pen, Pw As Single
        Dim StA, SwA As Single
        Dim TI As Integer = T
        ' Half-width in screen units is half of the die width plus Dist on each side plus the pad
        ' height, so the line runs through the middle of the pads. Example: W 2000, Dist 500, PadH
        ' 200 gives (2000+1000+200)/2000 = 1.6 before zoom.
        Wd = ((Project.Die(0).W + Project.Tiers(TI).Dist * 2 + Project.Tiers(TI).PadH) / 2000) * ZF
        Ht = ((Project.Die(0).H + Project.Tiers(TI).Dist * 2 + Project.Tiers(TI).PadH) / 2000) * ZF
        A = Project.Tiers(TI).Bulge / 1000 * ZF

        ' TORLR and TORTB keep the same half sizes, but without the /1000 and ZF scaling.
        Project.Tiers(TI).TORLR = (Project.Die(0).W / 2 + Project.Tiers(TI).Dist + Project.Tiers(TI).PadH / 2)
        Project.Tiers(TI).TORTB = (Project.Die(0).H / 2 + Project.Tiers(TI).Dist + Project.Tiers(TI).PadH / 2)
        Origin.X = 0
        Origin.Y = 0

        Pts(0).X = -Wd + ZXoff
        Pts(0).Y = -Ht + ZYoff
        Pts(1).X = -Wd + ZXoff
        Pts(1).Y = Ht + ZYoff
        Pts(2).X = Wd + ZXoff
        Pts(2).Y = Ht + ZYoff
        Pts(3).X = Wd + ZXoff
        Pts(3).Y = -Ht + ZYoff
        ' A True Style draws a 1-pixel outline; otherwise the stroke is as wide as the pad height,
        ' scaled like the rest.
        If Project.Tiers(TI).Style Then
            Pw = 1
        Else
            Pw = Project.Tiers(TI).PadH / 1000 * ZF
        End If

        Apn = New Pen(Color.Gray, Pw)
        Apn.StartCap = System.Drawing.Drawing2D.LineCap.Round
        Apn.EndCap = System.Drawing.Drawing2D.LineCap.Round
        If Project.Tiers(TI).Shape Then
            DrawPolygon(Apn)
        Else
            ' This is the radius of the circle through both ends of a chord of half length Wd that
            ' rises A at its middle: R = (Wd² + A²) / 2A. Example: Wd 30 and A 10 give R 50.
            Rad1 = (((Wd ^ 2) + (A ^ 2)) / (A * 2)) '// use only arc
            Rad2 = Rad1 / ZF
            ' RadTB and RadLR are stored unzoomed by dividing back by ZF.
            Project.Tiers(TI).RadTB = Rad2
            Cx = -Rad1 + ZXoff
            ' The bounding square starts A above the top edge, so the arc bulges outward past -Ht;
            ' Cx centres the square horizontally on the ring.
            Cy = -Ht + ZYoff - A
            ' DTB is how far the circle's centre lies from the die centre along the vertical axis:
            ' the radius minus the distance from the die centre to the arc's apex, all unzoomed.
            Project.Tiers(TI).DTB = Rad2 - ((Project.Die(0).H / 2 + Project.Tiers(TI).Dist + Project.Tiers(TI).Bulge + Project.Tiers(TI).PadH / 2) / 1000)
            X2 = Rad1 * 2
            Y2 = Rad1 * 2
            rotx = Wd
            Roty = Rad1
            ' Ro is half the angle the arc subtends. With Wd 30 and R 50 it is asin(0.6), about
            ' 36.87 degrees, so the sweep is about 73.7 degrees.
            Ro = Math.Asin(rotx / Roty)
            Ro = R2D(Ro)
            ' DrawArc angles run clockwise from the positive X axis with Y downward, so 270 points
            ' up and the sweep is centred on the top of the circle.
            StA = 270 - Ro
            SwA = 2 * Ro
            myGraphics.DrawArc(Apn, Cx, Cy, X2, Y2, StA, SwA)
            StA = 90 - Ro
            ' For the bottom arc, the square moves so the circle's lowest point is A below Ht, and
            ' the sweep is centred on 90 degrees, straight down.
            Cy = Ht - Roty * 2 + ZYoff + A
            myGraphics.DrawArc(Apn, Cx, Cy, X2, Y2, StA, SwA)

            ' The left and right sides repeat the same construction with Ht as the half chord.
            Rad1 = (((Ht ^ 2) + (A ^ 2)) / (A * 2)) '// use only arc
            Rad2 = Rad1 / ZF
            Project.Tiers(TI).RadLR = Rad2
            Cy = -Rad1 + ZYoff
            Cx = -Wd + ZXoff - A
            Project.Tiers(TI).DLR = Rad2 - ((Project.Die(0).W / 2 + Project.Tiers(TI).Dist + Project.Tiers(TI).Bulge + Project.Tiers(TI).PadH / 2) / 1000)
            X2 = Rad1 * 2
            Y2 = Rad1 * 2
            Roty = Ht
            rotx = Rad1
            Ro = Math.Asin(Roty / rotx)
            Ro = R2D(Ro)
            ' The left arc is centred on 180 degrees. For the right arc, Cx moves the square so
            ' its rightmost point is A right of Wd, and the sweep is centred on 0 degrees.
            StA = 180 - Ro
            SwA = 2 * Ro
            myGraphics.DrawArc(Apn, Cx, Cy, X2, Y2, StA, SwA)
            StA = -Ro
            Cx = Wd - rotx * 2 + ZXoff + A
            myGraphics.DrawArc(Apn, Cx, Cy, X2, Y2, StA, SwA)
        End If
        Call Apn.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the first Length characters, or all of Value when it is shorter. An empty Value
    ''' returns empty before any Substring call, so a Length of -1 is harmless for empty strings.
    ''' </summary>
    Public Function LeftStr(ByVal Value As String, ByVal Length As Integer) As String
        If Value = "" Then
            LeftStr = ""
        ElseIf Value.Length >= Length Then
            LeftStr = Value.Substring(0, Length)
        Else
            LeftStr = Value
        End If
    End Function
    ''' <summary>
    ''' Returns the last Length characters, or all of Value when it is shorter; an empty Value gives
    ''' an empty result.
    ''' </summary>
    Public Function RightStr(ByVal Value As String, ByVal Length As Integer) As String
        Dim L As Integer
        If Value = "" Then
            RightStr = ""
        Else
            L = Value.Length - Length
            If Value.Length >= Length Then
                RightStr = Value.Substring(L, Length)
            Else
                RightStr = Value
            End If
        End If
    End Function
    ''' <summary>
    ''' Ring attach lines are reached only when the die attach style is neither None nor empty. A
    ''' style other than Solid or Hatch draws no fill but still lets the ring lines be drawn.
    ''' </summary>
    Public Sub DrawDieAttach()
        If Project.Options.DDDieAttach = False Then Exit Sub

        If Project.Attach.Styl = "None" Or Project.Attach.Styl = "" Then Exit Sub
        If Project.Attach.Styl = "Solid" Then DrawDieAttachSolid()
        If Project.Attach.Styl = "Hatch" Then DrawDieAttachHatch()

        ' Both draws the corner lines first, then the side lines.
        If Project.Attach.RingAttach = "None" Then Exit Sub
        If Project.Attach.RingAttach = "Corner" Then DrawRingAttachCorner()
        If Project.Attach.RingAttach = "Side" Then DrawRingAttachSide()
        If Project.Attach.RingAttach = "Both" Then
            DrawRingAttachCorner()
            DrawRingAttachSide()
        End If

    End Sub
    ''' <summary>
    ''' Fills the die outline grown by Magin on every side. Magin is divided by 1000 while the die
    ''' size is divided by 2000, because the die size is halved.
    ''' </summary>
    Private Sub DrawDieAttachSolid()
        Dim Wd, Ht, R As Single
        Wd = ((Project.Die(0).W / 2000) + (Project.Attach.Magin / 1000)) * ZF
        Ht = ((Project.Die(0).H / 2000) + (Project.Attach.Magin / 1000)) * ZF
        R = Project.Die(0).Rot / 1000
        Origin.X = 0
        Origin.Y = 0

        Pts(0).X = -Wd + ZXoff
        Pts(0).Y = -Ht + ZYoff
        Pts(1).X = -Wd + ZXoff
        Pts(1).Y = Ht + ZYoff
        Pts(2).X = Wd + ZXoff
        Pts(2).Y = Ht + ZYoff
        Pts(3).X = Wd + ZXoff
        Pts(3).Y = -Ht + ZYoff

        DrawFillPolygon(grayBrush)

    End Sub
    Private Sub DrawDieAttachHatch()
        Dim Wd, Ht As Single, Jb As Single, It, Jt, Kt, Ik1, Jk2, Z, D As Single
        ' The rectangle is pulled in by half the stroke width, so the outer edge of the border
        ' stroke lands on the margin line.
        Wd = ((Project.Die(0).W / 2000) + (Project.Attach.Magin / 1000) - (Project.Attach.StylWidth / 2000)) * ZF
        Ht = ((Project.Die(0).H / 2000) + (Project.Attach.Magin / 1000) - (Project.Attach.StylWidth / 2000)) * ZF
        ' These gaps place StylCols vertical and StylRows horizontal lines evenly inside the
        ' border. Example: half-width 30 with 2 columns gives a gap of 20 and lines at -10 and +10
        ' from the centre.
        D = Wd * 2 / (Project.Attach.StylCols + 1)
        Z = Ht * 2 / (Project.Attach.StylRows + 1)


        Pts(0).X = -Wd + ZXoff
        Pts(0).Y = -Ht + ZYoff
        Pts(1).X = -Wd + ZXoff
        Pts(1).Y = Ht + ZYoff
        Pts(2).X = Wd + ZXoff
        Pts(2).Y = Ht + ZYoff
        Pts(3).X = Wd + ZXoff
        Pts(3).Y = -Ht + ZYoff
        ' Ik1 and Kt keep the left and right edges, and Jk2 and Jb the top and bottom, so every
        ' grid line spans the full border.
        Ik1 = Pts(0).X
        Kt = Pts(2).X
        Jk2 = Pts(0).Y
        Jb = Pts(2).Y

        '//here border
        Dim BB As Single
        BB = (Project.Attach.StylWidth / 1000) * ZF
        Dim P As Pen
        P = New Pen(Color.Gray, BB)
        P.EndCap = System.Drawing.Drawing2D.LineCap.Round
        P.StartCap = System.Drawing.Drawing2D.LineCap.Round

        ' The grid lines reuse the border pen, so they share its width and round caps.
        DrawPolygon(P)

        It = Pts(0).X
        Jt = Jk2 + Z

        For I As Integer = 0 To Project.Attach.StylRows - 1
            myGraphics.DrawLine(P, Ik1, Jt, Kt, Jt)
            Jt += Z
        Next

        Jt = Pts(0).Y
        It = Ik1 + D
        For I As Integer = 0 To Project.Attach.StylCols - 1
            myGraphics.DrawLine(P, It, Jk2, It, Jb)
            It += D
        Next
        Call P.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a diagonal from each corner of the die attach outline to the matching corner of the
    ''' chosen tier's inner edge, at die half size plus Dist.
    ''' </summary>
    Private Sub DrawRingAttachCorner()
        Dim Wd, Ht, X, Y, Rx, Ry, X2, Y2 As Single
        Dim P As Pen, B2 As Single
        Dim I As Integer
        For I = 0 To 3
            If Project.Tiers(I).Active = True AndAlso Project.Tiers(I).Style = False Then
                Exit For
            ElseIf Project.Tiers(I).Active = True AndAlso Project.Tiers(I).Style = True Then
                Exit Sub
            End If
        Next
        If I > 3 Then I = 0
        Wd = (((Project.Die(0).W - Project.Attach.StylWidth) / 2000) + (Project.Attach.Magin / 1000)) * ZF
        Ht = (((Project.Die(0).H - Project.Attach.StylWidth) / 2000) + (Project.Attach.Magin / 1000)) * ZF
        ' Unlike DrawTier, these corner targets leave out half the pad height, so the lines end at
        ' the inner side of the pad band.
        Rx = ((Project.Tiers(I).Dist / 1000) + (Project.Die(0).W / 2000)) * ZF
        Ry = ((Project.Tiers(I).Dist / 1000) + (Project.Die(0).H / 2000)) * ZF
        B2 = (Project.Attach.RingWidth / 1000) * ZF
        P = New Pen(Color.Gray, B2)

        P.EndCap = System.Drawing.Drawing2D.LineCap.Round
        P.StartCap = System.Drawing.Drawing2D.LineCap.Round

        X2 = Wd + ZXoff
        Y2 = Ht + ZYoff
        X = Rx + ZXoff
        Y = Ry + ZYoff

        myGraphics.DrawLine(P, X2, Y2, X, Y)

        X2 = -Wd + ZXoff
        Y2 = -Ht + ZYoff
        X = -Rx + ZXoff
        Y = -Ry + ZYoff

        myGraphics.DrawLine(P, X2, Y2, X, Y)

        X2 = -Wd + ZXoff
        Y2 = Ht + ZYoff
        X = -Rx + ZXoff
        Y = Ry + ZYoff

        myGraphics.DrawLine(P, X2, Y2, X, Y)

        X2 = Wd + ZXoff
        Y2 = -Ht + ZYoff
        X = Rx + ZXoff
        Y = -Ry + ZYoff

        myGraphics.DrawLine(P, X2, Y2, X, Y)

        Call P.Dispose()

    End Sub
    ''' <summary>
    ''' Draws RingCount evenly spaced lines from each side of the die attach outline out to the tier
    ''' ring. The tier is chosen by the same rule as in the corner routine.
    ''' </summary>
    Private Sub DrawRingAttachSide()
        Dim X1, X2, X3, X4, Y1, Y2, Y3, Y4, Wd, Ht, Rx, Ry, B2, Dx, Dy, Dkx, Dky As Single
        Dim Xr, Xl, Yb, Yt As Single
        Dim Px1, Py1, Qx1, Qy1, Px2, Py2, Qx2, Qy2, Px3, Py3, Qx3, Qy3, Px4, Py4, Qx4, Qy4 As Single
        Dim P As Pen, xd, yd, xkd, ykd As Single
        Dim T, I As Integer
        For T = 0 To 3
            If Project.Tiers(T).Active = True AndAlso Project.Tiers(T).Style = False Then
                Exit For
            ElseIf Project.Tiers(T).Active = True AndAlso Project.Tiers(T).Style = True Then
                Exit Sub
            End If
        Next

        I = T
        If I > 3 Then I = 0
        ' These values stay unzoomed and are scaled by ZF only when each end point is built.
        Wd = (Project.Die(0).W / 2000) + (Project.Attach.Magin / 1000) - (Project.Attach.StylWidth / 2000)
        Ht = (Project.Die(0).H / 2000) + (Project.Attach.Magin / 1000) - (Project.Attach.StylWidth / 2000)
        ' Ring targets sit on the pad centre line: die half size plus Dist plus half the pad
        ' height.
        Rx = (Project.Die(0).W / 2000) + (Project.Tiers(I).Dist + (Project.Tiers(I).PadH / 2)) / 1000
        Ry = (Project.Die(0).H / 2000) + (Project.Tiers(I).Dist + (Project.Tiers(I).PadH / 2)) / 1000

        ' RingCount lines split each side into RingCount + 1 equal gaps, so no line starts on a
        ' corner. Example: Ht 2 with 3 lines gives Dy 1 and start points at Y 1, 0 and -1.
        Dx = (Wd * 2) / (Project.Attach.RingCount + 1)
        Dy = (Ht * 2) / (Project.Attach.RingCount + 1)
        Dkx = (Rx * 2) / (Project.Attach.RingCount + 1)
        Dky = (Ry * 2) / (Project.Attach.RingCount + 1)

        B2 = (Project.Attach.RingWidth / 1000) * ZF
        P = New Pen(Color.Gray, B2)
        P.EndCap = System.Drawing.Drawing2D.LineCap.Round
        P.StartCap = System.Drawing.Drawing2D.LineCap.Round

        X1 = Wd
        Y1 = Ht - Dy
        Xr = Rx
        X3 = -Wd
        Y3 = Ht - Dy
        Xl = -Rx
        X2 = Wd - Dx
        Y2 = Ht
        Yb = Ry
        X4 = Wd - Dx
        Y4 = -Ht
        Yt = -Ry

        ' With Ortho, each ring end shares its die end's coordinate, so every line is
        ' perpendicular to its side. Otherwise the ring ends are spread over the ring's own length
        ' and fan outward; for example, Ry 4 with 3 lines gives 2, 0 and -2.
        If Project.Attach.Ortho Then
            Dky = Dy
            Dkx = Dx
            yd = Y1
            ykd = Y3
            xd = X2
            xkd = X4
        Else
            yd = Ry - Dky
            ykd = Ry - Dky
            xd = Rx - Dkx
            xkd = Rx - Dkx
        End If
        For I = 0 To Project.Attach.RingCount - 1
            Px1 = X1 * ZF + ZXoff
            Py1 = Y1 * ZF + ZYoff
            ' Die2Ring gives the cross-side coordinate of the ring end for the position along the
            ' side; the letter names the side.
            Qx1 = Die2Ring(T, yd, Xr, "R") * ZF + ZXoff
            Qy1 = yd * ZF + ZYoff

            Px3 = X3 * ZF + ZXoff
            Py3 = Y3 * ZF + ZYoff
            Qx3 = Die2Ring(T, ykd, Xl, "L") * ZF + ZXoff
            Qy3 = ykd * ZF + ZYoff

            Px2 = X2 * ZF + ZXoff
            Py2 = Y2 * ZF + ZYoff
            Qx2 = xd * ZF + ZXoff
            Qy2 = Yb * ZF + ZYoff
            Qy2 = Die2Ring(T, xd, Yb, "B") * ZF + ZYoff

            Px4 = X4 * ZF + ZXoff
            Py4 = Y4 * ZF + ZYoff
            Qx4 = xkd * ZF + ZXoff
            Qy4 = Yt * ZF + ZYoff
            Qy4 = Die2Ring(T, xkd, Yt, "T") * ZF + ZYoff

            myGraphics.DrawLine(P, Px1, Py1, Qx1, Qy1)
            myGraphics.DrawLine(P, Px3, Py3, Qx3, Qy3)
            myGraphics.DrawLine(P, Px2, Py2, Qx2, Qy2)
            myGraphics.DrawLine(P, Px4, Py4, Qx4, Qy4)

            ' All four sides step together: right and left move downward in Y, bottom and top move
            ' leftward in X.
            Y1 = Y1 - Dy
            yd = yd - Dky
            Y3 = Y3 - Dy
            ykd = ykd - Dky

            X2 = X2 - Dx
            xd = xd - Dkx
            X4 = X4 - Dx
            xkd = xkd - Dkx
        Next
        Call P.Dispose()

    End Sub

    ''' <summary>
    ''' Returns the file name without folder or extension. It trims from the end until the last
    ''' character is a dot, removes that dot, then keeps what follows the last slash or backslash.
    ''' Example: C:\a\b.wbp becomes C:\a\b, and the backslash at position 5 leaves b. With no dot,
    ''' or no separator before it, the result is empty.
    ''' </summary>
    Public Function GetName(ByVal S As String) As String
        Dim T As String
        Dim I As Integer
        If S = "" Then
            GetName = ""
        Else
            T = S
            For I = Len(T) To 0 Step -1
                If RightStr(T, 1) = "." Then Exit For
                T = LeftStr(T, Len(T) - 1)
            Next
            If I < 0 Then T = ""
            T = LeftStr(T, Len(T) - 1)
            For I = Len(T) To 1 Step -1
                If Mid(T, I, 1) = "\" Or Mid(T, I, 1) = "/" Then
                    T = RightStr(T, Len(T) - I)
                    Exit For
                End If
            Next
            If I < 1 Then T = ""

            GetName = T
        End If
    End Function
    ''' <summary>
    ''' Returns what follows the last slash or backslash, or the whole string when it has neither.
    ''' </summary>
    Public Function GetFiln(ByVal S As String) As String
        Dim T As String
        If S = "" Then
            GetFiln = ""
        Else
            T = S
            For I As Integer = Len(T) To 1 Step -1
                If Mid(T, I, 1) = "\" Or Mid(T, I, 1) = "/" Then
                    T = RightStr(T, Len(T) - I)
                    Exit For
                End If
            Next
            GetFiln = T
        End If
    End Function
    ''' <summary>
    ''' Trims from the end until the last character is a slash or backslash and keeps that
    ''' separator, so C:\a\b.wbp gives C:\a\. A string with no separator gives empty.
    ''' </summary>
    Public Function GetPath(ByVal S As String) As String
        Dim T As String
        Dim I As Integer
        If S = "" Then
            GetPath = ""
        Else
            T = S
            For I = Len(T) To 0 Step -1
                If RightStr(T, 1) = "\" Or RightStr(T, 1) = "/" Then Exit For
                T = LeftStr(T, Len(T) - 1)
            Next
            If I < 0 Then T = ""
            GetPath = T
        End If
    End Function

    ''' <summary>
    ''' Keeps everything up to and including the last dot, so b.wbp gives b. (with the dot). With no
    ''' dot, InStrRev returns 0 and the result is empty.
    ''' </summary>
    Public Function StripExt(ByVal filn As String) As String
        Return LeftStr(filn, InStrRev(filn, "."))
    End Function

    ''' <summary>
    ''' Keeps everything through the last separator of either kind, matching GetPath; with no
    ''' separator the result is empty.
    ''' </summary>
    Public Function StripFiln(ByVal filn As String) As String
        Return LeftStr(filn, Math.Max(InStrRev(filn, "\"), InStrRev(filn, "/")))
    End Function

    ''' <summary>
    ''' Draws the source through a scale transform into a new bitmap of the requested size. The
    ''' caller owns the returned bitmap, and this routine does not dispose the source.
    ''' </summary>
    Public Function ResizeBitmap(ByVal bitmapToResize As Bitmap, ByVal width As Integer, ByVal height As Integer) As Bitmap
        Dim result As New Bitmap(width, height)
        Dim g As Graphics = Graphics.FromImage(result)
        Dim sx As Single = width / bitmapToResize.Width
        Dim sy As Single = height / bitmapToResize.Height
        g.ScaleTransform(sx, sy)
        g.DrawImage(bitmapToResize, 0, 0)
        g.Dispose()
        Return result
    End Function

    ''' <summary>
    ''' Each line of the defaults file holds fields separated by a bar. Empty lines and lines
    ''' starting with * are skipped, and the first field, compared without case, picks the reader,
    ''' which takes the rest from Tmps. Unknown keywords are ignored, and a missing file is passed
    ''' to SaveDefaults instead.
    ''' </summary>
    Public Sub LoadDefFile(ByVal filn As String)
        Dim S As String, Sr As System.IO.StreamReader
        Dim Ss As String

        If System.IO.File.Exists(filn) Then
            Sr = New System.IO.StreamReader(filn)
            Do While Sr.Peek <> -1
                S = Sr.ReadLine
                If S = "" Then
                ElseIf LeftStr(S, 1) = "*" Then
                Else
                    SplitStr(S, "|")
                    Ss = UCase(Tmps(0))
                    If Ss = "TIER" Then
                        ReadTiersLine()
                    ElseIf Ss = "OPTIONS" Then
                        ReadOptionsLine()
                    ElseIf Ss = "ATTACH" Then
                        ReadAttachLine()
                    ElseIf Ss = "FANOUT" Then
                        ReadFanOutLine()
                    End If
                End If
            Loop
            Call Sr.Close() : Sr.Dispose()
        Else
            Call SaveDefaults(filn)
        End If
    End Sub
    ''' <summary>
    ''' After the keyword come the tier index and then its settings in fixed order. Because of On
    ''' Error Resume Next, a missing or unconvertible field leaves that setting as it was, and
    ''' reading continues.
    ''' </summary>
    Private Sub ReadTiersLine()
        On Error Resume Next
        Dim I As Integer
        I = CVI(Tmps(1))
        With Project.Tiers(I)
            .Active = Tmps(2)
            .Dist = CVI(Tmps(3))
            .Style = Tmps(4)
            .Shape = Tmps(5)
            .Bulge = CVI(Tmps(6))
            .Type = Tmps(7)
            .PadOrtho = Tmps(8)
            .PadW = CVI(Tmps(9))
            .PadH = CVI(Tmps(10))
            .EndCap = Tmps(11)
            .WW = CVI(Tmps(12))
            .W2W = CVI(Tmps(13))
            .W2P = CVI(Tmps(14))
            .P2P = CVI(Tmps(15))
            .MaxLen = CVI(Tmps(16))
            .MaxAngle = CVI(Tmps(17))
            .RadLR = CVS(Tmps(18))
            .RadTB = CVS(Tmps(19))
            .DTB = CVS(Tmps(20))
            .DLR = CVS(Tmps(21))
            ' PadOrtho is read again from field 22, so a line that has that field overrides the
            ' value taken from field 8.
            .PadOrtho = Tmps(22)
            .Mils = Tmps(23)
            ' Mils is kept only as M or u; any other text read here becomes u.
            If .Mils <> "M" And .Mils <> "u" Then .Mils = "u"
        End With
    End Sub
    ''' <summary>
    ''' Reads nine display options from fields 1 to 9 in fixed order. Each text is converted to the
    ''' option's type on assignment, and a missing or unconvertible field leaves that option
    ''' unchanged.
    ''' </summary>
    Private Sub ReadOptionsLine()
        On Error Resume Next
        With Project
            .Options.DDFill = Tmps(1)
            .Options.DDPadTxt = Tmps(2)
            .Options.DDWires = Tmps(3)
            .Options.DDDieAttach = Tmps(4)
            .Options.DDDieOnly = Tmps(5)
            .Options.DDDieOrigin = Tmps(6)
            .Options.DDToolTips = Tmps(7)
            .Options.DDMouseWheel = Tmps(8)
            .Options.DDSound = Tmps(9)
        End With
    End Sub
End Module
