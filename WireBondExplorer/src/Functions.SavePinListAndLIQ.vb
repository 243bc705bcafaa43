' Writes the program's settings file and two project output formats as plain text. SaveINI writes
' WBE.ini in the application folder as one keyword line per setting, with fields separated by
' pipes. SavePinList writes a fixed-width table of one die's pads, using Rhw and RXY to turn each
' pad's stored size and position by the die's rotation. SaveLIQ and ExportLIQShortFormat each open
' the LIQ file and a companion file whose name is the LIQ name plus "Xrf", call the section
' writers in a fixed order, and delete the companion unless EDWinNos is set.
Imports System.IO
Partial Module Functions


    ''' <summary>
    ''' Each record is a keyword followed by pipe-separated fields, and Format(value, "") writes
    ''' each number as plain text. Several window rectangles are clamped before they are written, so
    ''' the in-memory values change as well as the file.
    ''' </summary>
    Sub SaveINI()

        Dim fn As String = App_Path() & "WBE.ini"
        ' StreamWriter replaces any existing WBE.ini, and nothing here catches errors, so an
        ' exception goes to the caller.
        Dim F As New StreamWriter(fn)
        Dim I As Integer
        Dim Dum As String

        F.WriteLine("*AsPacker.ini")
        F.WriteLine("*")
        F.WriteLine("*LastProjects")
        Dum = "LastProjects|"
        ' Exactly four recent-project slots are written, so Project.Projects needs indices 0 to 3.
        ' Each slot adds its name and path with a pipe after each, so the line ends with a pipe.
        For I = 0 To 3
            Dum = Dum & Project.Projects(I).Name & "|"
            Dum = Dum & Project.Projects(I).Path & "|"
        Next I
        F.WriteLine(Dum)
        Dum = "EXCELPATH|" & XPath.ExcelPath
        F.WriteLine(Dum)
        Dum = "WORDPATH|" & XPath.WordPath
        F.WriteLine(Dum)
        Dum = "OPTIONS"
        F.WriteLine(GetOptionsLine)

        Dum = "DVLOCATION|"
        Dum = Dum & Format(DVLoc.Left, "") & "|"
        Dum = Dum & Format(DVLoc.Top, "") & "|"
        Dum = Dum & Format(DVLoc.Width, "") & "|"
        Dum = Dum & Format(DVLoc.Height, "")
        F.WriteLine(Dum)

        Dum = "DVONTOP|" & DVOnTop
        F.WriteLine(Dum)

        Dum = "WBLOCATION|"
        Dum = Dum & Format(WBLoc.Left, "") & "|"
        Dum = Dum & Format(WBLoc.Top, "") & "|"
        Dum = Dum & Format(WBLoc.Width, "") & "|"
        Dum = Dum & Format(WBLoc.Height, "")
        F.WriteLine(Dum)

        Dum = "DXFLOCATION|"
        Dum = Dum & Format(DXFLoc.Left, "") & "|"
        Dum = Dum & Format(DXFLoc.Top, "") & "|"
        Dum = Dum & Format(DXFLoc.Width, "") & "|"
        Dum = Dum & Format(DXFLoc.Height, "")
        F.WriteLine(Dum)

        ' A minimized form is restored first so that the saved position is a usable one. The form
        ' is then held at a non-negative origin and at least 200 by 200, which also moves or
        ' resizes the live window.
        If Main.WindowState = FormWindowState.Minimized Then Main.WindowState = FormWindowState.Normal
        If Main.Left < 0 Then Main.Left = 0
        If Main.Top < 0 Then Main.Top = 0
        If Main.Width < 200 Then Main.Width = 200
        If Main.Height < 200 Then Main.Height = 200

        Dum = "LOCATION|"
        Dum = Dum & Format(Main.Left, "") & "|"
        Dum = Dum & Format(Main.Top, "") & "|"
        Dum = Dum & Format(Main.Width, "") & "|"
        Dum = Dum & Format(Main.Height, "")
        F.WriteLine(Dum)

        ' From here through ExportLIQLoc, only Left and Top are clamped to zero, and Width and
        ' Height are written as they are. The DV, WB, DXF, Split and Stitch rectangles are written
        ' without any clamping.
        If PadPropLoc.Left < 0 Then PadPropLoc.Left = 0
        If PadPropLoc.Top < 0 Then PadPropLoc.Top = 0
        Dum = "PADPROPLOC|"
        Dum = Dum & Format(PadPropLoc.Left, "") & "|"
        Dum = Dum & Format(PadPropLoc.Top, "") & "|"
        Dum = Dum & Format(PadPropLoc.Width, "") & "|"
        Dum = Dum & Format(PadPropLoc.Height, "")
        F.WriteLine(Dum)

        If TierPropLoc.Left < 0 Then TierPropLoc.Left = 0
        If TierPropLoc.Top < 0 Then TierPropLoc.Top = 0
        Dum = "TIERPROPLOC|"
        Dum = Dum & Format(TierPropLoc.Left, "") & "|"
        Dum = Dum & Format(TierPropLoc.Top, "") & "|"
        Dum = Dum & Format(TierPropLoc.Width, "") & "|"
        Dum = Dum & Format(TierPropLoc.Height, "")
        F.WriteLine(Dum)

        If ProjectPropLoc.Left < 0 Then ProjectPropLoc.Left = 0
        If ProjectPropLoc.Top < 0 Then ProjectPropLoc.Top = 0
        Dum = "PROJECTPROPLOC|"
        Dum = Dum & Format(ProjectPropLoc.Left, "") & "|"
        Dum = Dum & Format(ProjectPropLoc.Top, "") & "|"
        Dum = Dum & Format(ProjectPropLoc.Width, "") & "|"
        Dum = Dum & Format(ProjectPropLoc.Height, "")
        F.WriteLine(Dum)

        If FanoutPropLoc.Left < 0 Then FanoutPropLoc.Left = 0
        If FanoutPropLoc.Top < 0 Then FanoutPropLoc.Top = 0
        Dum = "FANOUTPROPLOC|"
        Dum = Dum & Format(FanoutPropLoc.Left, "") & "|"
        Dum = Dum & Format(FanoutPropLoc.Top, "") & "|"
        Dum = Dum & Format(FanoutPropLoc.Width, "") & "|"
        Dum = Dum & Format(FanoutPropLoc.Height, "")
        F.WriteLine(Dum)

        If DefaultPropLoc.Left < 0 Then DefaultPropLoc.Left = 0
        If DefaultPropLoc.Top < 0 Then DefaultPropLoc.Top = 0
        Dum = "DEFAULTPROPLOC|"
        Dum = Dum & Format(DefaultPropLoc.Left, "") & "|"
        Dum = Dum & Format(DefaultPropLoc.Top, "") & "|"
        Dum = Dum & Format(DefaultPropLoc.Width, "") & "|"
        Dum = Dum & Format(DefaultPropLoc.Height, "")
        F.WriteLine(Dum)

        If AttachPropLoc.Left < 0 Then AttachPropLoc.Left = 0
        If AttachPropLoc.Top < 0 Then AttachPropLoc.Top = 0
        Dum = "ATTACHPROPLOC|"
        Dum = Dum & Format(AttachPropLoc.Left, "") & "|"
        Dum = Dum & Format(AttachPropLoc.Top, "") & "|"
        Dum = Dum & Format(AttachPropLoc.Width, "") & "|"
        Dum = Dum & Format(AttachPropLoc.Height, "")
        F.WriteLine(Dum)

        If AssignPropLoc.Left < 0 Then AssignPropLoc.Left = 0
        If AssignPropLoc.Top < 0 Then AssignPropLoc.Top = 0
        Dum = "ASSIGNPROPLOC|"
        Dum = Dum & Format(AssignPropLoc.Left, "") & "|"
        Dum = Dum & Format(AssignPropLoc.Top, "") & "|"
        Dum = Dum & Format(AssignPropLoc.Width, "") & "|"
        Dum = Dum & Format(AssignPropLoc.Height, "")
        F.WriteLine(Dum)

        If SelectPropLoc.Left < 0 Then SelectPropLoc.Left = 0
        If SelectPropLoc.Top < 0 Then SelectPropLoc.Top = 0
        Dum = "SELECTPROPLOC|"
        Dum = Dum & Format(SelectPropLoc.Left, "") & "|"
        Dum = Dum & Format(SelectPropLoc.Top, "") & "|"
        Dum = Dum & Format(SelectPropLoc.Width, "") & "|"
        Dum = Dum & Format(SelectPropLoc.Height, "")
        F.WriteLine(Dum)

        If ViewFileLoc.Left < 0 Then ViewFileLoc.Left = 0
        If ViewFileLoc.Top < 0 Then ViewFileLoc.Top = 0
        Dum = "VIEWFILELOC|"
        Dum = Dum & Format(ViewFileLoc.Left, "") & "|"
        Dum = Dum & Format(ViewFileLoc.Top, "") & "|"
        Dum = Dum & Format(ViewFileLoc.Width, "") & "|"
        Dum = Dum & Format(ViewFileLoc.Height, "")
        F.WriteLine(Dum)

        If ExportLIQLoc.Left < 0 Then ExportLIQLoc.Left = 0
        If ExportLIQLoc.Top < 0 Then ExportLIQLoc.Top = 0
        Dum = "EXPORTLIQLOC|"
        Dum = Dum & Format(ExportLIQLoc.Left, "") & "|"
        Dum = Dum & Format(ExportLIQLoc.Top, "") & "|"
        Dum = Dum & Format(ExportLIQLoc.Width, "") & "|"
        Dum = Dum & Format(ExportLIQLoc.Height, "")
        F.WriteLine(Dum)

        Dum = "SPLITLOC|"
        Dum = Dum & Format(SplitLoc.Left, "") & "|"
        Dum = Dum & Format(SplitLoc.Top, "") & "|"
        Dum = Dum & Format(SplitLoc.Width, "") & "|"
        Dum = Dum & Format(SplitLoc.Height, "")
        F.WriteLine(Dum)

        Dum = "STITCHLOC|"
        Dum = Dum & Format(StitchLoc.Left, "") & "|"
        Dum = Dum & Format(StitchLoc.Top, "") & "|"
        Dum = Dum & Format(StitchLoc.Width, "") & "|"
        Dum = Dum & Format(StitchLoc.Height, "")
        F.WriteLine(Dum)

        Dum = "FKEYS"
        ' Twelve function-key strings, indices 0 to 11, are written. Each is preceded by a pipe,
        ' so unlike LastProjects this line has no trailing pipe.
        For I = 0 To 11
            Dum = Dum & "|" & FKeys(I)
        Next I
        F.WriteLine(Dum)

        F.Close()
        F.Dispose()
    End Sub

    ''' <summary>
    ''' Dn is a zero-based die index, and the log shows it as Dn + 1. The function returns True when
    ''' the table is written and False from the On Error handler otherwise. Lengths are stored in
    ''' thousandths and printed with three decimals, so W = 5250 prints as "5.250".
    ''' </summary>
    Function SavePinList(ByVal filn As String, ByVal Dn As Integer) As Boolean
        On Error GoTo SPLerr
        Dim P As Integer
        Dim X As Single
        Dim Y As Single
        Dim L As String
        Dim Ds As New StreamWriter(filn)
        SaveToLog("SavePinlist=" & Dn + 1 & " " & filn)
        Ds.WriteLine("File Path: " & filn)
        Ds.WriteLine("Created: " & Format(Now, "Short Date") & " " & Format(Now, "Long Time"))
        Ds.WriteLine("")
        Ds.WriteLine("Component " & Project.Die(Dn).Component)
        Ds.WriteLine("Part " & Project.Die(Dn).Part)
        Ds.WriteLine("")
        Ds.WriteLine("Die Width " & Format(Project.Die(Dn).W / 1000, "0.000"))
        Ds.WriteLine("Die Height " & Format(Project.Die(Dn).H / 1000, "0.000"))
        Ds.WriteLine("Die Thickness " & Format(Project.Die(Dn).T / 1000, "0.000"))
        Ds.WriteLine("")
        ' When DDDieOrigin is set, coordinates are relative to the die centre as stored. Otherwise
        ' they are shifted to the lower-left corner by adding half the die width and height.
        If Project.Options.DDDieOrigin Then
            Ds.WriteLine("Origin Center")
        Else
            Ds.WriteLine("Origin LLC")
        End If
        Ds.WriteLine("")
        If Project.Die(Dn).BB = "" Then
            Ds.WriteLine("Back Bias ??")
        Else
            Ds.WriteLine("Back Bias " & Project.Die(Dn).BB)
        End If
        Ds.WriteLine("")
        ' The columns are fixed width: 4 characters for the pin, 18 right-aligned characters for
        ' each of the four numbers, then 8 for the package pin and 8 for the type.
        Ds.WriteLine("Pin             Height             Width                 X                 Y  PkgPin  Type    Net")

        ' The loop stops at UBound(Pad) - 1, so the last element of Pad is never visited. Pads
        ' marked Split are skipped, and so are pads that belong to another die.
        For P = 0 To UBound(Pad) - 1
            If Not Pad(P).cbp.Split Then
                If Pad(P).cbp.dieID = Dn Then
                    ' Spaces are appended before LeftStr so that a short pin name still fills the
                    ' 4-character column.
                    L = LeftStr(Pad(P).cbp.Pin & "     ", 4)
                    L = L & RightStr("                  " & Format(Rhw(P, "H") / 1000, "0.000"), 18)
                    L = L & RightStr("                  " & Format(Rhw(P, "W") / 1000, "0.000"), 18)
                    If Project.Options.DDDieOrigin Then
                        X = RXY(P, "X") / 1000
                        Y = RXY(P, "Y") / 1000
                    Else
                        ' For example, with a die width of 4000 and a rotated X of -1500, the
                        ' value is (2000 - 1500) / 1000 = 0.500.
                        X = (Project.Die(Dn).W / 2 + RXY(P, "X")) / 1000
                        Y = (Project.Die(Dn).H / 2 + RXY(P, "Y")) / 1000
                    End If
                    L = L & RightStr("                  " & Format(X, "0.000"), 18)
                    L = L & RightStr("                  " & Format(Y, "0.000"), 18)
                    L = L & "  "
                    L = L & LeftStr(Pad(P).cbp.PPin & "        ", 8)
                    Select Case Pad(P).cbp.Type
                        Case "P"
                            L = L & "Power   "
                        Case "G"
                            L = L & "Ground  "
                        Case "S"
                            L = L & "Signal  "
                        Case Else
                            L = L & "??      "
                    End Select
                    ' A pad with no net name gets one built from its pin, so pin 12 is written as
                    ' NET12.
                    If Pad(P).cbp.Net = "" Then
                        L = L & "NET" & Pad(P).cbp.Pin
                    Else
                        L = L & Pad(P).cbp.Net
                    End If
                    Ds.WriteLine(L)
                End If
            End If
        Next P
        Ds.Close()
        Ds.Dispose()
        Return True
' The handler closes the writer and returns False. Whatever lines were already written stay in the
' file.
SPLerr:
        If Ds IsNot Nothing Then Ds.Close()
        Return False
    End Function

    ''' <summary>
    ''' Rot is divided by 1000 to get whole degrees. At 0 or 180 degrees the pad's height and width
    ''' are returned unchanged. Any other rotation swaps them, so at 90 degrees asking for "H"
    ''' returns the pad's W.
    ''' </summary>
    Private Function Rhw(ByVal P As Integer, ByVal HW As String) As Long
        Dim iRot As Integer = Project.Die(Pad(P).cbp.dieID).Rot / 1000
        If iRot = 0 Or iRot = 180 Then
            If HW = "H" Then
                Rhw = Pad(P).cbp.H
            Else
                Rhw = Pad(P).cbp.W
            End If
        Else
            If HW = "H" Then
                Rhw = Pad(P).cbp.W
            Else
                Rhw = Pad(P).cbp.H
            End If
        End If
    End Function

    ''' <summary>
    ''' The pad position is turned about the die origin in 90-degree steps: 90 gives (-Y, X), 180
    ''' gives (-X, -Y) and 270 gives (Y, -X). For example, a pad at (100, 200) on a die at 90
    ''' degrees gives X = -200 and Y = 100. A rotation not in the list returns 0, because no case
    ''' assigns the result.
    ''' </summary>
    Private Function RXY(ByVal P As Integer, ByVal XY As String) As Long
        Dim E As String
        Dim iRot As Integer = Project.Die(Pad(P).cbp.dieID).Rot / 1000
        Select Case iRot
            Case 0
                If XY = "X" Then
                    RXY = Pad(P).cbp.X
                Else
                    RXY = Pad(P).cbp.Y
                End If
            Case 90
                ' The L/R, B and T branches all use the same mapping. The edge only matters
                ' because at 90 degrees a pad with any other edge value returns 0.
                E = Pad(P).cbp.Edge
                If E = "L" OrElse E = "R" Then
                    If XY = "X" Then
                        RXY = -Pad(P).cbp.Y
                    Else
                        RXY = Pad(P).cbp.X
                    End If
                ElseIf E = "B" Then
                    If XY = "X" Then
                        RXY = -Pad(P).cbp.Y
                    Else
                        RXY = Pad(P).cbp.X
                    End If
                ElseIf E = "T" Then
                    If XY = "X" Then
                        RXY = -Pad(P).cbp.Y
                    Else
                        RXY = Pad(P).cbp.X
                    End If
                End If
            Case 180
                If XY = "X" Then
                    RXY = Pad(P).cbp.X * -1
                Else
                    RXY = Pad(P).cbp.Y * -1
                End If
            Case 270
                If XY = "X" Then
                    RXY = Pad(P).cbp.Y
                Else
                    RXY = Pad(P).cbp.X * -1
                End If
        End Select
    End Function

    ''' <summary>
    ''' LogIt sets the global LogCmd before the log entry is made. Every section is always written,
    ''' in a fixed order. Only the header and SBP writers also receive the Xrf companion. On any
    ''' error both writers are closed, False is returned, and the LIQ file may hold only part of its
    ''' content.
    ''' </summary>
    Function SaveLIQ(ByVal filn As String, ByVal LogIt As Boolean) As Boolean


        On Error GoTo SLiqerr


        Dim F As New StreamWriter(filn)
        Dim Fx As New StreamWriter(filn & "Xrf")

        If LogIt Then
            LogCmd = True
        Else
            LogCmd = False
        End If

        SaveToLog("SaveLIQ=" & filn)

        ' With EDWinNos set, MaxNetLen is raised to the longest pad net name, with a floor of 7.
        ' It is never lowered here, so it keeps any larger value from an earlier call.
        If EDWinNos Then
            Dim I As Integer
            For I = 0 To UBound(Pad) - 1
                If Len(Pad(I).cbp.Net) > MaxNetLen Then MaxNetLen = Len(Pad(I).cbp.Net)
            Next I
            If MaxNetLen < 7 Then MaxNetLen = 7
        End If

        SaveLIQHeader(F, Fx, filn)
        SaveLIQDie(F)
        SaveLIQCBP(F)
        SaveLIQSBP(F, Fx)
        SaveLIQWires(filn, F)
        SaveLIQStitches(F)
        SaveLIQRings(F)
        SaveLIQDieAttach(F)
        SaveLIQSetup(F)
        F.Close()
        F.Dispose()
        Fx.Close()
        Fx.Dispose()
        ' The Xrf companion is kept only when EDWinNos is set.
        If Not EDWinNos Then If File.Exists(filn & "Xrf") Then Kill(filn & "Xrf")

        Return True
SLiqerr:
        If F IsNot Nothing Then F.Close()
        If Fx IsNot Nothing Then Fx.Close()
        If Not EDWinNos Then If File.Exists(filn & "Xrf") Then Kill(filn & "Xrf")
        Return False
    End Function

    ''' <summary>
    ''' The flags choose which sections to write, but the header and die sections are always
    ''' written. Stitches are written only when Wires is set and Stitch has more than one element.
    ''' The file always ends with an explicit "[End LIQ]" line.
    ''' </summary>
    Public Function ExportLIQShortFormat(ByVal filn As String, ByVal CBP As Boolean, ByVal SBP As Boolean, ByVal Wires As Boolean, ByVal Rings As Boolean, ByVal Attach As Boolean) As Boolean

        Dim F As New StreamWriter(filn)
        Dim Fx As New StreamWriter(filn & "Xrf")

        LogCmd = True
        SaveToLog("ExportLIQ=" & filn & " " & CBP & " " & SBP & " " & Wires & " " & Rings & " " & Attach)

        If EDWinNos Then
            ' MapCBP is rebuilt with one entry per pad, in pad order. Pads with sbp.Tier other
            ' than -1 get sequential references starting at 1, and the rest get "NC", so tiers (0,
            ' -1, 2) give "1", "NC", "2". The array grows after each entry, so it ends with one
            ' empty entry.
            ReDim MapCBP(0)
            MapNo = 1
            For I As Integer = 0 To UBound(Pad) - 1
                If Len(Pad(I).cbp.Net) > MaxNetLen Then MaxNetLen = Len(Pad(I).cbp.Net)
                MapCBP(UBound(MapCBP)).CBP = Pad(I).cbp.Pin
                If Pad(I).sbp.Tier <> -1 Then
                    MapCBP(UBound(MapCBP)).Ref = Format(MapNo)
                    MapNo = MapNo + 1
                Else
                    MapCBP(UBound(MapCBP)).Ref = "NC"
                End If
                ReDim Preserve MapCBP(UBound(MapCBP) + 1)
            Next I
            If MaxNetLen < 7 Then MaxNetLen = 7
        End If

        ' Finally closes both writers even if a section writer throws. There is no Catch, so the
        ' exception still reaches the caller, and in that case the Xrf deletion and Zall below do
        ' not run.
        Try
            SaveLIQHeader(F, Fx, filn)
            SaveLIQDie(F)
            If CBP Then SaveLIQCBP(F)
            If SBP Then SaveLIQSBP(F, Fx)
            If Wires Then SaveLIQWires(filn, F)
            If UBound(Stitch) > 0 Then
                If Wires Then SaveLIQStitches(F)
            End If
            If Rings Then SaveLIQRings(F)
            If Attach Then SaveLIQDieAttach(F)
            F.WriteLine("* ")
            F.WriteLine("[End LIQ]")
        Finally
            F.Close() : F.Dispose() : Fx.Close() : Fx.Dispose()
        End Try
        If Not EDWinNos Then If File.Exists(filn & "Xrf") Then Kill(filn & "Xrf")
        Zall()
        Return True
    End Function

End Module
