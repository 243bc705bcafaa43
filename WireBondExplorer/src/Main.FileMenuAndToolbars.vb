' Connects the main form's toolbars, File menu and command box to the shared project state. The
' Load methods pick button images by key from IL1. Each display-option handler flips a
' Project.Options flag, raises the matching Change flag and sets LogCmd, then calls UpdateTools
' followed by TakeSnapshot, Zall or LoadToolTips. File handlers clear, open and save projects,
' defaults, pin lists and LIQ output through file dialogs, and the property handlers keep one
' instance of each child form on screen. The command box replays Log entries through RunCCP, and
' most commands set LogCmd first so they can be recorded.
Imports LIQ.Interfaces

Imports System.Xml.XPath
Imports System.Xml.Serialization

Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.Marshal

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gives the display-option buttons their inactive pictures by key. Most toggle handlers below
    ''' switch a button to the matching "Active" key when its option turns on. ImageList returns
    ''' Nothing for a key it does not hold, which leaves that button without an image.
    ''' </summary>
    Private Sub LoadTbOptions()
        TbFillPads.Image = IL1.Images("Colors")
        TbPadText.Image = IL1.Images("PadText")
        TbWires.Image = IL1.Images("Wires")
        TbDieAttachPad.Image = IL1.Images("DieAttach")
        TbDieOnly.Image = IL1.Images("DieOnly")
        TbDieOriginCenter.Image = IL1.Images("DieOrigin")
        TbToolTips.Image = IL1.Images("ToolTips")
        TbEscape.Image = IL1.Images("Cancel")
    End Sub

    Private Sub LoadNav()
        NavZin.Image = IL1.Images("Plus")
        NavZout.Image = IL1.Images("Minus")
        NavUp.Image = IL1.Images("UpArrow")
        NavRight.Image = IL1.Images("RightArrow")
        NavLeft.Image = IL1.Images("LeftArrow")
        NavDown.Image = IL1.Images("DownArrow")
        NavZall.Image = IL1.Images("Zall")
        NavPan.Image = IL1.Images("Pan")
        NavWindow.Image = IL1.Images("Zwindow")
    End Sub

    ''' <summary>
    ''' Main toolbar images; these buttons mirror menu commands and share the DoDo helper methods
    ''' further down.
    ''' </summary>
    Private Sub LoadTbMain()
        MTbNew.Image = IL1.Images("New")
        MTbOpen.Image = IL1.Images("Open")
        MTbSave.Image = IL1.Images("Save")
        MTbPrint.Image = IL1.Images("Print")
        MTbRuler.Image = IL1.Images("Ruler")
        MTbDefaultProp.Image = IL1.Images("DefaultProp")
        MTbDieProp.Image = IL1.Images("DieProp")
        MTbTierProp.Image = IL1.Images("TierProp")
        MTbCBPProp.Image = IL1.Images("CBPProp")
        MTbDieAttach.Image = IL1.Images("DieAttachTool")
        MTbTierAssignment.Image = IL1.Images("TierAssignmentTool")
        MTbFanout.Image = IL1.Images("FanOutTool")
        MTbSelect.Image = IL1.Images("SelectTool")
        MTbRun.Image = IL1.Images("RunKmd")
        MTbStop.Image = IL1.Images("StopKmd")
    End Sub

    ''' <summary>
    ''' Edit-board images; the four tier buttons match handlers that move selected pads to tier
    ''' indexes 0 to 3.
    ''' </summary>
    Private Sub LoadTbEdits()
        TbMove.Image = IL1.Images("Move")
        TbMove2Tier.Image = IL1.Images("Move2Tier")
        TbTier1.Image = IL1.Images("Tier1")
        TbTier2.Image = IL1.Images("Tier2")
        TbTier3.Image = IL1.Images("Tier3")
        TbTier4.Image = IL1.Images("Tier4")
        TbDie2Excel.Image = IL1.Images("XL")
        TbAll.Image = IL1.Images("All")
        TbSelected.Image = IL1.Images("Selected")
        TbDelete.Image = IL1.Images("Delete")
    End Sub
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'RIBBON BOARD
    Private Sub TbFillPads_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbFillPads.MouseDown
        ' MouseDown fires before Click, so this reads the state shown before the press and sets
        ' the option to its opposite: Unchecked turns filling on.
        If TbFillPads.CheckState = CheckState.Unchecked Then
            Project.Options.DDFill = True
        Else
            Project.Options.DDFill = False
        End If
        ' The Change flag is raised on every press, whether the option went on or off, and always
        ' before UpdateTools runs.
        Project.Options.DDFillChange = True
        LogCmd = True
        UpdateTools()
        ' Every handler in this group ends with UpdateTools and then TakeSnapshot(True). The
        ' die-only and die-origin toggles end with Zall instead, and the tooltip toggles end with
        ' LoadToolTips.
        TakeSnapshot(True)
    End Sub

    Private Sub DoFillPads_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoFillPads.MouseDown
        ' The menu-item version tests Checked rather than Unchecked, so the branches are swapped
        ' compared with the toolbar version, with the same result: the option becomes the opposite
        ' of what the item shows.
        If DoFillPads.Checked Then
            Project.Options.DDFill = False
        Else
            Project.Options.DDFill = True
        End If
        Project.Options.DDFillChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub DoPadText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoPadText.MouseDown
        If DoPadText.Checked Then
            Project.Options.DDPadTxt = False
        Else
            Project.Options.DDPadTxt = True
        End If
        ' This menu item and TbPadText both write DDPadTxt and DDPadTxtChange, so either control
        ' flips the same option.
        Project.Options.DDPadTxtChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub DoWires_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoWires.MouseDown
        If DoWires.Checked Then
            Project.Options.DDWires = False
        Else
            Project.Options.DDWires = True
        End If
        Project.Options.DDWiresChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub DoDieAttachPad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoDieAttachPad.MouseDown
        If DoDieAttachPad.Checked Then
            Project.Options.DDDieAttach = False
        Else
            Project.Options.DDDieAttach = True
        End If
        Project.Options.DDDieAttachChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub TbPadText_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbPadText.MouseDown
        If TbPadText.CheckState = CheckState.Unchecked Then
            ' The button picture follows the new value: the Active key when the option turns on,
            ' and the plain key from LoadTbOptions when it turns off.
            TbPadText.Image = IL1.Images("PadTextActive")
            Project.Options.DDPadTxt = True
        Else
            TbPadText.Image = IL1.Images("PadText")
            Project.Options.DDPadTxt = False
        End If
        Project.Options.DDPadTxtChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub TbWires_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbWires.MouseDown
        If TbWires.CheckState = CheckState.Unchecked Then
            TbWires.Image = IL1.Images("WiresActive")
            Project.Options.DDWires = True
        Else
            TbWires.Image = IL1.Images("Wires")
            Project.Options.DDWires = False
        End If
        Project.Options.DDWiresChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub TbDieAttachPad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbDieAttachPad.MouseDown
        If TbDieAttachPad.CheckState = CheckState.Unchecked Then
            TbDieAttachPad.Image = IL1.Images("DieAttachActive")
            Project.Options.DDDieAttach = True
        Else
            TbDieAttachPad.Image = IL1.Images("DieAttach")
            Project.Options.DDDieAttach = False
        End If
        Project.Options.DDDieAttachChange = True
        LogCmd = True
        UpdateTools()
        TakeSnapshot(True)
    End Sub

    Private Sub DoDieOnly_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoDieOnly.MouseDown
        If DoDieOnly.Checked Then
            Project.Options.DDDieOnly = False
        Else
            Project.Options.DDDieOnly = True
        End If
        Project.Options.DDDieOnlyChange = True
        LogCmd = True
        UpdateTools()
        ' Die-only changes are followed by a zoom-all (Zall) instead of a snapshot.
        Zall()
    End Sub

    Private Sub TbDieOnly_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbDieOnly.MouseDown
        If TbDieOnly.CheckState = CheckState.Unchecked Then
            TbDieOnly.Image = IL1.Images("DieOnlyActive")
            Project.Options.DDDieOnly = True
        Else
            TbDieOnly.Image = IL1.Images("DieOnly")
            Project.Options.DDDieOnly = False
        End If
        Project.Options.DDDieOnlyChange = True
        LogCmd = True
        UpdateTools()
        Zall()
    End Sub

    Private Sub TbDieOriginCenter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbDieOriginCenter.MouseDown
        ' The die-origin option is handled like die-only: the image swaps, the flag and its Change
        ' flag are set, and the handler ends with Zall.
        If TbDieOriginCenter.CheckState = CheckState.Unchecked Then
            TbDieOriginCenter.Image = IL1.Images("DieOriginActive")
            Project.Options.DDDieOrigin = True
        Else
            TbDieOriginCenter.Image = IL1.Images("DieOrigin")
            Project.Options.DDDieOrigin = False
        End If
        Project.Options.DDDieOriginChange = True
        LogCmd = True
        UpdateTools()
        Zall()
    End Sub

    Private Sub DoDieOriginCenter_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoDieOriginCenter.MouseDown
        If DoDieOriginCenter.Checked Then
            Project.Options.DDDieOrigin = False
        Else
            Project.Options.DDDieOrigin = True
        End If
        Project.Options.DDDieOriginChange = True
        LogCmd = True
        UpdateTools()
        Zall()
    End Sub

    Private Sub DoToolTips_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoToolTips.MouseDown
        If DoToolTips.Checked Then
            Project.Options.DDToolTips = False
        Else
            Project.Options.DDToolTips = True
        End If
        Project.Options.DDToolTipsChange = True
        LogCmd = True
        UpdateTools()
        ' The tooltip toggles call LoadToolTips after UpdateTools, so the new DDToolTips value is
        ' already stored when the tips are reloaded.
        LoadToolTips()
    End Sub

    Private Sub TbToolTips_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbToolTips.MouseDown
        If TbToolTips.CheckState = CheckState.Unchecked Then
            TbToolTips.Image = IL1.Images("ToolTipsActive")
            Project.Options.DDToolTips = True
        Else
            Project.Options.DDToolTips = False
            TbToolTips.Image = IL1.Images("ToolTips")
        End If
        Project.Options.DDToolTipsChange = True
        LogCmd = True
        UpdateTools()
        LoadToolTips()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------------------------------------

    Private Sub DoNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoNew.Click
        ' LogCmd is set before FileNew, so the "New" entry is written to the log. Passing True
        ' means the user is always asked to confirm.
        LogCmd = True
        FileNew(True)
    End Sub

    Sub FileNew(ByVal Prompt As Boolean)
        ' vbYesNo (4) plus vbExclamation (48) gives 52: Yes and No buttons with a warning icon.
        Dim Style As Long = vbYesNo + vbExclamation
        Dim Msg As String = "This will clear the database. Do you want to continue?"
        Dim Answer As Long = 0
        Dim Title As String = "New"
        ' With Prompt False the reset goes ahead without asking; with Prompt True only a No answer
        ' stops it.
        If Prompt Then
            Answer = MsgBox(Msg, Style, Title)
            If Answer = vbNo Then
                Exit Sub
            End If
        End If
        ' The log entry is written only when the caller set LogCmd, and before any state is
        ' cleared.
        If LogCmd Then SaveToLog("New")
        ' Escape runs first, then defaults are reloaded. ClearDB, ClearDAP and ClearTiers empty
        ' the data before TakeSnapshot records the emptied state.
        Escape()
        LoadDefaults()
        ClearDB()
        ClearDAP()
        ClearTiers()
        TakeSnapshot(True)
        ' Canvas height and width go to 0 before UpdateWorld and UpdateMenus run.
        CanvasH = 0.0
        CanvasW = 0.0
        UpdateWorld()
        UpdateMenus()
        ' Each child form that is visible is closed, so none keeps showing data from the cleared
        ' project; hidden forms are left alone.
        If Assign.Visible Then Assign.Close()
        If Attach.Visible Then Attach.Close()
        If Defaults.Visible Then Defaults.Close()
        If FanOut.Visible Then FanOut.Close()
        If FileView.Visible Then FileView.Close()
        If PadProp.Visible Then PadProp.Close()
        If ProjectProp.Visible Then ProjectProp.Close()
        If Sel.Visible Then Sel.Close()
        If TierProp.Visible Then TierProp.Close()
        If Split.Visible Then Split.Close()
        If Stitches.Visible Then Stitches.Close()
    End Sub

    Private Sub DoSaveProjectAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSaveProjectAs.Click
        SaveProjectAs()
    End Sub

    Private Sub ProjectToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSaveProject.Click
        FileSaveProject()
    End Sub

    ''' <summary>
    ''' With no current project path, nothing is saved and no dialog appears. SaveProjectAs is
    ''' reached only through the Save As menu item.
    ''' </summary>
    Sub FileSaveProject()
        If CurrentProject <> "" Then
            SaveProject(CurrentProject)
        End If
    End Sub

    Private Sub DoSaveDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSaveDefaults.Click
        ' An empty string returned by DoDoSaveDefaults is not logged. Any other text is appended
        ' after "SaveDefault=" to form the log entry.
        Dim Msg As String = DoDoSaveDefaults()
        If Msg <> "" Then
            LogCmd = True
            SaveToLog("SaveDefault=" & Msg)
        End If
    End Sub

    Private Sub DoLoadDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoLoadDefaults.Click
        ' Same rule as saving defaults: the entry is logged only when DoDoLoadDefaults returns
        ' text.
        Dim Msg As String = DoDoLoadDefaults()
        If Msg <> "" Then
            LogCmd = True
            SaveToLog("LoadDefault=" & Msg)
        End If
    End Sub

    Private Sub DoSavePinList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSavePinList.Click
        ' For any other UBound this menu item does nothing. DoSavePinList1 and DoSavePinList2 pick
        ' die 0 or 1 directly.
        If UBound(Project.Die) = 1 Then     'Only one die in project
            DoDoSavePinList(0)
        End If
    End Sub

    Private Sub DoDoSavePinList(ByVal DN As Integer)
        With Fsave
            ' Loops in this class stop at UBound - 1, treating UBound as the item count, so this
            ' test requires at least one pad. With no pads the dialog never opens.
            If UBound(Pad) > 0 Then
                .DefaultExt = "pinlist"
                ' The suggested name joins the die's Component and Part with an underscore; for
                ' example, Component "U7" and Part "A2" give "U7_A2.pinlist".
                .FileName = Project.Die(DN).Component & "_" & Project.Die(DN).Part & ".pinlist"
                .Filter = "Pin List|*.pinlist|All files|*.*"
                .Title = "Save Pin List"
                .InitialDirectory = WorkPath
                ' Cancelling returns before LogCmd is set or anything is written.
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                LogCmd = True
                SavePinList(.FileName, DN)
            End If
        End With
    End Sub

    Private Sub DoSaveLIQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSaveLIQ.Click
        With Fsave
            If UBound(Pad) > 0 Then
                .DefaultExt = "liq"
                ' The suggested name is GetName of the current project plus ".liq". The dialog
                ' opens in WorkPath, as the pin-list dialog does.
                .FileName = GetName(CurrentProject) & ".liq"
                .Filter = "LIQ|*.liq|All files|*.*"
                .Title = "Save LIQ"
                .InitialDirectory = WorkPath
                If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub
                LogCmd = True
                SaveLIQ(.FileName, True)
            End If
        End With
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'EDIT BOARD
    Private Sub TbMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TbMove.MouseDown
        ' Pressing Move while already in MOVE mode only clears it. Otherwise any earlier mode is
        ' cleared first, so just one edit mode is active at a time.
        If EditMode = "MOVE" Then
            ClearEditMode()
        Else
            ClearEditMode()
            EditMode = "MOVE"
            ' EditDown is reset so that a new move starts with no press recorded from an earlier
            ' mode.
            DP.Cursor = Cursors.SizeAll
            EditDown = False
        End If
        ' ZoomState returns to Tools.Pan in both branches, whether the mode was entered or left.
        ZoomState = Tools.Pan
        UpdateTools()
    End Sub

    Private Sub TbMove2Tier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbMove2Tier.Click
        ' Same toggle pattern as Move, but Move2Tier changes neither the cursor nor EditDown.
        If EditMode = "Move2Tier" Then
            ClearEditMode()
        Else
            ClearEditMode()
            EditMode = "Move2Tier"
        End If
        ZoomState = Tools.Pan
        UpdateTools()
    End Sub

    Private Sub TbTier1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbTier1.Click
        ' LogCmd starts False and becomes True only once a pad of Type "S" is processed. SaveToLog
        ' and TakeSnapshot still run when nothing suitable is selected, with LogCmd left False.
        Dim J As Integer = 0
        LogCmd = False
        ' The loop runs to UBound - 1. The tier argument is zero-based (Tier1 passes 0) while the
        ' log text is one-based ("MoveToTier=1"), and each pad keeps its current edge from
        ' sbp.Edge.
        For J = 0 To UBound(SelectList) - 1
            If SelectList(J).Type = "S" Then        'Pad selected
                LogCmd = True
                Slide2Tier(SelectList(J).Indx, 0, Pad(SelectList(J).Indx).sbp.Edge)
            End If
        Next
        SaveToLog("MoveToTier=1")
        TakeSnapshot(True)
    End Sub

    ''' <summary>
    ''' Same as TbTier1 with tier index 1; TbTier3 uses 2 and TbTier4 uses 3, each logging its
    ''' one-based number.
    ''' </summary>
    Private Sub TbTier2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbTier2.Click
        Dim J As Integer = 0
        LogCmd = False
        For J = 0 To UBound(SelectList) - 1
            If SelectList(J).Type = "S" Then        'Pad selected
                Slide2Tier(SelectList(J).Indx, 1, Pad(SelectList(J).Indx).sbp.Edge)
                LogCmd = True
            End If
        Next
        SaveToLog("MoveToTier=2")
        TakeSnapshot(True)
    End Sub

    Private Sub TbTier3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbTier3.Click
        Dim J As Integer = 0
        LogCmd = False
        For J = 0 To UBound(SelectList) - 1
            If SelectList(J).Type = "S" Then        'Pad selected
                Slide2Tier(SelectList(J).Indx, 2, Pad(SelectList(J).Indx).sbp.Edge)
                LogCmd = True
            End If
        Next
        SaveToLog("MoveToTier=3")
        TakeSnapshot(True)
    End Sub

    Private Sub TbTier4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbTier4.Click
        Dim J As Integer = 0
        LogCmd = False
        For J = 0 To UBound(SelectList) - 1
            If SelectList(J).Type = "S" Then        'Pad selected
                Slide2Tier(SelectList(J).Indx, 3, Pad(SelectList(J).Indx).sbp.Edge)
                LogCmd = True
            End If
        Next
        SaveToLog("MoveToTier=4")
        TakeSnapshot(True)
    End Sub

    Private Sub TbDie2Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbDie2Excel.Click
        ' The export runs only while die-only display is on, and always for die index 0; otherwise
        ' the click does nothing.
        If Project.Options.DDDieOnly Then ExportDie2Excel(0)
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------------
    'MAIN TOOLBAR
    Private Sub DoDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoDefaults.Click
        DoDoDefaults()
    End Sub

    ''' <summary>
    ''' One Defaults form is kept. If it is already showing, it is raised and the command is not
    ''' logged again. Show(Me) opens it modeless with Main as owner.
    ''' </summary>
    Private Sub DoDoDefaults()
        If Defaults.Visible Then
            Defaults.BringToFront()
            Exit Sub
        End If
        Defaults.Show(Me)
        LogCmd = True
        SaveToLog("DefaultProperties")
    End Sub

    Private Sub DoPadProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoPadProp.Click
        DoDoPadProp()
    End Sub

    ''' <summary>
    ''' Same single-instance rule as Defaults, applied to the PadProp form.
    ''' </summary>
    Private Sub DoDoPadProp()
        If PadProp.Visible Then
            PadProp.BringToFront()
            Exit Sub
        End If
        PadProp.Show(Me)
        LogCmd = True
        SaveToLog("PadProperties")
    End Sub

    Private Sub MTbNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbNew.Click
        LogCmd = True
        FileNew(True)
    End Sub

    Private Sub MTbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbOpen.Click
        ' An empty filename makes FileOpenProject ask for confirmation and show the open dialog.
        FileOpenProject("")
    End Sub

    Private Sub MTbSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbSave.Click
        FileSaveProject()
    End Sub

    Private Sub DoOpenProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoOpenProject.Click
        FileOpenProject("")
    End Sub

    Sub FileOpenProject(ByVal Filn As String)
        ' Clearing happens only when a project is already loaded. The confirmation is asked only
        ' when no path was passed, so a caller that supplies a path clears without asking.
        If CurrentProject <> "" Then
            If Filn = "" Then
                Dim Style As Long = vbYesNo + vbExclamation
                Dim Msg As String = "This will clear the database. Do you want to continue?"
                Dim Answer As Long = 0
                Dim Title As String = "New"
                Answer = MsgBox(Msg, Style, Title)
                If Answer = vbNo Then
                    Exit Sub
                End If
            End If
            ' This reset is shorter than FileNew's: there is no Escape, ClearDAP, ClearTiers or
            ' closing of child forms here.
            LoadDefaults()
            ClearDB()
            TakeSnapshot(True)
            CanvasH = 0.0
            CanvasW = 0.0
            UpdateWorld()
        End If
        If Filn = "" Then
            With Fopen
                .DefaultExt = "prj"
                .FileName = "*.prj"
                .Filter = "Projects|*.prj|All files|*.*"
                .Title = "Load Project"
                ' The open dialog starts in App_Path, while the save dialogs start in WorkPath.
                .InitialDirectory = App_Path()
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
                LoadProject(.FileName)
            End With
        Else
            LoadProject(Filn)
        End If
    End Sub

    Private Sub TbEscape_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbEscape.Click
        LogCmd = True
        Escape()
    End Sub

    '----------------------------------------------------------------------------------------------------------------------------------------------------
    '----------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub FL1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FL1.Click
        ' The recent-project entries are fixed slots: FL1 to FL4 load Project.Projects indexes 0
        ' to 3 directly, with no clearing or confirmation in these handlers.
        LoadProject(Project.Projects(0).Path)
    End Sub

    Private Sub FL3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FL3.Click
        LoadProject(Project.Projects(2).Path)
    End Sub

    Private Sub FL2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FL2.Click
        LoadProject(Project.Projects(1).Path)
    End Sub

    Private Sub FL4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FL4.Click
        LoadProject(Project.Projects(3).Path)
    End Sub

    Private Sub MTbRuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbRuler.Click
        ' A checked ruler button ends measuring through Escape; an unchecked one starts Measure.
        If MTbRuler.CheckState = CheckState.Checked Then
            Escape()
        Else
            Measure()
        End If
    End Sub

    Private Sub FL1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles FL1.MouseHover
        ' The tooltip is always set, to an empty string when DDToolTips is off, so a tip set
        ' earlier is blanked rather than left showing.
        Dim PrjName As String = Project.Projects(0).Path
        If Project.Options.DDToolTips = False Then PrjName = ""
        TTip.SetToolTip(FL1, PrjName)
    End Sub

    Private Sub FL2_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles FL2.MouseHover
        Dim PrjName As String = Project.Projects(1).Path
        If Project.Options.DDToolTips = False Then PrjName = ""
        TTip.SetToolTip(FL2, PrjName)
    End Sub

    Private Sub FL3_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles FL3.MouseHover
        Dim PrjName As String = Project.Projects(2).Path
        If Project.Options.DDToolTips = False Then PrjName = ""
        TTip.SetToolTip(FL3, PrjName)
    End Sub

    Private Sub FL4_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles FL4.MouseHover
        Dim PrjName As String = Project.Projects(3).Path
        If Project.Options.DDToolTips = False Then PrjName = ""
        TTip.SetToolTip(FL4, PrjName)
    End Sub

    Private Sub SB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SB.MouseMove
        ' Moving the mouse over SB blanks the first three Stat panels.
        Stat.Items(0).Text = ""
        Stat.Items(1).Text = ""
        Stat.Items(2).Text = ""
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DoProjectProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoProjectProp.Click
        DoDoProjectProp()
    End Sub

    ''' <summary>
    ''' Same single-instance rule applied to ProjectProp, which both the menu and MTbDieProp open.
    ''' </summary>
    Private Sub DoDoProjectProp()
        If ProjectProp.Visible Then
            ProjectProp.BringToFront()
            Exit Sub
        End If
        ProjectProp.Show(Me)
        LogCmd = True
        SaveToLog("ProjectProperties")
    End Sub

    Private Sub DoAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoAbout.Click
        ' ShowDialog blocks the main form until the box is closed.
        AboutBox.ShowDialog()
    End Sub

    Private Sub Cmd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cmd.GotFocus
        ' CmdPtr is set one past the newest Log entry, so the first Shift+Up lands on the last
        ' entry.
        CmdPtr = Log.Items.Count
    End Sub

    Private Sub Cmd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Cmd.KeyDown
        Dim CPS As Long = 0, CPV As Integer = 0
        ' Typing "!" and then Shift+1 (a second "!") replays the newest Log entry at once, without
        ' Enter. SuppressKeyPress keeps the second "!" out of the box.
        If Cmd.Text = "!" And e.KeyCode = Keys.D1 And e.Shift Then
            e.SuppressKeyPress = True
            Cmd.Text = GetCmd(Log.Items(Log.Items.Count - 1).ToString)
            ' The first six characters are compared in upper case; dropping three keeps the "RUN"
            ' part, so "***RUN job" (10 characters) becomes RightStr of 7, "RUN job".
            If UCase(LeftStr(Cmd.Text, 6)) = "***RUN" Then Cmd.Text = RightStr(Cmd.Text, Len(Cmd.Text) - 3)
            LogCmd = True
            RunCCP(Cmd.Text)
            ' Only this replay path calls ClearCmdLine here; the Enter path does not.
            ClearCmdLine()
            Exit Sub
        End If
        Select Case e.KeyCode
            Case Keys.Enter
                e.SuppressKeyPress = True
                LogCmd = True
                If LeftStr(Cmd.Text, 1) = "!" Then
                    ' A bare "!" reruns the newest entry, and returns without running anything
                    ' when the log is empty.
                    If Cmd.Text = "!" Then                                                           'No number
                        If Log.Items.Count = 0 Then Exit Sub
                        Cmd.Text = GetCmd(Log.Items(Log.Items.Count - 1).ToString)
                        If UCase(LeftStr(Cmd.Text, 6)) = "***RUN" Then Cmd.Text = RightStr(Cmd.Text, Len(Cmd.Text) - 3)
                    Else
                        ' The text after "!" goes through CVI, and the result indexes Log.Items
                        ' directly from zero; an index at or past the item count returns without
                        ' running.
                        CPS = CVI(RightStr(Cmd.Text, Len(Cmd.Text) - 1))
                        If CPS >= Log.Items.Count Then Exit Sub
                        Cmd.Text = GetCmd(Log.Items(CPS).ToString)
                        If UCase(LeftStr(Cmd.Text, 6)) = "***RUN" Then Cmd.Text = RightStr(Cmd.Text, Len(Cmd.Text) - 3)
                    End If
                End If
                ' Other text runs as typed. A recalled entry first replaces the box text, so the
                ' box shows what actually ran.
                RunCCP(Cmd.Text)
            Case Keys.Escape
                e.SuppressKeyPress = True
                ' Escape calls Escape only while EscKey is False; the key press is suppressed
                ' either way.
                If EscKey = False Then Escape()
            Case Keys.Up
                e.SuppressKeyPress = True
                ' History browsing needs Shift to be True; otherwise the arrow key is suppressed
                ' and nothing changes.
                If Shift Then
                    If CmdPtr > 0 Then CmdPtr -= 1
                    ' CPV is the position of the first space, and RightStr keeps what follows it;
                    ' for example, "12 MOVE" has its space at 3, so 7 - 3 keeps "MOVE". With no
                    ' space InStr gives 0, and the whole entry is kept.
                    CPV = InStr(Log.Items(CmdPtr).ToString, " ")
                    Cmd.Text = RightStr(Log.Items(CmdPtr).ToString, Len(Log.Items(CmdPtr)) - CPV)
                End If
            Case Keys.Down
                e.SuppressKeyPress = True
                If Shift Then
                    ' The pointer is clamped at the last entry. With 5 entries, a CmdPtr of 5
                    ' drops to 3 and then steps to 4; at 4 the step is skipped, so it stays on the
                    ' last entry.
                    If CmdPtr >= Log.Items.Count Then CmdPtr = Log.Items.Count - 2
                    If CmdPtr <= Log.Items.Count - 2 Then CmdPtr += 1
                    CPV = InStr(Log.Items(CmdPtr).ToString, " ")
                    Cmd.Text = RightStr(Log.Items(CmdPtr).ToString, Len(Log.Items(CmdPtr)) - CPV)
                End If
        End Select
    End Sub

    Private Sub MTbDefaultProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbDefaultProp.Click
        DoDoDefaults()
    End Sub

    Private Sub MTbDieProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbDieProp.Click
        DoDoProjectProp()
    End Sub

    Private Sub MTbTierProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbTierProp.Click
        DoDoTiers()
    End Sub

    Private Sub MTbCBPProp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbCBPProp.Click
        DoDoPadProp()
    End Sub

    Private Sub MTbDieAttach_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbDieAttach.Click
        DoDoDieAttacjPad()
    End Sub

    Private Sub MTbTierAssignment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbTierAssignment.Click
        DoDoAssign()
    End Sub

    Private Sub MTbFanout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MTbFanout.Click
        DoDoFanout()
    End Sub

    Private Sub DoSavePinList1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSavePinList1.Click
        ' These two items pass die index 0 or 1 straight to DoDoSavePinList and skip the
        ' single-die test made by DoSavePinList.
        DoDoSavePinList(0)
    End Sub

    Private Sub DoSavePinList2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoSavePinList2.Click
        DoDoSavePinList(1)
    End Sub

End Class
