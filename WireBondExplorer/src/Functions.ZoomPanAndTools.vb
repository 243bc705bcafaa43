' Zoom, pan and fit-to-window commands for the drawing pane, plus routines that keep the toolbars,
' menus, project-name labels and tool tips in step with the project options and the current edit
' state. The view commands all work on shared module state: the zoom factor ZF, the offsets Xoff
' and Yoff, and ZoomState, which is stashed in ZS around each call to ClearEditMode. Each view
' command finishes with TakeSnapshot(True). ClearEditMode always ends by calling UpdateTools, so
' any reset of the edit or zoom state also refreshes the toolbar and menu images.
Option Strict Off
Option Explicit On

Partial Module Functions

    ''' <summary>
    ''' Halves ZF. ClearEditMode resets ZoomState to 0, so the state is first saved in ZS. It is
    ''' restored only when it was 3 or 4, with a cross cursor. In every other case it stays 0 and
    ''' the cursor captured on entry is put back.
    ''' </summary>
    Public Sub Zout()
        Dim tCursor As Cursor = Main.DP.Cursor
        ZS = ZoomState
        SaveToLog("Zout")
        ClearEditMode()
        ZF = ZF / 2
        If ZS = 3 Or ZS = 4 Then
            ZoomState = ZS
            ZS = 0
            tCursor = Cursors.Cross
        End If
        TakeSnapshot(True)
        Main.DP.Cursor = tCursor
    End Sub

    ''' <summary>
    ''' Each pan step is a quarter of the pane divided by ZF, so it is always a quarter of the
    ''' visible area in world units. For example, an 800-pixel-wide pane at ZF 2 moves Xoff by 100.
    ''' PanRight and PanLeft move Xoff in opposite directions, as do PanDown and PanUp for Yoff.
    ''' </summary>
    Public Sub PanRight()
        Dim tCursor As Cursor = Main.DP.Cursor
        Xoff -= (Main.DP.Width / 4) / ZF
        TakeSnapshot(True)
        Main.DP.Cursor = tCursor
        SaveToLog("PanRight")
    End Sub

    Public Sub PanLeft()
        Dim tCursor As Cursor = Main.DP.Cursor
        Xoff += (Main.DP.Width / 4) / ZF
        TakeSnapshot(True)
        Main.DP.Cursor = tCursor
        SaveToLog("PanLeft")
    End Sub

    Public Sub PanUp()
        Dim tCursor As Cursor = Main.DP.Cursor
        Yoff += (Main.DP.Height / 4) / ZF
        TakeSnapshot(True)
        Main.DP.Cursor = tCursor
        SaveToLog("PanUp")
    End Sub

    Public Sub PanDown()
        Dim tCursor As Cursor = Main.DP.Cursor
        Yoff -= (Main.DP.Height / 4) / ZF
        TakeSnapshot(True)
        Main.DP.Cursor = tCursor
        SaveToLog("PanDown")
    End Sub

    ''' <summary>
    ''' Resets the zoom and offsets, then picks the ZF that fits the die, plus tiers and pad labels
    ''' when shown, inside the pane. Any runtime error only puts back the default cursor, and the
    ''' view may be left part-way changed.
    ''' </summary>
    Public Sub Zall()
        On Error GoTo eh
        ' When Project.Die has an upper bound of 0, the view is only redrawn and no fit is
        ' calculated.
        If UBound(Project.Die) = 0 Then
            TakeSnapshot(True)
            Main.UpdateWorld()
            Exit Sub
        End If

        Dim tCursor As Cursor = Main.DP.Cursor
        ZS = ZoomState
        SaveToLog("Zall")
        ClearEditMode()
        Dim CanvasRatio As Single
        Dim PaneRatio As Single
        Dim PadTextLen As Single
        Dim PadText As String = ""
        ZF = 1
        Xoff = 0
        Yoff = 0
        ' Die sizes are divided by 1000, plus a margin of 10. A 5000 by 3000 die gives a canvas of
        ' 15 by 13.
        CanvasH = Project.Die(0).H / 1000 + 10
        CanvasW = Project.Die(0).W / 1000 + 10

        'If DieOnly view then calculate zoom to Die Only
        If Project.Options.DDDieOnly Then
        Else
            ' Each active tier overwrites CanvasH and CanvasW rather than adding to them, so the
            ' last active tier in index order sets the size. Tier terms are divided by 500, which
            ' is double the die's /1000 scale. For example, die H 5000 with Dist 1000, Bulge 500
            ' and PadH 250 gives 5 + (2 + 1 + 0.5 + 10) = 18.5, or 19.5 when Shape is False.
            For n As Integer = 0 To 3
                If Project.Tiers(n).Active Then
                    CanvasH = (Project.Die(0).H / 1000) + ((Project.Tiers(n).Dist / 500) + (Project.Tiers(n).Bulge / 500) + (Project.Tiers(n).PadH / 500) + 10)
                    CanvasW = (Project.Die(0).W / 1000) + ((Project.Tiers(n).Dist / 500) + (Project.Tiers(n).Bulge / 500) + (Project.Tiers(n).PadH / 500) + 10)
                    If Project.Tiers(n).Shape = False Then
                        CanvasH = CanvasH + (Project.Tiers(n).Bulge / 500)
                        CanvasW = CanvasW + (Project.Tiers(n).Bulge / 500)
                    End If
                End If
            Next n
            If Project.Options.DDPadTxt Then
                Dim myFontSize As Single
                ' ZF was set to 1 above, so the font is always measured at twice FontHeight here,
                ' whatever the previous zoom was.
                myFontSize = FontHeight * ZF
                MyFont = New System.Drawing.Font("Times New Roman", myFontSize * 2)
                ' Measures a sample label built from UBound(Pad) - 1 as a width allowance. Twice
                ' that width is added to both canvas dimensions.
                PadText = "(" & UBound(Pad) - 1 & ")   " & UBound(Pad) - 1
                Dim Size1 As SizeF
                Size1 = myGraphics.MeasureString(PadText, MyFont)
                PadTextLen = Size1.Width * 2
                MyFont.Dispose()

                CanvasW = CanvasW + PadTextLen
                CanvasH = CanvasH + PadTextLen
            End If
        End If

        PaneRatio = (Main.DP.Width) / (Main.DP.Height)
        CanvasRatio = CanvasW / CanvasH

        ' Fits the limiting dimension. With an 800x600 pane (ratio 1.33) and a 20x10 canvas (ratio
        ' 2), width limits, giving PicW 800, PicH 400 and ZF 40. With a 10x10 canvas, height
        ' limits, giving PicH 600, PicW 600 and ZF 60.
        If PaneRatio >= CanvasRatio Then
            PicH = Main.DP.Height
            PicW = PicH * CanvasRatio
            ZF = PicH / CanvasH
        Else
            PicW = Main.DP.Width
            PicH = PicW / CanvasRatio
            ZF = PicW / CanvasW
        End If
        Xoff = 0
        Yoff = 0
        TakeSnapshot(True)
        Main.UpdateWorld()
        Main.DP.Cursor = tCursor

        ' Same restore of a saved zoom state 3 or 4 as in Zout. It is done after the redraw so
        ' that the cross cursor replaces the one restored just above.
        If ZS = 3 Or ZS = 4 Then
            ZoomState = ZS
            ZS = 0
            Main.DP.Cursor = Cursors.Cross
        End If
        Exit Sub
eh:     Main.DP.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Clears the S flag on each pad's cbp, sbp and wire and on each stitch, then turns off every
    ''' select mode. The loops stop at UBound - 1, so the last array slot is never touched.
    ''' SelectList itself is not emptied here.
    ''' </summary>
    Public Sub ClearSelected()
        Dim nPad As Integer
        For nPad = 0 To UBound(Pad) - 1
            Pad(nPad).cbp.S = False
            Pad(nPad).sbp.S = False
            Pad(nPad).wire.S = False
        Next nPad

        For nPad = 0 To UBound(Stitch) - 1
            Stitch(nPad).S = False
        Next
        CBPSelectMode = False
        SBPSelectMode = False
        WireSelectMode = False
        StitchSelectMode = False
        DieSelectMode = False
    End Sub

    ''' <summary>
    ''' Returns to plain viewing with no edit mode, zoom state 0 and the default cursor. It then
    ''' refreshes the tools so the toolbar images drop their active state.
    ''' </summary>
    Public Sub ClearEditMode()
        EditMode = ""
        ZoomState = 0
        Main.DP.Cursor = Cursors.Default
        UpdateTools()
    End Sub

    ''' <summary>
    ''' Places FL 3 pixels below World when World is visible, or at World's top otherwise. It then
    ''' shows FL1 to FL4 only for the first four project slots whose Name is not empty.
    ''' </summary>
    Public Sub UpdateFL()
        With Main
            If .World.Visible Then
                .FL.Top = .World.Top + .World.Height + 3
            Else
                .FL.Top = .World.Top
            End If

            If Project.Projects(0).Name <> "" Then
                .FL1.Text = Project.Projects(0).Name
                .FL1.Visible = True
            Else
                .FL1.Visible = False
            End If

            If Project.Projects(1).Name <> "" Then
                .FL2.Text = Project.Projects(1).Name
                .FL2.Visible = True
            Else
                .FL2.Visible = False
            End If

            If Project.Projects(2).Name <> "" Then
                .FL3.Text = Project.Projects(2).Name
                .FL3.Visible = True
            Else
                .FL3.Visible = False
            End If

            If Project.Projects(3).Name <> "" Then
                .FL4.Text = Project.Projects(3).Name
                .FL4.Visible = True
            Else
                .FL4.Visible = False
            End If
        End With
    End Sub

#Region " Tools & Menus "

    ''' <summary>
    ''' Each option is mirrored to its toolbar button (Tb) and menu item (Do), with the matching
    ''' active or inactive image. When the option's Change flag is set, the new value is logged and
    ''' the flag cleared, so each change is logged once however often this runs.
    ''' </summary>
    Public Sub UpdateTools()
        With Main
            .TbFillPads.Checked = Project.Options.DDFill
            .DoFillPads.Checked = Project.Options.DDFill
            If .TbFillPads.CheckState = CheckState.Checked Then
                .TbFillPads.Image = .IL1.Images.Item("ColorsActive")
                .DoFillPads.Image = .IL1.Images.Item("ColorsActive")
            Else
                .TbFillPads.Image = .IL1.Images.Item("Colors")
                .DoFillPads.Image = .IL1.Images.Item("Colors")
            End If
            If Project.Options.DDFillChange Then
                SaveToLog("FillPads=" & Project.Options.DDFill)
                Project.Options.DDFillChange = False
            End If

            .DoPadText.Checked = Project.Options.DDPadTxt
            .TbPadText.Checked = Project.Options.DDPadTxt
            If .TbPadText.CheckState = CheckState.Checked Then
                .TbPadText.Image = .IL1.Images.Item("PadTextActive")
                .DoPadText.Image = .IL1.Images.Item("PadTextActive")
            Else
                .TbPadText.Image = .IL1.Images.Item("PadText")
                .DoPadText.Image = .IL1.Images.Item("PadText")
            End If
            If Project.Options.DDPadTxtChange Then
                SaveToLog("PadText=" & Project.Options.DDPadTxt)
                Project.Options.DDPadTxtChange = False
            End If

            .DoWires.Checked = Project.Options.DDWires
            .TbWires.Checked = Project.Options.DDWires
            If .TbWires.CheckState = CheckState.Checked Then
                .TbWires.Image = .IL1.Images.Item("WiresActive")
                .DoWires.Image = .IL1.Images.Item("WiresActive")
            Else
                .TbWires.Image = .IL1.Images.Item("Wires")
                .DoWires.Image = .IL1.Images.Item("Wires")
            End If
            If Project.Options.DDWiresChange Then
                SaveToLog("Wires=" & Project.Options.DDWires)
                Project.Options.DDWiresChange = False
            End If

            .DoDieAttachPad.Checked = Project.Options.DDDieAttach
            .TbDieAttachPad.Checked = Project.Options.DDDieAttach
            If .TbDieAttachPad.CheckState = CheckState.Checked Then
                .TbDieAttachPad.Image = .IL1.Images.Item("DieAttachActive")
                .DoDieAttachPad.Image = .IL1.Images.Item("DieAttachActive")
            Else
                .TbDieAttachPad.Image = .IL1.Images.Item("DieAttach")
                .DoDieAttachPad.Image = .IL1.Images.Item("DieAttach")
            End If
            If Project.Options.DDDieAttachChange Then
                SaveToLog("DieAttach=" & Project.Options.DDDieAttach)
                Project.Options.DDDieAttachChange = False
            End If

            .DoDieOnly.Checked = Project.Options.DDDieOnly
            .TbDieOnly.Checked = Project.Options.DDDieOnly
            If .TbDieOnly.CheckState = CheckState.Checked Then
                .TbDieOnly.Image = .IL1.Images.Item("DieOnlyActive")
                .DoDieOnly.Image = .IL1.Images.Item("DieOnlyActive")
            Else
                .TbDieOnly.Image = .IL1.Images.Item("DieOnly")
                .DoDieOnly.Image = .IL1.Images.Item("DieOnly")
            End If
            If Project.Options.DDDieOnlyChange Then
                SaveToLog("DieOnly=" & Project.Options.DDDieOnly)
                Project.Options.DDDieOnlyChange = False
            End If

            .DoDieOriginCenter.Checked = Project.Options.DDDieOrigin
            .TbDieOriginCenter.Checked = Project.Options.DDDieOrigin
            If .TbDieOriginCenter.CheckState = CheckState.Checked Then
                .TbDieOriginCenter.Image = .IL1.Images.Item("DieOriginActive")
                .DoDieOriginCenter.Image = .IL1.Images.Item("DieOriginActive")
            Else
                .TbDieOriginCenter.Image = .IL1.Images.Item("DieOrigin")
                .DoDieOriginCenter.Image = .IL1.Images.Item("DieOrigin")
            End If
            If Project.Options.DDDieOriginChange Then
                If Project.Options.DDDieOrigin Then
                    SaveToLog("DieOrigin=Center")
                Else
                    SaveToLog("DieOrigin=LLC")
                End If
                Project.Options.DDDieOriginChange = False
            End If

            .DoMouseWheel.Checked = Project.Options.DDMouseWheel
            .TbMouseWheel.Checked = Project.Options.DDMouseWheel
            If .TbMouseWheel.CheckState = CheckState.Checked Then
                .TbMouseWheel.Image = .IL1.Images.Item("MouseWheelActive")
                .DoMouseWheel.Image = .IL1.Images.Item("MouseWheelActive")
            Else
                .TbMouseWheel.Image = .IL1.Images.Item("MouseWheel")
                .DoMouseWheel.Image = .IL1.Images.Item("MouseWheel")
            End If
            ' The mouse-wheel setting is passed to VLIQ on every call, not only when it has
            ' changed.
            .VLIQ.RunKmd("DVMouseWheel=" & Project.Options.DDMouseWheel)
            If Project.Options.DDMouseWheelChange Then
                If Project.Options.DDMouseWheel Then
                    SaveToLog("MouseWheel=True")
                Else
                    SaveToLog("MouseWheel=False")
                End If
                Project.Options.DDMouseWheelChange = False
            End If
            .DoSound.Checked = Project.Options.DDSound
            .TbSound.Checked = Project.Options.DDSound
            If .TbSound.CheckState = CheckState.Checked Then
                .TbSound.Image = .IL1.Images.Item("NOTEActive")
                .DoSound.Image = .IL1.Images.Item("NOTEActive")
            Else
                .TbSound.Image = .IL1.Images.Item("NOTE")
                .DoSound.Image = .IL1.Images.Item("NOTE")
            End If
            If Project.Options.DDSoundChange Then
                SaveToLog("Sound=" & Project.Options.DDSound)
                Project.Options.DDSoundChange = False
            End If

            .DoToolTips.Checked = Project.Options.DDToolTips
            .TbToolTips.Checked = Project.Options.DDToolTips
            If .TbToolTips.CheckState = CheckState.Checked Then
                .TbToolTips.Image = .IL1.Images.Item("ToolTipsActive")
                .DoToolTips.Image = .IL1.Images.Item("ToolTipsActive")
            Else
                .TbToolTips.Image = .IL1.Images.Item("ToolTips")
                .DoToolTips.Image = .IL1.Images.Item("ToolTips")
            End If
            If Project.Options.DDToolTipsChange Then
                SaveToLog("ToolTips=" & Project.Options.DDToolTips)
                Project.Options.DDToolTipsChange = False
            End If
            LogCmd = False

            ' Every edit tool is reset to unchecked with its inactive image and hidden. The later
            ' steps then show and enable only what the current die, selection and EditMode allow.
            .TbMove.Checked = False
            .TbMove2Tier.Checked = False
            .TbDie2Excel.Checked = False

            .TbMove.Image = .IL1.Images.Item("Move")
            .TbMove2Tier.Image = .IL1.Images.Item("Move2Tier")
            .TbDie2Excel.Image = .IL1.Images.Item("XL")

            .TbTier1.Visible = False
            .TbTier2.Visible = False
            .TbTier3.Visible = False
            .TbTier4.Visible = False
            .TbMove.Visible = False
            .TbMove2Tier.Visible = False
            .TbDelete.Visible = False
            .TbDie2Excel.Visible = False
            .TbAll.Visible = False
            .TbSelected.Visible = False

            ' When Project.Die has an upper bound of 0, all edit tools stay hidden and the zoom
            ' and pan images below are not refreshed.
            If UBound(Project.Die) = 0 Then
                Exit Sub
            End If

            .TbMove.Visible = True
            .TbDelete.Visible = True

            ' Die2Excel is offered in die-only view and Move2Tier otherwise, so these two are
            ' never visible together.
            If Project.Options.DDDieOnly Then
                .TbDie2Excel.Visible = True
            Else
                .TbMove2Tier.Visible = True
            End If

            ' The checks run in order, so if several select modes are set, the later ones (wire,
            ' then stitch) decide Move and Move2Tier. When the list is not empty but no mode is
            ' set, the Enabled states are left unchanged from before.
            If UBound(SelectList) = 0 Then
                .TbMove.Enabled = False
                .TbMove2Tier.Enabled = False
                .TbDelete.Enabled = False
            Else
                If CBPSelectMode Then
                    .TbMove.Enabled = True
                    .TbMove2Tier.Enabled = False
                    .TbDelete.Enabled = True
                End If
                If SBPSelectMode Then
                    .TbMove.Enabled = True
                    .TbMove2Tier.Enabled = True
                    .TbDelete.Enabled = True
                End If
                If WireSelectMode Then
                    .TbMove.Enabled = False
                    .TbMove2Tier.Enabled = False
                    .TbDelete.Enabled = True
                End If
                If StitchSelectMode Then
                    .TbMove.Enabled = False
                    .TbMove2Tier.Enabled = False
                    .TbDelete.Enabled = True
                End If
            End If

            ' Only the tool matching EditMode is shown as active. Move2Tier also reveals the four
            ' tier targets. Die2Excel reveals All, and reveals Selected only when something is
            ' selected.
            Select Case EditMode
                Case "MOVE"
                    .TbMove.Checked = True
                    .TbMove.Image = .IL1.Images.Item("MoveActive")
                Case "Move2Tier"
                    .TbMove2Tier.Checked = True
                    .TbMove2Tier.Image = .IL1.Images.Item("Move2TierActive")
                    .TbTier1.Visible = True
                    .TbTier2.Visible = True
                    .TbTier3.Visible = True
                    .TbTier4.Visible = True
                Case "Die2Excel"
                    .TbDie2Excel.Checked = True
                    .TbDie2Excel.Image = .IL1.Images.Item("XLActive")
                    .TbAll.Visible = True
                    If UBound(SelectList) > 0 Then .TbSelected.Visible = True
            End Select

            ' ZoomState 1 or 2 marks the window-zoom button active, and 5 marks the pan button
            ' active. Other states, including 3 and 4, show neither as active.
            If ZoomState = 1 Or ZoomState = 2 Then
                .NavWindow.Image = .IL1.Images("ZWindowActive")
            Else
                .NavWindow.Image = .IL1.Images("ZWindow")
            End If

            If ZoomState = 5 Then
                .NavPan.Image = .IL1.Images("PanActive")
            Else
                .NavPan.Image = .IL1.Images("Pan")
            End If
        End With
    End Sub

    ''' <summary>
    ''' Applies the DDToolTips option in one pass to the main tool strips and to the TTip component
    ''' of each listed form, with View3D handled through its own SetTT. A form added later needs a
    ''' line here to follow the setting.
    ''' </summary>
    Public Sub LoadToolTips()
        Dim active As Boolean = False
        If Project.Options.DDToolTips Then
            active = True
        End If
        With Main
            .TsOptions.ShowItemToolTips = active
            .ToolStrip2.ShowItemToolTips = active
            .ToolStrip3.ShowItemToolTips = active
            .MainTools.ShowItemToolTips = active
            .TTip.Active = active
        End With
        With Assign
            .TTip.Active = active
        End With
        With Attach
            .TTip.Active = active
        End With
        With Defaults
            .TTip.Active = active
        End With
        With FanOut
            .TTip.Active = active
        End With
        With PadProp
            .TTip.Active = active
        End With
        With ProjectProp
            .TTip.Active = active
        End With
        With Sel
            .TTip.Active = active
        End With
        With TierProp
            .TTip.Active = active
        End With
        With Split
            .TTip.Active = active
        End With
        With Stitches
            .TTip.Active = active
        End With
        View3D.SetTT(active)
    End Sub
    ''' <summary>
    ''' Loads the tool tip text into each form's controls through that form's own loader. Whether
    ''' the tips are shown is controlled separately by LoadToolTips.
    ''' </summary>
    Public Sub LoadToolTipToControls()
        LoadMainToolTips()
        LoadAttachToolTips()
        LoadAssignToolTips()
        LoadDefaultToolTips()
        LoadFanOutToolTips()
        LoadPadPropToolTips()
        LoadProjectPropToolTips()
        LoadSelToolTips()
        LoadTierPropToolTips()
        LoadSplitToolTips()
        LoadStitchToolTips()

        Load3DToolTips()
    End Sub

#End Region

End Module
