''' <summary>
''' A dialog that edits the die attach settings held in Project.Attach: the fill style (Solid, Hatch
''' or None), the hatch rows, columns and width, the margin, the inner ring attach mode, and the
''' ring width, count and point style. Load copies Project.Attach into the controls, showing widths
''' and the margin divided by 1000 with three decimals, and UpdateValues converts the control text
''' back through CVI and CVL. Each user change to a radio button or text box is written through
''' SaveToLog, always after setting LogCmd to True. Text boxes are logged only when their text
''' differs from InValue, which is captured on GotFocus. UpdateEnable turns controls on or off from
''' the chosen style, the ring mode and ThereAreTiers, and UpdatePic picks the preview image from
''' IL. OK logs, sets AttachCloseLogged, stores the values and closes, so the Disposed handler
''' writes AttachCancel only for other ways of closing.
''' </summary>
Public Class Attach
    ''' <summary>
    ''' Holds the text a box had when it gained focus, so its LostFocus handler can tell whether the
    ''' user edited it. One field is shared by all six text boxes; this works because each GotFocus
    ''' overwrites it before that box's own LostFocus reads it.
    ''' </summary>
    Dim InValue As String
    Private Sub Attach_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Sets the shared Zorder value to this form's name each time the form is activated.
        Zorder = "Attach"
    End Sub

    Private Sub Attach_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' AttachCloseLogged is True only when OK ran, and OK has already logged AttachOK. Any
        ' other close, such as Cancel or the window's close box, reaches this branch and logs
        ' AttachCancel.
        If AttachCloseLogged = False Then
            LogCmd = True
            SaveToLog("AttachCancel")
            ClearCmdLine()
            AttachCloseLogged = False
        End If
    End Sub

    Private Sub Attach_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is restored first so that the bounds saved below are those of the normal
        ' window, not of the minimized one.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        ' All four bounds are saved, but Load restores only Top and Left, so the form reopens at
        ' its last position with its designed size.
        AttachPropLoc.Top = Me.Top
        AttachPropLoc.Left = Me.Left
        AttachPropLoc.Height = Me.Height
        AttachPropLoc.Width = Me.Width
    End Sub

    Private Sub Attach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the Enter key from reaching the focused control. Focus then moves forward
            ' through tab-stop controls, wrapping at the end, so Enter acts like Tab. Leaving a
            ' text box this way also runs its LostFocus handler, which reformats and logs the
            ' text.
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub Attach_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on each load so that an OK from an earlier opening cannot stop a later cancel
        ' from being logged.
        AttachCloseLogged = False
        Me.Top = AttachPropLoc.Top : Me.Left = AttachPropLoc.Left
        ' A starting image only. UpdatePic at the end of Load replaces it with the one that
        ' matches the checked options.
        Pic.Image = IL.Images.Item(0)
        ' Stored strings are matched exactly. A value outside these four checks none of the ring
        ' buttons here, and the same holds for Styl on the lines that follow.
        If Project.Attach.RingAttach = "Corner" Then InnerRingAttachCorner.Checked = True
        If Project.Attach.RingAttach = "Side" Then InnerRingAttachSide.Checked = True
        If Project.Attach.RingAttach = "Both" Then InnerRingAttachBoth.Checked = True
        If Project.Attach.RingAttach = "None" Then InnerRingAttachNone.Checked = True
        If Project.Attach.Styl = "Solid" Then DieAttachStyleSolid.Checked = True
        If Project.Attach.Styl = "Hatch" Then DieAttachStyleHatch.Checked = True
        If Project.Attach.Styl = "None" Then DieAttachStyleNone.Checked = True
        If Project.Attach.Ortho = True Then OrthoAttachPoint.Checked = True Else AngleAttachPoint.Checked = True
        StyleRows.Text = Format$(Project.Attach.StylRows, "0")
        StyleColumns.Text = Format$(Project.Attach.StylCols, "0")
        ' Stored widths are shown in thousandths. For example, a StylWidth of 2500 appears as
        ' "2.500".
        StyleWidth.Text = Format$(Project.Attach.StylWidth / 1000.0, "0.000")
        DieAttachMargin.Text = Format$(Project.Attach.Magin / 1000.0, "0.000")
        InnerRingAttachWidth.Text = Format$(Project.Attach.RingWidth / 1000.0, "0.000")
        InnerRingAttachCount.Text = Format$(Project.Attach.RingCount, "0")
        ' UpdateEnable runs before UpdatePic because, when ThereAreTiers is false, it can force
        ' InnerRingAttachNone to be checked, and the preview must show that final choice.
        UpdateEnable()
        UpdatePic()
    End Sub

    Private Sub F1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles F1.MouseMove
        ' Hovering over F1 previews the checked fill style alone. Attach_MouseEnter brings back
        ' the combined preview when the pointer returns to the form's own surface.
        If DieAttachStyleSolid.Checked = True Then
            Pic.Image = IL.Images.Item(1)
        ElseIf DieAttachStyleHatch.Checked = True Then
            Pic.Image = IL.Images.Item(2)
        ElseIf DieAttachStyleNone.Checked = True Then
            Pic.Image = IL.Images.Item(16)
        End If
    End Sub

    Private Sub F2_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles F2.MouseMove
        Pic.Image = IL.Images.Item(3)
    End Sub

    Private Sub F3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles F3.MouseMove
        ' The Else branch covers the None ring mode and also the case where no ring button is
        ' checked.
        If InnerRingAttachCorner.Checked = True Then
            Pic.Image = IL.Images.Item(4)
        ElseIf InnerRingAttachSide.Checked = True Then
            Pic.Image = IL.Images.Item(5)
        ElseIf InnerRingAttachBoth.Checked = True Then
            Pic.Image = IL.Images.Item(6)
        Else : Pic.Image = IL.Images.Item(9)
        End If
    End Sub

    Private Sub Attach_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        UpdatePic()
    End Sub

    Private Sub UpdatePic()
        ' Looks up the preview for each style and ring pair. For example, Hatch with Side gives
        ' image 12. Each matching line overwrites Pic.Image, and the None style test runs last, so
        ' style None always shows image 15 whatever the ring mode. If no style button is checked,
        ' the picture is left unchanged.
        If DieAttachStyleSolid.Checked = True And InnerRingAttachCorner.Checked = True Then Pic.Image = IL.Images.Item(7)
        If DieAttachStyleSolid.Checked = True And InnerRingAttachSide.Checked = True Then Pic.Image = IL.Images.Item(8)
        If DieAttachStyleSolid.Checked = True And InnerRingAttachBoth.Checked = True Then Pic.Image = IL.Images.Item(0)
        If DieAttachStyleSolid.Checked = True And InnerRingAttachNone.Checked = True Then Pic.Image = IL.Images.Item(10)
        If DieAttachStyleHatch.Checked = True And InnerRingAttachCorner.Checked = True Then Pic.Image = IL.Images.Item(11)
        If DieAttachStyleHatch.Checked = True And InnerRingAttachSide.Checked = True Then Pic.Image = IL.Images.Item(12)
        If DieAttachStyleHatch.Checked = True And InnerRingAttachBoth.Checked = True Then Pic.Image = IL.Images.Item(14)
        If DieAttachStyleHatch.Checked = True And InnerRingAttachNone.Checked = True Then Pic.Image = IL.Images.Item(13)
        If DieAttachStyleNone.Checked = True Then Pic.Image = IL.Images.Item(15)
    End Sub

    Private Sub DieAttachStyleNone_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DieAttachStyleNone.KeyUp
        ' The space bar toggles a focused radio button.
        If e.KeyValue = Keys.Space Then
            ' The same three steps are used for every radio button here: set LogCmd, log the new
            ' choice, then recompute which controls are enabled. The MouseUp handlers cover mouse
            ' clicks and these KeyUp handlers cover the keyboard.
            LogCmd = True
            SaveToLog("AttachStyle=None")
            UpdateEnable()
        End If
    End Sub

    Private Sub DieAttachStyleNone_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachStyleNone.MouseEnter
        Pic.Image = IL.Images.Item(16)
    End Sub


    Private Sub DieAttachStyleSolid_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DieAttachStyleSolid.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachStyle=Solid")
            UpdateEnable()
        End If
    End Sub

    Private Sub DieAttachStyleSolid_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachStyleSolid.MouseEnter
        Pic.Image = IL.Images.Item(1)
    End Sub

    Private Sub DieAttachStyleHatch_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachStyleHatch.CheckedChanged
        ' CheckedChanged also fires when a button is unchecked, and when Load sets Checked in
        ' code. So choosing Solid or None, which unchecks Hatch, disables the hatch fields here as
        ' well. This mirrors the style stage of UpdateEnable.
        If DieAttachStyleHatch.Checked = True Then
            L1.Enabled = True
            L2.Enabled = True
            L3.Enabled = True
            StyleRows.Enabled = True
            StyleColumns.Enabled = True
            StyleWidth.Enabled = True
        Else
            L1.Enabled = False
            L2.Enabled = False
            L3.Enabled = False
            StyleRows.Enabled = False
            StyleColumns.Enabled = False
            StyleWidth.Enabled = False
        End If
    End Sub

    Private Sub DieAttachStyleHatch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DieAttachStyleHatch.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachStyle=Hatch")
            UpdateEnable()
        End If
    End Sub

    Private Sub DieAttachStyleHatch_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachStyleHatch.MouseEnter
        Pic.Image = IL.Images.Item(2)
    End Sub

    ''' <summary>
    ''' Apply commits and logs the values without closing the dialog.
    ''' </summary>
    Private Sub ApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
            Apply()
    End Sub

    ''' <summary>
    ''' Apply, Cancel and OK are not Private, so code outside this form can call them as well as the
    ''' buttons.
    ''' </summary>
    Sub Apply()
        UpdateValues()
        ' The snapshot is taken only after UpdateValues has written the controls into
        ' Project.Attach.
        TakeSnapshot(True)
        LogCmd = True
        SaveToLog("AttachApply")
    End Sub

    Private Sub UpdateValues()
        ' If no button in a radio group is checked, the matching Project.Attach field keeps its
        ' old value. The text fields are always written, even while their controls are disabled.
        If DieAttachStyleSolid.Checked = True Then Project.Attach.Styl = "Solid"
        If DieAttachStyleHatch.Checked = True Then Project.Attach.Styl = "Hatch"
        If DieAttachStyleNone.Checked = True Then Project.Attach.Styl = "None"
        Project.Attach.StylRows = CVI(StyleRows.Text)
        Project.Attach.StylCols = CVI(StyleColumns.Text)
        Project.Attach.StylWidth = CVL(StyleWidth.Text)
        Project.Attach.Magin = CVL(DieAttachMargin.Text)
        If InnerRingAttachCorner.Checked = True Then Project.Attach.RingAttach = "Corner"
        If InnerRingAttachSide.Checked = True Then Project.Attach.RingAttach = "Side"
        If InnerRingAttachBoth.Checked = True Then Project.Attach.RingAttach = "Both"
        If InnerRingAttachNone.Checked = True Then Project.Attach.RingAttach = "None"
        Project.Attach.RingWidth = CVL(InnerRingAttachWidth.Text)
        Project.Attach.RingCount = CVI(InnerRingAttachCount.Text)
        ' Ortho is False whenever OrthoAttachPoint is unchecked, so the Angle choice is stored
        ' only implicitly.
        If OrthoAttachPoint.Checked = True Then Project.Attach.Ortho = True Else Project.Attach.Ortho = False
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        Cancel()
    End Sub
    Sub Cancel()
        ' Closes without calling UpdateValues, so Project.Attach keeps its earlier values. The
        ' AttachCancel entry comes from the Disposed handler, because AttachCloseLogged is still
        ' False.
        Me.Close()
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        ' LogCmd is set here rather than inside OK, so a caller that runs OK directly does not get
        ' this assignment.
        LogCmd = True
        OK()
    End Sub
    Sub OK()
        ' AttachCloseLogged must be set before Me.Close; otherwise the Disposed handler would also
        ' log AttachCancel.
        SaveToLog("AttachOK")
        AttachCloseLogged = True
        UpdateValues()
        TakeSnapshot(True)
        Me.Close()
    End Sub

    Private Sub StyleRows_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleRows.GotFocus
        ' Records the starting text, which StyleRows_LostFocus compares against.
        InValue = StyleRows.Text
    End Sub

    Private Sub StyleColumns_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleColumns.GotFocus
        InValue = StyleColumns.Text
    End Sub

    Private Sub DieAttachMargin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachMargin.GotFocus
        InValue = DieAttachMargin.Text
    End Sub

    Private Sub StyleWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleWidth.GotFocus
        InValue = StyleWidth.Text
    End Sub

    Private Sub DieAttachStyleSolid_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieAttachStyleSolid.MouseUp
        ' MouseUp fires on every release over the button, so clicking a style that is already
        ' selected logs it again.
        LogCmd = True
        SaveToLog("AttachStyle=Solid")
        UpdateEnable()
    End Sub

    Private Sub DieAttachStyleHatch_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieAttachStyleHatch.MouseUp
        LogCmd = True
        SaveToLog("AttachStyle=Hatch")
        UpdateEnable()
    End Sub

    Private Sub DieAttachStyleNone_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieAttachStyleNone.MouseUp
        LogCmd = True
        SaveToLog("AttachStyle=None")
        UpdateEnable()
    End Sub

    Private Sub StyleRows_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyleRows.LostFocus
        ' Leaving the box with its text unchanged, for example "4" in and "4" out, logs nothing
        ' and leaves the text as it was.
        If StyleRows.Text <> InValue Then
            ' Rewrites the box with the value CVI gives for the typed text, so the box shows the
            ' same integer that is logged on the next line and later stored by UpdateValues.
            StyleRows.Text = Format(CVI(StyleRows.Text), "")
            LogCmd = True
            SaveToLog("AttachHatchRows=" & Format(CVI(StyleRows.Text), "0"))
        End If
    End Sub

    Private Sub StyleColumns_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StyleColumns.LostFocus
        If StyleColumns.Text <> InValue Then
            StyleColumns.Text = Format(CVI(StyleColumns.Text), "")
            LogCmd = True
            SaveToLog("AttachHatchColumns=" & Format(CVI(StyleColumns.Text), "0"))
        End If
    End Sub

    Private Sub StyleWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles StyleWidth.LostFocus
        If StyleWidth.Text <> InValue Then
            ' FormatString is applied to the box first, and the log entry then formats the already
            ' reformatted text.
            StyleWidth.Text = FormatString(StyleWidth.Text)
            LogCmd = True
            SaveToLog("AttachHatchWidth=" & FormatString(StyleWidth.Text))
        End If
    End Sub

    Private Sub DieAttachMargin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachMargin.LostFocus
        If DieAttachMargin.Text <> InValue Then
            DieAttachMargin.Text = FormatString(DieAttachMargin.Text)
            LogCmd = True
            SaveToLog("AttachMargin=" & FormatString(DieAttachMargin.Text))
        End If
    End Sub

    Private Sub OrthoAttachPoint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OrthoAttachPoint.KeyDown
        ' These two point-style buttons respond on KeyDown rather than KeyUp, unlike the other
        ' radio buttons. Their MouseUp handlers log without calling UpdateEnable.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPointStyle=Ortho")
            UpdateEnable()
        End If
    End Sub

    Private Sub OrthoAttachPoint_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OrthoAttachPoint.MouseUp
        LogCmd = True
        SaveToLog("AttachPointStyle=Ortho")
    End Sub

    Private Sub AngleAttachPoint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AngleAttachPoint.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPointStyle=Radial")
            UpdateEnable()
        End If
    End Sub

    Private Sub AngleAttachPoint_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AngleAttachPoint.MouseUp
        LogCmd = True
        SaveToLog("AttachPointStyle=Radial")
    End Sub

    Private Sub InnerRingAttachCount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachCount.GotFocus
        InValue = InnerRingAttachCount.Text
    End Sub

    Private Sub InnerRingAttachCount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachCount.LostFocus
        If InnerRingAttachCount.Text <> InValue Then
            ' The box text is reformatted with FormatString, but the log entry records the CVI
            ' integer formatted with "0".
            InnerRingAttachCount.Text = FormatString(InnerRingAttachCount.Text)
            LogCmd = True
            SaveToLog("AttachPointCount=" & Format(CVI(InnerRingAttachCount.Text), "0"))
        End If
    End Sub

    Private Sub InnerRingAttachWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachWidth.GotFocus
        InValue = InnerRingAttachWidth.Text
    End Sub

    Private Sub InnerRingAttachWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachWidth.LostFocus
        If InnerRingAttachWidth.Text <> InValue Then
            InnerRingAttachWidth.Text = FormatString(InnerRingAttachWidth.Text)
            LogCmd = True
            SaveToLog("AttachPointWidth=" & FormatString(InnerRingAttachWidth.Text))
        End If
    End Sub

    ''' <summary>
    ''' Works in two separate stages. The first sets the hatch fields and the F2 and F3 frames from
    ''' the fill style. The second sets the ring width, count and point-style controls from the ring
    ''' mode. ThereAreTiers is checked again in the second stage, so the ring detail controls stay
    ''' disabled whenever it returns false.
    ''' </summary>
    Private Sub UpdateEnable()
        If DieAttachStyleSolid.Checked = True Then
            L1.Enabled = False
            L2.Enabled = False
            L3.Enabled = False
            StyleRows.Enabled = False
            StyleColumns.Enabled = False
            StyleWidth.Enabled = False
            F2.Enabled = True
            ' In a single-line If, both statements after Else belong to it. With no tiers, F3 is
            ' disabled and the ring mode is forced to None. Setting Checked in code writes no log
            ' entry.
            If ThereAreTiers() Then F3.Enabled = True Else F3.Enabled = False : InnerRingAttachNone.Checked = True
        ElseIf DieAttachStyleHatch.Checked = True Then
            L1.Enabled = True
            L2.Enabled = True
            L3.Enabled = True
            StyleRows.Enabled = True
            StyleColumns.Enabled = True
            StyleWidth.Enabled = True
            F2.Enabled = True
            If ThereAreTiers() Then F3.Enabled = True Else F3.Enabled = False : InnerRingAttachNone.Checked = True
        Else
            L1.Enabled = False
            L2.Enabled = False
            L3.Enabled = False
            StyleRows.Enabled = False
            StyleColumns.Enabled = False
            StyleWidth.Enabled = False
            F2.Enabled = False
            F3.Enabled = False
        End If


        ' Corner uses only a width, so the count and the point-style buttons stay off. For
        ' example, Corner with tiers enables L5 and InnerRingAttachWidth, but not L6,
        ' InnerRingAttachCount or the Ortho and Angle buttons.
        If InnerRingAttachCorner.Checked = True And ThereAreTiers() Then
            L5.Enabled = True
            L6.Enabled = False
            InnerRingAttachWidth.Enabled = True
            InnerRingAttachCount.Enabled = False
            OrthoAttachPoint.Enabled = False
            AngleAttachPoint.Enabled = False
        ElseIf InnerRingAttachSide.Checked = True And ThereAreTiers() Then
            ' Side and Both enable the same set of controls: width, count, and both point-style
            ' buttons.
            L5.Enabled = True
            L6.Enabled = True
            InnerRingAttachWidth.Enabled = True
            InnerRingAttachCount.Enabled = True
            OrthoAttachPoint.Enabled = True
            AngleAttachPoint.Enabled = True
        ElseIf InnerRingAttachBoth.Checked = True And ThereAreTiers() Then
            L5.Enabled = True
            L6.Enabled = True
            InnerRingAttachWidth.Enabled = True
            InnerRingAttachCount.Enabled = True
            OrthoAttachPoint.Enabled = True
            AngleAttachPoint.Enabled = True
        Else
            ' Reached for ring mode None, for no checked ring button, or whenever ThereAreTiers is
            ' false.
            L5.Enabled = False
            L6.Enabled = False
            InnerRingAttachWidth.Enabled = False
            InnerRingAttachCount.Enabled = False
            OrthoAttachPoint.Enabled = False
            AngleAttachPoint.Enabled = False
        End If
    End Sub

    Private Sub InnerRingAttachCorner_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InnerRingAttachCorner.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPoint=Corner")
            UpdateEnable()
        End If
    End Sub

    Private Sub InnerRingAttachCorner_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachCorner.MouseEnter
        ' Entering a ring button previews that mode alone, using the same image index as the F3
        ' handler for the checked mode.
        Pic.Image = IL.Images.Item(4)
    End Sub

    Private Sub InnerRingAttachCorner_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InnerRingAttachCorner.MouseUp
        LogCmd = True
        SaveToLog("AttachPoint=Corner")
        UpdateEnable()
    End Sub

    Private Sub InnerRingAttachSide_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InnerRingAttachSide.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPoint=Side")
            UpdateEnable()
        End If
    End Sub

    Private Sub InnerRingAttachSide_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachSide.MouseEnter
        Pic.Image = IL.Images.Item(5)
    End Sub

    Private Sub InnerRingAttachSide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InnerRingAttachSide.MouseUp
        LogCmd = True
        SaveToLog("AttachPoint=Side")
        UpdateEnable()
    End Sub

    Private Sub InnerRingAttachBoth_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InnerRingAttachBoth.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPoint=Both")
            UpdateEnable()
        End If
    End Sub

    Private Sub InnerRingAttachBoth_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachBoth.MouseEnter
        Pic.Image = IL.Images.Item(6)
    End Sub

    Private Sub InnerRingAttachBoth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InnerRingAttachBoth.MouseUp
        LogCmd = True
        SaveToLog("AttachPoint=Both")
        UpdateEnable()
    End Sub

    Private Sub InnerRingAttachNone_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InnerRingAttachNone.KeyUp
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AttachPoint=None")
            UpdateEnable()
        End If
    End Sub

    Private Sub InnerRingAttachNone_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles InnerRingAttachNone.MouseEnter
        Pic.Image = IL.Images.Item(9)
    End Sub

    Private Sub InnerRingAttachNone_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles InnerRingAttachNone.MouseUp
        LogCmd = True
        SaveToLog("AttachPoint=None")
        UpdateEnable()
    End Sub

    Private Sub DieAttachStyleSolid_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieAttachStyleSolid.CheckedChanged

    End Sub


End Class
