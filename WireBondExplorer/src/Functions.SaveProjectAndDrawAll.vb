' Saves the current project to a text file and draws the project's pads, wires and stitches on the
' shared graphics surface. SaveProject writes star-prefixed section headers, each followed by
' pipe-delimited records; it then moves the file to the front of a four-entry recent-projects list
' and logs the save. The Draw routines walk the module-wide Pad and Stitch arrays and either draw
' each element or, when its S flag is set, append a type letter and index to SelectList. DrawCBP
' places pad corners in the shared Pts array and stores the pad centre in CX/CY, which DrawCBPText
' and the saved CBP records both read.
Option Strict Off
Option Explicit On
Imports System.IO
Partial Module Functions
    Public Sub SaveProject(ByVal filn As String)
        Dim P As Integer, W As Integer, S As Integer, D As Integer, X As Integer, Y As Integer
        Dim f, fn As String
        fn = filn
        ' Opening a StreamWriter on a path creates the file or overwrites an existing one, so the
        ' whole project is rewritten on each save.
        Dim kb As New StreamWriter(fn)
        kb.WriteLine("*Project=" & GetName(filn))
        ' Date and time use the current culture's short-date and long-time formats, so the text
        ' differs between machines.
        kb.WriteLine("*ProjectDate=" & Format(Now, "Short Date") & " " & Format(Now, "Long Time"))
        kb.WriteLine("*")
        kb.WriteLine("*Files")
        f = "Files|"
        f = f & Project.Files.NLFiln & "|"
        f = f & Project.Files.NLDateTime
        kb.WriteLine(f)
        kb.WriteLine("*")
        kb.WriteLine("*Options")
        kb.WriteLine(GetOptionsLine)
        ' The loop stops one short of UBound, so the last Die element is never written; the Pad
        ' and Stitch loops below follow the same rule.
        For D = 0 To UBound(Project.Die) - 1
            kb.WriteLine("*")
            kb.WriteLine("*Die" & D)
            With Project.Die(D)
                f = "Die" & "|"
                f = f & D & "|"
                f = f & .Component & "|"
                f = f & .Part & "|"
                f = f & .Origin & "|"
                f = f & .ID & "|"
                f = f & .H & "|"
                f = f & .W & "|"
                f = f & .T & "|"
                f = f & .Level & "|"
                f = f & .X & "|"
                f = f & .Y & "|"
                f = f & .Z & "|"
                f = f & .Rot & "|"
                f = f & .Flip & "|"
                f = f & .BB & "|"
                f = f & .PinList & "|"
                f = f & .PinListDateTime & "|"
                f = f & .DieFileName & "|"
                f = f & .DieDateTime
            End With
            kb.WriteLine(f)
        Next
        kb.WriteLine("*")
        kb.WriteLine("*Attach")
        kb.WriteLine(GetAttachLine)
        ' Exactly four tier records are written, indices 0 to 3, whatever the number of dies.
        For D = 0 To 3
            kb.WriteLine("*")
            kb.WriteLine("*Tier" & D)
            kb.WriteLine(GetTiersLine(D))
        Next
        kb.WriteLine("*")
        kb.WriteLine("*CBP")
        ' The CBP, SBP and Wire sections all iterate Pad, so each Pad index yields one record in
        ' each section under the same index.
        For P = 0 To UBound(Pad) - 1
            With Pad(P)
                f = "CBP" & "|"
                f = f & P & "|"
                f = f & .cbp.dieID & "|"
                f = f & .cbp.Pin & "|"
                f = f & .cbp.PPin & "|"
                f = f & .cbp.Net & "|"
                f = f & .cbp.Type & "|"
                f = f & .cbp.Edge & "|"
                f = f & .cbp.Rect & "|"
                f = f & .cbp.W & "|"
                f = f & .cbp.H & "|"
                f = f & .cbp.X & "|"
                f = f & .cbp.Y & "|"
                f = f & .cbp.Z & "|"
                f = f & .cbp.Split & "|"
                f = f & .cbp.CX & "|"
                f = f & .cbp.CY
            End With
            kb.WriteLine(f)
        Next
        kb.WriteLine("*")
        kb.WriteLine("*SBP")
        For P = 0 To UBound(Pad) - 1
            With Pad(P)
                f = "SBP" & "|"
                f = f & P & "|"
                f = f & .sbp.X & "|"
                f = f & .sbp.Y & "|"
                f = f & .sbp.Z & "|"
                f = f & .sbp.Rot & "|"
                f = f & .sbp.SX & "|"
                f = f & .sbp.SY & "|"
                f = f & .sbp.EX & "|"
                f = f & .sbp.EY & "|"
                f = f & .sbp.Vx1 & "|"
                f = f & .sbp.Vy1 & "|"
                f = f & .sbp.Vx2 & "|"
                f = f & .sbp.Vy2 & "|"
                f = f & .sbp.Vx3 & "|"
                f = f & .sbp.Vy3 & "|"
                f = f & .sbp.Vx4 & "|"
                f = f & .sbp.Vy4 & "|"
                f = f & .sbp.Edge & "|"
                f = f & .sbp.Tier & "|"
                f = f & .sbp.Group
            End With
            kb.WriteLine(f)
        Next
        kb.WriteLine("*")
        kb.WriteLine("*Wire")
        For W = 0 To UBound(Pad) - 1
            With Pad(W)
                f = "Wire" & "|"
                f = f & W & "|"
                f = f & .wire.cbpIndex & "|"
                f = f & .wire.cbpXoff & "|"
                f = f & .wire.cbpYoff & "|"
                f = f & .wire.CBPx & "|"
                f = f & .wire.CBPy & "|"
                f = f & .wire.sbpIndex & "|"
                f = f & .wire.sbpXoff & "|"
                f = f & .wire.sbpYoff & "|"
                f = f & .wire.SBPx & "|"
                f = f & .wire.SBPy
            End With
            kb.WriteLine(f)
        Next
        kb.WriteLine("*")
        kb.WriteLine("*Stitch")
        For S = 0 To UBound(Stitch) - 1
            With Stitch(S)
                f = "Stitch" & "|"
                f = f & S & "|"
                f = f & .cbp1Pin & "|"
                f = f & .cbp1Xoff & "|"
                f = f & .cbp1Yoff & "|"
                f = f & .cbp1x & "|"
                f = f & .cbp1Y & "|"
                f = f & .cbp2Pin & "|"
                f = f & .cbp2Xoff & "|"
                f = f & .cbp2Yoff & "|"
                f = f & .cbp2x & "|"
                f = f & .cbp2Y & "|"
                f = f & .cbp1Edg & "|"
                f = f & .cbp2Edg & "|"
                f = f & .cbp1Die & "|"
                f = f & .cbp2Die
            End With
            kb.WriteLine(f)
        Next
        kb.WriteLine("*")
        kb.WriteLine("*Fanout")
        kb.WriteLine(GetFanoutLine)
        kb.Close()
        kb.Dispose()
        ' Runs only after the file is closed; an exception while writing has no handler here, so
        ' the recent list, CurrentProject and WorkPath stay unchanged.
        UpdateLastProjects(filn)
        CurrentProject = filn
        WorkPath = GetPath(CurrentProject)
        LogCmd = True
        ' LogAsComment is a one-shot flag: the next save is logged with a leading star, and the
        ' flag is cleared.
        If LogAsComment Then
            SaveToLog("*SaveProject=" & filn)
            LogAsComment = False
        Else
            SaveToLog("SaveProject=" & filn)
        End If
    End Sub
    ''' <summary>
    ''' Pr is filled by writing into its last slot and then growing it, so it always ends with one
    ''' unused slot.
    ''' </summary>
    Private Sub UpdateLastProjects(ByVal filn As String)
        Dim P As Integer
        Dim fn, p1, f As String
        p1 = GetName(filn)
        fn = filn
        Dim Pr(0) As Pro
        ' Matching is by name only, so two projects with the same name in different folders
        ' replace each other in the list.
        For P = 0 To 3
            If p1 = Project.Projects(P).Name Then
                Project.Projects(P).Name = ""
                Project.Projects(P).Path = ""
            End If
        Next
        For P = 0 To 3
            If Project.Projects(P).Name <> "" Then
                Pr(UBound(Pr)).Name = Project.Projects(P).Name
                Pr(UBound(Pr)).Path = Project.Projects(P).Path
                ReDim Preserve Pr(UBound(Pr) + 1)
            End If
        Next
        ' Pads Pr to four entries or truncates it. Slots 1 to 3 take Pr(0..2), so the oldest entry
        ' drops off. Saving C over [A,B,C,D] gives Pr=[A,B,D,""] and the result [C,A,B,D]; saving
        ' a new E gives [E,A,B,C].
        ReDim Preserve Pr(3)
        For P = 0 To 3
            If P = 0 Then
                Project.Projects(P).Name = p1
                Project.Projects(P).Path = fn
            Else
                Project.Projects(P).Name = Pr(P - 1).Name
                Project.Projects(P).Path = Pr(P - 1).Path
            End If
        Next
        UpdateFL()
    End Sub
    Public Sub DrawAll()
        Dim P As Integer
        ' White is used when PrintFlag is set, black otherwise; the text routines pick black or
        ' white brushes by the same flag.
        If PrintFlag Then
            myGraphics.Clear(Color.White)
        Else
            myGraphics.Clear(Color.Black)
        End If
        RefreshAll()
    End Sub
    Public Sub DrawCBPs()
        Dim P As Integer
        ' Elements with S set are not drawn here; each is recorded in the last SelectList slot,
        ' and the array then grows by one, leaving a fresh empty slot at the end.
        For P = 0 To UBound(Pad) - 1
            If Pad(P).cbp.S Then
                SelectList(UBound(SelectList)).Type = "C"
                SelectList(UBound(SelectList)).Indx = P
                ReDim Preserve SelectList(UBound(SelectList) + 1)
            Else
                DrawCBP(P)
            End If
        Next
    End Sub
    Public Sub DrawSBPs()
        Dim P As Integer
        ' With DDWires off, no substrate pads are drawn or listed. Pads whose Tier is -1 are
        ' skipped below.
        If Project.Options.DDWires = False Then Exit Sub
        For P = 0 To UBound(Pad) - 1
            If Pad(P).sbp.Tier <> -1 Then
                If Pad(P).sbp.S Then
                    SelectList(UBound(SelectList)).Type = "S"
                    SelectList(UBound(SelectList)).Indx = P
                    ReDim Preserve SelectList(UBound(SelectList) + 1)
                Else
                    ' A pad whose cbp has S set draws neither its sbp nor adds it to SelectList.
                    If Pad(P).cbp.S = False Then
                        DrawSBP(P)
                    End If
                End If
            End If
        Next
    End Sub
    Public Sub DrawWires()
        Dim W As Integer
        If NoWires Then Exit Sub
        If Project.Options.DDDieOnly Then Exit Sub
        For W = 0 To UBound(Pad) - 1
            If Pad(W).sbp.Tier <> -1 Then
                If Pad(W).sbp.Tier = -1 Then GoTo 10
                ' A wire is neither drawn nor listed when either of its pads has S set.
                If Pad(W).sbp.S Or Pad(W).cbp.S Then GoTo 10
                If Pad(W).wire.S Then
                    SelectList(UBound(SelectList)).Type = "W"
                    SelectList(UBound(SelectList)).Indx = W
                    ReDim Preserve SelectList(UBound(SelectList) + 1)
                Else
                    DrawWire(W, Pad(W).cbp.Edge)
                End If
            End If
10:
        Next
    End Sub
    Public Sub DrawStitches()
        Dim S As Integer
        If NoWires Then Exit Sub
        If Project.Options.DDDieOnly Then Exit Sub
        For S = 0 To UBound(Stitch) - 1
            If Stitch(S).S Then
                SelectList(UBound(SelectList)).Type = "T"
                SelectList(UBound(SelectList)).Indx = S
                ReDim Preserve SelectList(UBound(SelectList) + 1)
            Else
                DrawStitch(S)
            End If
        Next
    End Sub
    Public Sub DrawCBP(ByVal P As Integer)
        Dim X As Integer, D As Integer
        D = Pad(P).cbp.dieID
        ' Sizes are divided by 2000 to give half-widths, and positions by 1000, both then scaled
        ' by ZF. With W=1000 and ZF=10, HW is 5.
        HW = Pad(P).cbp.W / 2000 * ZF
        HH = Pad(P).cbp.H / 2000 * ZF
        ' The pad position is relative to its die, so the die's X and Y are added.
        PoffX = Pad(P).cbp.X / 1000 * ZF + Project.Die(D).X / 1000 * ZF
        PoffY = Pad(P).cbp.Y / 1000 * ZF + Project.Die(D).Y / 1000 * ZF
        ' CX and CY hold the centre without ZF. DrawCBPText and the saved CBP record both use
        ' these values, so this method must run before either.
        Pad(P).cbp.CX = PoffX / ZF
        Pad(P).cbp.CY = PoffY / ZF
        Pts(0).X = -HW : Pts(0).Y = -HH
        Pts(1).X = -HW : Pts(1).Y = HH
        Pts(2).X = HW : Pts(2).Y = HH
        Pts(3).X = HW : Pts(3).Y = -HH
        For X = 0 To 3
            Pts(X).X = Pts(X).X + ZXoff + PoffX
            ' Y is subtracted because screen Y grows downward while pad Y grows upward.
            Pts(X).Y = Pts(X).Y + ZYoff - PoffY
        Next
        ' Split pads still get their corners and CX/CY computed but are not drawn and get no
        ' label.
        If Pad(P).cbp.Split Then Exit Sub
        ' Pads with S set are always filled yellow. Otherwise type P is red, G is green and any
        ' other type blue, filled or outlined according to DDFill.
        If Pad(P).cbp.S Then
            DrawFillPolygon(yellowBrush)
        ElseIf Pad(P).cbp.Type = "P" Then
            If Project.Options.DDFill Then
                DrawFillPolygon(redBrush)
            Else
                DrawPolygon(redPen)
            End If
        ElseIf Pad(P).cbp.Type = "G" Then
            If Project.Options.DDFill Then
                DrawFillPolygon(greenBrush)
            Else
                DrawPolygon(greenPen)
            End If
        Else
            If Project.Options.DDFill Then
                DrawFillPolygon(blueBrush)
            Else
                DrawPolygon(bluePen)
            End If
        End If
        If Pad(P).cbp.S = False Then DrawCBPText(P)

    End Sub
    Public Sub SBPtxt(ByVal p As Integer)
        DrawSBPText(p)
    End Sub
    Private Sub DrawSBPText(ByVal P As Integer)
        Dim SqSpace As Single
        Dim TextW As Single, TextDie As Single, HalfPadY As Single, angl As Single
        Dim SeX As Single, SeY As Single, TextX As Single, TextY As Single
        Dim pin As String


        ' Any runtime error, for example from the Tiers lookup, jumps to the end and skips the
        ' label silently.
        On Error GoTo 100
        If Pad(P).cbp.S Or Pad(P).sbp.S Then GoTo 10
        If Project.Options.DDWires = False Then GoTo 10
        If Project.Options.DDPadTxt = False Then GoTo 10
        ' The label is anchored at the pad's SX/SY point, converted to screen space the same way
        ' as the pad corners.
        SeX = Pad(P).sbp.SX / 1000 * ZF + ZXoff
        SeY = -Pad(P).sbp.SY / 1000 * ZF + ZYoff


        ' The label reads "(PPin) Pin".
        pin = "(" & Pad(P).cbp.PPin & ") " & Pad(P).cbp.Pin
        TextW = MyGraphics.MeasureString(pin, MyFont2).Width
        TextDie = MyGraphics.MeasureString(pin, MyFont2).Height
        SqSpace = MyGraphics.MeasureString("X", MyFont2).Width
        TextY = -TextDie / 2
        ' HalfPadY comes from the PadW of the pad's tier, halved as in DrawCBP.
        HalfPadY = Project.Tiers(Pad(P).sbp.Tier).PadW / 2000 * ZF
        ' Rot is stored in thousandths of a degree.
        angl = Pad(P).sbp.Rot / 1000

        ' T and R place text after the pad, half a pad plus one "X" width out. L and B end it the
        ' same distance before the pad. With HalfPadY=5, SqSpace=6 and TextW=40, L gives
        ' TextX=-51. T and B also turn the text a further -90 degrees.
        Select Case Pad(P).cbp.Edge
            Case "T"
                TextX = HalfPadY + SqSpace
                angl -= 90
            Case "L"
                TextX = -HalfPadY - TextW - SqSpace
            Case "R"
                TextX = HalfPadY + SqSpace
                angl = angl
            Case "B"
                angl -= 90
                TextX = -HalfPadY - TextW - SqSpace
        End Select

        ' Translating before rotating turns the text about the anchor point. ResetTransform
        ' afterwards keeps later drawing unaffected.
        MyGraphics.TranslateTransform(SeX, SeY)
        MyGraphics.RotateTransform(angl)
        If PrintFlag Then
            MyGraphics.DrawString(pin, MyFont2, Brushes.Black, TextX, TextY)
        Else
            MyGraphics.DrawString(pin, MyFont2, Brushes.White, TextX, TextY)
        End If
        MyGraphics.ResetTransform()
10:
        Exit Sub
100:
    End Sub
    Private Sub DrawCBPText(ByVal P As Integer)
        On Error GoTo 100
        If Project.Options.DDPadTxt = False Then GoTo 100
        Dim cX As Single
        Dim cY As Single
        Dim pin As String
        Dim tx As Single
        Dim ty As Single

        ' The centre is rebuilt from the CX/CY values that DrawCBP stored, using the current ZF
        ' and offsets.
        cX = Pad(P).cbp.CX * ZF + ZXoff
        cY = -Pad(P).cbp.CY * ZF + ZYoff
        pin = Pad(P).cbp.Pin
        ' Half the measured width and height are subtracted so the pin text is centred on the pad.
        tx = -MyGraphics.MeasureString(pin, MyFont).Width / 2
        ty = -MyGraphics.MeasureString(pin, MyFont).Height / 2
        MyGraphics.TranslateTransform(cX, cY)
        MyGraphics.DrawString(pin, MyFont, If(PrintFlag, Brushes.Black, Brushes.White), tx, ty)
        MyGraphics.ResetTransform()
100:
        Exit Sub
    End Sub
End Module
