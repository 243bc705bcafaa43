' Holds the main form's menu, toolbar and mouse handlers, most of which forward to shared routines
' such as DoDelete, PrintProject, LIQImportShortFormat and the tool-window openers. Many handlers
' set the shared LogCmd flag just before SaveToLog so the action is recorded in the command log.
' Handlers that change data or view call TakeSnapshot afterwards. Arrays such as Pad, Stitch,
' SelectList and Project.Die are kept with one spare trailing slot, so UBound equals the number of
' real entries and loops stop at UBound - 1. Selection mode flags, the zoom factor ZF and the
' offsets Xoff/Yoff are shared class state that these handlers read and reset.
Option Strict Off
Option Explicit On

Imports System.IO
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The menu item numbered 3 passes 2 and item 4 passes 3, an offset of one that DoDoSavePinList
    ''' receives unchanged.
    ''' </summary>
    Private Sub DoSavePinList3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSavePinList3.Click
        DoDoSavePinList(2)
    End Sub

    Private Sub DoSavePinList4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSavePinList4.Click
        DoDoSavePinList(3)
    End Sub
    ''' <summary>
    ''' Writes one pin list per die into the current project's folder, named Component_Part.pinlist;
    ''' for example a die with Component "U1" and Part "A" gives "U1_A.pinlist".
    ''' </summary>
    Private Sub DoSavePinListAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim Caption As String
        Dim Msg As String
        Dim style, response As Long
        ' UBound - 1 is the last real die because of the spare trailing slot; with UBound 0 the
        ' loop does not run at all.
        For i = 0 To UBound(Project.Die) - 1
            FILE_NAME = Project.Die(i).Component & "_" & Project.Die(i).Part & ".pinlist"
            FILE_NAME = GetPath(CurrentProject) & FILE_NAME
            LogCmd = True
            If File.Exists(FILE_NAME) Then
                Msg = FILE_NAME & "already exists" & vbCrLf & _
                      "Do you want to replace it?"   ' Define message.
                style = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation    ' Define buttons.
                Caption = "Confirm Save As"
                ' Define title.
                ' Display message.
                response = MsgBox(Msg, style, Caption)
                ' Declining only skips this die; the loop goes on to ask about or write the
                ' remaining ones.
                If response = vbNo Then Continue For
            End If
            SavePinList(FILE_NAME, i)
        Next

    End Sub
    Private Sub TbDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbDelete.Click
        DeleteSelected()
    End Sub
    ''' <summary>
    ''' Sets LogCmd before DoDelete so that a successful delete is logged; DoDelete clears it again
    ''' when there is nothing to delete.
    ''' </summary>
    Public Sub DeleteSelected()
        LogCmd = True
        Call DoDelete()
    End Sub
    ''' <summary>
    ''' Returns False when nothing is selected, True otherwise; which arrays change depends on the
    ''' selection mode flags, and each flag that is acted on is reset to False.
    ''' </summary>
    Public Function DoDelete() As Boolean
        Dim i As Integer
        Dim I1 As Integer = 0
        i = 0
        ' An empty SelectList has UBound 0, so the call returns early and clears LogCmd, leaving
        ' no log entry, snapshot or selection change.
        If UBound(SelectList) = 0 Then
            LogCmd = False
            Return False
        End If
        If SBPSelectMode Then
            For I1 = 0 To UBound(SelectList) - 1
                i = SelectList(I1).Indx
                ' Marking Tier as -1 leaves the pad in place instead of removing it, so the Indx
                ' values in SelectList stay valid for the rest of the loop.
                Pad(i).sbp.Tier = -1
            Next
            SBPSelectMode = False
        Else
            If CBPSelectMode Then
                ' Rebuilds Pad from the pads whose cbp.S flag is clear, not from SelectList. Each
                ' kept pad goes into the spare last slot, and the array then grows by one.
                ' Example: three pads with only the second flagged gives pads 0 and 2 at indices 0
                ' and 1, with UBound 2.
                ReDim TmpPad(0)
                For I1 = 0 To UBound(Pad) - 1
                    If Not Pad(I1).cbp.S Then
                        TmpPad(UBound(TmpPad)) = Pad(I1)
                        ReDim Preserve TmpPad(UBound(TmpPad) + 1)
                    End If
                Next
                Pad = TmpPad
                CBPSelectMode = False
            End If
            ' The CBP rebuild above does not stop this check, so the wire branch can run right
            ' after Pad has been replaced.
            If WireSelectMode Then
                For I1 = 0 To UBound(SelectList) - 1
                    i = SelectList(I1).Indx
                    Pad(i).sbp.Tier = -1
                Next
                WireSelectMode = False
            Else
                If StitchSelectMode Then
                    ' ReDim Preserve allocates a new array, so TmpStitch stops sharing storage
                    ' with Stitch before Stitch is reset and refilled from it.
                    TmpStitch = Stitch
                    ReDim Preserve TmpStitch(UBound(Stitch))
                    ReDim Stitch(0)
                    For I1 = 0 To UBound(TmpStitch) - 1
                        ' Only stitches whose S flag is clear are copied back, again leaving one
                        ' spare trailing slot.
                        If Not TmpStitch(I1).S Then
                            Stitch(UBound(Stitch)) = TmpStitch(I1)
                            ReDim Preserve Stitch(UBound(Stitch) + 1)
                        End If
                    Next
                End If

                ' The stitch window is only resynced while it is shown, so its list reflects the
                ' shortened Stitch array.
                If Stitches.Visible Then Stitches.SyncList()
            End If
        End If

        ' The delete is logged first. The selection is cleared only after the snapshot, because
        ' the old indices no longer match the changed arrays.
        SaveToLog("DeleteSelected")
        TakeSnapshot(True)
        ClearSelected()
        UpdateTools()
        Return True
    End Function

    ''' <summary>
    ''' Zooms by a factor of two per wheel event while the cursor is over DP. The direction depends
    ''' on the DDMouseWheel option.
    ''' </summary>
    Private Sub Main_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseWheel
        Dim mwheel As Integer
        Dim tXoff, tYoff, PX, PY As Single
        Dim xx, xy As Single
        Dim cp As Windows.Forms.Cursor
        Dim pnt As New System.Drawing.Point
        Dim tCursor As Windows.Forms.Cursor
        Dim t As Point

        If MouseOverDP Then
            ' Cursor offset from the DP centre in model units. For example, with ZF = 2 and the
            ' cursor 100 pixels right of centre, tXoff is 50.
            tXoff = (PCurX - DPCX) / ZF
            tYoff = (PCurY - DPCY) / ZF

            ' Screen position of the DP centre, built from the form position, the toolbar height
            ' and the border; the cursor is moved here after zooming in.
            PX = DP.Width / 2 + DP.Left + Me.Left + BorderWidth
            PY = DP.Height / 2 + DP.Top + Me.Top + MainTools.Height + BorderWidth

            ' Model coordinates of the cursor for the log entry; Y is taken as DPCY - PCurY, so
            ' the screen's downward axis is flipped.
            xx = (PCurX - DPCX) / ZF - Xoff
            xy = (DPCY - PCurY) / ZF + Yoff
            ZS = ZoomState
            mwheel = 0
            ' With DDMouseWheel set, a positive delta zooms in; otherwise the sign is reversed and
            ' the same wheel turn zooms out.
            If Project.Options.DDMouseWheel Then
                mwheel = e.Delta
            Else
                mwheel = -1 * e.Delta
            End If

            LogCmd = True
            If mwheel < 0 Then
                ' The DP cursor is saved and put back after ClearEditMode and TakeSnapshot, so
                ' zooming keeps the cursor shape that was active.
                cp = DP.Cursor
                SaveToLog("ZOut")
                ClearEditMode()
                ZF = ZF / 2
                TakeSnapshot(True)
                DP.Cursor = cp
            Else
                tCursor = DP.Cursor
                SaveToLog("Zin=(" & S2S(xx) & ":" & _
                S2S(xy) & ")")
                ClearEditMode()
                ' Shifting the offsets by the cursor's offset from centre before doubling ZF
                ' brings the point under the cursor to the centre. Moving the mouse to PX/PY then
                ' keeps it over that same point.
                Xoff = Xoff - tXoff
                Yoff = Yoff - tYoff
                ZF = 2 * ZF
                TakeSnapshot(True)
                DP.Cursor = tCursor
                pnt.X = PX
                pnt.Y = PY
                t = New Point(CInt(PX), CInt(PY))
                System.Windows.Forms.Cursor.Position = t
            End If
        End If
        ' ZS is only refreshed while the cursor is over DP; otherwise this check uses the value it
        ' last held. A saved zoom state of 3 or 4 is written back, ZS is zeroed once used, and the
        ' cross cursor is set.
        If ZS = 3 Or ZS = 4 Then
            ZoomState = ZS : ZS = 0
            DP.Cursor = Cursors.Cross
        End If

    End Sub

    Private Sub Main_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ' Blanks the first three status bar items when the pointer is over the form rather than
        ' DP; the same reset is repeated for Cmd, MainTools, Menu1 and Log.
        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    Private Sub Cmd_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cmd.KeyUp
        ' Shift here is not read from e. When it is set and Up or Down is released, the caret goes
        ' to the start of Cmd with nothing selected.
        If Shift And (e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down) Then
            Cmd.SelectionLength = 0
            Cmd.SelectionStart = 0
        End If
    End Sub

    Private Sub Cmd_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Cmd.MouseMove
        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    Private Sub MainTools_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MainTools.MouseMove
        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    Private Sub Menu1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Menu1.MouseMove

        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    ''' <summary>
    ''' Runs a chosen .kmd command file by handing "RUN=&lt;path&gt;" to RunCCP; cancelling the
    ''' dialog returns without running or logging.
    ''' </summary>
    Private Sub MTbRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbRun.Click
        With Fopen
            .DefaultExt = "kmd"
            .FileName = "*.kmd"
            .Filter = "Command files|*.Kmd|All files|*.*"
            .Title = "Run"
            .InitialDirectory = App_Path()
            If .ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            End If
            RunCCP("RUN=" & .FileName)
        End With
    End Sub

    Private Sub MTbStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbStop.Click
        LogCmd = True
        ' Escape runs before EscKey is raised, and LogCmd is set first so that whatever Escape
        ' logs is recorded.
        Escape()
        EscKey = True
    End Sub


    Private Sub DoSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSelect.Click
        DoDoSelect()
    End Sub
    ''' <summary>
    ''' Reuses the single Sel window, bringing it forward if already open. The tool is logged in
    ''' both cases, unlike the short LIQ export tool, which logs only when first shown.
    ''' </summary>
    Public Sub DoDoSelect()
        If Sel.Visible = True Then
            Sel.BringToFront()
        Else
            Sel.Show(Me)
        End If
        LogCmd = True
        SaveToLog("SelectTool")
    End Sub

    Private Sub DoLoadLIQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoLoadLIQ.Click
        Dim tmp, WRL As String
        ' LoadLIQ gives the loaded path, or an empty string when nothing was loaded.
        tmp = LoadLIQ()
        ' If ReloadLIQ was raised during the load, the flag is cleared and the handler stops
        ' without logging, zooming or saving a temporary project.
        If ReloadLIQ Then
            ReloadLIQ = False
            Exit Sub
        End If
        If Not tmp = "" Then
            LogCmd = True
            SaveToLog("LoadLIQ=" & tmp)
            Zall()
            ' When SaveTEMPProject returns an empty string, the project is saved as TEMP.prj in
            ' the LIQ file's folder. LogAsComment is held True only around that save so it is
            ' logged as a comment.
            WRL = SaveTEMPProject(tmp)
            If WRL = "" Then
                tmp = GetPath(tmp) & "TEMP.prj"
                LogAsComment = True
                SaveProject(tmp)
                LogAsComment = False
            End If
        End If
    End Sub

    Private Sub MTbSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbSelect.Click
        DoDoSelect()
    End Sub

    Private Sub DoWirelist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSaveWirelist.Click
        ' The wire list dialog only opens when Pad has at least one real entry.
        If UBound(Pad) > 0 Then
            With Fsave
                .DefaultExt = "wrl"
                .FileName = GetName(CurrentProject) & ".wrl"
                .Filter = "WireList|*.wrl|All files|*.*"
                .Title = "Save WireList"
                .InitialDirectory = WorkPath
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                LogCmd = True
                SaveWireList(.FileName)
            End With
        End If
    End Sub

    Private Sub ManageLicenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ManageLicenseToolStripMenuItem.Click
        License.LicMode = True
        License.ShowDialog()
    End Sub

    Private Sub DoFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoFiles.Click
        ' Runs each time the Files menu is opened; the save items are only ever disabled here,
        ' never re-enabled.
        If DemoExpired Then
            DoSaveProject.Enabled = False
            DoSaveProjectAs.Enabled = False
            DoSavePinList.Enabled = False
            DoSaveLIQ.Enabled = False
            DoSaveWirelist.Enabled = False
            DoSaveWireBondFiles.Enabled = False
            MTbSave.Enabled = False
        End If
    End Sub

    Private Sub DoDieExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDieExportToExcel.Click
        ' UBound 1 means exactly one die. With more dies this item does nothing, and the numbered
        ' DoDie2Excel items choose the die instead.
        If UBound(Project.Die) = 1 Then
            ExportDie2Excel(0)
        End If
    End Sub

    Private Sub DoDieImportDieFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDieImportFromExcel.Click
        With Fopen
            .DefaultExt = "tsv"
            .FileName = "*.tsv"
            .Filter = "Excel File|*.tsv|All files|*.*"
            .Title = "Import Die Excel File"
            .InitialDirectory = GetPath(CurrentProject)
            ' The Then branch is empty, so cancelling the dialog simply imports nothing; the Word
            ' and SBP imports below follow the same pattern.
            If .ShowDialog() = DialogResult.Cancel Then
            Else
                ImportExcelDie(.FileName)
            End If
        End With
    End Sub

    Private Sub DoSBPExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSBPExportToExcel.Click
        ExportSBP2Excel()
    End Sub

    Private Sub DoSBPImportFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSBPImportFromExcel.Click
        With Fopen
            .DefaultExt = "tsv"
            .FileName = "*.tsv"
            .Filter = "Excel File|*.tsv|All files|*.*"
            .Title = "Import SBP Excel File"
            .InitialDirectory = GetPath(CurrentProject)
            If .ShowDialog() = DialogResult.Cancel Then
            Else
                ImportExcelSBP(.FileName)
            End If
        End With
    End Sub

    Private Sub DoDieImportFromWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDieImportFromWord.Click
        With Fopen
            .DefaultExt = "doc"
            .FileName = "*.doc"
            .Filter = "Word File|*.doc|All files|*.*"
            .Title = "Import Die Word File"
            .InitialDirectory = GetPath(CurrentProject)
            If .ShowDialog() = DialogResult.Cancel Then
            Else
                ImportWordDie(.FileName)
            End If
        End With
    End Sub

    Private Sub DoDieExportToWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDieExportToWord.Click
        ' As with the Excel export, this only acts when the project has exactly one die.
        If UBound(Project.Die) = 1 Then
            ExportDie2Word(0)
        End If
    End Sub

    Private Sub DoSBPExportSBPsToWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSBPExportSBPsToWord.Click
        ExportSBP2Word()
    End Sub

    Private Sub DoSBPImportFromWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSBPImportFromWord.Click
        With Fopen
            .DefaultExt = "doc"
            .FileName = "*.doc"
            .Filter = "Word File|*.doc|All files|*.*"
            .Title = "Import SBP Word File"
            .InitialDirectory = GetPath(CurrentProject)
            If .ShowDialog() = DialogResult.Cancel Then
            Else
                ImportWordSBP(.FileName)
            End If
        End With
    End Sub

    Private Sub DoMouseWheel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoMouseWheel.MouseDown
        DoDoMouseWheel()
    End Sub

    Private Sub TbMouseWheel_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbMouseWheel.MouseDown
        DoDoMouseWheel()
    End Sub
    ''' <summary>
    ''' Flips the wheel direction used by Main_MouseWheel and raises DDMouseWheelChange. It is bound
    ''' to MouseDown rather than Click on both the menu and toolbar items.
    ''' </summary>
    Public Sub DoDoMouseWheel()
        Project.Options.DDMouseWheel = Not Project.Options.DDMouseWheel
        Project.Options.DDMouseWheelChange = True
        LogCmd = True
        UpdateTools()
    End Sub

    Private Sub Log_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Log.MouseMove
        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    Private Sub DP_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DP.MouseUp
        ' Only a MOVE edit with the button down takes a snapshot with False; every other mouse
        ' release uses True.
        If EditMode = "MOVE" And EditDown Then
            TakeSnapshot(False)
        Else
            TakeSnapshot(True)
        End If
    End Sub
    Private Sub MTbPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbPrint.Click
        PrintMode = PrintTypeOPTN.PRINTER_
        PrintProject()
    End Sub
    ''' <summary>
    ''' Prints PDoc1 with DP temporarily on a white background, then restores black. Returns True on
    ''' success. A raised error, or PrintErr set during printing, takes the error path, which resets
    ''' the flags, restores the background and returns False.
    ''' </summary>
    Public Function PrintProject() As Boolean
        On Error GoTo PrintProjectErr
        ' PrintErr is cleared before printing so that only a failure from this print run sends
        ' control to the error path.
        PrintFlag = True : PrintErr = False
        DP.BackColor = Color.White
        TakeSnapshot(True)
        PDoc1.Print()
        PrintFlag = False : DP.BackColor = Color.Black
        TakeSnapshot(True)
        ' The error label restores the same state as the normal path, so PrintFlag and the black
        ' background are reset even if Print raised an error midway.
        If PrintErr Then GoTo PrintProjectErr
        PrintFlag = False : PrintErr = False
        Return True
PrintProjectErr:
        PrintFlag = False
        DP.BackColor = Color.Black
        TakeSnapshot(True)
        PrintErr = False
        Return False
    End Function
    Private Sub DoPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoPageSetup.Click
        ' Margins and orientation are locked. Attaching PDoc1 makes the chosen page settings apply
        ' to the document PrintProject prints.
        With PSetup
            .AllowMargins = False
            .AllowOrientation = False
            .Document = PDoc1
            .ShowDialog()
        End With
    End Sub

    Private Sub DoViewEditAFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoViewEditAFile.Click
        Dim cmdString As String = ""
        Dim RetVal As Integer = 0
        'Set OpenFileDialog attributes...
        With Fopen
            .DefaultExt = "kmd"
            .FileName = "*.kmd"
            .Filter = "Kmd files|*.kmd|Log Files|*.log|Text Files|*.txt|All Files|*.*"
            .InitialDirectory = WorkPath
            If .ShowDialog() = DialogResult.Cancel Then Exit Sub
            ' The chosen file is opened in the program at XPath.WordPath, with its name quoted so
            ' that paths with spaces stay one argument. If that program file does not exist,
            ' nothing opens and nothing is logged.
            If File.Exists(XPath.WordPath) Then
                cmdString = XPath.WordPath & " " & """" & .FileName & """"
                RetVal = Shell(cmdString, AppWinStyle.NormalFocus)
                LogCmd = True
                SaveToLog("EditFile=" & .FileName)
            End If
        End With
    End Sub

    Private Sub ToPrinterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToPrinterToolStripMenuItem.Click
        ' Each print item only sets PrintMode before calling PrintProject, which does not read it
        ' itself.
        PrintMode = PrintTypeOPTN.PRINTER_
        PrintProject()
    End Sub

    Private Sub ToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToFileToolStripMenuItem.Click
        PrintMode = PrintTypeOPTN.FILE_
        PrintProject()
    End Sub

    Private Sub ToFileAndViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToFileAndViewToolStripMenuItem.Click
        PrintMode = PrintTypeOPTN.FILE_AND_VIEW
        PrintProject()
    End Sub


    Private Sub DoDie2Excel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Excel1.Click
        ' The numbered Excel and Word export items map 1 to 4 onto die indices 0 to 3.
        ExportDie2Excel(0)
    End Sub

    Private Sub DoDie2Excel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Excel2.Click
        ExportDie2Excel(1)
    End Sub

    Private Sub DoDie2Excel3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Excel3.Click
        ExportDie2Excel(2)
    End Sub

    Private Sub DoDie2Excel4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Excel4.Click
        ExportDie2Excel(3)
    End Sub

    Private Sub DoDie2Word1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Word1.Click
        ExportDie2Word(0)
    End Sub

    Private Sub DoDie2Word2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Word2.Click
        ExportDie2Word(1)
    End Sub

    Private Sub DoDie2Word3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Word3.Click
        ExportDie2Word(2)
    End Sub

    Private Sub DoDie2Word4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDie2Word4.Click
        ExportDie2Word(3)
    End Sub

    Private Sub MTbPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbPause.Click
        ' Toggles Pause and logs "*Pause" or "*Resume"; UpdateRun is called in both cases.
        If Pause Then
            Pause = False
            LogCmd = True
            SaveToLog("*Resume")
        Else
            Pause = True
            LogCmd = True
            SaveToLog("*Pause")
        End If
        UpdateRun()
    End Sub

    Private Sub MTbStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbStep.Click
        ' Only raises NextStep; no other action is taken here.
        NextStep = True
    End Sub

    Private Sub DoLIQExportShortFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoLIQExportShortFormat.Click
        ' The export tool is logged only when newly shown, not when an open window is brought
        ' forward.
        If ExportLIQShort.Visible Then
            ExportLIQShort.BringToFront()
        Else
            ExportLIQShort.Show(Me)
            LogCmd = True
            SaveToLog("ExportLIQTool")
        End If
    End Sub

    Private Sub DoLIQImportShortFormat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoLIQImportShortFormat.Click
        LIQImportShortFormat(True)
    End Sub
    ''' <summary>
    ''' Returns the imported LIQ path, or an empty string if nothing was loaded or the existing
    ''' project was not cleared.
    ''' </summary>
    Public Function LIQImportShortFormat(ByVal prompt As Boolean) As String
        Dim tmp, WRL As String
        EndLIQ = False
        ' A project that already has dies is first cleared with FileNew. If dies remain
        ' afterwards, the import stops without loading anything.
        If UBound(Project.Die) > 0 Then
            FileNew(True)
            If UBound(Project.Die) > 0 Then
                Return ""
            End If
        End If
        tmp = LoadLIQShort(prompt)
        If Not tmp = "" Then
            LogCmd = True
            SaveToLog("ImportLIQ=" & tmp)
            Zall()
            ' Unlike DoLoadLIQ, the TEMP.prj path goes into WRL, so tmp still holds the LIQ path
            ' that the function returns.
            WRL = SaveTEMPProject(tmp)
            If WRL = "" Then
                WRL = GetPath(tmp) & "TEMP.prj"
                LogAsComment = True
                SaveProject(WRL)
                LogAsComment = False
            End If
        End If
        Return tmp
    End Function

    Private Sub DoCBPSplitManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoCBPSplitManager.Click
        DoCBPSplitManagerClick()
    End Sub
    Public Sub DoCBPSplitManagerClick()
        ' Reuses the single Split window and logs the tool whether it was opened or only brought
        ' forward; the stitch tool below does the same.
        If Split.Visible Then
            Split.BringToFront()
        Else
            Split.Show(Me)
        End If
        LogCmd = True
        SaveToLog("SplitTool")
    End Sub

    Private Sub MTbSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbSplit.Click
        DoCBPSplitManagerClick()
    End Sub


    Private Sub DoViewPDFFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoViewPDFFile.Click
        ViewPDFFile()
    End Sub
    Private Sub DoViewKMDFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoViewKMDFile.Click
        ViewKMDFile()
    End Sub
    Private Sub DoStitchManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoStitchManager.Click
        DoStitchManagerClick()
    End Sub
    Public Sub DoStitchManagerClick()
        If Stitches.Visible Then
            Stitches.BringToFront()
        Else
            Stitches.Show(Me)
        End If
        LogCmd = True
        SaveToLog("StitchTool")
    End Sub

    Private Sub MTbStitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbStitch.Click
        DoStitchManagerClick()
    End Sub

    Private Sub DoHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoHelp.Click
        ' Both paths are relative to the current working directory, not App_Path. Each help item
        ' is enabled only while its folder exists when the Help menu opens.
        Dim T As String = ".\PDF"
        If Directory.Exists(T) Then
            DoViewPDFFile.Enabled = True
        Else
            DoViewPDFFile.Enabled = False
        End If
        T = ".\KMD"
        If Directory.Exists(T) Then
            DoViewKMDFile.Enabled = True
        Else
            DoViewKMDFile.Enabled = False
        End If
    End Sub
    Private Sub ContactToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactToolStripMenuItem.Click
        ' The same License dialog is shown modally, with LicMode False here and True from the
        ' manage-license item.
        License.LicMode = False
        License.ShowDialog()
    End Sub
    Private Sub Main_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TailTick.Tick
        ' The timer turns itself off before CkTails, so each enable gives exactly one call.
        TailTick.Enabled = False
        CkTails()
    End Sub

    Private Sub Log_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Log.SelectionChangeCommitted
        ' Keeps the text after the first colon, trimmed; when there is no colon, InStr gives 0 and
        ' the whole entry is kept.
        Dim s As String = Log.SelectedItem.ToString()
        Dim indx As Integer = InStr(s, ":")
        s = Trim(RightStr(s, Len(s) - indx))
        ' A case-insensitive "***RUN" prefix loses its first three characters, so "***RUN=a.kmd"
        ' becomes "RUN=a.kmd".
        If UCase(LeftStr(s, 6)) = "***RUN" Then
            s = RightStr(s, Len(s) - 3)
        End If
        ' Puts the recovered command in Cmd with the caret at the end, ready to edit or run again.
        Cmd.Text = s
        Cmd.Focus()
        Cmd.SelectionStart = Len(Cmd.Text)
        Cmd.SelectionLength = 0
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub DoWireBondSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoWireBondSetup.Click
        DoDoWireBondSetup()
    End Sub
    Public Sub DoDoWireBondSetup()
        LogCmd = True
        SaveToLog("3DWBSU")
        ' The current data is written to 3D.liq in the application folder before View3D is called,
        ' so the setup view reads the latest state. The first tier's W2W is passed divided by 1000
        ' as a Single.
        SaveLIQ(App_Path() & "3D.liq", False)
        View3D.SetForceUpdate(True)
        View3D.ViewWBSetup(Me, App_Path(), WorkPath, CSng(Project.Tiers(0).W2W / 1000), GetName(CurrentProject))
    End Sub
    Private Sub DoView3D_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoView3D.Click
        DoDoView3D()
    End Sub
    Public Sub DoDoView3D()
        LogCmd = True
        SaveToLog("3DView")
        ' Same preparation as the setup view, but with forced update off.
        SaveLIQ(App_Path() & "3D.liq", False)
        View3D.SetForceUpdate(False)
        View3D.ViewView(Me, App_Path(), WorkPath, GetName(CurrentProject))
    End Sub

    Private Sub DoExportDXF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoExportDXF.Click
        ' The DXF export also rewrites 3D.liq first; the export is logged only after it returns.
        SaveLIQ(App_Path() & "3D.liq", False)
        View3D.ExportDXF(App_Path(), WorkPath, CSng(Project.Tiers(0).W2W / 1000), GetName(CurrentProject))
        LogCmd = True
        SaveToLog("ExportDXF")
    End Sub

End Class
