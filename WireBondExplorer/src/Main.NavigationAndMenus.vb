' Tracks the mouse over the drawing panel DP, keeps the menus and toolbars in step with the loaded
' project, and runs the zoom, pan, measure and tool-window commands of the main form. DP_MouseMove
' turns pixel positions into world coordinates, shows them and any pad under the cursor in the
' status strip, and drags selected pads while an edit move is held. UpdateMenus first disables
' every project-dependent item, then enables items by die count, pad count, active tiers and
' whether the Excel and Word paths exist, and finishes with UpdateRun. State is shared through
' Vars: ZoomState picks the mouse mode (the window, measure and pan buttons set 1, 3 and 5), and
' ZS keeps the mode that a window or pan toggle interrupted. StartX/StartY, CurX/CurY and
' LastX/LastY carry positions between mouse events.
#Region " Imports "

Imports System.IO
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.ComponentModel

#End Region

Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Export Data Points"

    ''' <summary>
    ''' Runs on every mouse move over DP. Order: convert to world coordinates, show the readout,
    ''' drag selected pads if an edit move is held, otherwise show the measure readout (mode 4) or
    ''' hit-test pads (mode 0), then redraw rubber bands and record LastX/LastY. Labels DidOne,
    ''' SkipOne and Replace_with_nothing carry the early exits.
    ''' </summary>
    Private Sub DP_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DP.MouseMove
        Dim X, Y, CX, CY As Single
        Dim W, H, Hw As Single
        Dim I As Integer
        Dim MS, Prty As String
        Dim DX, DY As Long
        Dim N As Integer
        Dim NX, NY, NC As Single
        Dim Tier As Integer

        ' X and Y start as DP pixel positions; they are only turned into world values after the
        ' project check.
        X = e.X
        Y = e.Y      'Convert screen X,Y to World corrdinates
        I = 0
        W = 0.0#     'Pad Width
        H = 0.0#     'Pad Height
        Hw = 0.0#    'Pad Halfsize
        MS = ""
        Prty = ""
        DX = 0
        DY = 0
        N = 0
        CX = 0.0#
        CY = 0.0#

        Stat.Items(2).Text = ""     'Clear Prompt Line on Left (Used for L, DX, DY, Properties)
        Stat.Items(0).Visible = True
        Stat.Items(1).Visible = True

        'World centric is being used.  Convert to screen location
        Vars.MouseOverSBP = -1
        ' Both hover indices go back to -1 on every move, so each holds a pad index only while the
        ' cursor is over that pad now; the hit test sets at most one of them.
        Vars.MouseOverCBP = -1

        ' With no project loaded the handler returns before any coordinates, hover indices or
        ' LastX/LastY are updated.
        If Vars.CurrentProject = "" Then Exit Sub    'do nothing if no data
        ' Pixel to world conversion, with Y flipped because screen Y grows downward. For example,
        ' with DPCX=400, ZF=100 and Xoff=2, pixel X=500 gives (500-400)/100-2 = -1.0. Xoff is
        ' subtracted here while Yoff is added, and World_MouseDown relies on that sign pairing.
        X = (X - Vars.DPCX) / Vars.ZF - Vars.Xoff           'Get X in World coords
        Y = (Vars.DPCY - Y) / Vars.ZF + Vars.Yoff           'Get Y in World coords
        ' CurX/CurY keep the unshifted world position. Drags, measuring and hit tests all use
        ' these values, not the possibly shifted readout below.
        Vars.CurX = X
        Vars.CurY = Y
        Vars.PCurX = e.X
        Vars.PCurY = e.Y

        ' When DDDieOrigin is off, only the displayed X/Y are shifted by half of die 0's width and
        ' height. For example, a die W of 5000 adds 2.5 to X. This needs Die(0) to exist whenever
        ' a project is loaded.
        If Vars.Project.Options.DDDieOrigin = False Then
            X = X + Vars.Project.Die(0).W / 2000   'convert X (value in mm)
            Y = Y + Vars.Project.Die(0).H / 2000   'convert Y (value in mm)
        End If

        Stat.Items(0).Visible = True
        Stat.Items(1).Visible = True
        Stat.Items(0).Text = "X = " & Format(X, "0.000")
        Stat.Items(1).Text = "Y = " & Format(Y, "0.000")

        ' Lists here are looped to UBound-1, so the last slot is never used. UBound > 0 therefore
        ' means at least one selected pad or wire.
        If UBound(Vars.SelectList) > 0 Then     'assume pad or wire select
            ' The drag delta since the previous move, scaled by 1000 into pad-coordinate units and
            ' stored as Long. For example, a move of 0.0123 becomes 12.
            DX = (Vars.CurX - Vars.StartX) * 1000
            DY = (Vars.CurY - Vars.StartY) * 1000
            ' Pads move only while EditDown is set. Refresh first clears the earlier drawing, then
            ' each moved pad and its wire is redrawn over it.
            If Vars.EditDown = True Then    'Move and Rotate Here
                DP.Refresh()
                If Vars.EditMode = "MOVE" Then
                    For I = 0 To UBound(Vars.SelectList) - 1
                        N = Vars.SelectList(I).Indx
                        Select Case Vars.SelectList(I).Type
                            Case "S"
                                ' A stitch pad ("S") on the top or bottom edge slides only in X,
                                ' and one on a left or right edge only in Y. It is then passed to
                                ' Slide2Tier with its tier and edge before being redrawn.
                                If Vars.Pad(N).sbp.Edge = "T" Or Vars.Pad(N).sbp.Edge = "B" Then
                                    Vars.Pad(N).sbp.X = Vars.Pad(N).sbp.X + DX
                                Else
                                    Vars.Pad(N).sbp.Y = Vars.Pad(N).sbp.Y + DY
                                End If
                                Slide2Tier(N, Vars.Pad(N).sbp.Tier, Vars.Pad(N).sbp.Edge)
                                DrawSBP(N)
                                DrawWire(N, Vars.Pad(N).sbp.Edge)
                            ' A die pad ("C") moves in both axes. Its stitch pad's rotation is
                            ' then recomputed with GetAngl and applied with RotateSBP, and the
                            ' stitch pad and wire are redrawn only when the die-only option is
                            ' off.
                            Case "C"
                                Vars.Pad(N).cbp.X = Vars.Pad(N).cbp.X + DX
                                Vars.Pad(N).cbp.Y = Vars.Pad(N).cbp.Y + DY
                                DrawCBP(N)
                                Vars.Pad(N).sbp.Rot = GetAngl(N, Vars.Pad(N).sbp.Edge)
                                RotateSBP(N, Vars.Pad(N).sbp.Edge)
                                If Vars.Project.Options.DDDieOnly = False Then
                                    DrawSBP(N)
                                    DrawWire(N, Vars.Pad(N).sbp.Edge)
                                End If
                        End Select
                    Next

                End If
                ' Resetting the start point makes each move apply only the step since the last
                ' event. Without it, the full offset from the drag start would be added again on
                ' every move.
                Vars.StartX = Vars.CurX
                Vars.StartY = Vars.CurY

                ' A drag skips the hover test and the rubber-band overlays and only records
                ' LastX/LastY.
                GoTo Replace_with_nothing
            End If
        End If

        ' Mode 4 shows the offset and straight-line length from the start point. For example, NX=3
        ' and NY=4 give L = 5.000. Because CurX is used, the die-origin shift does not change the
        ' result.
        If Vars.ZoomState = 4 Then
            NX = Vars.CurX - Vars.StartX
            NY = Vars.CurY - Vars.StartY
            NC = Math.Sqrt(NX ^ 2 + NY ^ 2)
            MS = "X = " & Format(NX, "0.000")
            MS = MS & "  Y = " & Format(NY, "0.000")
            MS = MS & "  L = " & Format(NC, "0.000")
            Stat.Items(2).Text = MS
            GoTo DidOne
        End If

        ' The hover test runs only in mode 0. For each pad it checks the die-pad rectangle first
        ' and then the stitch-pad square, and the first hit ends the loop.
        If Vars.ZoomState = 0 Then
            For I = 0 To UBound(Vars.Pad) - 1
                Tier = Vars.Pad(I).sbp.Tier
                ' A stitch pad's half-size is half the mean of its tier's PadH and PadW, scaled by
                ' 1/1000. For example, PadH=80 and PadW=60 give 70/2000 = 0.035. Tier -1
                ' (unassigned) sets it to 0, so Tiers is never indexed with -1.
                If Vars.Pad(I).sbp.Tier = -1 Then Hw = 0.0# Else Hw = (Vars.Project.Tiers(Tier).PadH + Vars.Project.Tiers(Tier).PadW) / 2 / 2000
                ' W and H are the die pad's half-width and half-height, so the rectangle is
                ' centred on cbp.CX/cbp.CY. The comparisons are strict, so a cursor exactly on an
                ' edge is not a hit.
                W = Vars.Pad(I).cbp.W / 2000
                H = Vars.Pad(I).cbp.H / 2000
                If Vars.CurX > (Vars.Pad(I).cbp.CX - W) Then
                    If Vars.CurX < (Vars.Pad(I).cbp.CX + W) Then
                        If Vars.CurY > (Vars.Pad(I).cbp.CY - H) Then
                            If Vars.CurY < (Vars.Pad(I).cbp.CY + H) Then
                                ' Only "P" and "G" have their own labels; any other type code,
                                ' including empty, is shown as Signal.
                                If Vars.Pad(I).cbp.Type = "P" Then
                                    Prty = "Power"
                                ElseIf Vars.Pad(I).cbp.Type = "G" Then
                                    Prty = "Ground"
                                Else
                                    Prty = "Signal"
                                End If

                                ' An unassigned pad shows empty parentheses where the PPin value
                                ' would be.
                                If Vars.Pad(I).sbp.Tier = -1 Then
                                    Stat.Items(2).Text = "Pad = " & Vars.Pad(I).cbp.Pin & " ( ) - " & Vars.Pad(I).cbp.Net & " - " & Prty
                                Else
                                    Stat.Items(2).Text = "Pad = " & Vars.Pad(I).cbp.Pin & " (" & Vars.Pad(I).cbp.PPin & ") - " & Vars.Pad(I).cbp.Net & " - " & Prty
                                End If

                                ' The open pad-property window follows the hovered pad, identified
                                ' by its index as a string.
                                Vars.MouseOverCBP = I
                                If PadProp.Visible = True Then PadProp.UpdateProp(I.ToString())
                                GoTo DidOne
                            End If
                        End If
                    End If
                End If
                ' Unassigned pads have no stitch pad to test, so only their die pad can be hit.
                If Vars.Pad(I).sbp.Tier = -1 Then GoTo SkipOne

                ' The stitch-pad position is stored scaled by 1000 and is treated as the square's
                ' centre.
                CX = Vars.Pad(I).sbp.X / 1000
                CY = Vars.Pad(I).sbp.Y / 1000
                If Vars.CurX > (CX - Hw) Then
                    If Vars.CurX < (CX + Hw) Then
                        If Vars.CurY > (CY - Hw) Then
                            If Vars.CurY < (CY + Hw) Then
                                If Vars.Pad(I).cbp.Type = "P" Then
                                    Prty = "Power"
                                ElseIf Vars.Pad(I).cbp.Type = "G" Then
                                    Prty = "Ground"
                                Else
                                    Prty = "Signal"
                                End If

                                If Vars.Pad(I).sbp.Tier = -1 Then
                                    Stat.Items(2).Text = "Pin = " & Vars.Pad(I).cbp.Pin & " ( ) - " & Vars.Pad(I).cbp.Net & " - " & Prty
                                Else
                                    Stat.Items(2).Text = "Pin = " & Vars.Pad(I).cbp.Pin & " (" & Vars.Pad(I).cbp.PPin & ") - " & Vars.Pad(I).cbp.Net & " - " & Prty
                                End If

                                Vars.MouseOverSBP = I
                                If PadProp.Visible = True Then PadProp.UpdateProp(I.ToString())
                                GoTo DidOne
                            End If
                        End If
                    End If
                End If
SkipOne:
            Next
            ' Reached only when no pad was hit, so the prompt is cleared.
            Stat.Items(2).Text = ""
        End If

' Rubber-band overlays: mode 4 draws the measuring line, and modes 2 and 7 draw a box plus its
' diagonal. Refresh erases the previous overlay first.
DidOne:
        If Vars.ZoomState = 4 Then
            DP.Refresh()
            DrawXorLine(whitePen, Vars.StartX, Vars.StartY, Vars.CurX, Vars.CurY)
        ElseIf Vars.ZoomState = 2 Or Vars.ZoomState = 7 Then
            DP.Refresh()
            DrawXorBox(whitePen, Vars.StartX, Vars.StartY, Vars.CurX, Vars.CurY)
            DrawXorLine(whitePen, Vars.StartX, Vars.StartY, Vars.CurX, Vars.CurY)
        End If

' Every path that gets past the project check records the last cursor position here.
Replace_with_nothing:
        Vars.LastX = Vars.CurX
        Vars.LastY = Vars.CurY

    End Sub

    Private Sub DoTiers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoTiers.Click
        DoDoTiers()
    End Sub

    ''' <summary>
    ''' Shows the tier window owned by this form, or raises it if it is already open. The command is
    ''' logged only when the window is newly shown.
    ''' </summary>
    Private Sub DoDoTiers()
        If TierProp.Visible = True Then
            TierProp.BringToFront()
        Else
            TierProp.Show(Me)
            CCP.LogCmd = True
            SaveToLog("TierProperties")
        End If

    End Sub

    Private Sub DoDieAtachPad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoDieAttach.Click
        DoDoDieAttacjPad()
    End Sub

    ''' <summary>
    ''' Shows or raises the attach window. Unlike the tier command, it logs on every call, even when
    ''' the window was already open.
    ''' </summary>
    Public Sub DoDoDieAttacjPad()
        If Attach.Visible = True Then
            Attach.BringToFront()
        Else
            Attach.Show(Me)
        End If

        CCP.LogCmd = True
        SaveToLog("AttachTool")

    End Sub

    ''' <summary>
    ''' Resets then re-enables all project-dependent commands. Because everything is disabled first,
    ''' an item is on only if a condition below turns it on. Called whenever a top menu is pressed,
    ''' so states match the project and files at that moment.
    ''' </summary>
    Public Sub UpdateMenus()
        Dim I As Integer, TF As Boolean

        TF = False
        ' TF becomes true if any of tiers 0 to 3 is active, and it gates tier assignment. Tiers
        ' must hold at least four entries.
        For I = 0 To 3    'Turn off tiers with no data
            If Vars.Project.Tiers(I).Active = True Then TF = True
        Next

        Do3DView.Enabled = False
        DoTiers.Enabled = False
        DoAssign.Enabled = False
        DoDieAttach.Enabled = False
        DoNew.Enabled = False
        DoSaveProjectAs.Enabled = False
        DoSaveProject.Enabled = False
        DoSavePinList.Enabled = False
        DoPadProp.Enabled = False
        DoProjectProp.Enabled = False
        RulerToolStripMenuItem.Enabled = False
        DoFanout.Enabled = False
        DoSelect.Enabled = False
        DoSaveLIQ.Enabled = False
        DoSaveWirelist.Enabled = False
        DoSaveWireBondFiles.Enabled = False
        DoExport.Enabled = False
        DoCBPSplitManager.Enabled = False
        DoStitchManager.Enabled = False
        DoDieExportToExcel.Enabled = False
        DoDieImportFromExcel.Enabled = False
        DoDieExportToWord.Enabled = False
        DoDieImportFromWord.Enabled = False
        DoViewEditAFile.Enabled = False
        DoSBPExportToExcel.Enabled = False
        DoSBPImportFromExcel.Enabled = False
        DoSBPExportSBPsToWord.Enabled = False
        DoSBPImportFromWord.Enabled = False
        ' Import is the one file command left enabled with no project loaded.
        DoImport.Enabled = True
        DoPageSetup.Enabled = False
        DoPrint.Enabled = False

        MTbCBPProp.Enabled = False
        MTbDieAttach.Enabled = False
        MTbDieProp.Enabled = False
        MTbFanout.Enabled = False
        MTbRuler.Enabled = False
        MTbSave.Enabled = False
        MTbPrint.Enabled = False
        MTbSelect.Enabled = False
        MTbTierAssignment.Enabled = False
        MTbTierProp.Enabled = False
        MTbSplit.Enabled = False
        MTbStitch.Enabled = False
        TB3DView.Enabled = False

        ' The per-die items are hidden on every call, so dies removed since the last call lose
        ' their items.
        DoSavePinList1.Visible = False          'turn off die and tier
        DoSavePinList2.Visible = False          'assignment menu items
        DoSavePinList3.Visible = False
        DoSavePinList4.Visible = False

        DoDie2Excel1.Visible = False
        DoDie2Excel2.Visible = False
        DoDie2Excel3.Visible = False
        DoDie2Excel4.Visible = False

        DoDie2Word1.Visible = False
        DoDie2Word2.Visible = False
        DoDie2Word3.Visible = False
        DoDie2Word4.Visible = False

        ' While a run is active, everything above stays disabled. Recent projects and the LIQ
        ' check are skipped, and UpdateRun alone sets the run controls.
        If Vars.Running = True Then
            UpdateRun()
            Exit Sub
        End If

        ' Per-die items appear only with more than one die, that is UBound above 1 given the
        ' unused last slot. Only the first four dies get items; further dies get none.
        If UBound(Vars.Project.Die) > 1 Then     'turn on die properties
            For I = 0 To UBound(Vars.Project.Die) - 1
                Select Case I
                    Case 0
                        DoSavePinList1.Visible = True
                        DoSavePinList1.Text = Vars.Project.Die(I).Component

                        DoDie2Excel1.Visible = True
                        DoDie2Excel1.Text = Vars.Project.Die(I).Component

                        DoDie2Word1.Visible = True
                        DoDie2Word1.Text = Vars.Project.Die(I).Component

                    Case 1
                        DoSavePinList2.Visible = True
                        DoSavePinList2.Text = Vars.Project.Die(I).Component

                        DoDie2Excel2.Visible = True
                        DoDie2Excel2.Text = Vars.Project.Die(I).Component

                        DoDie2Word2.Visible = True
                        DoDie2Word2.Text = Vars.Project.Die(I).Component

                    Case 2
                        DoSavePinList3.Visible = True
                        DoSavePinList3.Text = Vars.Project.Die(I).Component

                        DoDie2Excel3.Visible = True
                        DoDie2Excel3.Text = Vars.Project.Die(I).Component

                        DoDie2Word3.Visible = True
                        DoDie2Word3.Text = Vars.Project.Die(I).Component

                    Case 3
                        DoSavePinList4.Visible = True
                        DoSavePinList4.Text = Vars.Project.Die(I).Component

                        DoDie2Excel4.Visible = True
                        DoDie2Excel4.Text = Vars.Project.Die(I).Component

                        DoDie2Word4.Visible = True
                        DoDie2Word4.Text = Vars.Project.Die(I).Component

                End Select
            Next

        End If


        ' At least one die enables the project commands; pad-dependent items also need at least
        ' one pad.
        If UBound(Vars.Project.Die) > 0 Then
            Do3DView.Enabled = True
            DoTiers.Enabled = True
            If TF = True Then
                DoAssign.Enabled = True
                MTbTierAssignment.Enabled = True
            End If
            DoDieAttach.Enabled = True
            DoNew.Enabled = True
            DoSaveProjectAs.Enabled = True
            DoSaveProject.Enabled = True
            If UBound(Vars.Pad) > 0 Then
                DoSavePinList.Enabled = True
                DoPadProp.Enabled = True

            End If
            DoProjectProp.Enabled = True
            RulerToolStripMenuItem.Enabled = True
            DoFanout.Enabled = True
            DoSelect.Enabled = True
            DoSaveLIQ.Enabled = True
            DoSaveWirelist.Enabled = True
            DoSaveWireBondFiles.Enabled = True
            DoCBPSplitManager.Enabled = True
            DoStitchManager.Enabled = True

            ' The Excel and Word items depend on a file existing at the configured path, and
            ' File.Exists returns False for an empty path.
            If File.Exists(Vars.XPath.ExcelPath) Then
                DoDieExportToExcel.Enabled = True
                DoSBPExportToExcel.Enabled = True
                DoDieImportFromExcel.Enabled = True
                DoSBPImportFromExcel.Enabled = True
            End If
            If File.Exists(Vars.XPath.WordPath) Then
                DoDieExportToWord.Enabled = True
                DoSBPExportSBPsToWord.Enabled = True
                DoDieImportFromWord.Enabled = True
                DoSBPImportFromWord.Enabled = True
                DoViewEditAFile.Enabled = True
            End If
            ' Export is enabled only if at least one Excel or Word export was enabled above.
            If DoDieExportToExcel.Enabled = True Or DoDieExportToWord.Enabled = True Then
                DoExport.Enabled = True
                DoImport.Enabled = True
            End If
            DoPageSetup.Enabled = True
            DoPrint.Enabled = True
            MTbCBPProp.Enabled = True
            MTbDieAttach.Enabled = True
            MTbDieProp.Enabled = True
            MTbFanout.Enabled = True
            MTbRuler.Enabled = True
            MTbSave.Enabled = True
            MTbPrint.Enabled = True
            MTbSelect.Enabled = True
            MTbTierProp.Enabled = True
            MTbSplit.Enabled = True
            MTbStitch.Enabled = True
            TB3DView.Enabled = True
        End If

        ' Each recent-project item is made visible only when its slot has a name. Its tooltip
        ' shows the path only when tooltips are turned on in the options.
        DoProject1.Text = Vars.Project.Projects(0).Name
        If DoProject1.Text <> "" Then
            DoProject1.Visible = True
            If Vars.Project.Options.DDToolTips Then
                DoProject1.ToolTipText = Vars.Project.Projects(0).Path
            Else
                DoProject1.ToolTipText = ""
            End If
        End If

        DoProject2.Text = Vars.Project.Projects(1).Name
        If DoProject2.Text <> "" Then
            DoProject2.Visible = True
            If Vars.Project.Options.DDToolTips Then
                DoProject2.ToolTipText = Vars.Project.Projects(1).Path
            Else
                DoProject2.ToolTipText = ""
            End If
        End If

        DoProject3.Text = Vars.Project.Projects(2).Name
        If DoProject3.Text <> "" Then
            DoProject3.Visible = True
            If Vars.Project.Options.DDToolTips Then
                DoProject3.ToolTipText = Vars.Project.Projects(2).Path
            Else
                DoProject3.ToolTipText = ""
            End If
        End If

        DoProject4.Text = Vars.Project.Projects(3).Name
        If DoProject4.Text <> "" Then
            DoProject4.Visible = True
            If Vars.Project.Options.DDToolTips Then
                DoProject4.ToolTipText = Vars.Project.Projects(3).Path
            Else
                DoProject4.ToolTipText = ""
            End If
        End If

        CheckForPRELIQFile()

        UpdateRun()

    End Sub

    ''' <summary>
    ''' Reads the stored LIQ path with GetSetting, which returns "" if the value is absent. The
    ''' import item is enabled only when that path is set and the file exists.
    ''' </summary>
    Private Sub CheckForPRELIQFile()

        Dim LIQPath As String = GetSetting("PadRingExplorer", "Data", "LIQFilePath", "")
        If LIQPath = "" Then
            DoImportPadRingExplorerLIQ.Enabled = False
        Else
            If File.Exists(LIQPath) = True Then
                DoImportPadRingExplorerLIQ.Enabled = True
            Else
                DoImportPadRingExplorerLIQ.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' A running state disables the top menus and New/Open and enables Pause and Stop. Step depends
    ''' only on Pause, separately from Running.
    ''' </summary>
    Public Sub UpdateRun()
        If Vars.Running Then
            MTbRun.Enabled = False
            MTbPause.Enabled = True
            MTbStop.Enabled = True
            DoFiles.Enabled = False
            DoOptions.Enabled = False
            DoProperties.Enabled = False
            DoTools.Enabled = False
            DoHelp.Enabled = False
            MTbNew.Enabled = False
            MTbOpen.Enabled = False
        Else
            MTbRun.Enabled = True
            MTbPause.Enabled = False
            MTbStop.Enabled = False
            DoFiles.Enabled = True
            DoOptions.Enabled = True
            DoProperties.Enabled = True
            DoTools.Enabled = True
            DoHelp.Enabled = True
            MTbNew.Enabled = True
            MTbOpen.Enabled = True
        End If

        If Vars.Pause Then
            MTbStep.Enabled = True
        Else
            MTbStep.Enabled = False
        End If
    End Sub

    Private Sub DoAssign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoAssign.Click
        DoDoAssign()

    End Sub

    ''' <summary>
    ''' Shows or raises the assignment window, then logs the command every time.
    ''' </summary>
    Public Sub DoDoAssign()

        If Assign.Visible = True Then
            Assign.BringToFront()
        Else
            Assign.Show(Me)
        End If

        CCP.LogCmd = True
        SaveToLog("AssignTool")
    End Sub

    ''' <summary>
    ''' LogCmd is raised before each zoom or pan call, and focus returns to the Cmd box afterwards
    ''' so typing goes to the command line.
    ''' </summary>
    Private Sub NavZin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavZin.Click
        CCP.LogCmd = True
        Zin()
        Cmd.Focus()
    End Sub

    Private Sub NavZout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavZout.Click
        CCP.LogCmd = True
        Zout()
        Cmd.Focus()
    End Sub

    Private Sub NavUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavUp.Click
        CCP.LogCmd = True
        PanUp()
        Cmd.Focus()
    End Sub

    Private Sub NavLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavLeft.Click
        CCP.LogCmd = True
        PanLeft()
        Cmd.Focus()
    End Sub

    Private Sub NavZall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavZall.Click
        CCP.LogCmd = True
        Zall()
        Cmd.Focus()
    End Sub

    Private Sub NavRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavRight.Click
        CCP.LogCmd = True
        PanRight()
        Cmd.Focus()
    End Sub

    ''' <summary>
    ''' Toggles window zoom. Entering it saves the current mode in ZS. Leaving mode 1 or 2 returns
    ''' to 0, but a saved measuring mode (3 or 4) is restored with the cross cursor. For example:
    ''' measuring (3), click, mode 1; click again, mode 3.
    ''' </summary>
    Private Sub NavWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavWindow.Click
        If Vars.ZoomState <> 1 And Vars.ZoomState <> 2 Then Vars.ZS = Vars.ZoomState
        If Vars.ZoomState = 1 Or Vars.ZoomState = 2 Then
            Vars.ZoomState = 0
            DP.Cursor = Cursors.Default

            NavWindow.Image = IL1.Images.Item("Zwindow")
            If Vars.ZS = 3 Or Vars.ZS = 4 Then     'Restore to original after measue
                Vars.ZoomState = Vars.ZS
                Vars.ZS = 0
                DP.Cursor = Cursors.Cross
            End If

        Else
            ' Edit mode is cleared on entry. The pan icon is reset because pan and window zoom are
            ' exclusive modes.
            Functions.ClearEditMode()
            Vars.ZoomState = 1
            DP.Cursor = Cursors.Cross
            NavWindow.Image = IL1.Images.Item("ZwindowActive")
            NavPan.Image = IL1.Images.Item("Pan")
        End If
        Cmd.Focus()
    End Sub

    Private Sub NavDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavDown.Click
        CCP.LogCmd = True
        PanDown()
        Cmd.Focus()
    End Sub

    Private Sub RulerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RulerToolStripMenuItem.Click
        Measure()
    End Sub

    ''' <summary>
    ''' Escape runs first so any active mode is cleared before measuring starts in mode 3; mode 4 is
    ''' handled in DP_MouseMove.
    ''' </summary>
    Private Sub Measure()

        Escape()
        Vars.ZoomState = 3
        MTbRuler.CheckState = CheckState.Checked
        MTbRuler.Image = IL1.Images.Item("RULERActive")
        NavPan.Image = IL1.Images.Item("Pan")
        DP.Cursor = Cursors.Cross
        CCP.LogCmd = True
        SaveToLog("Measure")


    End Sub

    ''' <summary>
    ''' Cancel returns without saving. LogAsComment is cleared before SaveProject writes the file,
    ''' and the dialog opens in the application folder.
    ''' </summary>
    Public Sub SaveProjectAs()
        With Fsave
            .DefaultExt = "prj"
            .FileName = "*.prj"
            .Filter = "Project|*.prj|All files|*.*"
            .Title = "Save Project"
            .InitialDirectory = App_Path()
            If .ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
            Vars.LogAsComment = False

            Functions.SaveProject(.FileName)
        End With
    End Sub

    Private Sub DoFanout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoFanout.Click
        DoDoFanout()
    End Sub

    Public Sub DoDoFanout()

        If FanOut.Visible = True Then
            FanOut.BringToFront()
        Else
            FanOut.Show(Me)
        End If

        CCP.LogCmd = True
        SaveToLog("FanoutTool")

    End Sub

#End Region

#Region " General Stuff"

    ''' <summary>
    ''' Each top menu refreshes item states on mouse-down, before its list opens.
    ''' </summary>
    Private Sub DoFiles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoFiles.MouseDown
        UpdateMenus()
    End Sub

    Private Sub DoProperties_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoProperties.MouseDown
        UpdateMenus()
    End Sub

    Private Sub DoTools_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoTools.MouseDown
        UpdateMenus()
    End Sub

    Private Sub DoOptions_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DoOptions.MouseDown
        UpdateMenus()
    End Sub

    ''' <summary>
    ''' Each recent-project item loads the path from its own slot in Projects.
    ''' </summary>
    Private Sub DoProject1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoProject1.Click
        LoadProject(Vars.Project.Projects(0).Path)
    End Sub

    Private Sub DoProject2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoProject2.Click
        LoadProject(Vars.Project.Projects(1).Path)
    End Sub

    Private Sub DoProject3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoProject3.Click
        LoadProject(Vars.Project.Projects(2).Path)
    End Sub

    Private Sub DoProject4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DoProject4.Click
        LoadProject(Vars.Project.Projects(3).Path)
    End Sub

    ''' <summary>
    ''' Rebuilds the World overview thumbnail. A zero canvas width hides it, moves FL up, disables
    ''' Nav, and avoids the division below.
    ''' </summary>
    Public Sub UpdateWorld()
        Dim LR As Single = 0.0#
        Dim pfH, pfW As Single, DPR As Single, FRR As Single
        ClearEditMode()

        If Vars.CanvasW = 0.0# Then
            World.Visible = False
            FL.Top = World.Top
            Nav.Enabled = False
        Else
            If World.Visible = False Then World.Visible = True
            LR = (Vars.CanvasH / Vars.CanvasW)
            ' World's height is set to the canvas aspect ratio, so World_MouseMove can use one
            ' scale for both axes.
            World.Height = World.Width * LR      'adjust World height to aspect ratio 
            DPR = DP.Width / DP.Height
            FRR = World.Width / World.Height
            ' The scale matches heights when DP is relatively wider, otherwise widths, so the
            ' thumbnail fills World in both directions. For example, DP 800x400 and World 200x150
            ' give WorldSF=0.375 and a 300x150 image.
            If DPR > FRR Then
                Vars.WorldSF = World.Height / DP.Height
            Else
                Vars.WorldSF = World.Width / DP.Width
            End If
            pfW = DP.Width * Vars.WorldSF : pfH = DP.Height * Vars.WorldSF
            World.Image = ResizeBitmap(DP.Image, pfW, pfH)
            ' FL sits 3 pixels below the thumbnail.
            FL.Top = World.Top + World.Height + 3
            Nav.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Pans the main view to the point last tracked over World. With the DP_MouseMove formula, the
    ''' centre pixel then maps to (-Xoff, Yoff) = (WorldX, WorldY). The pan is logged, then a
    ''' snapshot is taken.
    ''' </summary>
    Private Sub World_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles World.MouseDown
        Vars.Xoff = -Vars.WorldX
        Vars.Yoff = Vars.WorldY
        CCP.LogCmd = True
        CCP.SaveToLog("Pan=(" & Functions.S2S(-Vars.Xoff) & ":" & Functions.S2S(Vars.Yoff) & ")")
        TakeSnapshot(True)
    End Sub

    ''' <summary>
    ''' XScale is canvas units per World pixel; yc holds half the width and xc half the height in
    ''' those units, so the thumbnail centre is 0,0. For example, CanvasW=20 on a 200x100 World
    ''' gives 0.1, and pixel (150,20) maps to (5, 3).
    ''' </summary>
    Private Sub World_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles World.MouseMove
        Dim XScale As Single = Vars.CanvasW / World.Width
        Dim xc, yc As Single
        yc = World.Width * XScale / 2
        xc = World.Height * XScale / 2

        Vars.WorldX = e.X * XScale - yc           'Convert screen X,Y to World corrdinates
        Vars.WorldY = xc - e.Y * XScale           'Convert screen X,Y to World corrdinates


    End Sub

    ''' <summary>
    ''' Toggles pan mode 5 in the same way as window zoom: entering saves the mode in ZS and resets
    ''' the window icon; leaving returns to 0 or restores a saved measuring mode 3 or 4.
    ''' </summary>
    Private Sub NavPan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NavPan.Click
        If Vars.ZoomState <> 5 Then Vars.ZS = Vars.ZoomState
        If Vars.ZoomState = 5 Then
            Vars.ZoomState = 0
            DP.Cursor = Cursors.Default
            NavPan.Image = IL1.Images.Item("Pan")
            If Vars.ZS = 3 Or Vars.ZS = 4 Then
                Vars.ZoomState = Vars.ZS
                Vars.ZS = 0
                DP.Cursor = Cursors.Cross
            End If
        Else
            Vars.ZoomState = 5
            DP.Cursor = Cursors.Hand
            NavPan.Image = IL1.Images.Item("PanActive")
            NavWindow.Image = IL1.Images.Item("Zwindow")

        End If
        Cmd.Focus()
    End Sub

#End Region

End Class
