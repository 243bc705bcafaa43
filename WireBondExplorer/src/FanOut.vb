''' <summary>
''' Dialog that edits the fanout settings held in Project.Fanout, runs or clears a fanout on the
''' pads, and writes each user action to the command log through SaveToLog. FanOut_Load copies
''' Project.Fanout into the controls, and DoDoExecuteFanout copies the controls back just before
''' ExecuteFO runs, so in this form the stored settings change only when a run starts, apart from
''' the Effort clamp at load. The many KeyDown/MouseUp handlers only write log entries and leave
''' Project.Fanout alone. Shared globals tie the form to the run: Abort is raised by Escape or
''' Cancel to stop a run, FOErrMess carries errors back to Execute_Click, and FanoutPropLoc keeps
''' the window bounds between openings.
''' </summary>
Public Class FanOut

    ''' <summary>
    ''' Text of OverRun or Effort taken on GotFocus and compared on LostFocus, so that leaving a
    ''' field without changing it writes no log entry; both fields share it, which works because
    ''' only one of them can hold focus at a time.
    ''' </summary>
    Dim InValue As String = ""

#Region "Fanout Window Form"

    ''' <summary>
    ''' Records this form as the front window in the shared Zorder string.
    ''' </summary>
    Private Sub FanOut_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Zorder = "FanOut"
    End Sub

#Region "FanOut_Disposed"

    Private Sub FanOut_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        ' Logs a cancel entry when the form goes away while FanoutClosedLogged is still False;
        ' FanOut_Load resets the flag to False each time the form opens.
        If FanoutClosedLogged = False Then
            LogCmd = True
            SaveToLog("FanoutCancel")
            FanoutClosedLogged = False
        End If
    End Sub
#End Region

    Private Sub FanOut_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Restoring first means the bounds saved below are those of the normal window rather than
        ' the minimized one.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        ' FanOut_Load puts back Left and Top from these; Height and Width are stored but not
        ' applied there.
        FanoutPropLoc.Top = Me.Top
        FanoutPropLoc.Left = Me.Left
        FanoutPropLoc.Height = Me.Height
        FanoutPropLoc.Width = Me.Width
    End Sub

    Private Sub FanOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter acts like Tab: the key is suppressed so no control receives it, and focus moves to
        ' the next tab stop, wrapping around after the last one.
        If (e.KeyCode = Keys.Return) Then
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf (e.KeyCode = Keys.Escape) Then
            ' Escape only raises the shared Abort flag; it does not close the form.
            Abort = True
        End If
    End Sub

    Private Sub FanOut_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = FanoutPropLoc.Left
        Me.Top = FanoutPropLoc.Top
        FanoutClosedLogged = False

        ClearBeforeFanout.Checked = Project.Fanout.Clear
        CenterGroups.Checked = Project.Fanout.Center
        ' The precision choices only matter when groups are centred, so they are enabled only
        ' while CenterGroups is checked.
        If CenterGroups.Checked Then
            Precision0.Enabled = True
            Precision00.Enabled = True
            Precision000.Enabled = True
        Else
            Precision0.Enabled = False
            Precision00.Enabled = False
            Precision000.Enabled = False
        End If

        LeftEdge.Checked = Project.Fanout.Left
        BottomEdge.Checked = Project.Fanout.Bottom
        RightEdge.Checked = Project.Fanout.Right
        TopEdge.Checked = Project.Fanout.Top
        ' Exactly one of All and Selected is checked after load, so DoDoClearFanout and the run
        ' always have a scope.
        If Project.Fanout.All Then
            All.Checked = True
        Else
            Selected.Checked = True
        End If

        Untangle.Checked = Project.Fanout.Untangle
        KeepOrder.Checked = Project.Fanout.KeepOrder
        KeepEdges.Checked = Project.Fanout.KeepEdge
        CKDRC.Checked = Project.Fanout.CKDRC

        ' OverRun is shown as a whole number.
        OverRun.Text = Format(Project.Fanout.OverRun, "0")
        ' Clamps the stored effort before it reaches the Effort control and writes the clamp back:
        ' 12 becomes 10, and 0 or a negative value becomes 1, so the control receives a value from
        ' 1 to 10.
        If Project.Fanout.Effort > 10 Then
            Project.Fanout.Effort = 10
        End If
        If Project.Fanout.Effort < 2 Then
            Project.Fanout.Effort = 1
        End If
        Effort.Value = Project.Fanout.Effort
        PushPull.Checked = Project.Fanout.PushPull
        ' Precision 1 selects Precision0 and 2 selects Precision00; any other stored value,
        ' including 0, selects Precision000.
        Select Case Project.Fanout.Precision
            Case 1
                Precision0.Checked = True
            Case 2
                Precision00.Checked = True
            Case Else
                Precision000.Checked = True
        End Select
        KeepGroups.Checked = Project.Fanout.KeepGroups
        ' The FOP control is shown only while centring is on, and the precision choices follow the
        ' same state.
        If CenterGroups.Checked = True Then
            FOP.Visible = True
            Precision0.Enabled = True
            Precision00.Enabled = True
            Precision000.Enabled = True
        Else
            FOP.Visible = False
            Precision0.Enabled = False
            Precision00.Enabled = False
            Precision000.Enabled = False
        End If

        ' Starts the progress display from zero for this opening.
        FanOutProgValue = 0
        UpdateFOProg()

    End Sub

#End Region

#Region "Execute"
    Private Sub Execute_Click(sender As System.Object, e As System.EventArgs) Handles Execute.Click
        ' The name is taken before the run so the same project can be reloaded if the run reports
        ' errors.
        Dim TempProjectName As String = CurrentProject
        DoDoExecuteFanout()
        ' An empty FOErrMess after the run means no errors, and nothing more is done.
        If FOErrMess = "" Then
            Exit Sub
        End If
        FOErrMess += vbCrLf + "Reloading Current Project"
        Dim Res As Long = MsgBox(FOErrMess, MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Fanout Errors")
        ' Answering No keeps the project as the run left it.
        If Res = MsgBoxResult.Yes Then LoadProject(TempProjectName)
    End Sub

    ''' <summary>
    ''' Runs a fanout with the form's current settings: derives the tier ratios, writes every
    ''' control into Project.Fanout, clears first if asked, calls ExecuteFO, logs the command and
    ''' plays a completion sound if that option is on. It is Public, so it can run without the
    ''' Execute button.
    ''' </summary>
    Public Sub DoDoExecuteFanout()
        Dim Pad, i As Integer
        Pad = 0
        ' MaxTier ends as the highest-numbered active tier of the four, and MaxTierD as its
        ' distance; if no tier is active, both keep the values they held before.
        For i = 0 To 3
            If Project.Tiers(i).Active Then
                MaxTier = i
                MaxTierD = Project.Tiers(i).Dist
            End If
        Next
        TierR(MaxTier) = 1.0
        For Pad = 0 To MaxTier - 1
            ' Each tier below MaxTier gets its distance as a fraction of the outermost active
            ' tier, whether or not it is active. Example: active tiers 0, 1, 2 at Dist 100, 200,
            ' 400 give MaxTier 2 and TierR 0.25, 0.5, 1.0.
            TierR(Pad) = Project.Tiers(Pad).Dist / Project.Tiers(MaxTier).Dist
        Next
        With Project.Fanout
            .Clear = ClearBeforeFanout.Checked
            .Center = CenterGroups.Checked
            .Untangle = Untangle.Checked
            .Left = LeftEdge.Checked
            .Bottom = BottomEdge.Checked
            .Right = RightEdge.Checked
            .Top = TopEdge.Checked
            If All.Checked Then
                .All = True
            Else
                .All = False
            End If
            .KeepOrder = KeepOrder.Checked
            .KeepEdge = KeepEdges.Checked
            .CKDRC = CKDRC.Checked
            ' CVI turns the OverRun text into an integer for storage.
            .OverRun = CVI(OverRun.Text)
            .Effort = Effort.Value
            .PushPull = PushPull.Checked
            ' Reverse of the mapping in FanOut_Load: Precision0 stores 1, Precision00 stores 2,
            ' and anything else stores 3.
            If Precision0.Checked Then
                .Precision = 1
            ElseIf Precision00.Checked Then
                .Precision = 2
            Else
                .Precision = 3
            End If
            .KeepGroups = KeepGroups.Checked
        End With
        ' The clear runs after the settings are stored and reads the same edge and All/Selected
        ' controls, so it acts on exactly the pads the run will handle.
        If Project.Fanout.Clear Then
            DoDoClearFanout()
        End If
        ExecuteFO()
        LogCmd = True
        SaveToLog("FanoutExecute")
        ' Lets pending window messages, such as repaints after the run, be processed before the
        ' sound plays.
        Application.DoEvents()
        Dim SoundName As String
        If Project.Options.DDSound Then
            ' The completion sound is complete.wav in the application folder.
            SoundName = App_Path() & "complete.wav"
            PlaySound(SoundName, 0&, 0&)
        End If
    End Sub
#End Region

#Region "OverRun"

    Private Sub OverRun_GotFocus(sender As Object, e As System.EventArgs) Handles OverRun.GotFocus
        ' Remembers the text on entry so OverRun_LostFocus can tell whether it changed.
        InValue = OverRun.Text
    End Sub

#End Region

#Region "Cancel Button"

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        ' While a run is in progress, Cancel only asks it to stop through Abort and the form stays
        ' open; otherwise the form closes.
        If FanOutInProgress Then
            Abort = True
        Else
            Cancel()
        End If
    End Sub

    Sub Cancel()
        Me.Close()
    End Sub

#End Region

#Region "Clear Fanout"

    Private Sub ClearFanout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearFanout.Click
        DoDoClearFanout()
        LogCmd = True
        SaveToLog("FanoutClear")
    End Sub

    ''' <summary>
    ''' Returns pads to their tier: each pad in scope on a checked edge loses its group, gets its
    ''' coordinate along the edge copied back from cbp, and is repositioned by Slide2Tier; a
    ''' snapshot is taken once all pads are done. The progress display and the Log box are reset
    ''' first.
    ''' </summary>
    Sub DoDoClearFanout()
        Dim i As Integer = 0
        FanOutProgValue = 0
        UpdateFOProg()
        Log.Text = ""

        For i = 0 To UBound(Pad) - 1
            ' Pads with Tier -1 are never touched.
            If Pad(i).sbp.Tier <> -1 Then
                ' And binds tighter than Or in Visual Basic, so this reads as All, or Selected
                ' with the pad's S flag set; with All checked, every pad on a tier is in scope.
                If All.Checked Or Selected.Checked And Pad(i).sbp.S Then
                    ' Top and bottom pads take back X from cbp and left and right pads take back
                    ' Y, the coordinate that runs along each edge; the other coordinate is left
                    ' for Slide2Tier.
                    Select Case Pad(i).sbp.Edge
                        Case "T"
                            If TopEdge.Checked Then
                                Pad(i).sbp.Group = -1
                                Pad(i).sbp.X = Pad(i).cbp.X
                                Slide2Tier(i, Pad(i).sbp.Tier, Pad(i).sbp.Edge)
                            End If
                        Case "B"
                            If BottomEdge.Checked Then
                                Pad(i).sbp.Group = -1
                                Pad(i).sbp.X = Pad(i).cbp.X
                                Slide2Tier(i, Pad(i).sbp.Tier, Pad(i).sbp.Edge)
                            End If
                        Case "L"
                            If LeftEdge.Checked Then
                                Pad(i).sbp.Group = -1
                                Pad(i).sbp.Y = Pad(i).cbp.Y
                                Slide2Tier(i, Pad(i).sbp.Tier, Pad(i).sbp.Edge)
                            End If
                        Case "R"
                            If RightEdge.Checked Then
                                Pad(i).sbp.Group = -1
                                Pad(i).sbp.Y = Pad(i).cbp.Y
                                Slide2Tier(i, Pad(i).sbp.Tier, Pad(i).sbp.Edge)
                            End If
                    End Select
                End If
            End If
        Next
        ' A single snapshot covers the whole clear.
        TakeSnapshot(True)
    End Sub
#End Region

#Region "ClearBeforeFanout"
    ''' <summary>
    ''' KeyDown runs before Space toggles the box, so each key handler logs the opposite of the
    ''' current Checked value, the state the box is about to take.
    ''' </summary>
    Private Sub ClearBeforeFanout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ClearBeforeFanout.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If ClearBeforeFanout.Checked Then
                SaveToLog("FanoutClearBefore=False")
            Else
                SaveToLog("FanoutClearBefore=True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' By MouseUp the click has already toggled the box, so each mouse handler logs Checked as it
    ''' stands.
    ''' </summary>
    Private Sub ClearBeforeFanout_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ClearBeforeFanout.MouseUp
        LogCmd = True
        If ClearBeforeFanout.Checked Then
            SaveToLog("FanoutClearBefore=True")
        Else
            SaveToLog("FanoutClearBefore=False")
        End If
    End Sub

#End Region

#Region "CenterGroupsd"

    ''' <summary>
    ''' The precision choices are set to match the state the box is about to take, mirroring the
    ''' MouseUp handler below.
    ''' </summary>
    Private Sub CenterGroups_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CenterGroups.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If CenterGroups.Checked Then
                Precision0.Enabled = False
                Precision00.Enabled = False
                Precision000.Enabled = False
                SaveToLog("FanoutCenterGroups=False")
            Else
                Precision0.Enabled = True
                Precision00.Enabled = True
                Precision000.Enabled = True
                SaveToLog("FanoutCenterGroups=True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enables the precision choices in step with centring, as FanOut_Load does.
    ''' </summary>
    Private Sub CenterGroups_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CenterGroups.MouseUp
        LogCmd = True
        If CenterGroups.Checked Then
            Precision0.Enabled = True
            Precision00.Enabled = True
            Precision000.Enabled = True
            SaveToLog("FanoutCenterGroups=True")
        Else
            Precision0.Enabled = False
            Precision00.Enabled = False
            Precision000.Enabled = False
            SaveToLog("FanoutCenterGroups=False")
        End If
    End Sub

#End Region

#Region "LeftEdge"

    ''' <summary>
    ''' Same key/mouse logging pattern as ClearBeforeFanout; only the log text differs.
    ''' </summary>
    Private Sub LeftEdge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LeftEdge.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If LeftEdge.Checked Then
                SaveToLog("FanoutLeft=False")
            Else
                SaveToLog("FanoutLeft=True")
            End If
        End If
    End Sub

    Private Sub LeftEdge_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LeftEdge.MouseUp
        LogCmd = True
        If LeftEdge.Checked Then
            SaveToLog("FanoutLeft=True")
        Else
            SaveToLog("FanoutLeft=False")
        End If
    End Sub

#End Region

#Region "BottomEdge"

    Private Sub BottomEdge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BottomEdge.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If BottomEdge.Checked Then
                SaveToLog("FanoutBottom=False")
            Else
                SaveToLog("FanoutBottom=True")
            End If
        End If
    End Sub

    Private Sub BottomEdge_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BottomEdge.MouseUp
        LogCmd = True
        If BottomEdge.Checked Then
            SaveToLog("FanoutBottom=True")
        Else
            SaveToLog("FanoutBottom=False")
        End If
    End Sub

#End Region

#Region "RightEdge"

    Private Sub RightEdge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles RightEdge.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If RightEdge.Checked Then
                SaveToLog("FanoutRight=False")
            Else
                SaveToLog("FanoutRight=True")
            End If
        End If
    End Sub

    Private Sub RightEdge_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RightEdge.MouseUp
        LogCmd = True
        If RightEdge.Checked Then
            SaveToLog("FanoutRight=True")
        Else
            SaveToLog("FanoutRight=False")
        End If
    End Sub

#End Region

#Region "TopEdge"

    Private Sub TopEdge_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TopEdge.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If TopEdge.Checked Then
                SaveToLog("FanoutTop=False")
            Else
                SaveToLog("FanoutTop=True")
            End If
        End If
    End Sub

    Private Sub TopEdge_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TopEdge.MouseUp
        LogCmd = True
        If TopEdge.Checked Then
            SaveToLog("FanoutTop=True")
        Else
            SaveToLog("FanoutTop=False")
        End If
    End Sub

#End Region

#Region "KeepOrder"

    Private Sub KeepOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeepOrder.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If KeepOrder.Checked Then
                SaveToLog("FanoutKeepOrder=False")
            Else
                SaveToLog("FanoutKeepOrder=True")
            End If
        End If
    End Sub

    Private Sub KeepOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeepOrder.MouseUp
        LogCmd = True
        If KeepOrder.Checked Then
            SaveToLog("FanoutKeepOrder=True")
        Else
            SaveToLog("FanoutKeepOrder=False")
        End If
    End Sub

#End Region

#Region "KeepEdges"

    Private Sub KeepEdges_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeepEdges.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If KeepEdges.Checked Then
                SaveToLog("FanoutKeepEdges=False")
            Else
                SaveToLog("FanoutKeepEdges=True")
            End If
        End If
    End Sub

    Private Sub KeepEdges_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeepEdges.MouseUp
        LogCmd = True
        If KeepEdges.Checked Then
            SaveToLog("FanoutKeepEdges=True")
        Else
            SaveToLog("FanoutKeepEdges=False")
        End If
    End Sub

#End Region

#Region "OverRun"

    ''' <summary>
    ''' Logs only a changed value after forcing it into 0 to 50 and reformatting it as a whole
    ''' number. Example: "-5" becomes "0", "72" becomes "50", and an entry equal to the text on
    ''' focus is left as typed and not logged.
    ''' </summary>
    Private Sub OverRun_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles OverRun.LostFocus
        If InValue = OverRun.Text Then
            Exit Sub
        End If
        If (CVI(OverRun.Text) < 0) Then
            OverRun.Text = "0"
        End If
        If (CVI(OverRun.Text) > 50) Then
            OverRun.Text = "50"
        End If
        OverRun.Text = Format(CVI(OverRun.Text), "0")
        LogCmd = True
        SaveToLog("FanoutOverRun=" + OverRun.Text)
    End Sub

#End Region

#Region "Effort"

    Private Sub Effort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Effort.GotFocus
        ' Formatting with an empty pattern gives the value's plain text, used for the comparison
        ' in Effort_LostFocus.
        InValue = Format(Effort.Value, "")
    End Sub

    Private Sub Effort_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Effort.LostFocus
        ' Effort needs no clamping here; its value is logged only when it differs from the value
        ' on entry.
        If InValue = Format(Effort.Value, "") Then
            Exit Sub
        End If
        LogCmd = True
        SaveToLog("FanoutEffort=" + Format(Effort.Value, ""))
    End Sub

#End Region

#Region "Precision0"

    ''' <summary>
    ''' The precision handlers log a fixed value whenever the choice is clicked or given Space, even
    ''' if it was already selected.
    ''' </summary>
    Private Sub Precision0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Precision0.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("FanoutPrecision=1")
        End If
    End Sub

    Private Sub Precision0_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Precision0.MouseUp
        LogCmd = True
        SaveToLog("FanoutPrecision=1")
    End Sub
#End Region

#Region "Precision00"
    Private Sub Precision00_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Precision00.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("FanoutPrecision=2")
        End If
    End Sub

    Private Sub Precision00_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Precision00.MouseUp
        LogCmd = True
        SaveToLog("FanoutPrecision=2")
    End Sub

#End Region

#Region "Precision000"

    Private Sub Precision000_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Precision000.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("FanoutPrecision=3")
        End If
    End Sub

    Private Sub Precision000_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Precision000.MouseUp
        LogCmd = True
        SaveToLog("FanoutPrecision=3")
    End Sub

#End Region

#Region "PushPull"

    Private Sub PushPull_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PushPull.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If PushPull.Checked Then
                SaveToLog("FanoutPushPull=False")
            Else
                SaveToLog("FanoutPushPull=True")
            End If
        End If
    End Sub

    Private Sub PushPull_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PushPull.MouseUp
        LogCmd = True
        If PushPull.Checked Then
            SaveToLog("FanoutPushPull=True")
        Else
            SaveToLog("FanoutPushPull=False")
        End If
    End Sub

#End Region

#Region "Keep Groups"

    Private Sub KeepGroups_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KeepGroups.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If KeepGroups.Checked Then
                SaveToLog("FanoutKeepGroups=False")
            Else
                SaveToLog("FanoutKeepGroups=True")
            End If
        End If
    End Sub

    Private Sub KeepGroups_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles KeepGroups.MouseUp
        LogCmd = True
        If KeepGroups.Checked Then
            SaveToLog("FanoutKeepGroups=True")
        Else
            SaveToLog("FanoutKeepGroups=False")
        End If
    End Sub

#End Region

#Region "CKDRC"

    Private Sub CKDRC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CKDRC.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If CKDRC.Checked Then
                SaveToLog("FanoutCheckDRC=False")
            Else
                SaveToLog("FanoutCheckDRC=True")
            End If
        End If
    End Sub

    Private Sub CKDRC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CKDRC.MouseUp
        LogCmd = True
        If CKDRC.Checked Then
            SaveToLog("FanoutCheckDRC=True")
        Else
            SaveToLog("FanoutCheckDRC=False")
        End If
    End Sub
#End Region

#Region "All"

    ''' <summary>
    ''' All and Selected each log a fixed scope rather than reading Checked, since choosing either
    ''' one selects it.
    ''' </summary>
    Private Sub All_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles All.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("Fanout=All")
        End If
    End Sub

    Private Sub All_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles All.MouseUp
        LogCmd = True
        SaveToLog("Fanout=All")
    End Sub

#End Region

#Region "Selected"

    Private Sub Selected_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Selected.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("Fanout=Selected")
        End If
    End Sub

    Private Sub Selected_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Selected.MouseUp
        LogCmd = True
        SaveToLog("Fanout=Selected")
    End Sub

#End Region

#Region "Untangle"

    Private Sub Untangle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Untangle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If Untangle.Checked Then
                SaveToLog("FanoutUntangle=False")
            Else
                SaveToLog("FanoutUntangle=True")
            End If
        End If
    End Sub

    Private Sub Untangle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Untangle.MouseUp
        LogCmd = True
        If Untangle.Checked Then
            SaveToLog("FanoutUntangle=True")
        Else
            SaveToLog("FanoutUntangle=False")
        End If
    End Sub

#End Region

    Private Sub FanOut_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' The Log box fills the form's height less a fixed 228 pixels kept for the controls above
        ' and below it.
        Log.Height = Me.Height - 182 - 46
    End Sub

    ''' <summary>
    ''' No action on change; in this form ClearBeforeFanout is read at load and when Execute runs.
    ''' </summary>
    Private Sub ClearBeforeFanout_CheckedChanged(sender As Object, e As System.EventArgs) Handles ClearBeforeFanout.CheckedChanged

    End Sub

    Private Sub All_CheckedChanged(sender As Object, e As System.EventArgs) Handles All.CheckedChanged

    End Sub

    Private Sub OverRun_TextChanged(sender As Object, e As System.EventArgs) Handles OverRun.TextChanged

    End Sub
End Class
