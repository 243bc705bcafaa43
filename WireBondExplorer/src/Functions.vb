' Geometry and drawing helpers for bond points around a die, plus a segmented fan-out progress
' display and small math utilities. GetSides labels each pad's cbp edge. Slide2Tier moves a pad's
' sbp point along the line from its cbp point onto a tier boundary, which is straight or an arc;
' for an arc it calls GetTierPoints, which returns the intersection through the shared Ix1/Iy1.
' Slide2Tier then sets the rotation with GetAngl and has RotateSBP build the outline that DrawSBP
' paints. Positions are stored scaled by 1000 and are mapped to the screen through ZF, ZXoff and
' ZYoff, with Y flipped.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Runtime.InteropServices

Partial Module Functions
    Private Const MyProductName As String = "KeyCodeDemoV1"
    Public dpiX As Integer, dpiY As Integer
    ''' <summary>
    ''' Binds the ANSI entry point of winmm.dll, so lpszName is marshalled as an ANSI string.
    ''' </summary>
    Public Declare Function PlaySound Lib "winmm.dll" Alias "PlaySoundA" (ByVal lpszName As String, ByVal hModule As IntPtr, ByVal dwflags As Integer) As Integer
    ''' <summary>
    ''' An upper bound of 15 declares 16 flags, indices 0 to 15, all False until set.
    ''' </summary>
    Public FeatureList(15) As Boolean
    ''' <summary>
    ''' Created once when the module is first used and shared by every caller.
    ''' </summary>
    Public View3D As New LIQViewer.V3DFunctions

    Public FindFiln As String = ""
    ''' <summary>
    ''' A shared flag, so any code holding the module can set it to end a search that polls it.
    ''' </summary>
    Public SearchAbort As Boolean = False


    ''' <summary>
    ''' Fills eight panels in equal steps of FanOutProgMaximum. A value of zero resets every panel
    ''' to light blue. Other values only turn panels blue and never turn one back, so a reset
    ''' depends on a later call with zero.
    ''' </summary>
    Public Sub UpdateFOProg()
        Dim NN As Integer = 0
        If FanOutProgValue = 0 Then
            With FanOut
                .Prog1.BackColor = Color.LightBlue
                .Prog1.Update()
                .Prog2.BackColor = Color.LightBlue
                .Prog2.Update()
                .Prog3.BackColor = Color.LightBlue
                .Prog3.Update()
                .Prog4.BackColor = Color.LightBlue
                .Prog4.Update()
                .Prog5.BackColor = Color.LightBlue
                .Prog5.Update()
                .Prog6.BackColor = Color.LightBlue
                .Prog6.Update()
                .Prog7.BackColor = Color.LightBlue
                .Prog7.Update()
                .Prog8.BackColor = Color.LightBlue
                .Prog8.Update()
            End With
        Else
            With FanOut
                ' The Double quotient is rounded into an Integer with banker's rounding. For a
                ' maximum of 100, 12.5 becomes 12, so the panels light at 12, 24 and so on up to
                ' 96; a value of 30 lights Prog1 and Prog2.
                NN = FanOutProgMaximum / 8
                If FanOutProgValue >= NN Then
                    .Prog1.BackColor = Color.Blue
                    .Prog1.Update()
                End If
                If FanOutProgValue >= (NN * 2) Then
                    .Prog2.BackColor = Color.Blue
                    .Prog2.Update()
                End If
                If FanOutProgValue >= (NN * 3) Then
                    .Prog3.BackColor = Color.Blue
                    .Prog3.Update()
                End If
                If FanOutProgValue >= (NN * 4) Then
                    .Prog4.BackColor = Color.Blue
                    .Prog4.Update()
                End If
                If FanOutProgValue >= (NN * 5) Then
                    .Prog5.BackColor = Color.Blue
                    .Prog5.Update()
                End If
                If FanOutProgValue >= (NN * 6) Then
                    .Prog6.BackColor = Color.Blue
                    .Prog6.Update()
                End If
                If FanOutProgValue >= (NN * 7) Then
                    .Prog7.BackColor = Color.Blue
                    .Prog7.Update()
                End If
                If FanOutProgValue >= (NN * 8) Then
                    .Prog8.BackColor = Color.Blue
                    .Prog8.Update()
                End If
            End With
        End If


    End Sub


    ''' <summary>
    ''' Only positive values give True; zero and negatives give False.
    ''' </summary>
    Public Function ToBool(ByVal n As Integer) As Boolean
        If n > 0 Then
            ToBool = True
        Else
            ToBool = False
        End If
    End Function

    ''' <summary>
    ''' P is the pad index, T the tier index and E the edge letter ("T", "L", "B", "R"). The sbp
    ''' point keeps its direction from the cbp point and is pushed out to the tier's boundary. An
    ''' arc-shaped tier then refines the point with a line–circle intersection. Last, the pad's
    ''' rotation and outline are recomputed.
    ''' </summary>
    Public Sub Slide2Tier(ByVal P As Integer, ByVal T As Integer, ByVal E As String)
        Dim Pdx As Long, Pdy As Long, Ddx As Single
        Dim Ddy As Single
        Dim V0x As Long, V0y As Long
        Dim V02x As Long, V03x As Long


        ' Any runtime error, such as an out-of-range Pad or Tiers index, jumps to NoPoint and
        ' leaves silently. Fields written before the error, such as sbp.Tier, keep their new
        ' values.
        On Error GoTo NoPoint
        If Pad(P).sbp.Tier = -1 Then Exit Sub
        If Project.Tiers(T).Active = False Then Exit Sub
        ' Direction from cbp to sbp in stored units; the slide follows this line, so its slope is
        ' kept.
        Pdx = Pad(P).sbp.X - Pad(P).cbp.X
        Pdy = Pad(P).sbp.Y - Pad(P).cbp.Y
        Dim ZZ As Single
        ' Offset of the straight boundary from the die centre: tier distance, half the pad height
        ' and half the die size. V02x uses the die width for the left/right sides and V03x uses
        ' the die height for top/bottom.
        V02x = Project.Tiers(T).Dist + (Project.Tiers(T).PadH / 2) + (Project.Die(0).W / 2)
        V03x = Project.Tiers(T).Dist + (Project.Tiers(T).PadH / 2) + (Project.Die(0).H / 2)
        ' Recorded before the move so that RotateSBP, called at the end, reads this tier's pad
        ' size and ortho setting.
        Pad(P).sbp.Tier = T
        Select Case E
            Case "T"
                ' A zero run is replaced by 1 so the slope division cannot divide by zero; the
                ' point is then placed almost straight out.
                If Pdy = 0 Then Pdy = 1
                ' VB's / yields a floating result even for Long operands, so the slope keeps its
                ' fraction. For example, cbp (0,0), sbp (100,200) and V03x 500 give ZZ 0.5 and a
                ' new sbp of (250,500).
                ZZ = Pdx / Pdy
                V0x = V03x - Pad(P).cbp.Y
                Pad(P).sbp.X = (ZZ * V0x) + Pad(P).cbp.X
                Pad(P).sbp.Y = V03x
            ' Left and right mirror top and bottom: X is fixed at ∓V02x and Y is solved from the
            ' slope Pdy/Pdx.
            Case "L"
                If Pdx = 0 Then Pdx = 1
                ZZ = Pdy / Pdx
                V0x = -V02x - Pad(P).cbp.X
                Pad(P).sbp.Y = (ZZ * V0x) + Pad(P).cbp.Y
                Pad(P).sbp.X = -V02x
            Case "B"
                If Pdy = 0 Then Pdy = 1
                ZZ = Pdx / Pdy
                V0x = -V03x - Pad(P).cbp.Y
                Pad(P).sbp.X = (ZZ * V0x) + Pad(P).cbp.X
                Pad(P).sbp.Y = -V03x
            Case "R"
                If Pdx = 0 Then Pdx = 1
                ZZ = Pdy / Pdx
                V0x = V02x - Pad(P).cbp.X
                Pad(P).sbp.Y = (ZZ * V0x) + Pad(P).cbp.Y
                Pad(P).sbp.X = V02x
        End Select
        Dim cx As Single, cy As Single, radius As Single
        Dim x1 As Single, y1 As Single, x2 As Single, y2 As Single

        ' Shape False marks an arc-shaped tier. The straight-boundary point becomes the second
        ' point of a line from cbp, and that line is intersected with a circle centred on the die
        ' axis.
        If Project.Tiers(T).Shape = False Then
            Select Case Pad(P).sbp.Edge
                Case "T"
                    radius = Project.Tiers(T).RadTB * 1000
                    cx = 0
                    ' The centre sits radius below the point V03x + Bulge, so the arc's apex
                    ' reaches that point on the axis. Radii are multiplied by 1000 to match the
                    ' stored coordinates.
                    cy = Project.Tiers(T).Bulge + V03x - radius
                Case "B"
                    radius = Project.Tiers(T).RadTB * 1000
                    cx = 0
                    cy = -(Project.Tiers(T).Bulge + V03x - radius)
                Case "L"
                    radius = Project.Tiers(T).RadLR * 1000
                    cy = 0
                    cx = -(Project.Tiers(T).Bulge + V02x - radius)
                Case "R"
                    radius = Project.Tiers(T).RadLR * 1000
                    cy = 0
                    cx = Project.Tiers(T).Bulge + V02x - radius
            End Select
            x1 = Pad(P).cbp.X
            y1 = Pad(P).cbp.Y
            x2 = Pad(P).sbp.X
            y2 = Pad(P).sbp.Y
            ' The result comes back through the module-level Ix1 and Iy1, not through a return
            ' value, so they must be read right after this call.
            GetTierPoints(cx, cy, radius, x1, y1, x2, y2)

            Pad(P).sbp.X = Ix1
            Pad(P).sbp.Y = Iy1

        End If
        ' GetAngl reads the updated sbp, so the position has to be final before this call.
        Pad(P).sbp.Rot = GetAngl(P, E)
        RotateSBP(P, E)
        Exit Sub
NoPoint:

    End Sub

    ''' <summary>
    ''' Substitutes the line point (x1,y1) + f·(dx,dy) into the circle equation and solves A·f² +
    ''' b·f + c = 0. The larger root is taken, which is the crossing farthest along the direction
    ''' from (x1,y1) toward (x2,y2).
    ''' </summary>
    Public Sub GetTierPoints(ByVal cx As Single, ByVal cy As Single, ByVal radius As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        Dim A As Single, b As Single, c As Single
        Dim d As Single

        Dim dx As Single = x2 - x1
        Dim dy As Single = y2 - y1

        A = dx ^ 2 + dy ^ 2
        b = 2.0F * (dx * (x1 - cx) + dy * (y1 - cy))
        c = (x1 - cx) ^ 2 + (y1 - cy) ^ 2 - radius ^ 2

        ' For a line that misses the circle, d is negative and Math.Sqrt returns NaN, which then
        ' flows into Ix1 and Iy1.
        d = b * b - 4.0F * A * c

        ' Example: centre (0,0), radius 5, line from (0,0) to (0,10). Then A = 100, b = 0, c =
        ' −25, d = 10000 and ff = 0.5, giving Iy1 = 5.
        Dim ff As Single = (-b + Math.Sqrt(d)) / (2.0F * A)

        Ix1 = x1 + ff * dx
        Iy1 = y1 + ff * dy
    End Sub

    ''' <summary>
    ''' For a flat tier (Shape True), Org is returned as is. Otherwise the arc's height at offset
    ''' XY, sqrt(R² − XY²), is taken, DTB or DLR is subtracted, and the sign depends on the edge.
    ''' Radii are used unscaled here. An unknown edge letter returns the default 0.
    ''' </summary>
    Private Function Die2Ring(ByVal T As Integer, ByVal XY As Single, ByVal Org As Single, ByVal Edg As String) As Single
        Dim Y As Double
        Dim RR As Double, DX As Double

        If Project.Tiers(T).Shape Then
            Die2Ring = Org
        ElseIf Edg = "T" Then
            DX = XY
            RR = Project.Tiers(T).RadTB
            ' With an offset larger than the radius, the square root of a negative value gives
            ' NaN.
            Y = Math.Sqrt(RR ^ 2 - DX ^ 2)
            RR = Project.Tiers(T).DTB
            Die2Ring = -(Y - RR)
        ElseIf Edg = "B" Then
            DX = XY
            RR = Project.Tiers(T).RadTB
            Y = Math.Sqrt(RR ^ 2 - DX ^ 2)
            RR = Project.Tiers(T).DTB
            Die2Ring = (Y - RR)
        ElseIf Edg = "R" Then
            DX = XY
            RR = Project.Tiers(T).RadLR
            Y = Math.Sqrt(RR ^ 2 - DX ^ 2)
            RR = Project.Tiers(T).DLR
            Die2Ring = (Y - RR)
        ElseIf Edg = "L" Then
            DX = XY
            RR = Project.Tiers(T).RadLR
            Y = Math.Sqrt(RR ^ 2 - DX ^ 2)
            RR = Project.Tiers(T).DLR
            Die2Ring = -(Y - RR)

        Else
        End If
    End Function

    ''' <summary>
    ''' Rotates the pad into a top-edge frame and builds a centreline plus four outline corners
    ''' there. It then maps them back to the real edge and stores them on the sbp point.
    ''' </summary>
    Public Sub RotateSBP(ByVal P As Integer, ByVal E As String)
        Dim OrthoPad As Boolean = False

        Dim newx1 As Single = 0, newy1 As Single = 0 'Bottom Right
        Dim newx2 As Single = 0, newy2 As Single = 0 'Top Right
        Dim newx3 As Single = 0, newy3 As Single = 0 'Top Left
        Dim newx4 As Single = 0, newy4 As Single = 0 'Bottom Left
        Dim startX As Single, startY As Single, endX As Single, endY As Single
        Dim r As Single
        Dim sw As Single, sh As Single, sbX1 As Single, sbX2 As Single

        If Pad(P).sbp.Tier = -1 Then Exit Sub
        ' Ortho tiers force the rotation to zero and skip rotating the corners, which leaves an
        ' axis-aligned rectangle.
        If Project.Tiers(Pad(P).sbp.Tier).PadOrtho Then Pad(P).sbp.Rot = 0 : OrthoPad = True

        Dim SX1 As Single, SY1 As Single
        ' Frame mapping: bottom turns 180°, left uses (y, −x) and right uses (−y, x). The final
        ' Select applies the inverse of each.
        Select Case E
            Case "T"
                SX1 = Pad(P).sbp.X
                SY1 = Pad(P).sbp.Y
            Case "B"
                SX1 = -Pad(P).sbp.X
                SY1 = -Pad(P).sbp.Y
            Case "L"
                SX1 = Pad(P).sbp.Y
                SY1 = -Pad(P).sbp.X
            Case "R"
                SX1 = -Pad(P).sbp.Y
                SY1 = Pad(P).sbp.X
        End Select
        Origin.X = SX1
        Origin.Y = SY1
        sw = Project.Tiers(Pad(P).sbp.Tier).PadW
        sh = Project.Tiers(Pad(P).sbp.Tier).PadH
        ' For pad width 50 and height 150: sbX1 = 50, sbX2 = 75 and sbY1 = 25. The centreline runs
        ' ±50 about the centre, and with caps of width 50 the stroke reaches ±75, the full pad
        ' height.
        sbX1 = (sh - sw) / 2
        sbX2 = sh / 2
        Dim sbY1 As Single
        sbY1 = sw / 2
        ' OldPoint is the point to rotate, NewPoint is the result, r is the angle in radians.
        r = -Pad(P).sbp.Rot / 1000
        ' OldPoint is reused between steps, and later steps change only one coordinate. For
        ' example, the step that sets only OldPoint.Y = SY1 − sbX2 relies on X still being SX1 −
        ' sbY1, so this order must be kept.
        OldPoint.X = SX1
        OldPoint.Y = SY1 + sbX1
        NewPoint = RotatePoint(OldPoint, Origin, r)
        startX = NewPoint.X : startY = NewPoint.Y

        OldPoint.Y = SY1 - sbX1
        NewPoint = RotatePoint(OldPoint, Origin, r)
        endX = NewPoint.X : endY = NewPoint.Y

        If OrthoPad Then
            newx3 = SX1 - sbY1
            newy3 = SY1 + sbX2
        Else
            OldPoint.X = SX1 - sbY1
            OldPoint.Y = SY1 + sbX2
            NewPoint = RotatePoint(OldPoint, Origin, r)
            newx3 = NewPoint.X : newy3 = NewPoint.Y
        End If

        If OrthoPad Then
            newx4 = SX1 - sbY1
            newy4 = SY1 - sbX2
        Else
            OldPoint.Y = SY1 - sbX2
            NewPoint = RotatePoint(OldPoint, Origin, r)
            newx4 = NewPoint.X : newy4 = NewPoint.Y
        End If

        If OrthoPad Then
            newx1 = SX1 + sbY1
            newy1 = SY1 - sbX2
        Else
            OldPoint.X = SX1 + sbY1
            NewPoint = RotatePoint(OldPoint, Origin, r)
            newx1 = NewPoint.X : newy1 = NewPoint.Y
        End If

        If OrthoPad Then
            newx2 = SX1 + sbY1
            newy2 = SY1 + sbX2
        Else
            OldPoint.Y = SY1 + sbX2
            NewPoint = RotatePoint(OldPoint, Origin, r)
            newx2 = NewPoint.X : newy2 = NewPoint.Y
        End If
        ' The centreline stays in stored units, while the corners are divided by 1000. DrawSBP
        ' divides S/E by 1000 itself and uses the V corners directly. The corners go top-left,
        ' bottom-left, bottom-right, top-right, a closed order for FillPolygon.
        Select Case E
            Case "T"
                Pad(P).sbp.SX = startX
                Pad(P).sbp.SY = startY
                Pad(P).sbp.EX = endX
                Pad(P).sbp.EY = endY
                Pad(P).sbp.Vx1 = newx3 / 1000 : Pad(P).sbp.Vy1 = newy3 / 1000
                Pad(P).sbp.Vx2 = newx4 / 1000 : Pad(P).sbp.Vy2 = newy4 / 1000
                Pad(P).sbp.Vx3 = newx1 / 1000 : Pad(P).sbp.Vy3 = newy1 / 1000
                Pad(P).sbp.Vx4 = newx2 / 1000 : Pad(P).sbp.Vy4 = newy2 / 1000


            Case "B"
                Pad(P).sbp.SX = -startX
                Pad(P).sbp.SY = -startY
                Pad(P).sbp.EX = -endX
                Pad(P).sbp.EY = -endY
                Pad(P).sbp.Vx1 = -newx3 / 1000 : Pad(P).sbp.Vy1 = -newy3 / 1000
                Pad(P).sbp.Vx2 = -newx4 / 1000 : Pad(P).sbp.Vy2 = -newy4 / 1000
                Pad(P).sbp.Vx3 = -newx1 / 1000 : Pad(P).sbp.Vy3 = -newy1 / 1000
                Pad(P).sbp.Vx4 = -newx2 / 1000 : Pad(P).sbp.Vy4 = -newy2 / 1000


            ' Inverse of the left mapping: a frame point (a, b) goes back to (−b, a).
            Case "L"
                Pad(P).sbp.SX = -startY
                Pad(P).sbp.SY = startX
                Pad(P).sbp.EX = -endY
                Pad(P).sbp.EY = endX
                Pad(P).sbp.Vx1 = -newy3 / 1000 : Pad(P).sbp.Vy1 = newx3 / 1000
                Pad(P).sbp.Vx2 = -newy4 / 1000 : Pad(P).sbp.Vy2 = newx4 / 1000
                Pad(P).sbp.Vx3 = -newy1 / 1000 : Pad(P).sbp.Vy3 = newx1 / 1000
                Pad(P).sbp.Vx4 = -newy2 / 1000 : Pad(P).sbp.Vy4 = newx2 / 1000

            Case "R"
                Dim swap As Single
                swap = Pad(0).sbp.X
                SX1 = -Pad(P).sbp.Y
                SY1 = swap
                Pad(P).sbp.SX = startY
                Pad(P).sbp.SY = -startX
                Pad(P).sbp.EX = endY
                Pad(P).sbp.EY = -endX
                Pad(P).sbp.Vx1 = newy3 / 1000 : Pad(P).sbp.Vy1 = -newx3 / 1000
                Pad(P).sbp.Vx2 = newy4 / 1000 : Pad(P).sbp.Vy2 = -newx4 / 1000
                Pad(P).sbp.Vx3 = newy1 / 1000 : Pad(P).sbp.Vy3 = -newx1 / 1000
                Pad(P).sbp.Vx4 = newy2 / 1000 : Pad(P).sbp.Vy4 = -newx2 / 1000

        End Select
    End Sub

    ''' <summary>
    ''' Returns the lean of the line from cbp to sbp, measured from the edge normal in the top-edge
    ''' frame, scaled by 1000. The sbp values are divided by 1000, while cbp.CX/CY are used as
    ''' stored.
    ''' </summary>
    Public Function GetAngl(ByVal P As Integer, ByVal E As String) As Long
        Dim Angle As Double
        Dim xOff As Double, yOff As Double
        Dim A As Double, B As Double, C As Double
        Dim X1 As Double, Y1 As Double,
            X2 As Double, Y2 As Double

        X1 = Pad(P).sbp.X / 1000
        Y1 = Pad(P).sbp.Y / 1000
        X2 = Pad(P).cbp.CX
        Y2 = Pad(P).cbp.CY
        ' Same frame turn as RotateSBP, so the angle is always measured as if the pad were on the
        ' top edge.
        Select Case E
            Case "B"
                X1 = -X1
                X2 = -X2
                Y1 = -Y1
                Y2 = -Y2
            Case "L"
                A = -X1
                B = -X2
                X1 = Y1
                X2 = Y2
                Y1 = A
                Y2 = B
            Case "R"
                A = X1
                B = X2
                X1 = -Y1
                X2 = -Y2
                Y1 = A
                Y2 = B
        End Select
        xOff = X1 - X2
        yOff = Y1 - Y2
        ' A vertical line gives 0, which is also where the formula tends as the angle nears ±90.
        If xOff = 0 Then
            GetAngl = 0
        Else
            Angle = Math.Atan(yOff / xOff)
            Angle = R2D(Angle)
            ' Converts the angle to its offset from the normal and keeps its sign. An R2D result
            ' of 60 gives 30000 and −60 gives −30000. The Double is rounded into the Long return.
            GetAngl = ((90 - Math.Abs(Angle)) * Math.Sign(Angle)) * 1000
        End If
    End Function

    ''' <summary>
    ''' Same frame turn and formula as GetAngl, applied after both ends are shifted by the wire's
    ''' sbp offsets.
    ''' </summary>
    Public Function GetWireAngl(ByVal P As Integer, ByVal E As String) As Long
        Dim Angle As Double
        Dim xOff As Double, yOff As Double
        Dim A As Double, B As Double, C As Double
        Dim X1 As Double, Y1 As Double,
            X2 As Double, Y2 As Double

        X1 = (Pad(P).sbp.X + Pad(P).wire.sbpXoff) / 1000
        Y1 = (Pad(P).sbp.Y + Pad(P).wire.sbpYoff) / 1000
        X2 = Pad(P).cbp.CX + Pad(P).wire.sbpXoff / 1000
        Y2 = Pad(P).cbp.CY + Pad(P).wire.sbpYoff / 1000
        Select Case E
            Case "B"
                X1 = -X1
                X2 = -X2
                Y1 = -Y1
                Y2 = -Y2
            Case "L"
                A = -X1
                B = -X2
                X1 = Y1
                X2 = Y2
                Y1 = A
                Y2 = B
            Case "R"
                A = X1
                B = X2
                X1 = -Y1
                X2 = -Y2
                Y1 = A
                Y2 = B
        End Select
        xOff = X1 - X2
        yOff = Y1 - Y2
        If xOff = 0 Then
            GetWireAngl = 0
        Else
            Angle = Math.Atan(yOff / xOff)
            Angle = R2D(Angle)
            GetWireAngl = ((90 - Math.Abs(Angle)) * Math.Sign(Angle)) * 1000
        End If
    End Function

    ''' <summary>
    ''' Distance from (x2,y2) to the line through (x1,y1) and (x3,y3). Heron's formula gives the
    ''' triangle's area, and twice the area over the base d3 is the height.
    ''' </summary>
    Public Function GetVector(ByVal x1 As Single, ByVal y1 As Single,
                               ByVal x2 As Single, ByVal y2 As Single,
                                ByVal x3 As Single, ByVal y3 As Single) As Single
        Dim d1 As Single, d2 As Single, d3 As Single
        Dim slack As Single = 0
        Dim a As Single, b As Single
        Dim area As Single

        d1 = Math.Sqrt((x1 - x2) ^ 2 + (y1 - y2) ^ 2)
        d2 = Math.Sqrt((x2 - x3) ^ 2 + (y2 - y3) ^ 2)
        d3 = Math.Sqrt((x3 - x1) ^ 2 + (y3 - y1) ^ 2)
        ' b is the semi-perimeter. For (0,0), (1,1), (2,0): d1 = d2 = √2, d3 = 2, area 1 and
        ' result 1.
        b = (d1 + d2 + d3) / 2
        area = Math.Sqrt(b * (b - d1) * (b - d2) * (b - d3))

        ' When points 1 and 3 coincide, d3 is 0 and the Single division gives a non-finite result.
        GetVector = area / (d3 / 2)
    End Function

    ''' <summary>
    ''' Law of cosines: returns the angle, in radians from Math.Acos, opposite side c in a triangle
    ''' with sides a, b and c.
    ''' </summary>
    Public Function Angle(a As Long, b As Long, c As Long) As Double
        Dim ab As Double = a
        Dim ac As Double = b
        Dim bc As Double = c

        ' Sides that cannot close a triangle return 0 before Acos can receive an out-of-range
        ' argument.
        If a + b <= c Then Return 0
        ' Example: sides 3, 4 and 5 give (9 + 16 − 25)/24 = 0, so the result is π/2.
        Return Math.Acos((Math.Pow(a, 2) + Math.Pow(b, 2) - Math.Pow(c, 2)) / (2 * a * b))
    End Function

    ''' <summary>
    ''' Paints one pad's sbp in the current zoom. A zero-length centreline is drawn as a filled
    ''' square or circle; otherwise a thick line with square or round caps is drawn. Labels are
    ''' added afterwards.
    ''' </summary>
    Public Sub DrawSBP(ByVal P As Integer)
        Dim PenColor As Color
        Dim LineSBP, sbpR As Single
        Dim Py1, Px1, Pw As Single, Py2, Px2 As Single

        If Pad(P).sbp.Tier = -1 Then Exit Sub
        ' Pen width is the pad width converted from stored units and scaled by the zoom factor ZF.
        LineSBP = Project.Tiers(Pad(P).sbp.Tier).PadW / 1000 * ZF
        ' Printing takes priority over selection, so a selected pad still prints black.
        If PrintFlag Then
            PenColor = Color.Black
        ElseIf Pad(P).sbp.S = True Then
            PenColor = Color.Yellow
        Else
            PenColor = Color.White
        End If
        Dim SBPpen As Pen
        SBPpen = New Pen(PenColor, LineSBP)
        If Project.Tiers(Pad(P).sbp.Tier).EndCap Then
            SBPpen.StartCap = LineCap.Square
            SBPpen.EndCap = LineCap.Square
        Else
            SBPpen.StartCap = LineCap.Round
            SBPpen.EndCap = LineCap.Round
        End If

        Dim PP As Integer = P
        ' Equal start and end points give a zero-length line that DrawLine could not show, so the
        ' pad is filled instead. A square end cap uses the four stored corners; otherwise a circle
        ' of diameter PadW is drawn around the start point.
        If (Pad(PP).sbp.SX = Pad(PP).sbp.EX) And (Pad(PP).sbp.SY = Pad(PP).sbp.EY) Then 'Draw Via
            Dim bBrush As SolidBrush = New SolidBrush(PenColor)
            If Project.Tiers(Pad(P).sbp.Tier).EndCap Then
                Pa.X = Pad(PP).sbp.Vx1 * ZF + ZXoff
                Pa.Y = -(Pad(PP).sbp.Vy1 * ZF) + ZYoff
                Pb.X = Pad(PP).sbp.Vx2 * ZF + ZXoff
                Pb.Y = -(Pad(PP).sbp.Vy2 * ZF) + ZYoff
                Pc.X = Pad(PP).sbp.Vx3 * ZF + ZXoff
                Pc.Y = -(Pad(PP).sbp.Vy3 * ZF) + ZYoff
                Pd.X = Pad(PP).sbp.Vx4 * ZF + ZXoff
                Pd.Y = -(Pad(PP).sbp.Vy4 * ZF) + ZYoff
                DPoints(0) = Pa
                DPoints(1) = Pb
                DPoints(2) = Pc
                DPoints(3) = Pd
                myGraphics.FillPolygon(bBrush, DPoints)
            Else
                ' Py1 uses SY + Pw/2 because the flipped Y axis makes the top of the circle the
                ' smaller screen Y.
                Pw = Project.Tiers(Pad(PP).sbp.Tier).PadW / 1000
                Px1 = ((Pad(PP).sbp.SX / 1000) - (Pw / 2)) * ZF + ZXoff
                Py1 = -(((Pad(PP).sbp.SY / 1000) + (Pw / 2)) * ZF) + ZYoff
                Pw = Pw * ZF
                myGraphics.FillEllipse(bBrush, Px1, Py1, Pw, Pw)
            End If
            bBrush.Dispose()
            SBPpen.Dispose()
        Else
            ' Screen mapping: x·ZF + ZXoff and −y·ZF + ZYoff. For SX 1000, SY 2000, ZF 10, ZXoff
            ' 100 and ZYoff 300, the point is (110, 280).
            Px1 = (Pad(PP).sbp.SX / 1000) * ZF + ZXoff
            Py1 = -((Pad(PP).sbp.SY / 1000) * ZF) + ZYoff
            Px2 = (Pad(PP).sbp.EX / 1000) * ZF + ZXoff
            Py2 = -((Pad(PP).sbp.EY / 1000) * ZF) + ZYoff
            myGraphics.DrawLine(SBPpen, Px1, Py1, Px2, Py2)
            SBPpen.Dispose()
        End If
        ' Runs on both paths, so the label is drawn over the pad after it is painted.
        DrawSBPText(P)
    End Sub
    ''' <summary>
    ''' Draws on the shared myGraphics surface, so a surface must be assigned before this is called.
    ''' </summary>
    Public Sub DrawLine(ByVal P As Pen, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single)
        myGraphics.DrawLine(P, x1, y1, x2, y2)
    End Sub

    ''' <summary>
    ''' For every pad on die D, measures the distance from its cbp point to each of the four die
    ''' edges and stores the nearest edge letter in cbp.Edge.
    ''' </summary>
    Public Sub GetSides(ByVal D As Integer)
        Dim ndx As Long, ndy As Long
        Dim dndx As Long, dndy As Long
        Dim xdx As Long, ydy As Long
        Dim cndx As Long, cndy As Long
        ' Half sizes are rounded into Long, so odd sizes move the edges by half a unit.
        Dim dxg As Long = Project.Die(D).W / 2
        Dim dyg As Long = Project.Die(D).H / 2
        Dim ed As String, g As Integer

        xdx = CLng(-dxg)
        ydy = CLng(-dyg)
        For g = 0 To UBound(Pad) - 1
            If Pad(g).cbp.dieID = D Then
                ed = ""
                ' dndx is the distance to the left edge, cndx to the right, ndx to the top and ndy
                ' to the bottom.
                dndx = Math.Abs(xdx - Pad(g).cbp.X)
                cndx = Math.Abs(dxg - Pad(g).cbp.X)
                ndx = Math.Abs(dyg - Pad(g).cbp.Y)
                ndy = Math.Abs(ydy - Pad(g).cbp.Y)

                ' A strict minimum picks the edge. With W 1000 and H 800, a pad at (450, 0) gives
                ' 950, 50, 400 and 400, so it is classified "R".
                If dndx < cndx And dndx < ndx And dndx < ndy Then
                    ed = "L"
                ElseIf cndx < dndx And cndx < ndx And cndx < ndy Then
                    ed = "R"
                ElseIf ndx < cndx And ndx < dndx And ndx < ndy Then
                    ed = "T"
                ElseIf ndy < cndx And ndy < dndx And ndy < ndx Then
                    ed = "B"
                Else
                    ' Without a single nearest edge, the nearest equal pair wins: left/top gives L,
                    ' left/bottom B, right/top T, right/bottom R. Otherwise the edge stays empty.
                    If dndx = ndx And dndx <= cndx Then
                        ed = "L"
                    ElseIf dndx = ndy And dndx <= cndx Then
                        ed = "B"
                    ElseIf cndx = ndx Then
                        ed = "T"
                    ElseIf cndx = ndy Then
                        ed = "R"
                    End If
                End If

                Pad(g).cbp.Edge = ed
            End If
        Next g
    End Sub

End Module
