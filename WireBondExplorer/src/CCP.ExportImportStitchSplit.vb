' Script commands for stitches, CBP splitting, document viewers and Word, Excel, LIQ and DXF
' transfer are handled here, each as one function returning True when handled and False when the
' argument or state is rejected. Arguments come from Params.Tail, or from Params.Lst and Tmps
' after SplitStr. Most handlers open their dialog with ShowStitch or ShowSplit first, then set its
' controls and press its buttons in code, so the dialog's own handlers do the work. Several set
' LogCmd before SaveToLog so that the command is recorded for replay.
Imports System.IO

Partial Module CCP

#Region "Stitch"
    ''' <summary>
    ''' An empty argument exports through View3D.ExportDXF with project defaults. Otherwise the
    ''' argument is the target file, and DoExportDXF runs only if its folder exists. Both paths save
    ''' 3D.liq into the application folder before exporting.
    ''' </summary>
    Private Function CCPExportDXF() As Boolean
        Dim Path As String
        Dim I As Integer
        If Params.Tail = "" Then
            Call SaveLIQ(App_Path() & "3D.liq", False)
            View3D.ExportDXF(App_Path(), WorkPath, Project.Tiers(0).W2W / 1000, GetName(CurrentProject))
            LogCmd = True
            Call SaveToLog("ExportDXF")
            Return True
        End If
        ' Slashes are normalised to backslashes before the last separator is found. A bare name
        ' such as "out.dxf" yields I = 0, so it is prefixed with WorkPath and searched again.
        I = 0 : I = InStrRev(Replace(Params.Tail, "/", "\"), "\")
        If I = 0 Then Params.Tail = WorkPath & Params.Tail : I = InStrRev(Replace(Params.Tail, "/", "\"), "\")
        ' Keeps the folder including its trailing separator: "C:\a\b.dxf" has its last backslash
        ' at 5, giving "C:\a\".
        Path = Mid(Params.Tail, 1, I)
        ' A missing folder returns False without exporting or logging.
        If Directory.Exists(Path) = True Then
            Call SaveLIQ(App_Path() & "3D.liq", False)
            Call View3D.DoExportDXF(App_Path(), WorkPath, Project.Tiers(0).W2W / 1000, GetName(CurrentProject), Params.Tail)
            LogCmd = True
            Call SaveToLog("ExportDXF=" & Params.Tail)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only the first letter counts, in any case. "yes" or "True" checks AutoApply and "no" or "f"
    ''' clears it. Any other first letter returns False with nothing logged. The log holds the
    ''' normalised word, not the raw argument.
    ''' </summary>
    Private Function CCPStitchAutoApply() As Boolean
        Dim V As String = ""
        Call ShowStitch()
        Select Case UCase(LeftStr(Params.Tail, 1))
            Case "T", "Y" : Stitches.AutoApply.Checked = True : V = "True"
            Case "F", "N" : Stitches.AutoApply.Checked = False : V = "False"
            Case Else : Return False
        End Select
        LogCmd = True
        Call SaveToLog("StitchAutoApply=" & V)
        Return True
    End Function
    ''' <summary>
    ''' Loads a stitch file named by the argument. A missing file returns False, and nothing is
    ''' logged on either outcome.
    ''' </summary>
    Private Function CCPLoadStitch() As Boolean
        Dim Path As String = GetPath(Params.Tail)
        Dim Filn As String = GetFiln(Params.Tail)
        Call ShowStitch()
        ' A bare file name is taken from the current project's folder.
        If Path = "" Then Path = GetPath(CurrentProject)
        If File.Exists(Path & Filn) = False Then Return False
        Stitches.LoadStitch(Path & Filn) : Return True
    End Function
    ''' <summary>
    ''' Uses the same folder rule as loading, but never checks for an existing file and always
    ''' returns True.
    ''' </summary>
    Private Function CCPSaveStitch() As Boolean
        Dim Path As String = GetPath(Params.Tail)
        Dim Filn As String = GetFiln(Params.Tail)
        Call ShowStitch()
        If Path = "" Then Path = GetPath(CurrentProject)
        Stitches.SaveStitch(Path & Filn) : Return True
    End Function
    ''' <summary>
    ''' "*" deletes every stitch. Otherwise each entry is a 1-based row number, so "1" selects list
    ''' row 0, and the selected rows are deleted together with one button click.
    ''' </summary>
    Private Function CCPRemoveStitch() As Boolean
        Dim N As Integer = 0
        Call ShowStitch()
        If Params.Tail = "*" Then
            Stitches.DeleteAllBtonClick() : Return True
        End If
        If Params.Tail <> "" Then
            ' The loop stops one short of UBound, so the last slot of Params.Lst is never read. An
            ' array with UBound 0 therefore holds no usable number.
            If UBound(Params.Lst) = 0 Then Return False
            For N = 0 To UBound(Params.Lst) - 1
                Stitches.StitchList.SetSelected(Val(Params.Lst(N)) - 1, True)
            Next
            Stitches.DeleteSelectionBtonClick()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Selects stitches by pin pairs written as "a:b". Any runtime error jumps to Err and returns
    ''' False.
    ''' </summary>
    Private Function CCPSelectStitch() As Boolean
        On Error GoTo Err
        Dim N As Integer = 0
        Dim N1 As Integer = 0
        Call SplitStr(Cmd, "=")
        ' Clearing first leaves only the listed stitches selected.
        Call ClearSelected()
        If UBound(Params.Lst) = 0 Then Return False
        For N = 0 To UBound(Params.Lst) - 1
            Call SplitStr(Params.Lst(N), ":")
            For N1 = 0 To UBound(Vars.Stitch) - 1
                ' Order matters. The first part must match cbp1Pin and the second cbp2Pin, so a
                ' reversed pair matches nothing. Exit For keeps only the first matching stitch for
                ' each pair.
                If Vars.Stitch(N1).cbp1Pin = Tmps(0) And Vars.Stitch(N1).cbp2Pin = Tmps(1) Then
                    Vars.Stitch(N1).S = True
                    If Stitches.Visible = True Then Stitches.StitchList.SetSelected(N1, True)
                    Exit For
                End If
            Next
        Next
        ' The flag and the refresh make the new selection visible. PadProp, if open, is updated
        ' with "-1".
        StitchSelectMode = True
        Call RefreshAll()
        If PadProp.Visible = True Then PadProp.UpdateProp("-1")
        Return True
Err:
        Return False
    End Function
    ''' <summary>
    ''' Needs exactly three slots in Params.Lst, with the two pad names in slots 0 and 1. Each name
    ''' must equal an entry of its own dropdown. If either is absent the function returns False
    ''' before the add button is pressed, though Pad1.Text may already have changed.
    ''' </summary>
    Private Function CCPAddStitch() As Boolean
        Dim N As Integer = 0
        Call ShowStitch()
        If UBound(Params.Lst) <> 2 Then Return False
        For N = 0 To Stitches.Pad1.Items.Count - 1
            If Params.Lst(0) = Stitches.Pad1.Items.Item(N).ToString Then
                Stitches.Pad1.Text = Params.Lst(0) : GoTo nx0
            End If
        Next
        Return False
nx0:
        For N = 0 To Stitches.Pad2.Items.Count - 1
            If Params.Lst(1) = Stitches.Pad2.Items.Item(N).ToString Then
                Stitches.Pad2.Text = Params.Lst(1) : GoTo nx1
            End If
        Next
        Return False
nx1:
        Stitches.AddStitchBtonClick() : Return True
    End Function
#End Region


#Region "Split CBP"
    ''' <summary>
    ''' Selects the first split-list row whose GetPad value equals the argument, then presses Split.
    ''' No matching row returns False and nothing is pressed.
    ''' </summary>
    Private Function CCPSplitCBP() As Boolean
        Dim N As Integer = 0
        Call ShowSplit()
        For N = 0 To Split.SplitList.Items.Count - 1
            If GetPad(Split.SplitList.Items.Item(N).ToString) = Params.Tail Then
                Split.SplitList.SelectedIndex = N : GoTo nx0
            End If
        Next
        Return False
nx0:
        Split.SplitBtonClick() : Return True
    End Function
    ''' <summary>
    ''' Uses the same row lookup as CCPSplitCBP but presses Join.
    ''' </summary>
    Private Function CCPJoinCBP() As Boolean
        Dim N As Integer = 0
        Call ShowSplit()
        For N = 0 To Split.SplitList.Items.Count - 1
            If GetPad(Split.SplitList.Items.Item(N).ToString) = Params.Tail Then
                Split.SplitList.SelectedIndex = N : GoTo nx0
            End If
        Next
        Return False
nx0:
        Split.JoinBtonClick() : Return True
    End Function
    ''' <summary>
    ''' Apply, OK and Cancel only open the dialog and press the button, so they always return True.
    ''' </summary>
    Private Function CCPSplitApply() As Boolean
        Call ShowSplit()
        Split.ApplyBtonClick()
        Return True
    End Function
    Private Function CCPSplitOK() As Boolean
        Call ShowSplit()
        Split.OKBtonClick()
        Return True
    End Function
    Private Function CCPSplitCancel() As Boolean
        Call ShowSplit()
        Split.CancelClick()
        Return True
    End Function
#End Region


#Region "View PDF"
    ''' <summary>
    ''' Only the file-name part of the argument is kept, and it is looked up under the relative
    ''' ./PDF folder of the current working directory. The quotes keep a name with spaces as one
    ''' argument to xdg-open.
    ''' </summary>
    Private Function CCPViewPDF() As Boolean
        Dim F As String = GetFiln(Params.Tail)
        F = "./PDF/" & F
        If File.Exists(F) = False Then Return False
        Process.Start("xdg-open", """" & F & """")
        LogCmd = True
        Call SaveToLog("ViewPDF=" & GetFiln(F))
        Return True
    End Function
#End Region


#Region "KMD"
    ''' <summary>
    ''' Looks up the file under the relative ./KMD folder. If the program at XPath.WordPath exists,
    ''' it opens the file as a quoted argument; otherwise the file itself is passed to
    ''' Process.Start.
    ''' </summary>
    Private Function CCPViewKMD() As Boolean
        Dim F As String = GetFiln(Params.Tail)
        Dim PI As ProcessStartInfo
        F = "./KMD/" & F
        If File.Exists(F) = False Then Return False
        If File.Exists(XPath.WordPath) = True Then
            PI = New ProcessStartInfo
            PI.FileName = XPath.WordPath
            PI.Arguments = """" & F & """"
            Process.Start(PI)
        Else
            Process.Start(F)
        End If
        LogCmd = True
        Call SaveToLog("ViewKMD=" & GetFiln(F))
        Return True
    End Function
#End Region


#Region "SBP"
    ''' <summary>
    ''' Needs an open project and a Pad array whose UBound is above 0. An existing path is used as
    ''' given. A missing name without any separator is tried in the project folder, then in the
    ''' application folder. A missing path with a separator returns False.
    ''' </summary>
    Private Function CCPImportSBPFromWord() As Boolean
        Dim Filn As String
        Dim J As Integer
        If Params.Tail = "" Then Return False
        Filn = Params.Tail : J = 0
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(Filn) = False Then
            J = InStr(Replace(Filn, "/", "\"), "\")
            If J = 0 Then
                Filn = GetPath(CurrentProject) & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
                Filn = App_Path() & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
            End If
            Return False
        End If
nx0:
        If ImportWordSBP(Filn) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Only rejects an empty or "NONE" WordPath here. The die export below instead requires that
    ''' file to exist.
    ''' </summary>
    Private Function CCPExportSBPtoWord() As Boolean
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If XPath.WordPath = "" Or XPath.WordPath = "NONE" Then Return False
        If ExportSBP2Word() = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Applies the same project and pad checks as the other exports, then defers to ExportLIQ.
    ''' </summary>
    Private Function CCPExportLIQ() As Boolean
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If ExportLIQ() = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' The argument is upper-cased in place, so Params.Tail stays changed for later readers. T or Y
    ''' checks the CBP option and F or N clears it; the four handlers below do the same for their
    ''' own checkbox.
    ''' </summary>
    Private Function CCPExportLIQCBP() As Boolean
        Params.Tail = UCase(Params.Tail)
        If LeftStr(Params.Tail, 1) = "T" Or LeftStr(Params.Tail, 1) = "Y" Then
            ExportLIQShort.CBPs.Checked = True : Return True
        End If
        If LeftStr(Params.Tail, 1) = "F" Or LeftStr(Params.Tail, 1) = "N" Then
            ExportLIQShort.CBPs.Checked = False : Return True
        End If
        Return False
    End Function
    Private Function CCPExportLIQSBP() As Boolean
        Params.Tail = UCase(Params.Tail)
        If LeftStr(Params.Tail, 1) = "T" Or LeftStr(Params.Tail, 1) = "Y" Then
            ExportLIQShort.SBPs.Checked = True : Return True
        End If
        If LeftStr(Params.Tail, 1) = "F" Or LeftStr(Params.Tail, 1) = "N" Then
            ExportLIQShort.SBPs.Checked = False : Return True
        End If
        Return False
    End Function
    Private Function CCPExportLIQWire() As Boolean
        Params.Tail = UCase(Params.Tail)
        If LeftStr(Params.Tail, 1) = "T" Or LeftStr(Params.Tail, 1) = "Y" Then
            ExportLIQShort.Wires.Checked = True : Return True
        End If
        If LeftStr(Params.Tail, 1) = "F" Or LeftStr(Params.Tail, 1) = "N" Then
            ExportLIQShort.Wires.Checked = False : Return True
        End If
        Return False
    End Function
    Private Function CCPExportLIQAttach() As Boolean
        Params.Tail = UCase(Params.Tail)
        If LeftStr(Params.Tail, 1) = "T" Or LeftStr(Params.Tail, 1) = "Y" Then
            ExportLIQShort.DieAttachPad.Checked = True : Return True
        End If
        If LeftStr(Params.Tail, 1) = "F" Or LeftStr(Params.Tail, 1) = "N" Then
            ExportLIQShort.DieAttachPad.Checked = False : Return True
        End If
        Return False
    End Function
    Private Function CCPExportLIQRing() As Boolean
        Params.Tail = UCase(Params.Tail)
        If LeftStr(Params.Tail, 1) = "T" Or LeftStr(Params.Tail, 1) = "Y" Then
            ExportLIQShort.Rings.Checked = True : Return True
        End If
        If LeftStr(Params.Tail, 1) = "F" Or LeftStr(Params.Tail, 1) = "N" Then
            ExportLIQShort.Rings.Checked = False : Return True
        End If
        Return False
    End Function
    Private Function CCPExportLIQCancel() As Boolean
        On Error GoTo nx0
        ' Cancel works only while the Export LIQ window is visible. An error returns False.
        If ExportLIQShort.Visible = True Then ExportLIQShort.ExportLIQCancel() : Return True
nx0:
        Return False
    End Function
    ''' <summary>
    ''' The project name is kept before Main.FileNew so that ReadLIQShort still receives it. LogCmd
    ''' stays False until the read succeeds, so a failed import logs nothing.
    ''' </summary>
    Private Function CCPImportLIQ() As Boolean
        Dim Path As String
        Dim SaveCurrentProject = CurrentProject
        LogCmd = False
        If Params.Tail = "" Then Return False
        If File.Exists(Params.Tail) = False Then Return False
        Call Main.FileNew(False)
        If ReadLIQShort(Params.Tail, SaveCurrentProject) = False Then Return False
        ' The imported data is saved as TEMP.prj beside the LIQ file. LogAsComment is set during
        ' the save and cleared after it.
        Path = GetPath(Params.Tail) & "TEMP.prj"
        LogCmd = True
        Call SaveToLog("ImportLIQ=" & Params.Tail)
        LogCmd = False
        LogAsComment = True
        Call SaveProject(Path)
        LogAsComment = False
        Return True
    End Function
    ''' <summary>
    ''' Parses an optional file path followed by up to five true/false flags. With no argument, the
    ''' .liq file sits beside the project: "D:\p\board.prj" becomes "D:\p\board.liq".
    ''' </summary>
    Private Function ExportLIQ() As Boolean
        Dim F As String = ""
        Dim Path As String
        Dim P As Integer = 0
        Dim P1 As Integer = 0
        Dim P2 As Integer = 0
        Dim Path1 As String = ""
        Dim N As Integer = 0
        Path = ""
        If CurrentProject = "" Then Return False
        If Params.Tail = "" Then
            F = GetFiln(LeftStr(CurrentProject, Len(CurrentProject) - 3) & "liq")
            Path1 = GetPath(LeftStr(CurrentProject, Len(CurrentProject) - 3) & "liq")
        Else
            ' The first TRUE or FALSE, in any case, marks where the flags begin. The path ends two
            ' characters earlier, dropping the separating space.
            P1 = InStr(UCase(Params.Tail), "TRUE")
            P2 = InStr(UCase(Params.Tail), "FALSE")
            If P1 = 0 And P2 = 0 Then
                F = GetFiln(Params.Tail)
                Path1 = GetPath(Params.Tail)
                Params.Tail = ""
            ElseIf P1 = 0 Then
                Path = LeftStr(Params.Tail, P2 - 2)
                F = GetFiln(Path)
                Path1 = GetPath(Path)
                Params.Tail = RightStr(Params.Tail, Len(Params.Tail) - P2 + 1)
            ElseIf P2 = 0 Then
                ' Example: "C:\x\a.liq true false" has TRUE at 12. The path becomes the first 10
                ' characters, and the tail keeps its last 21 - 12 + 1 = 10 characters, "true
                ' false".
                Path = LeftStr(Params.Tail, P1 - 2)
                F = GetFiln(Path)
                Path1 = GetPath(Path)
                Params.Tail = RightStr(Params.Tail, Len(Params.Tail) - P1 + 1)
            ElseIf P1 > 0 And P2 > 2 Then
                If P1 < P2 Then
                    Path = LeftStr(Params.Tail, P1 - 2)
                    F = GetFiln(Path)
                    Path1 = GetPath(Path)
                    Params.Tail = RightStr(Params.Tail, Len(Params.Tail) - P1 + 1)
                Else
                    Path = LeftStr(Params.Tail, P2 - 2)
                    F = GetFiln(Path)
                    Path1 = GetPath(Path)
                    Params.Tail = RightStr(Params.Tail, Len(Params.Tail) - P2 + 1)
                End If
            Else
            End If
        End If
        ' Flags are split on spaces into five slots, and empty slots become False. ReDim without
        ' Preserve discards the earlier Params.Lst. The slots go to ExportLIQShortFormat in order,
        ' so position decides which option each flag sets.
        Call SplitStr(Params.Tail, " ") : ReDim Preserve Tmps(4) : ReDim Params.Lst(4)
        For N = 0 To 4
            If Tmps(N) = "" Then
                Params.Lst(N) = False
            Else
                Params.Lst(N) = Tmps(N)
            End If
        Next
        ' A missing folder or file name falls back to the project's folder, or to the project's
        ' name with its last three characters replaced by "liq".
        If Path1 = "" Then Path1 = GetPath(CurrentProject)
        If F = "" Then : F = GetFiln(CurrentProject) : F = LeftStr(F, Len(F) - 3) & "liq"
        End If
        If ExportLIQShortFormat(Path1 & F, CBool(Params.Lst(0)), CBool(Params.Lst(1)), CBool(Params.Lst(2)), CBool(Params.Lst(3)), CBool(Params.Lst(4))) = True Then Return True
        Return False
    End Function


    ''' <summary>
    ''' Uses the same checks and file search as the Word SBP import, then hands the file to
    ''' ImportWordDie.
    ''' </summary>
    Private Function CCPImportDieFromWord() As Boolean
        Dim Filn As String
        Dim J As Integer
        If Params.Tail = "" Then Return False
        Filn = Params.Tail : J = 0
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(Filn) = False Then
            J = InStr(Replace(Filn, "/", "\"), "\")
            If J = 0 Then
                Filn = GetPath(CurrentProject) & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
                Filn = App_Path() & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
            End If
            Return False
        End If
nx0:
        If ImportWordDie(Filn) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Requires the Word program file to exist, unlike the SBP export, which only rejects an empty
    ''' or "NONE" setting.
    ''' </summary>
    Private Function CCPExportDieToWord() As Boolean
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(XPath.WordPath) = False Then Return False
        If ExportDie2Word(0) = True Then Return True
        Return False
    End Function
#End Region


#Region "Excel"
    ''' <summary>
    ''' Follows the same file search as the Word imports, with the result going to ImportExcelSBP.
    ''' </summary>
    Private Function CCPImportSBPFromExcel() As Boolean
        Dim Filn As String
        Dim J As Integer
        If Params.Tail = "" Then Return False
        Filn = Params.Tail : J = 0
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(Filn) = False Then
            J = InStr(Replace(Filn, "/", "\"), "\")
            If J = 0 Then
                Filn = GetPath(CurrentProject) & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
                Filn = App_Path() & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
            End If
            Return False
        End If
nx0:
        If ImportExcelSBP(Filn) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Rejects only an empty or "NONE" ExcelPath.
    ''' </summary>
    Private Function CCPExportSBPToExcel() As Boolean
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If XPath.ExcelPath = "" Or XPath.ExcelPath = "NONE" Then Return False
        If ExportSBP2Excel() = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Follows the same file search, with the result going to ImportExcelDie.
    ''' </summary>
    Private Function CCPImportDieFromExcel() As Boolean
        Dim Filn As String
        Dim J As Integer
        If Params.Tail = "" Then Return False
        Filn = Params.Tail : J = 0
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(Filn) = False Then
            J = InStr(Replace(Filn, "/", "\"), "\")
            If J = 0 Then
                Filn = GetPath(CurrentProject) & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
                Filn = App_Path() & Params.Tail
                If File.Exists(Filn) = True Then GoTo nx0
            End If
            Return False
        End If
nx0:
        If ImportExcelDie(Filn) = True Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Requires the Excel program file to exist before exporting.
    ''' </summary>
    Private Function CCPExportDieToExcel() As Boolean
        If CurrentProject = "" Then Return False
        If UBound(Pad) = 0 Then Return False
        If File.Exists(XPath.ExcelPath) = False Then Return False
        If ExportDie2Excel(0) = True Then Return True
        Return False
    End Function
#End Region

    ''' <summary>
    ''' Reads the first list value, rejects non-numbers and clamps it to 0..50, so "75" becomes "50"
    ''' and "-3" becomes "0". The clamped text fills FOOverrun and is logged. Any error, such as an
    ''' empty list, returns False.
    ''' </summary>
    Private Function CCPDefFanoutOverRun() As Boolean
        On Error GoTo Err
        Dim N As String
        Call SelDefFanoutTab()
        N = Params.Lst(0)
        If IsNumber(N) = False Then Return False
        If CVI(N) < 0 Then N = "0"
        If CVI(N) > 50 Then N = "50"
        Defaults.FOOverrun.Text = N : Call SaveToLog("FanoutOverRun=" & N)
        Return True
Err:
        Return False
    End Function


End Module
