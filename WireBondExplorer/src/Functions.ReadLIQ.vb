' Reads a LIQ text file into the shared pad, die, stitch and project settings, and saves a project
' copy under a .prj name. ReadLIQ clears the shared arrays, then passes one StreamReader through
' eight section readers in a fixed order. Each reader consumes lines until it meets the header of
' the section that follows it, so the file's sections must appear in that order. When a reader
' fails, ErrorLevel is set, the project is reset and the previous project is reloaded.
' ReadLIQShort runs only the first two readers, importing component pads without substrate pads or
' attach settings; in every reader, lines are split by SplitStr and the fields are read from Tmps.
Option Strict Off
Option Explicit On
Imports System.Math
Imports System.IO

Partial Module Functions

    ''' <summary>
    ''' Loads a full LIQ file and, on success, refreshes the tier and attach dialogs, tools, menus
    ''' and view. ReloadLIQ stays False on success and becomes True only on the error path.
    ''' </summary>
    Public Sub ReadLIQ(ByVal filn As String, ByVal CP As String)
        Dim fn As String
        Dim objReader As StreamReader
        Dim Directory As String = ""
        Dim i As Integer = 0
        Dim ErrMsg As String = ""
        Dim mbs As Long = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
        Dim mbt As String = "LIQ File Read Errror"
        Dim ErrorLevel As Integer
        fn = filn
        ' The shared arrays are cut to a single slot before the existence check, so a missing file
        ' still leaves them cleared.
        ReloadLIQ = False
        ReDim Pad(0)
        ReDim Project.Die(0)
        ReDim Stitch(0)
        ErrorLevel = 0
        ' Tiers 0 to 3 start inactive, and only TIER lines in the tool setup section switch them
        ' back on, so tiers the file omits stay off.
        For i = 0 To 3
            Project.Tiers(i).Active = False
        Next
        ' A missing file ends the call silently, with no message and no reader opened.
        If File.Exists(fn) = False Then Exit Sub
        objReader = New StreamReader(fn)
        ' Each reader starts where the previous one stopped. ErrorLevel n means reader n reached
        ' end of file without seeing the next header, so the message names that expected header;
        ' for example, level 3 means ReadLIQSBP never found [WIREBONDS].
        If ReadLIQHeader(objReader) = False Then ErrorLevel = 1 : GoTo ReadError
        If ReadLIQCBP(objReader) = False Then ErrorLevel = 2 : GoTo ReadError
        If ReadLIQSBP(objReader) = False Then ErrorLevel = 3 : GoTo ReadError
        If ReadLIQWires(objReader) = False Then ErrorLevel = 4 : GoTo ReadError
        If ReadLIQStitches(objReader) = False Then ErrorLevel = 5 : GoTo ReadError
        If ReadLIQRings(objReader) = False Then ErrorLevel = 6 : GoTo ReadError
        If ReadLIQDieAttach(objReader) = False Then ErrorLevel = 7 : GoTo ReadError
        If ReadLIQToolSetup(objReader) = False Then ErrorLevel = 8 : GoTo ReadError

        ' Show is modeless, so each form is displayed and its OK routine runs straight away
        ' without waiting for the user.
        TierProp.Show()
        TierProp.OK()


        Attach.Show()
        Attach.OK()

        UpdateTools()
        Main.UpdateMenus()
        Zall()
' Both the success path and the error path end here, so the reader is closed on either outcome.
CloseOut:

        objReader.Close()
        objReader.Dispose()
        Exit Sub

ReadError:
        ' The project is reset before the message, so partly read data does not remain loaded.
        Main.FileNew(False)
        Select Case ErrorLevel
            Case 1
                ErrMsg = "[COMPONENT BOND PADS] section missing."
            Case 2
                ErrMsg = "[SUBSTRATE BOND PADS] section missing."
            Case 3
                ErrMsg = "[WIREBONDS] section missing."
            Case 4
                ErrMsg = "[STITCHES] section missing."
            Case 5
                ErrMsg = "[RINGS] section missing."
            Case 6
                ErrMsg = "[DIE ATTACH PAD section missing."
            Case 7
                ErrMsg = "[TOOL SETUP] section missing."
            Case 8
                ErrMsg = "[END LIQ] missing"
            Case Else
                ErrMsg = "General Failure"
        End Select
        ReloadLIQ = True
        ' An empty CP falls back to Project.Projects(0).Path, read after FileNew has run; if that
        ' is also empty, only the message is shown.
        If CP = "" Then CP = Project.Projects(0).Path

        If CP <> "" Then
            ErrMsg = ErrMsg & vbCrLf & vbCrLf & "Reloading previous project."
            MsgBox(ErrMsg, mbs, mbt)
            LoadProject(CP)
        Else
            MsgBox(ErrMsg, mbs, mbt)
        End If
        GoTo CloseOut
    End Sub
    ''' <summary>
    ''' Imports only the header and component pads and returns True once that is done; it returns
    ''' False for a missing file or a failed header.
    ''' </summary>
    Public Function ReadLIQShort(ByVal filn As String, ByVal CP As String) As Boolean
        Dim fn As String
        Dim objReader As StreamReader
        Dim Directory As String = ""
        Dim i As Integer = 0
        Dim ErrMsg As String = ""
        Dim mbs As Long = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
        Dim mbt As String = "LIQ File Import Errror"
        Dim ErrorLevel As Integer
        fn = filn
        ReadLIQShort = False

        ReDim Pad(0)
        ReDim Project.Die(0)
        ReDim Stitch(0)

        ErrorLevel = 0
        For i = 0 To 3
            Project.Tiers(i).Active = False
        Next
        If File.Exists(fn) = False Then Exit Function
        objReader = New StreamReader(fn)
        If ReadLIQHeader(objReader) = False Then ErrorLevel = 1 : GoTo ReadError
        ' A failing CBP reader records ErrorLevel 2 but does not jump, so the import continues
        ' with whatever pads were read.
        If ReadLIQCBP(objReader) = False Then ErrorLevel = 2
        ' Every pad is given no substrate tier. Like every pad loop here, it stops one short of
        ' UBound(Pad).
        For i = 0 To UBound(Pad) - 1
            Pad(i).sbp.Tier = -1
        Next

        Project.Attach.Styl = "None"
        Project.Attach.RingAttach = "None"
        UpdateTools()
        Main.UpdateMenus()
        Zall()

        ReadLIQShort = True
CloseOut:
        objReader.Close()
        objReader.Dispose()
        Exit Function

ReadError:
        ' Level 1 shows a message and reloads CP as given, with no fallback path; any other level
        ' closes the reader and returns False without a message.
        Select Case ErrorLevel
            Case 1
                ErrMsg = "[COMPONENT BOND PADS] section missing."
            Case 8
                ErrMsg = "[END LIQ] missing"
            Case Else
                ReadLIQShort = False
                GoTo CloseOut
        End Select
        ErrMsg = ErrMsg & vbCrLf & "Reloading previous project."
        MsgBox(ErrMsg, mbs, mbt)
        LoadProject(CP)
        ReadLIQShort = False
        GoTo CloseOut

    End Function
    ''' <summary>
    ''' Builds a .prj path beside a given file and lets the user confirm it in the save dialog. For
    ''' "C:\work\board.liq", Ext becomes "C:\work\board.prj" and Dir becomes "C:\work\". The
    ''' function returns the chosen path, or "" when there is no folder part or the dialog is
    ''' cancelled.
    ''' </summary>
    Public Function SaveTEMPProject(ByVal fn As String) As String
        Dim Ext As String = fn
        Dim Dir As String = fn
        Dim cDlg As SaveFileDialog
        Do
            ' Trailing characters are dropped until a "." ends the text; a name with no dot is
            ' emptied completely and so becomes just "prj".
            If Ext <> "" AndAlso RightStr(Ext, 1) <> "." Then
                Ext = LeftStr(Ext, Len(Ext) - 1)
            Else
                Exit Do
            End If
        Loop
        Ext += "prj"
        Do
            ' Characters are dropped back to the last "\" or "/". A name with no separator leaves
            ' Dir empty, and the function then returns "".
            If Dir <> "" AndAlso RightStr(Dir, 1) <> "\" AndAlso RightStr(Dir, 1) <> "/" Then
                Dir = LeftStr(Dir, Len(Dir) - 1)
            Else
                Exit Do
            End If
        Loop


        If Ext = "" Or Dir = "" Then Return ""

        ' Main.Fsave is a shared dialog, so the settings made here remain on it after return.
        cDlg = Main.Fsave
        cDlg.DefaultExt = "prj"
        cDlg.FileName = Ext
        cDlg.Filter = "Project|*.prj|All files|*.*"
        cDlg.Title = "Save Project"
        cDlg.InitialDirectory = Dir
        ' Only Cancel aborts; any other dialog result goes on to save.
        If cDlg.ShowDialog = DialogResult.Cancel Then Return ""

        ' LogAsComment is raised only for the duration of this one SaveProject call.
        LogAsComment = True
        SaveProject(cDlg.FileName)
        LogAsComment = False
        Return cDlg.FileName
    End Function


    ''' <summary>
    ''' Applies the tier, DRC, attach, display option and fanout lines, and returns True when [END
    ''' LIQ] is reached.
    ''' </summary>
    Private Function ReadLIQToolSetup(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""
        Dim i As Integer = 0

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine
            ' Upper-casing first makes keywords case-insensitive, and every value copied from Tmps
            ' below is in upper case too.
            Line = UCase(Line)

            If Line = "" Then GoTo NextLine

            If LeftStr(Line, 1) = "*" Then GoTo NextLine
            SplitStr(Line, " ")
            ' Reaching the end marker also sets the shared EndLIQ flag.
            If Line = "[END LIQ]" Then EndLIQ = True : Return True
            If Line = "" Then GoTo NextLine
            If Line = "*" Then GoTo NextLine

            Select Case Tmps(0)
                Case "TIER"
                    ' Tier numbers are 1-based in the file, so "TIER 1" fills Tiers(0).
                    Dim tier As Integer = CVI(Tmps(1)) - 1
                    Project.Tiers(tier).Active = True
                    Project.Tiers(tier).Dist = CVL(Tmps(2))
                    ' Each flag tests one exact keyword and any other word selects the opposite
                    ' value; for example, a Tmps(3) of "PAD" gives Style True.
                    If Tmps(3) = "RING" Then
                        Project.Tiers(tier).Style = False
                    Else
                        Project.Tiers(tier).Style = True
                    End If
                    If Tmps(4) = "FLAT" Then
                        Project.Tiers(tier).Shape = True
                    Else
                        Project.Tiers(tier).Shape = False
                    End If
                    Project.Tiers(tier).Bulge = CVL(Tmps(5))
                    ' Only the first character of the type word is kept.
                    Project.Tiers(tier).Type = LeftStr(Tmps(6), 1)
                    If Tmps(7) = "ANGLE" Then
                        Project.Tiers(tier).PadOrtho = False
                    Else
                        Project.Tiers(tier).PadOrtho = True
                    End If
                    If Tmps(8) = "RECTANGLE" Then
                        Project.Tiers(tier).EndCap = True
                    Else
                        Project.Tiers(tier).EndCap = False
                    End If
                    Project.Tiers(tier).PadW = CVL(Tmps(9))
                    Project.Tiers(tier).PadH = CVL(Tmps(10))
                Case "DRC"
                    Dim t As Integer
                    ' The DRC index is used exactly as written, with nothing subtracted, so "DRC
                    ' 1" addresses the same tier as "TIER 2".
                    t = CVI(Tmps(1))
                    Project.Tiers(t).WW = CVL(Tmps(2))
                    Project.Tiers(t).W2W = CVL(Tmps(3))
                    Project.Tiers(t).W2P = CVL(Tmps(4))
                    Project.Tiers(t).P2P = CVL(Tmps(5))
                    Project.Tiers(t).MaxLen = CVL(Tmps(6))
                    Project.Tiers(t).MaxAngle = CVL(Tmps(7))
                Case "ATTACH"
                    ' A word not listed here leaves the previous Styl value unchanged; the
                    ' RingAttach select below behaves the same way.
                    Select Case Tmps(1)
                        Case "SOLID"
                            Project.Attach.Styl = "Solid"
                        Case "HATCH"
                            Project.Attach.Styl = "Hatch"
                        Case "NONE"
                            Project.Attach.Styl = "None"
                    End Select
                    Project.Attach.StylRows = CVI(Tmps(2))
                    Project.Attach.StylCols = CVI(Tmps(3))
                    Project.Attach.StylWidth = CVL(Tmps(4))
                    Project.Attach.Magin = CVL(Tmps(5))
                    Select Case Tmps(6)
                        Case "CORNER"
                            Project.Attach.RingAttach = "Corner"
                        Case "SIDE"
                            Project.Attach.RingAttach = "Side"
                        Case "BOTH"
                            Project.Attach.RingAttach = "Both"
                        Case "NONE"
                            Project.Attach.RingAttach = "None"
                    End Select
                    Project.Attach.RingWidth = CVL(Tmps(7))
                    Project.Attach.RingCount = CVI(Tmps(8))
                    If Tmps(9) = "RADIAL" Then
                        Project.Attach.Ortho = False
                    Else
                        Project.Attach.Ortho = True
                    End If
                Case "DEF"
                    ' The DEF fields are assigned as text and converted implicitly under Option
                    ' Strict Off. Tmps(6) also sets the origin of die 0.
                    Project.Options.DDFill = Tmps(1)
                    Project.Options.DDPadTxt = Tmps(2)
                    Project.Options.DDWires = Tmps(3)
                    Project.Options.DDDieAttach = Tmps(4)
                    Project.Options.DDDieOnly = Tmps(5)
                    Project.Options.DDDieOrigin = Tmps(6)
                    Project.Die(0).Origin = Tmps(6)
                    Project.Options.DDToolTips = Tmps(7)
                    Project.Options.DDMouseWheel = Tmps(8)
                    Project.Options.DDSound = Tmps(9)
                Case "FAN"
                    ' The FAN fields are read from fixed columns 1 to 16 in this order.
                    Project.Fanout.Clear = Tmps(1)
                    Project.Fanout.Center = Tmps(2)
                    Project.Fanout.KeepGroups = Tmps(3)
                    Project.Fanout.PushPull = Tmps(4)
                    Project.Fanout.Untangle = Tmps(5)
                    Project.Fanout.Left = Tmps(6)
                    Project.Fanout.Bottom = Tmps(7)
                    Project.Fanout.Right = Tmps(8)
                    Project.Fanout.Top = Tmps(9)
                    Project.Fanout.All = Tmps(10)
                    Project.Fanout.KeepOrder = Tmps(11)
                    Project.Fanout.KeepEdge = Tmps(12)
                    Project.Fanout.Effort = Tmps(13)
                    Project.Fanout.OverRun = Tmps(14)
                    Project.Fanout.Precision = Tmps(15)
                    Project.Fanout.CKDRC = Tmps(16)
            End Select
NextLine:


        Loop
        ' At end of file without the marker, the result depends on whatever EndLIQ held before
        ' this call.
        If EndLIQ Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Skips the die attach content entirely and succeeds on [TOOL SETUP]. Here the comment check
    ''' runs before upper-casing, unlike in the tool setup reader.
    ''' </summary>
    Private Function ReadLIQDieAttach(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine

            If Line = "" Then GoTo NextLine
            If LeftStr(Line, 1) = "*" Then GoTo NextLine

            Line = UCase(Line)
            SplitStr(Line, " ")
            If Line = "[TOOL SETUP]" Then Return True

NextLine:
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Skips the ring content and succeeds on [DIE ATTACH PAD]; at end of file it returns False.
    ''' </summary>
    Private Function ReadLIQRings(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine

            If Line = "" Then GoTo NextLine
            If LeftStr(Line, 1) = "*" Then GoTo NextLine

            Line = UCase(Line)
            SplitStr(Line, " ")
            If Line = "[DIE ATTACH PAD]" Then Return True

NextLine:
        Loop
        Return False
    End Function

    ''' <summary>
    ''' Rebuilds Stitch from STCH lines and succeeds on [RINGS].
    ''' </summary>
    Private Function ReadLIQStitches(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""
        Dim i As Integer = 0
        ReDim Stitch(0)
        Dim j As Integer = 0
        Dim k As Integer = 0

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine

            If Line = "" Then GoTo NextLine
            If LeftStr(Line, 1) = "*" Then GoTo NextLine

            Line = UCase(Line)
            SplitStr(Line, " ")
            If Line = "[RINGS]" Then Return True

            If Line = "" Then GoTo NextLine
            If Line = "*" Then GoTo NextLine

            ' Each STCH line fills the spare last slot and then grows the array, so n lines give
            ' UBound(Stitch) = n with Stitch(n) left blank. Tmps(2) and Tmps(8) are not read.
            If Tmps(0) = "STCH" Then
                Dim l As Integer
                l = UBound(Stitch)
                Stitch(l).cbp1Pin = Tmps(1)
                Stitch(l).cbp1x = CVS(Tmps(3))
                Stitch(l).cbp1Y = CVS(Tmps(4))
                Stitch(l).cbp1Xoff = CVL(Tmps(5))
                Stitch(l).cbp1Yoff = CVL(Tmps(6))
                Stitch(l).cbp2Pin = Tmps(7)
                Stitch(l).cbp2x = CVS(Tmps(9))
                Stitch(l).cbp2Y = CVS(Tmps(10))
                Stitch(l).cbp2Xoff = CVL(Tmps(11))
                Stitch(l).cbp2Yoff = CVL(Tmps(12))
                ' Edge and die are looked up from the pin names through GetPadEdge and GetPadDie,
                ' after the pad sections have already been read.
                Stitch(l).cbp1Edg = GetPadEdge(Stitch(l).cbp1Pin)
                Stitch(l).cbp2Edg = GetPadEdge(Stitch(l).cbp2Pin)
                Stitch(l).cbp1Die = GetPadDie(Stitch(l).cbp1Pin)
                Stitch(l).cbp2Die = GetPadDie(Stitch(l).cbp2Pin)
                ReDim Preserve Stitch(UBound(Stitch) + 1)
            End If

NextLine:

        Loop
        Return False
    End Function

    ''' <summary>
    ''' Copies WB wire endpoints onto their pads and succeeds on [STITCHES].
    ''' </summary>
    Private Function ReadLIQWires(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""
        Dim j As Integer = 0
        Dim k As Integer = 0

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine

            If Line = "" Then GoTo NextLine
            If LeftStr(Line, 1) = "*" Then GoTo NextLine

            Line = UCase(Line)
            SplitStr(Line, " ")
            If Line = "[STITCHES]" Then Return True


            If Line = "" Then GoTo NextLine
            If Line = "*" Then GoTo NextLine

            ' A pad matches when both its pin and its die's component name agree; the first match
            ' wins, and a line with no match is skipped.
            If Tmps(0) = "WB" Then
                For j = 0 To UBound(Pad) - 1
                    If Pad(j).cbp.Pin = Tmps(1) Then
                        If Project.Die(Pad(j).cbp.dieID).Component = Tmps(2) Then
                            k = j
                            GoTo Found
                        End If
                    End If
                Next
                GoTo NextLine
Found:
                With Pad(k)
                    ' The component end uses columns 1 and 3 to 6, and the substrate end uses
                    ' columns 7 to 11.
                    .wire.cbpIndex = Tmps(1)
                    .wire.CBPx = CVS(Tmps(3))
                    .wire.CBPy = CVS(Tmps(4))
                    .wire.cbpXoff = CVL(Tmps(5))
                    .wire.cbpYoff = CVL(Tmps(6))
                    .wire.sbpIndex = Tmps(7)
                    .wire.SBPx = CVS(Tmps(8))
                    .wire.SBPy = CVS(Tmps(9))
                    .wire.sbpXoff = CVL(Tmps(10))
                    .wire.sbpYoff = CVL(Tmps(11))
                End With


            End If

NextLine:

        Loop
        Return False
    End Function
    ''' <summary>
    ''' Places substrate pads from SBP lines and succeeds on [WIREBONDS].
    ''' </summary>
    Private Function ReadLIQSBP(ByVal objReader As StreamReader) As Boolean
        Dim Line As String = ""
        Dim j As Integer = 0
        Dim k As Integer = 0

        Do While objReader.Peek <> -1
            Line = objReader.ReadLine

            If Line = "" Then GoTo NextLine
            If LeftStr(Line, 1) = "*" Then GoTo NextLine

            Line = UCase(Line)
            SplitStr(Line, " ")
            ' On reaching the header, pads left with an empty PPin have their substrate geometry
            ' zeroed, with Tier and Group set to -1.
            If Line = "[WIREBONDS]" Then
                For j = 0 To UBound(Pad) - 1
                    If Pad(j).cbp.PPin = "" Then
                        With Pad(j).sbp
                            .X = 0
                            .Y = 0
                            .Z = 0
                            .Rot = 0
                            .SX = 0
                            .SY = 0
                            .EX = 0
                            .EY = 0
                            .Vx1 = 0
                            .Vx2 = 0
                            .Vx3 = 0
                            .Vx4 = 0
                            .Vy1 = 0
                            .Vy2 = 0
                            .Vy3 = 0
                            .Vy4 = 0
                            .Edge = ""
                            .Tier = -1
                            .Group = -1
                        End With
                    End If
                Next
                Return True
            End If

            If Line = "" Then GoTo NextLine
            If Line = "*" Then GoTo NextLine

            ' Pads are matched on pin Tmps(1) and component Tmps(3). Storing Tmps(2) in PPin also
            ' marks the pad as placed, so the reset at the header skips it.
            If Tmps(0) = "SBP" Then
                For j = 0 To UBound(Pad) - 1
                    If Pad(j).cbp.Pin = Tmps(1) Then
                        If Project.Die(Pad(j).cbp.dieID).Component = Tmps(3) Then
                            Pad(j).cbp.PPin = Tmps(2)
                            k = j
                            GoTo Found
                        End If
                    End If
                Next
                GoTo NextLine
Found:
                With Pad(k).sbp
                    .X = CVL(Tmps(4))
                    .Y = CVL(Tmps(5))
                    .Z = 0
                    ' A file tier of "1" becomes 0. Columns 6 to 10 are not read, Group is
                    ' converted implicitly, and rotation and vertex data are cleared.
                    .Tier = CVI(Tmps(11)) - 1
                    .Edge = Tmps(12)
                    .Group = Tmps(13)
                    .Rot = 0
                    .SX = 0
                    .SY = 0
                    .EX = 0
                    .EY = 0
                    .Vx1 = 0
                    .Vx2 = 0
                    .Vx3 = 0
                    .Vx4 = 0
                    .Vy1 = 0
                    .Vy2 = 0
                    .Vy3 = 0
                    .Vy4 = 0
                End With

            End If
NextLine:

        Loop
        Return False
    End Function

End Module
