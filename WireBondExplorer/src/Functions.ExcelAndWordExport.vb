' Exports the pad table of one die, or of the selected pads, to a tab-separated file for Excel or
' a fixed-width text file for Word, opens that program on it, and on the user's confirmation reads
' the edited file back into the shared Pad array. Small helpers for searching files, waiting,
' parsing commands and checking numbers sit alongside. Every exporter writes to
' GetPath(CurrentProject) plus the shared FILE_NAME, forces LogCmd on to log the path, and writes
' a header starting with '*' that the importer skips. The first column of each row is the Pad
' array index, which is how ImportExcelDie maps a row back to its pad, so rows must not be
' renumbered. Shell and Process.Start return without waiting, so the "Update Database?" prompt is
' what holds off the import until the user has saved.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.IO
Imports System.Math

Partial Module Functions

    ''' <summary>
    ''' Searches FilePath and its subdirectories whose attributes contain every bit of Typ for Filn,
    ''' returning the full path of the first match, or "" when nothing matches or any error occurs.
    ''' FilePath must end in a backslash because paths are joined by concatenation. The whole tree
    ''' is expanded into the shared DirLst first, and only then is each directory searched in
    ''' discovery order.
    ''' </summary>
    Function FindFile(ByVal FilePath As String, ByVal Filn As String, ByVal Typ As Long) As String
        On Error GoTo L1
        Application.DoEvents()

        ' DirLst keeps one spare slot at its end: entry 0 is the start path and entry 1 is where
        ' the next discovered directory is written, which is why every loop stops at UBound − 1.
        ReDim DirLst(1)
        DirLst(0).Path = FilePath
        Do
            Dim k As Integer

            ' Any directory not yet expanded sends control to found; the file search below runs
            ' only once every entry is Used.
            For k = 0 To UBound(DirLst) - 1
                If DirLst(k).Used = False Then GoTo found
            Next k
            'Search for files
            For k = 0 To UBound(DirLst) - 1
                ' Dir$ returns the first matching name in that directory, or "" if there is none;
                ' the first directory with a hit wins, so shallower folders are searched before
                ' deeper ones.
                FindFile = Dir$(DirLst(k).Path & Filn, FileAttribute.Normal)
                If FindFile <> "" Then
                    FindFile = DirLst(k).Path & FindFile
                    Exit Function
                End If
            Next k
            FindFile = ""
            Exit Function
found:
            'Search Directory
            Dim dir1 As String
            Dim Dirn As String
            ' The For bound is evaluated once, so directories appended during this pass are
            ' expanded on the next pass of the outer Do, giving a level-by-level walk.
            For k = 0 To UBound(DirLst) - 1
                If DirLst(k).Used = False Then
                    Dirn = DirLst(k).Path
                    ' Dir with a directory attribute also lists ordinary files, so the GetAttr
                    ' test below keeps only entries carrying all the bits in Typ.
                    dir1 = Dir(Dirn, Typ)
                    Do While dir1 <> ""
                        If dir1 <> "." And dir1 <> ".." Then
                            If (GetAttr(Dirn & dir1) And Typ) = Typ Then
                                ' The new path fills the spare last slot and the array then grows
                                ' by one to restore the spare; the trailing backslash lets the
                                ' path be joined directly to a file pattern later.
                                DirLst(UBound(DirLst)).Path = Dirn & dir1 & "\"
                                ReDim Preserve DirLst(UBound(DirLst) + 1)
                            End If
                        End If
                        dir1 = Dir()    'Get Next Subdirectory
                    Loop
                    DirLst(k).Used = True
                End If
            Next k

        Loop
' Any runtime error, for example an unreadable folder, ends the search with an empty result
' instead of an exception.
L1:
        FindFile = ""
        Exit Function
    End Function

    Sub WaitFor(ByVal Sec As String)
        Dim ss As Single
        ' Sec is parsed with CVS as seconds and scaled to milliseconds, so "1.5" gives 1500 ms;
        ' the current thread is blocked for that time.
        ss = CVS(Sec) * 1000
        Threading.Thread.Sleep(CInt(ss))
        If LogCmd Then SaveToLog("Wait=" & Format$(Sec))
    End Sub

    Function GetCmd(ByVal Cmd As String) As String
        Dim k As Integer
        GetCmd = ""
        ' InStr gives the 1-based position of the first colon, or 0 if there is none, and taking
        ' Len − k characters from the right keeps what follows it: "Wait: 2" has k = 5 and length
        ' 7, so " 2" is kept and trimmed to "2". A string without a colon comes back whole,
        ' trimmed.
        k = InStr(Cmd, ":")
        GetCmd = Trim(RightStr(Cmd, Len(Cmd) - k))

    End Function

    ''' <summary>
    ''' Accepts digits, '.' and ',' anywhere and a sign only as the first character; only characters
    ''' are checked, so "1.2.3" and "-" pass, and an empty string returns True.
    ''' </summary>
    Function IsNumber(ByVal s As String) As Boolean
        Dim i As Integer, B As Integer
        Dim C As String
        B = Len(s)
        For i = 1 To B
            C = Mid$(s, i, 1)
            Select Case C
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ".", ","
                Case "-", "+"
                    If i > 1 Then
                        Return False
                    End If
                Case Else
                    Return False
            End Select

        Next i
        Return True
    End Function

    ''' <summary>
    ''' Writes the pads of die D to &lt;Part&gt;Die.tsv in the project folder, opens it in Excel or
    ''' the default program, and re-imports it if the user answers Yes. Returns False when there are
    ''' no pads, the user declines, or Shell reports failure; otherwise True.
    ''' </summary>
    Public Function ExportDie2Excel(ByVal D As Integer) As Boolean
        ' A missing Excel executable is not fatal: answering Yes falls through to Process.Start,
        ' which uses the file's default association.
        If Not File.Exists(XPath.ExcelPath) Then
            Dim a, c As String
            Dim b, r As Long
            a = "Excel Not Available. Continue with the Default Program?"
            c = "Export Error"
            b = vbYesNo + vbExclamation
            r = MsgBox(a, b, c)
            If r = vbNo Then
                Return False
            End If
        End If

        ' Loops over Pad stop at UBound − 1, so UBound 0 means there is nothing to export.
        If UBound(Pad) > 0 Then
            FILE_NAME = Project.Die(D).Part & "Die.tsv"
        Else
            Return False
        End If
        Dim ExcelFile = GetPath(CurrentProject) & FILE_NAME
        LogCmd = True
        SaveToLog("ExportDieToExcel=" & ExcelFile)
        Dim sw As New StreamWriter(ExcelFile)
        Dim s As String
        ' The leading '*' marks the header so ImportExcelDie skips it; the column order must match
        ' the indices the importer reads (0 is the index, 3 to 10 are Xcoord through SignalName).
        s = "*Index" & vbTab
        s = s & "CBP#" & vbTab
        s = s & "Part" & vbTab
        s = s & "Xcoord" & vbTab
        s = s & "Ycoord" & vbTab
        s = s & "Height" & vbTab
        s = s & "Width" & vbTab
        s = s & "Edge" & vbTab
        s = s & "Shape" & vbTab
        s = s & "Type" & vbTab
        s = s & "SignalName"


        sw.WriteLine(s)
        Dim Edg, Ty As String
        Dim i, k As Integer
        For i = 0 To UBound(Pad) - 1
            k = i
            If Pad(k).cbp.dieID = D Then
                ' Column 0 is the Pad array index rather than a running row number, because
                ' ImportExcelDie writes each row back to Pad at that index.
                s = Format$(i) & vbTab
                s = s & Pad(k).cbp.Pin & vbTab
                s = s & Project.Die(Pad(k).cbp.dieID).Component & vbTab
                s = s & L2S(Pad(k).cbp.X) & vbTab
                s = s & L2S(Pad(k).cbp.Y) & vbTab
                s = s & L2S(Pad(k).cbp.H) & vbTab
                s = s & L2S(Pad(k).cbp.W) & vbTab
                ' Only the first letter of Edge is tested, case-insensitively, so a stored "left"
                ' is written as Left.
                Edg = UCase(LeftStr(Pad(k).cbp.Edge, 1))
                If Edg = "T" Then
                    s = s & "Top" & vbTab
                ElseIf Edg = "L" Then
                    s = s & "Left" & vbTab
                ElseIf Edg = "B" Then
                    s = s & "Bottom" & vbTab
                ElseIf Edg = "R" Then
                    s = s & "Right" & vbTab
                End If
                If Pad(k).cbp.Rect Then
                    s = s & "Rectangle" & vbTab
                Else
                    s = s & "Oval" & vbTab
                End If
                ' Any type other than P or G is written as Signal, which matches the importer's
                ' fallback of "S".
                Ty = Pad(k).cbp.Type
                If Ty = "P" Then
                    s = s & "Power" & vbTab
                ElseIf Ty = "G" Then
                    s = s & "Ground" & vbTab
                ElseIf Ty = "S" Then
                    s = s & "Signal" & vbTab
                Else
                    s = s & "Signal" & vbTab
                End If
                s = s & Pad(k).cbp.Net
                sw.WriteLine(s)
            End If
        Next i
        sw.Close()
        sw.Dispose()
        ' Shell returns the started process ID, with 0 meaning it could not start; it does not
        ' wait for Excel to close.
        If File.Exists(XPath.ExcelPath) Then
            Dim arc As String = XPath.ExcelPath & " """ & ExcelFile & """"
            Dim RetVal = Shell(arc, vbNormalFocus)
            If RetVal = 0 Then Return False
        Else
            System.Diagnostics.Process.Start(ExcelFile)
        End If

        Dim a1, c1 As String
        Dim b1, r1 As Long
        a1 = "Update Database?"
        c1 = "Excel Return"
        b1 = vbYesNo + vbQuestion
        ' This modal prompt pauses the flow while the user edits and saves in Excel; Yes reads the
        ' same file back into Pad.
        r1 = MsgBox(a1, b1, c1)
        If r1 = vbNo Then
            Return True
        Else
            ImportExcelDie(ExcelFile)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Writes a fixed-width text file for the pads of die D, or for the selected pads of any die
    ''' when D is −1 (named SelectedDie.doc), opens it in Word or the default program, and offers to
    ''' import it with ImportWordDie.
    ''' </summary>
    Public Function ExportDie2Word(ByVal D As Integer) As Boolean
        Dim a, c As String
        Dim b, r As Long
        Dim TmpS As String = ""
        ' Yes on this prompt continues, falling back to the default program for .doc files.
        If Not File.Exists(XPath.WordPath) Then
            a = "Word Not Available."
            c = "Export Error"
            b = vbYesNo + vbExclamation
            r = MsgBox(a, b, c)
            If r = vbNo Then
                Return False
            End If
        End If
        If UBound(Pad) > 0 Then
            FILE_NAME = If(D = -1, "Selected", Project.Die(D).Part) & "Die.doc"
        End If
        Dim ExcelFile = GetPath(CurrentProject) & FILE_NAME
        LogCmd = True
        SaveToLog("ExportDieToWord=" & ExcelFile)
        Dim sw As New StreamWriter(ExcelFile)
        Dim s As String
        Dim Ty As String
        Dim i, k As Integer
        Dim u As String
        s = "*Index CBP#   Part            Xcoord          Ycoord      Height       Width  Edge    Shape  Type    Net"
        sw.WriteLine(s)
        For i = 0 To UBound(Pad) - 1
            k = i
            ' With D = −1 the die is ignored and only pads whose cbp.S flag is set are written.
            If Pad(k).cbp.dieID = D Or D = -1 Then
                If D = -1 And Not Pad(k).cbp.S Then GoTo skip
                ' Each field is padded with spaces and then cut to a fixed width, left-aligned for
                ' text and right-aligned for numbers: index 12 becomes "12" plus five spaces in a
                ' 7-wide column, and an X of "1500" becomes twelve spaces then "1500" in a 16-wide
                ' one.
                TmpS = LeftStr(Format$(i) & "        ", 7)
                s = TmpS
                TmpS = LeftStr(Pad(i).cbp.PPin & "        ", 7)
                s = s & TmpS
                TmpS = LeftStr(Project.Die(Pad(i).cbp.dieID).Component & "      ", 6)
                s = s & TmpS
                TmpS = RightStr("                " & L2S(Pad(k).cbp.X), 16)
                s = s & TmpS
                TmpS = RightStr("                " & L2S(Pad(k).cbp.Y), 16)
                s = s & TmpS
                TmpS = RightStr("            " & L2S(Pad(k).cbp.H), 12)
                s = s & TmpS
                TmpS = RightStr("            " & L2S(Pad(k).cbp.W), 12)
                s = s & TmpS
                u = Pad(k).cbp.Edge
                ' Unlike the Excel export, Edge is compared as stored, without reducing it to an
                ' upper-case first letter.
                If u = "L" Then
                    TmpS = "  Left    "
                ElseIf u = "B" Then
                    TmpS = "  Bottom  "
                ElseIf u = "R" Then
                    TmpS = "  Right   "
                ElseIf u = "T" Then
                    TmpS = "  Top     "
                End If
                s = s & TmpS

                If Pad(i).cbp.Rect Then
                    s = s & "Rect   "
                Else
                    s = s & "Oval   "
                End If
                Ty = Pad(k).cbp.Type
                If Ty = "P" Then
                    TmpS = "Power   "
                ElseIf Ty = "G" Then
                    TmpS = "Ground  "
                ElseIf Ty = "S" Then
                    TmpS = "Signal  "
                Else
                    TmpS = "Signal  "
                End If
                s = s & TmpS
                s = s & Pad(k).cbp.Net
                sw.WriteLine(s)
            End If
skip:
        Next i
        sw.Close()
        sw.Dispose()
        ' As in the Excel export, a zero process ID from Shell returns False before the import
        ' prompt is shown.
        If File.Exists(XPath.WordPath) Then
            Dim arc As String = XPath.WordPath & " """ & ExcelFile & """"
            Dim RetVal As Integer
            RetVal = Shell(arc, vbNormalFocus)
            If RetVal = 0 Then Return False
        Else
            System.Diagnostics.Process.Start(ExcelFile)
        End If

        a = "Update Database?"
        c = "Word Return"
        b = vbYesNo + vbQuestion
        r = MsgBox(a, b, c)
        If r = vbNo Then
            Return True
        Else
            ImportWordDie(ExcelFile)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Exports the sbp data to a .tsv: only selected pads when SelectList holds a selection,
    ''' otherwise every pad that has a tier, with the file named after die 0's Part. Length, width
    ''' and shape come from the pad's tier, not from the pad.
    ''' </summary>
    Public Function ExportSBP2Excel() As Boolean
        ' Here Excel counts as unavailable only when its path is empty or "NONE"; the launch step
        ' below still checks File.Exists and falls back to the default program.
        If XPath.ExcelPath = "" Or XPath.ExcelPath = "NONE" Then
            Dim a, c As String
            Dim b, r As Long
            a = "Excel Not Available."
            c = "Export Error"
            b = vbYesNo + vbExclamation
            r = MsgBox(a, b, c)
            If r = vbNo Then
                Return False
            End If
        End If
        Dim q As Integer
        ' q = −1 means export the selection; q = 0 only picks die 0 for the file name, and rows
        ' are not filtered by die.
        If UBound(SelectList) > 0 Then
            q = -1
        Else
            q = 0
        End If
        If UBound(Pad) > 0 Then
            If q = -1 Then
                FILE_NAME = "SelectedSBP.tsv"
            Else
                FILE_NAME = Project.Die(q).Part & "SBP.tsv"
            End If
        Else
            Return False
        End If
        Dim ExcelFile As String = GetPath(CurrentProject) & FILE_NAME
        LogCmd = True
        SaveToLog("ExportSBPToExcel=" & ExcelFile)
        Dim sw As New StreamWriter(ExcelFile)
        Dim s As String
        s = "*Index" & vbTab
        s = s & "SBP#" & vbTab
        s = s & "Part" & vbTab
        s = s & "Xcoord" & vbTab
        s = s & "Ycoord" & vbTab
        s = s & "Length" & vbTab
        s = s & "Width" & vbTab
        s = s & "Rot" & vbTab
        s = s & "Shape" & vbTab
        s = s & "Row" & vbTab
        s = s & "Edge" & vbTab
        s = s & "NetName"
        sw.WriteLine(s)
        Dim i, k As Integer
        Dim Edg As String
        For i = 0 To UBound(Pad) - 1
            k = i
            ' Pads with Tier −1 have no sbp entry and are left out in both modes.
            If Pad(k).sbp.Tier = -1 Then Continue For
            If q = -1 And Not Pad(k).sbp.S Then GoTo skip
            s = Format$(i) & vbTab
            s = s & Pad(k).cbp.PPin & vbTab
            s = s & Project.Die(Pad(k).cbp.dieID).Component & vbTab
            s = s & L2S(Pad(k).sbp.X) & vbTab
            s = s & L2S(Pad(k).sbp.Y) & vbTab
            ' Length and Width are the tier's PadH and PadW, so every pad on one tier shows the
            ' same size.
            s = s & L2S(Project.Tiers(Pad(k).sbp.Tier).PadH) & vbTab
            s = s & L2S(Project.Tiers(Pad(k).sbp.Tier).PadW) & vbTab
            s = s & L2S(Pad(k).sbp.Rot) & vbTab
            If Project.Tiers(Pad(k).sbp.Tier).Shape Then
                s = s & "Rect" & vbTab
            Else
                s = s & "Oval" & vbTab
            End If
            ' Row is the 0-based tier index plus one, so tier 0 is written as Row 1.
            s = s & Format$(Pad(k).sbp.Tier + 1) & vbTab
            Edg = UCase(LeftStr(Pad(k).sbp.Edge, 1))
            If Edg = "T" Then
                s = s & "Top" & vbTab
            ElseIf Edg = "L" Then
                s = s & "Left" & vbTab
            ElseIf Edg = "B" Then
                s = s & "Bottom" & vbTab
            ElseIf Edg = "R" Then
                s = s & "Right" & vbTab
            End If
            s = s & Pad(k).cbp.Net
            sw.WriteLine(s)
skip:
        Next i
        sw.Close()
        sw.Dispose()
        If File.Exists(XPath.ExcelPath) Then
            Dim arc As String = XPath.ExcelPath & " """ & ExcelFile & """"
            Dim RetVal As Integer
            RetVal = Shell(arc, vbNormalFocus)
            If RetVal = 0 Then Return False
        Else
            System.Diagnostics.Process.Start(ExcelFile)
        End If
        Dim a1, c1 As String
        Dim b1, r1 As Long
        a1 = "Update Database?"
        c1 = "Excel Return"
        b1 = vbYesNo + vbQuestion
        r1 = MsgBox(a1, b1, c1)
        If r1 = vbNo Then
            Return True
        Else
            ImportExcelSBP(ExcelFile)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Fixed-width text counterpart of ExportSBP2Excel with the same selection rules, written to a
    ''' .doc file and offered for import through ImportWordSBP; Edge is reduced to a single
    ''' upper-case letter.
    ''' </summary>
    Public Function ExportSBP2Word() As Boolean
        Dim a, c As String
        Dim b, r As Long
        Dim TmpS As String = ""
        If XPath.WordPath = "" Or XPath.WordPath = "NONE" Then
            a = "Word Not Available."
            c = "Export Error"
            b = vbYesNo + vbExclamation
            r = MsgBox(a, b, c)
            If r = vbNo Then
                Return False
            End If
        End If
        Dim q As Integer
        If UBound(SelectList) > 0 Then
            q = -1
        Else
            q = 0
        End If
        If UBound(Pad) > 0 Then
            If q = -1 Then
                FILE_NAME = "SelectedSBP.doc"
            Else
                FILE_NAME = Project.Die(q).Part & "SBP.doc"
            End If
        Else
            Return False
        End If
        Dim ExcelFile As String = GetPath(CurrentProject) & FILE_NAME
        LogCmd = True
        SaveToLog("ExportSBPToWord=" & ExcelFile)
        Dim sw As New StreamWriter(ExcelFile)
        Dim s As String
        Dim i, k As Integer
        Dim u As String
        s = "*Index SBP#  Part            Xcoord          Ycoord      Length       Width      Rot  Shape  Row  Edge  Net"
        sw.WriteLine(s)
        For i = 0 To UBound(Pad) - 1
            k = i
            If Pad(k).sbp.Tier = -1 Then Continue For
            If q = -1 And Not Pad(k).sbp.S Then GoTo skip
            s = LeftStr(Format$(i) & "       ", 7)
            TmpS = LeftStr(Pad(i).cbp.PPin & "      ", 6)
            s = s & TmpS
            TmpS = LeftStr(Project.Die(Pad(i).cbp.dieID).Component & "      ", 6)
            s = s & TmpS
            TmpS = RightStr("                " & L2S(Pad(k).sbp.X), 16)
            s = s & TmpS
            TmpS = RightStr("                " & L2S(Pad(k).sbp.Y), 16)
            s = s & TmpS
            TmpS = RightStr("            " & L2S(Project.Tiers(Pad(i).sbp.Tier).PadH), 12)
            s = s & TmpS
            TmpS = RightStr("            " & L2S(Project.Tiers(Pad(i).sbp.Tier).PadW), 12)
            s = s & TmpS
            ' Widths continue as Rot 9 right-aligned, Shape 9, Row 5 left-aligned and Edge 6, so
            ' the header line above must keep matching spacing.
            TmpS = RightStr("         " & L2S(Pad(k).sbp.Rot), 9)
            s = s & TmpS
            If Project.Tiers(Pad(i).sbp.Tier).Shape Then
                s = s & "  Rect   "
            Else
                s = s & "  Oval   "
            End If
            TmpS = LeftStr(Format$(Pad(k).sbp.Tier + 1) & "     ", 5)
            s = s & TmpS
            u = UCase(LeftStr(Pad(k).sbp.Edge, 1))

            If u = "T" Then
                s = s & "T     "
            ElseIf u = "L" Then
                s = s & "L     "
            ElseIf u = "B" Then
                s = s & "B     "
            ElseIf u = "R" Then
                s = s & "R     "
            End If

            s = s & Pad(i).cbp.Net
            sw.WriteLine(s)
skip:
        Next i
        sw.Close()
        sw.Dispose()
        If File.Exists(XPath.WordPath) Then
            Dim arc As String = XPath.WordPath & " """ & ExcelFile & """"
            Dim RetVal As Integer
            RetVal = Shell(arc, vbNormalFocus)
            If RetVal = 0 Then Return False
        Else
            System.Diagnostics.Process.Start(ExcelFile)
        End If

        a = "Update Database?"
        c = "Excel Return"
        b = vbYesNo + vbQuestion
        r = MsgBox(a, b, c)
        If r = vbNo Then
            Return True
        Else
            ImportWordSBP(ExcelFile)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads a tab-separated die file, as written by ExportDie2Excel and possibly edited, and
    ''' stores each row's coordinates, size, edge, shape, type and net back into Pad at the row's
    ''' index; the pin and part columns are ignored. Returns False only when the file does not
    ''' exist.
    ''' </summary>
    Function ImportExcelDie(ByVal filn As String) As Boolean

        Dim s As String = ""

        If Not File.Exists(filn) Then Return False
        LogCmd = True
        SaveToLog("ImportDieFromExcel=" & filn)
        Dim sr As New StreamReader(filn)
        Do While sr.Peek <> -1
            s = sr.ReadLine
            ' Blank lines and lines starting with '*', such as the header, are skipped.
            If s = "" Then GoTo skip
            If LeftStr(s, 1) = "*" Then GoTo skip
            SplitStr(s, vbTab)
            ' SplitStr fills the shared Tmps array; resizing it to 11 elements lets short rows be
            ' read without an index error, and missing trailing fields compare equal to "".
            ReDim Preserve Tmps(10)
            Dim i As Integer
            ' Column 0 must be the Pad index written by the export; the row is applied to that
            ' slot as given.
            i = CVI(Tmps(0))
            Dim k As Integer = i
            Pad(k).cbp.X = CVL(Tmps(3))
            Pad(k).cbp.Y = CVL(Tmps(4))
            Pad(k).cbp.H = CVL(Tmps(5))
            Pad(k).cbp.W = CVL(Tmps(6))
            Pad(k).cbp.Edge = UCase(LeftStr(Tmps(7), 1))
            ' Shape is Rect whenever the text starts with R in any case, so "Rectangle" or "rect"
            ' both work; anything else is stored as Oval.
            If UCase(LeftStr(Tmps(8), 1)) = "R" Then
                Pad(k).cbp.Rect = True
            Else
                Pad(k).cbp.Rect = False
            End If
            Dim Tx As String = UCase(LeftStr(Tmps(9), 1))
            ' Type keeps P, G or S from the upper-cased first letter, so "Power" gives P while
            ' "Other" or an empty field gives S.
            If Tx = "P" Or Tx = "G" Or Tx = "S" Then
                Pad(k).cbp.Type = UCase(LeftStr(Tmps(9), 1))
            Else
                Pad(k).cbp.Type = "S"
            End If
            ' An empty or missing net is stored as "??".
            If Tmps(10) <> "" Then
                Pad(k).cbp.Net = Tmps(10)
            Else
                Pad(k).cbp.Net = "??"
            End If

skip:
        Loop
        sr.Close()
        sr.Dispose()
        TakeSnapshot(True)
        Return True
    End Function


End Module
