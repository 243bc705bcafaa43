' Handles the main form's startup, the loading of LIQ and pinlist files, window layout and mouse
' clicks on DP. Main_Load restores settings, resets the working arrays, lays out the controls and
' sorts the command line into the TailRun, TailLong, TailShort and TailErr fields, which CkTails
' later acts on. The three LIQ loaders share one sequence: confirm, reset, take a snapshot, then
' show the file dialog. DP_Click runs a state machine on ZoomState that is shared with code
' elsewhere, and MainLoad passes from the end of Main_Load to the first Paint.
Imports System.IO

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub Main_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Places KMD at x = -1000, far left of the form's visible area.
        KMD.Left = -1000
        ' The stored executable path is reset to App_Path plus the exe name when it is empty or no
        ' longer exists, so it is valid before Splash shows.
        Dim HelpPath As String = GetSetting("DalvoLia\WireBondExplorer", "Path", "WireBondExplorer", "")
        If HelpPath = "" Then
            HelpPath = App_Path() & "WireBondExplorer.exe" 'path has not been saved yet so need to do this before Splash.
            SaveSetting("DalvoLia\WireBondExplorer", "Path", "WireBondExplorer", HelpPath)
        Else
            If Not File.Exists(HelpPath) Then
                HelpPath = App_Path() & "WireBondExplorer.exe"
                SaveSetting("DalvoLia\WireBondExplorer", "Path", "WireBondExplorer", HelpPath)
            End If
        End If

        ' The 3D view button and its spacer show only when LIQViewer.dll sits beside the
        ' executable.
        If File.Exists(App_Path() & "LIQViewer.dll") Then
            DoToolsSpacer.Visible = True
            Do3DView.Visible = True
        Else
            DoToolsSpacer.Visible = False
            Do3DView.Visible = False
        End If

        Dim wbsu As String = App_Path() & "WBSU.dat"

        ' File names are appended straight onto App_Path, so it ends with a separator; that last
        ' character is dropped before the current directory is set, for example "X:\Tools\"
        ' becomes "X:\Tools".
        CurrentProject = App_Path()
        Dim ap As String = App_Path()
        ap = LeftStr(ap, Len(ap) - 1)
        Directory.SetCurrentDirectory(ap)

        PixelsPerInch()

        ' Half the difference between the outer and client widths gives one side border, for
        ' example (816 - 800) / 2 = 8.
        BorderWidth = (Me.Width - Me.ClientSize.Width) / 2

        ReDim CmdList(0)

        ' Starts at zoom factor 1 with no pan offset.
        ZF = 1
        Xoff = 0
        Yoff = 0
        PicW = 50
        PicH = 50

        ' ReDim (0) leaves a single element at index 0, and elsewhere UBound(Project.Die) = 0 is
        ' the test for "no die loaded". Tiers and Projects get four slots, 0 to 3.
        ReDim Project.Die(0)
        ReDim Pad(0)
        ReDim Project.Tiers(3)
        ReDim Project.Projects(3)
        ReDim Stitch(0)
        ReDim SelectList(0)

        ' SetupDLLs runs after LoadDefaults and LoadINI, so it forwards whatever location and
        ' option values those two leave behind.
        LoadDefaults()
        LoadINI()
        SetupDLLs()

        ' An existing tooltip file is read; otherwise SaveTTips writes one.
        Dim ttips As String = App_Path() & "ToolTips.dat"
        If File.Exists(ttips) Then
            LoadTTips(ttips)
        Else
            SaveTTips()
        End If

        ' SB starts below the menu and the main toolbar and is 90 wide. Its children are 8
        ' narrower and stacked with 4-pixel gaps; FL shares World's top.
        ToolBox.Top = 0
        SB.Top = Menu1.Height + MainTools.Height
        SB.Left = 0
        SB.Width = 90
        ToolBox.Width = SB.Width - 8
        Nav.Top = ToolBox.Top + ToolBox.Height + 4
        World.Top = Nav.Top + Nav.Height + 4
        World.Width = SB.Width - 8
        World.Height = 2
        FL.Top = World.Top
        FL.Width = SB.Width - 8

        ' Cmd sits directly above Stat, and Log sits directly above Cmd at the same height; both
        ' span the client width, which is Width minus two borders.
        Cmd.Left = 0
        Cmd.Top = Stat.Top - Cmd.Height
        Cmd.Width = Me.Width - BorderWidth * 2

        Log.Left = 0
        Log.Height = Cmd.Height
        Log.Top = Cmd.Top - Log.Height
        Log.Width = Me.Width - BorderWidth * 2
        Log.Items.Clear()
        Log.Items.Clear()

        LoadTbOptions()
        LoadTbEdits()
        LoadTbMain()
        LoadNav()

        Escape()
        LoadToolTips()

        ' The whole command line, with quotes removed, is treated as one path and sorted by its
        ' last four characters in any case. A .KMD file that exists becomes TailRun, a .LIQ file
        ' that exists goes to TailLIQ, a missing file or any other non-empty text becomes TailErr.
        Dim Tail As String = Replace(Command(), """", "")
        TailRun = ""
        TailLong = ""
        TailShort = ""
        TailErr = ""

        If Tail = "" Then
        ElseIf UCase(RightStr(Tail, 4)) = ".KMD" Then
            If File.Exists(Tail) Then
                TailRun = Tail
            Else
                TailErr = "KMD File Not Found:" & vbCrLf & Tail
            End If
        ElseIf UCase(RightStr(Tail, 4)) = ".LIQ" Then
            If File.Exists(Tail) Then
                TailLIQ(Tail)
            Else
                TailErr = "LIQ File Not Found:" & vbCrLf & Tail
            End If
        Else
            If Not Tail = "" Then
                TailErr = "Unknown Parameter:" & vbCrLf & Tail
            End If
        End If
        ' The first saved project is opened whenever its file exists, whatever the command line
        ' held.
        If Not Project.Projects(0).Path = "" Then
            If File.Exists(Project.Projects(0).Path) Then
                LoadProject(Project.Projects(0).Path)
            End If
        End If

        Splash.ShowDialog()

        ' Go to defaults page if Ecxel and Word paths have not been defined.
        If XPath.ExcelPath = "" Or XPath.WordPath = "" Then
            AutoFind = True
            Defaults.ShowDialog()
        End If

        ' RS gives DP its first size and position before the form is shown.
        RS()

        ' The first Main_Paint reads this flag to move focus to Cmd.
        MainLoad = True

        UpdateMenus()

        ' The four strings join to empty only if every one is empty, so TailTick starts when any
        ' command-line result, including an error, is pending.
        If Not TailRun & TailLong & TailShort & TailErr = "" Then
            TailTick.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Hands KMD to VLIQ, then sends it saved window positions and options as "NAME=value"
    ''' commands. Format with an empty pattern gives the plain number, for example "DVLEFT=120".
    ''' </summary>
    Private Sub SetupDLLs()
        VLIQ.SetKmd(KMD)
        VLIQ.RunKmd("DVLEFT=" & Format(DVLoc.Left, ""))
        VLIQ.RunKmd("DVTOP=" & Format(DVLoc.Top, ""))
        VLIQ.RunKmd("DVHEIGHT=" & Format(DVLoc.Height, ""))
        VLIQ.RunKmd("DVWIDTH=" & Format(DVLoc.Width, ""))
        VLIQ.RunKmd("DVOnTop=" & DVOnTop)
        VLIQ.RunKmd("DVMouseWheel=" & Project.Options.DDMouseWheel)
        VLIQ.RunKmd("WBLEFT=" & Format(WBLoc.Left, ""))
        VLIQ.RunKmd("WBTOP=" & Format(WBLoc.Top, ""))
        VLIQ.RunKmd("DXFLEFT=" & Format(DXFLoc.Left, ""))
        VLIQ.RunKmd("DXFTOP=" & Format(DXFLoc.Top, ""))
    End Sub

    ''' <summary>
    ''' Reads every line to the end of the file, looking for one exactly equal to "[TOOL SETUP]",
    ''' with case and spacing counting. Found sends the file to TailLong (CkTails runs LoadLiq);
    ''' otherwise it goes to TailShort (ImportLiq, then LoadProject).
    ''' </summary>
    Private Sub TailLIQ(ByVal Tail As String)
        Dim Found As Boolean = False
        Dim sr As New StreamReader(Tail)
        Dim line = ""
        Do While sr.Peek() <> -1
            line = sr.ReadLine()
            If line = "[TOOL SETUP]" Then 'file sets up a toolset
                Found = True
            End If
        Loop
        sr.Close()
        sr.Dispose()
        If Found Then '[TOOL SETUP]" found 
            TailLong = Tail
        Else
            TailShort = Tail
        End If
    End Sub

    ''' <summary>
    ''' LoadPinList returns "" on cancel. On success the load is logged and Zall runs; if there is
    ''' no current project and SaveTEMPProject returns "", TEMP.prj is saved beside the pinlist,
    ''' with LogAsComment raised only around that save.
    ''' </summary>
    Private Sub DoLoadPinList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DoLoadPinList.Click
        Dim x As String = LoadPinList(0)
        If Not x = "" Then
            LogCmd = True
            SaveToLog("LoadPinlist=" & x)
            Zall()
            If CurrentProject = "" Then
                Dim y As String = SaveTEMPProject(x)
                If y = "" Then
                    x = GetPath(x) & "TEMP.prj"
                    LogAsComment = True
                    SaveProject(x)
                    LogAsComment = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation only when more than one die element exists, and returns "" on No or on
    ''' a cancelled dialog. The database is cleared before the dialog opens, so a cancel still
    ''' leaves it cleared.
    ''' </summary>
    Public Function LoadLIQ() As String
        ' Captured before ClearDB and LoadDefaults run, so ReadLIQ receives the project as it was
        ' when the call began.
        Dim temp As String = CurrentProject
        If UBound(Project.Die) > 0 Then
            Dim Answer As Long
            Dim Mess As String
            Dim Title As String = "New"
            Dim Style As Long = vbExclamation + vbYesNo
            Mess = "This will clear the databaase. Do you want to continue?"
            Answer = MsgBox(Mess, Style, Title)
            If Answer = vbNo Then Return ""
        End If
        Escape()
        LoadDefaults()
        ClearDB()

        TakeSnapshot(True)

        CanvasH = 0
        CanvasW = 0
        UpdateWorld()


        With Fopen
            .DefaultExt = "liq"
            .FileName = "*.liq"
            .Filter = "LIQ file|*.liq|All files|*.*"
            .Title = "Load LIQ"
            .InitialDirectory = App_Path()
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Return ""

            ReadLIQ(.FileName, temp)
            Return .FileName
        End With

    End Function

    ''' <summary>
    ''' Same steps as LoadLIQ, but it asks for confirmation only when prompt is True and reads the
    ''' file with ReadLIQShort.
    ''' </summary>
    Public Function LoadLIQShort(ByVal prompt As Boolean) As String
        Dim temp As String = CurrentProject
        If prompt Then
            If UBound(Project.Die) > 0 Then
                Dim Answer As Long
                Dim Mess As String
                Dim Title As String = "New"
                Dim Style As Long = vbExclamation + vbYesNo
                Mess = "This will clear the databaase. Do you want to continue?"
                Answer = MsgBox(Mess, Style, Title)
                If Answer = vbNo Then Return ""
            End If
        End If
        Escape()
        LoadDefaults()
        ClearDB()

        TakeSnapshot(True)

        CanvasH = 0
        CanvasW = 0
        UpdateWorld()


        With Fopen
            .DefaultExt = "liq"
            .FileName = "*.liq"
            .Filter = "LIQ file|*.liq|All files|*.*"
            .Title = "Load LIQ"
            .InitialDirectory = App_Path()
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Return ""

            ReadLIQShort(.FileName, temp)
            Return .FileName
        End With
    End Function

    ''' <summary>
    ''' Like LoadLIQShort, but the dialog opens on the folder and file name of the saved LIQFilePath
    ''' setting; that FileName replaces the "*.liq" pattern set just before it.
    ''' </summary>
    Public Function LoadPadringExplorerLIQ(ByVal prompt As Boolean) As String
        Dim TempFilePath = GetSetting("PadRingExplorer", "Data", "LIQFilePath", "")
        Dim temp As String = CurrentProject
        If prompt Then
            If UBound(Project.Die) > 0 Then
                Dim Answer As Long
                Dim Mess As String
                Dim Title As String = "New"
                Dim Style As Long = vbExclamation + vbYesNo
                Mess = "This will clear the databaase. Do you want to continue?"
                Answer = MsgBox(Mess, Style, Title)
                If Answer = vbNo Then Return ""
            End If
        End If
        Escape()
        LoadDefaults()
        ClearDB()

        TakeSnapshot(True)

        CanvasH = 0
        CanvasW = 0
        UpdateWorld()


        With Fopen
            .DefaultExt = "liq"
            .FileName = "*.liq"
            .Filter = "LIQ file|*.liq|All files|*.*"
            .Title = "Load PaadRing LIQ"
            .InitialDirectory = GetPath(TempFilePath)
            .FileName = GetFiln(TempFilePath)
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Return ""

            ReadLIQShort(.FileName, temp)
            Return .FileName
        End With

    End Function

    ''' <summary>
    ''' Returns "" when the saved LIQFilePath is empty or its file is gone. With a die loaded,
    ''' FileNew(True) runs first, and the import stops if more than one die element still exists
    ''' afterwards. On success it logs ImportPRELIQ and saves TEMP.prj the same way DoLoadPinList
    ''' does, then returns the chosen path.
    ''' </summary>
    Public Function ImportPadRingExplorerLIQ(ByVal prompt As Boolean) As String  'Import LIQ and Save project file as TEMP.PRJ
        Dim TempFilePath = GetSetting("PadRingExplorer", "Data", "LIQFilePath", "")
        If TempFilePath = "" Then Return ""
        If Not File.Exists(TempFilePath) Then Return ""
        EndLIQ = False
        If UBound(Project.Die) > 0 Then
            FileNew(True)
            If UBound(Project.Die) > 0 Then Return ""
        End If

        Dim f As String = LoadPadringExplorerLIQ(prompt)
        If Not f = "" Then
            LogCmd = True
            SaveToLog("ImportPRELIQ=" & f)
            Zall()
            Dim x As String = SaveTEMPProject(f)
            If x = "" Then
                f = GetPath(f) & "TEMP.prj"
                LogAsComment = True
                SaveProject(f)
                LogAsComment = False
            End If
        End If

        Return f
    End Function

    Public Function LoadPinList(ByVal indx As Integer) As String
        With Fopen
            .DefaultExt = "pinlist"
            .FileName = "*.pinlist"
            .Filter = "Pinlist|*.pinlist|All files|*.*"
            .Title = "Load Pinlist"
            .InitialDirectory = App_Path()
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Return ""
            ' With no die loaded yet, the project name and work folder come from the pinlist: its
            ' extension is removed by StripExt and "prj" appended.
            If UBound(Project.Die) = 0 Then
                CurrentProject = StripExt(.FileName) & "prj"
                WorkPath = GetPath(CurrentProject)
            End If
            ' The pinlist path and its file time are stored on the last die element before
            ' ReadPinList parses the file.
            Project.Die(UBound(Project.Die)).PinList = .FileName   ' Project has not been defined at this point. Defines in ReadPinList
            Project.Die(UBound(Project.Die)).PinListDateTime = FileDateTime(.FileName)

            ReadPinList(.FileName)
            ' Canvas size is the die's H and W divided by 1000, plus 10, for example H = 5000
            ' gives 15.
            CanvasH = Project.Die(indx).H / 1000 + 10
            CanvasW = Project.Die(indx).W / 1000 + 10
            If indx = 0 Then UpdateTools()
            UpdateMenus()
            Return .FileName
        End With
    End Function

    ''' <summary>
    ''' TakeSnapshot(True) runs on every paint. Focus moves to Cmd only on the first paint after
    ''' Main_Load, because MainLoad is then cleared.
    ''' </summary>
    Private Sub Main_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        TakeSnapshot(True)
        If MainLoad Then
            Cmd.Focus()
            MainLoad = False
        End If
    End Sub

    ''' <summary>
    ''' Shows any parameter error, then reloads the first saved project with SuppressLog set. After
    ''' that it acts on each non-empty tail in turn, in this order: run the KMD, LoadLiq, then
    ''' ImportLiq followed by reloading CurrentProject.
    ''' </summary>
    Private Sub CkTails()
        If Not TailErr = "" Then
            Dim message As String = TailErr
            Dim style As Long = vbInformation + vbOKOnly
            Dim title As String = "Parameter Error"
            MsgBox(message, style, title)
            If Not Project.Projects(0).Path = "" Then
                If IO.File.Exists(Project.Projects(0).Path) Then
                    SuppressLog = True
                    LoadProject(Project.Projects(0).Path)
                End If
            End If
        End If
        If Not TailRun = "" Then CCP.RunCCP("run=" & TailRun)
        If Not TailLong = "" Then CCP.RunCCP("LoadLiq=" & TailLong)
        If Not TailShort = "" Then
            CCP.RunCCP("ImportLiq=" & TailShort)
            LoadProject(CurrentProject)
        End If
    End Sub

    Private Sub Main_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        RS()
    End Sub
    ''' <summary>
    ''' Skipped while minimized so that the 200-pixel minimum is not forced onto a minimized window.
    ''' </summary>
    Private Sub RS()
        If WindowState = FormWindowState.Minimized Then
            'Do nothing
        Else
            If Me.Width < 200 Then Me.Width = 200
            If Me.Height < 200 Then Me.Height = 200
            SB.Height = Me.Height - Menu1.Height
            DP.Width = Me.Width - SB.Width - 10 - BorderWidth
            ' DP fills what is left under the menu, toolbar, Cmd and Log and above Stat, with a
            ' 30-pixel allowance; for example Height 600 gives 600 - 30 minus those bars.
            DP.Height = Me.Height - 30 - Menu1.Height - Stat.Height - MainTools.Height - Cmd.Height - Log.Height - BorderWidth
            DP.Left = SB.Width
            DP.Top = Menu1.Height + MainTools.Height
            Cmd.Top = Stat.Top - Cmd.Height
            Cmd.Width = Me.Width - BorderWidth * 2
            Log.Top = Cmd.Top - Log.Height
            Log.Width = Me.Width - BorderWidth * 2

            ' DPCX and DPCY hold DP's centre, and myGraphics is taken again from DP's handle after
            ' the size change.
            DPCX = DP.Width / 2
            DPCY = DP.Height / 2

            myGraphics = Graphics.FromHwnd(DP.Handle)
            DP.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Does nothing until a die is loaded. The Static start point keeps its value between the two
    ''' clicks of a move.
    ''' </summary>
    Private Sub DP_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DP.Click
        If UBound(Project.Die) = 0 Then Return
        Static StartDX As Single = 0
        Static StartDY As Single = 0
        Static EndDX As Single = 0
        Static EndDY As Single = 0
        Dim MX As Single = 0
        Dim MY As Single = 0
        Dim MStr As String = ""

        ' MouseBton comes from DP_MouseDown. Right cancels through Escape; Middle pans so the
        ' clicked point becomes the offset.
        If MouseBton = MouseButtons.Right Then
            LogCmd = True
            Escape()
            Return
        ElseIf MouseBton = MouseButtons.Middle Then
            Xoff = -CurX
            Yoff = +CurY
            LogCmd = True
            SaveToLog("Pan=(" & S2S(CurX) & ":" & S2S(CurY) & ")")
            TakeSnapshot(True)
            Return
        ElseIf (Shift Or Ctrl) And Not ZoomState = 7 Then
            ZoomState = 6
        End If
        ' Edit mode alternates on each click. The first records the start, and the second, in MOVE
        ' mode, logs the offset; start (1,2) and end (4,6) log Move=(3:4).
        If Not EditMode = "" Then
            If EditDown Then
                If EditMode = "MOVE" Then
                    EndDX = CurX
                    EndDY = CurY
                    MX = EndDX - StartDX
                    MY = EndDY - StartDY
                    LogCmd = True
                    MStr = "Move=(" & S2S(MX) & ":" & S2S(MY) & ")"
                    SaveToLog(MStr)
                End If
                EditDown = False
            Else
                EditDown = True
                StartDX = CurX
                StartDY = CurY
                StartX = CurX
                StartY = CurY
                TakeSnapshot(False)
                DrawAllSelected()
            End If
        End If

        ' States 1/2 and 3/4 are two-click pairs that record a start point and then finish; 5
        ' pans, and 6/7 draw a selection box.
        Select Case ZoomState
            Case 1
                TakeSnapshot(True)
                StartX = CurX
                StartY = CurY
                PStartX = PCurX
                PStartY = PCurY
                ZoomState = 2
                LastX = StartX
                LastY = StartY
            Case 2
                EndX = CurX
                EndY = CurY
                PEndX = PCurX
                PEndY = PCurY
                ' Returns to state 1, so a further window zoom can follow at once.
                ZoomState = 1
                LogCmd = True
                ZoomWindow()
            Case 3
                TakeSnapshot(True)
                StartX = CurX
                StartY = CurY
                PStartX = PCurX
                PStartY = PCurY
                ZStartX = CurX
                ZStartY = CurY
                ZPStartX = PCurX
                ZPStartY = PCurY
                ZoomState = 4
                LastX = StartX
                LastY = StartY
            Case 4  'Zoomstate 4
                ZoomState = 3
                DP.Refresh()
            Case 5
                Xoff = -CurX
                Yoff = +CurY
                LogCmd = True
                SaveToLog("Pan=(" & S2S(CurX) & ":" & S2S(CurY) & ")")
                If ZS = 3 Or ZS = 4 Then 'Left pan was called before Right panned
                    ZoomState = ZS 'Restore ZoomState before Left pan was clicked
                    ZS = 0
                    DP.Cursor = Cursors.Cross
                    NavPan.Image = IL1.Images("Pan") 'Put Nav Tool button back
                End If
                TakeSnapshot(True)
            Case 6
                StartX = CurX
                StartY = CurY
                ZoomState = 7
            ' An explicit select mode picks one selector. Otherwise SBP, CBP, Wire, Stitch and Die
            ' are tried in that order, stopping at the first whose mode flag comes back True;
            ' DDDieOnly skips SBP, Wire and Stitch.
            Case 7
                EndX = CurX
                EndY = CurY
                If DieSelectMode Then
                    SelectDie()
                ElseIf WireSelectMode Then
                    SelectWire()
                ElseIf StitchSelectMode Then
                    SelectStitch()
                ElseIf SBPSelectMode Then
                    SelectSBP()
                ElseIf CBPSelectMode Then
                    SelectCBP()
                Else
                    If Not Project.Options.DDDieOnly Then
                        SelectSBP()
                        If SBPSelectMode Then GoTo AllSelected
                    End If
                    SelectCBP()
                    If CBPSelectMode Then GoTo AllSelected
                    If Not Project.Options.DDDieOnly Then
                        SelectWire()
                        If WireSelectMode Then GoTo AllSelected
                        SelectStitch()
                        If StitchSelectMode Then GoTo AllSelected
                    End If
                    SelectDie()
                    If DieSelectMode Then GoTo AllSelected
                End If
AllSelected:
                ' Only state 7 reaches this label, so LastZoomState is always 7 here.
                LastZoomState = ZoomState
                ZoomState = 0
                TakeSnapshot(True)
                UpdateTools()
        End Select
    End Sub

    Private Sub DP_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles DP.DoubleClick
        ' A CBP under the mouse wins over an SBP, and -1 means there is none. Either one becomes
        ' the only selection, with its own select mode switched on by itself.
        If Not MouseOverCBP = -1 Then
            ClearSelected()
            Pad(MouseOverCBP).cbp.S = True
            CBPSelectMode = True
            SBPSelectMode = False
            WireSelectMode = False
            StitchSelectMode = False
            DieSelectMode = False
            TakeSnapshot(True)
        ElseIf Not MouseOverSBP = -1 Then
            ClearSelected()
            Pad(MouseOverSBP).sbp.S = True
            SBPSelectMode = True
            CBPSelectMode = False
            WireSelectMode = False
            StitchSelectMode = False
            DieSelectMode = False
            TakeSnapshot(True)
        End If
        ' UpdateTools runs even when nothing was under the mouse.
        UpdateTools()
    End Sub

    Private Sub DP_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles DP.MouseDown
        ' DP_Click's parameter is declared as plain EventArgs, so the button is saved here for it
        ' to read.
        MouseBton = e.Button
    End Sub

    Private Sub DP_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles DP.MouseEnter
        MouseOverDP = True
    End Sub

    Private Sub DP_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles DP.MouseLeave
        MouseOverDP = False
    End Sub
End Class
