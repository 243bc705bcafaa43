' Turns the user's edits on the defaults dialog into "Key=Value" lines passed to SaveToLog. It
' covers the attach-hatch, attach-point, fan-out, external-tool, wire-width, mouse-wheel and sound
' controls. Text boxes work in two steps: a GotFocus handler copies the text into the shared
' InValue field, and the LostFocus handler compares against it, normalizes the text and logs it.
' Check boxes and radio buttons log from both KeyDown (space only) and MouseUp, so keyboard and
' mouse changes are both recorded. Before logging, handlers set the shared LogCmd flag to True;
' AutoFindClk holds it False while it calls DefaultActivated.
Imports System.IO

Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

#Region " Events "

    ''' <summary>
    ''' Acts only when the text differs from InValue, the shared field that the GotFocus handlers
    ''' fill. A changed value is rewritten as a whole number through CVI and format "0" before
    ''' logging, so the log line matches what the box now shows.
    ''' </summary>
    Private Sub AttachColumns_LostFocus(sender As Object, e As System.EventArgs) Handles AttachColumns.LostFocus
        If AttachColumns.Text <> InValue Then
            AttachColumns.Text = Format(CVI(AttachColumns.Text), "0")
            LogCmd = True
            SaveToLog("DefaultAttachHatchColumns=" & AttachColumns.Text)
        End If
    End Sub
    ''' <summary>
    ''' Captures the text on entry so AttachWidth_LostFocus can tell whether it changed. InValue is
    ''' shared, so it holds the entry text of whichever box last set it.
    ''' </summary>
    Private Sub AttachWidth_GotFocus(sender As Object, e As System.EventArgs) Handles AttachWidth.GotFocus
        InValue = AttachWidth.Text
    End Sub
    ''' <summary>
    ''' On exit, an unchanged value is neither reformatted nor logged. A changed one is normalized
    ''' by FormatString and written back, and the log line is built from that written-back text.
    ''' </summary>
    Private Sub AttachWidth_LostFocus(sender As Object, e As System.EventArgs) Handles AttachWidth.LostFocus
        If AttachWidth.Text <> InValue Then
            AttachWidth.Text = FormatString(AttachWidth.Text)
            LogCmd = True
            SaveToLog("DefaultAttachHatchWidth=" & AttachWidth.Text)
        End If
    End Sub
    Private Sub AttachMargin_GotFocus(sender As Object, e As System.EventArgs) Handles AttachMargin.GotFocus
        InValue = AttachMargin.Text
    End Sub
    ''' <summary>
    ''' Same compare, normalize and log pattern as AttachWidth, logged under the DefaultAttachMargin
    ''' key.
    ''' </summary>
    Private Sub AttachMargin_LostFocus(sender As Object, e As System.EventArgs) Handles AttachMargin.LostFocus
        If AttachMargin.Text <> InValue Then
            AttachMargin.Text = FormatString(AttachMargin.Text)
            LogCmd = True
            SaveToLog("DefaultAttachMargin=" & AttachMargin.Text)
        End If
    End Sub
    ''' <summary>
    ''' Radio buttons log the fixed value they stand for instead of reading Checked, because space
    ''' or a click selects a radio button whatever its prior state. KeyDown reacts to the space key
    ''' only.
    ''' </summary>
    Private Sub RingOrtho_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingOrtho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPointStyle=Ortho")
        End If
    End Sub
    ''' <summary>
    ''' Mouse selection is logged on MouseUp. Ortho and Radial share the DefaultAttachPointStyle
    ''' key, so the later logged line carries the current style.
    ''' </summary>
    Private Sub RingOrtho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingOrtho.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPointStyle=Ortho")
    End Sub
    Private Sub RingRadial_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingRadial.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPointStyle=Radial")
        End If
    End Sub
    Private Sub RingRadial_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingRadial.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPointStyle=Radial")
    End Sub
    ''' <summary>
    ''' Corner, Side, Both and None form a second choice, logged under DefaultAttachPoint, separate
    ''' from the Ortho/Radial style key.
    ''' </summary>
    Private Sub RingCorner_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingCorner.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPoint=Corner")
        End If
    End Sub
    Private Sub RingCorner_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingCorner.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPoint=Corner")
    End Sub
    Private Sub RingSide_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingSide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPoint=Side")
        End If
    End Sub
    Private Sub RingSide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingSide.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPoint=Side")
    End Sub
    Private Sub RingBoth_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingBoth.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPoint=Both")
        End If
    End Sub
    Private Sub RingBoth_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingBoth.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPoint=Both")
    End Sub
    Private Sub RingNone_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles RingNone.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachPoint=None")
        End If
    End Sub
    Private Sub RingNone_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles RingNone.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachPoint=None")
    End Sub
    ''' <summary>
    ''' Records the entry text for the change test in RingCount_LostFocus.
    ''' </summary>
    Private Sub RingCount_GotFocus(sender As Object, e As System.EventArgs) Handles RingCount.GotFocus
        InValue = RingCount.Text
    End Sub
    ''' <summary>
    ''' Like AttachColumns, the count is forced to an integer string with format "0", and only when
    ''' the text changed.
    ''' </summary>
    Private Sub RingCount_LostFocus(sender As Object, e As System.EventArgs) Handles RingCount.LostFocus
        If RingCount.Text <> InValue Then
            RingCount.Text = Format(CVI(RingCount.Text), "0")
            LogCmd = True
            SaveToLog("DefaultAttachPointCount=" & RingCount.Text)
        End If
    End Sub
    Private Sub RingWidth_GotFocus(sender As Object, e As System.EventArgs) Handles RingWidth.GotFocus
        InValue = RingWidth.Text
    End Sub
    ''' <summary>
    ''' Width values go through FormatString rather than the integer formatting used for counts.
    ''' </summary>
    Private Sub RingWidth_LostFocus(sender As Object, e As System.EventArgs) Handles RingWidth.LostFocus
        If RingWidth.Text <> InValue Then
            RingWidth.Text = FormatString(RingWidth.Text)
            LogCmd = True
            SaveToLog("DefaultAttachPointWidth=" & RingWidth.Text)
        End If
    End Sub
    ''' <summary>
    ''' Sets LogCmd before delegating. DefaultOK itself does not set it, so a caller reaching
    ''' DefaultOK another way gets whatever LogCmd value is current.
    ''' </summary>
    Private Sub OKBton_Click(sender As Object, e As System.EventArgs) Handles OKBton.Click
        LogCmd = True
        DefaultOK()
    End Sub
    ''' <summary>
    ''' Order matters here. DefaultCloseLogged is raised and the OK line logged before DefaultApply
    ''' runs and before Close(), so anything triggered by closing already sees the flag True.
    ''' </summary>
    Public Sub DefaultOK()
        DefaultCloseLogged = True
        SaveToLog("DefaultOK")
        DefaultApply()
        Close()
    End Sub
    ''' <summary>
    ''' KeyDown arrives before the space press toggles the box, so Checked still holds the old
    ''' state. The handler therefore logs its negation, the state the box is about to take: a
    ''' checked box logs False.
    ''' </summary>
    Private Sub FOClear_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOClear.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOClear.Checked Then
                SaveToLog("DefaultFanoutClearBefore=False")
            Else
                SaveToLog("DefaultFanoutClearBefore=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' By MouseUp the click has already toggled the box, so Checked is logged as it stands. That is
    ''' why these True/False branches are the reverse of the KeyDown handler's.
    ''' </summary>
    Private Sub FOClear_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOClear.MouseUp
        LogCmd = True
        If FOClear.Checked Then
            SaveToLog("DefaultFanoutClearBefore=True")
        Else
            SaveToLog("DefaultFanoutClearBefore=False")
        End If
    End Sub
    ''' <summary>
    ''' Same KeyDown/MouseUp pair as FOClear: KeyDown logs the negated state, MouseUp the current
    ''' one.
    ''' </summary>
    Private Sub FOCenter_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOCenter.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOCenter.Checked Then
                SaveToLog("DefaultFanoutCenterGroups=False")
            Else
                SaveToLog("DefaultFanoutCenterGroups=True")
            End If
        End If
    End Sub
    Private Sub FOCenter_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOCenter.MouseUp
        LogCmd = True
        If FOCenter.Checked Then
            SaveToLog("DefaultFanoutCenterGroups=True")
        Else
            SaveToLog("DefaultFanoutCenterGroups=False")
        End If
    End Sub
    ''' <summary>
    ''' The keep-groups option follows the same inverted-on-KeyDown rule.
    ''' </summary>
    Private Sub FOKeepGroups_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOKeepGroups.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOKeepGroups.Checked Then
                SaveToLog("DefaultFanoutKeepGroups=False")
            Else
                SaveToLog("DefaultFanoutKeepGroups=True")
            End If
        End If
    End Sub
    Private Sub FOKeepGroups_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOKeepGroups.MouseUp
        LogCmd = True
        If FOKeepGroups.Checked Then
            SaveToLog("DefaultFanoutKeepGroups=True")
        Else
            SaveToLog("DefaultFanoutKeepGroups=False")
        End If
    End Sub
    Private Sub FOPushPull_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOPushPull.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOPushPull.Checked Then
                SaveToLog("DefaultFanoutPushPull=False")
            Else
                SaveToLog("DefaultFanoutPushPull=True")
            End If
        End If
    End Sub
    Private Sub FOPushPull_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOPushPull.MouseUp
        LogCmd = True
        If FOPushPull.Checked Then
            SaveToLog("DefaultFanoutPushPull=True")
        Else
            SaveToLog("DefaultFanoutPushPull=False")
        End If
    End Sub
    ''' <summary>
    ''' Left, Right, Top and Bottom each log under their own key with the same pair of handlers.
    ''' </summary>
    Private Sub FOLeft_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOLeft.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOLeft.Checked Then
                SaveToLog("DefaultFanoutLeft=False")
            Else
                SaveToLog("DefaultFanoutLeft=True")
            End If
        End If
    End Sub
    Private Sub FOLeft_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOLeft.MouseUp
        LogCmd = True
        If FOLeft.Checked Then
            SaveToLog("DefaultFanoutLeft=True")
        Else
            SaveToLog("DefaultFanoutLeft=False")
        End If
    End Sub
    Private Sub FOBottom_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOBottom.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOBottom.Checked Then
                SaveToLog("DefaultFanoutBottom=False")
            Else
                SaveToLog("DefaultFanoutBottom=True")
            End If
        End If
    End Sub
    Private Sub FOBottom_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOBottom.MouseUp
        LogCmd = True
        If FOBottom.Checked Then
            SaveToLog("DefaultFanoutBottom=True")
        Else
            SaveToLog("DefaultFanoutBottom=False")
        End If
    End Sub
    Private Sub FOTop_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOTop.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOTop.Checked Then
                SaveToLog("DefaultFanoutTop=False")
            Else
                SaveToLog("DefaultFanoutTop=True")
            End If
        End If
    End Sub
    Private Sub FOTop_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOTop.MouseUp
        LogCmd = True
        If FOTop.Checked Then
            SaveToLog("DefaultFanoutTop=True")
        Else
            SaveToLog("DefaultFanoutTop=False")
        End If
    End Sub
    ''' <summary>
    ''' FOAll and FOSelected are alternatives under one DefaultFanout key, so, like the ring
    ''' buttons, they log a fixed value.
    ''' </summary>
    Private Sub FOAll_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOAll.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultFanout=All")
        End If
    End Sub
    Private Sub FOAll_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOAll.MouseUp
        LogCmd = True
        SaveToLog("DefaultFanout=All")
    End Sub
    Private Sub FOSelected_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOSelected.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultFanout=Selected")
        End If
    End Sub
    Private Sub FOSelected_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOSelected.MouseUp
        LogCmd = True
        SaveToLog("DefaultFanout=Selected")
    End Sub
    ''' <summary>
    ''' The keep-order option uses the same KeyDown/MouseUp pair as the other fan-out check boxes.
    ''' </summary>
    Private Sub FOKeepOrder_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOKeepOrder.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOKeepOrder.Checked Then
                SaveToLog("DefaultFanoutKeepOrder=False")
            Else
                SaveToLog("DefaultFanoutKeepOrder=True")
            End If
        End If
    End Sub
    Private Sub FOKeepOrder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOKeepOrder.MouseUp
        LogCmd = True
        If FOKeepOrder.Checked Then
            SaveToLog("DefaultFanoutKeepOrder=True")
        Else
            SaveToLog("DefaultFanoutKeepOrder=False")
        End If
    End Sub
    Private Sub FOKeepEdges_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOKeepEdges.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOKeepEdges.Checked Then
                SaveToLog("DefaultFanoutKeepEdges=False")
            Else
                SaveToLog("DefaultFanoutKeepEdges=True")
            End If
        End If
    End Sub
    Private Sub FOKeepEdges_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOKeepEdges.MouseUp
        LogCmd = True
        If FOKeepEdges.Checked Then
            SaveToLog("DefaultFanoutKeepEdges=True")
        Else
            SaveToLog("DefaultFanoutKeepEdges=False")
        End If
    End Sub
    ''' <summary>
    ''' Unlike FOOverrun, the clamp to 1..10 and the reformat run on every exit, before the
    ''' comparison with InValue, and only a changed result is logged. A value CVI reads as 15
    ''' becomes "10" and one read as 0 becomes "1"; if InValue was already "10", typing 15 leaves
    ''' "10" and logs nothing.
    ''' </summary>
    Private Sub FOEffort_LostFocus(sender As Object, e As System.EventArgs) Handles FOEffort.LostFocus
        If CVI(FOEffort.Text) < 1 Then FOEffort.Text = "1"
        If CVI(FOEffort.Text) > 10 Then FOEffort.Text = "10"
        FOEffort.Text = Format(CVI(FOEffort.Text), "0")
        If InValue <> FOEffort.Text Then
            LogCmd = True
            SaveToLog("DefaultFanoutEffort=" & Format(FOEffort.Text, ""))
        End If
    End Sub
    ''' <summary>
    ''' Here the clamp to 0..50 and the reformat are skipped entirely when the text is unchanged. A
    ''' value CVI reads as 60 becomes "50", and -3 becomes "0".
    ''' </summary>
    Private Sub FOOverrun_LostFocus(sender As Object, e As System.EventArgs) Handles FOOverrun.LostFocus
        If InValue <> FOOverrun.Text Then
            If CVI(FOOverrun.Text) < 0 Then FOOverrun.Text = "0"
            If CVI(FOOverrun.Text) > 50 Then FOOverrun.Text = "50"
            FOOverrun.Text = Format(CVI(FOOverrun.Text), "0")
            LogCmd = True
            SaveToLog("DefaultFanoutOverRun=" & FOOverrun.Text)
        End If
    End Sub
    ''' <summary>
    ''' The DRC-check option follows the same inverted-on-KeyDown rule as the other fan-out boxes.
    ''' </summary>
    Private Sub FOCKDRC_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOCKDRC.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOCKDRC.Checked Then
                SaveToLog("DefaultFanoutCheckDRC=False")
            Else
                SaveToLog("DefaultFanoutCheckDRC=True")
            End If
        End If
    End Sub
    Private Sub FOCKDRC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOCKDRC.MouseUp
        LogCmd = True
        If FOCKDRC.Checked Then
            SaveToLog("DefaultFanoutCheckDRC=True")
        Else
            SaveToLog("DefaultFanoutCheckDRC=False")
        End If
    End Sub
    ''' <summary>
    ''' The three precision buttons log one more than their index: FOPrecision0 logs 1, FOPrecision1
    ''' logs 2 and FOPrecision2 logs 3.
    ''' </summary>
    Private Sub FOPrecision0_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOPrecision0.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultFanoutPrecision=1")
        End If
    End Sub
    Private Sub FOPrecision0_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOPrecision0.MouseUp
        LogCmd = True
        SaveToLog("DefaultFanoutPrecision=1")
    End Sub
    Private Sub FOPrecision1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOPrecision1.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultFanoutPrecision=2")
        End If
    End Sub
    Private Sub FOPrecision1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOPrecision1.MouseUp
        LogCmd = True
        SaveToLog("DefaultFanoutPrecision=2")
    End Sub
    Private Sub FOPrecision2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOPrecision2.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultFanoutPrecision=3")
        End If
    End Sub
    Private Sub FOPrecision2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOPrecision2.MouseUp
        LogCmd = True
        SaveToLog("DefaultFanoutPrecision=3")
    End Sub
    ''' <summary>
    ''' Empty handler; this box is logged from its KeyDown and MouseUp handlers.
    ''' </summary>
    Private Sub FOClear_CheckedChanged(sender As Object, e As System.EventArgs) Handles FOClear.CheckedChanged
    End Sub
    Private Sub FORight_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FORight.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FORight.Checked Then
                SaveToLog("DefaultFanoutRight=False")
            Else
                SaveToLog("DefaultFanoutRight=True")
            End If
        End If
    End Sub
    Private Sub FORight_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FORight.MouseUp
        LogCmd = True
        If FORight.Checked Then
            SaveToLog("DefaultFanoutRight=True")
        Else
            SaveToLog("DefaultFanoutRight=False")
        End If
    End Sub
    ''' <summary>
    ''' Uses the OpenFiln dialog, pre-filled with Excel.exe. Cancel logs nothing and keeps any
    ''' existing path, showing "No Path" only when the box was empty. Choosing a file stores its
    ''' full path and logs it after the tool name, as "DefaultExternalTools=Excel," followed by the
    ''' path.
    ''' </summary>
    Private Sub ExcelBton_Click(sender As Object, e As System.EventArgs) Handles ExcelBton.Click
        With OpenFiln
            .DefaultExt = "exe"
            .FileName = "Excel.exe"
            .Title = "Find Excel.exe"
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                If ExcelPath.Text = "" Then ExcelPath.Text = "No Path"
                Exit Sub
            Else
                ExcelPath.Text = .FileName
                LogCmd = True
                SaveToLog("DefaultExternalTools=Excel," & .FileName)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Only raises the shared SearchAbort flag; stopping a search depends on code that reads it.
    ''' </summary>
    Private Sub Abort_Click(sender As Object, e As System.EventArgs) Handles Abort.Click
        SearchAbort = True
    End Sub
    ''' <summary>
    ''' Mirror of ExcelBton_Click for Word. Both reuse OpenFiln, so the settings made here replace
    ''' those left by the other button.
    ''' </summary>
    Private Sub WordBton_Click(sender As Object, e As System.EventArgs) Handles WordBton.Click
        With OpenFiln
            .DefaultExt = "exe"
            .FileName = "Word.exe"
            .Title = "Find Word.exe"
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                If WordPath.Text = "" Then WordPath.Text = "No Path"
                Exit Sub
            Else
                WordPath.Text = .FileName
                LogCmd = True
                SaveToLog("DefaultExternalTools=Word," & .FileName)
            End If
        End With
    End Sub
    Private Sub AutoFind_Click(sender As Object, e As System.EventArgs) Handles AutoFindBton.Click
        AutoFindClk()
    End Sub
    ''' <summary>
    ''' LogCmd is held False while the search runs and is set True again just before the final
    ''' AutoFind log line.
    ''' </summary>
    Public Sub AutoFindClk()
        LogCmd = False
        Abort.Visible = True
        AutoFindBton.Visible = True
        Label74.Visible = True
        Prog.Visible = True
        AutoFind = True
        ' A path box whose text does not name an existing file is blanked before the search runs.
        If Not File.Exists(WordPath.Text) Then WordPath.Text = ""
        If Not File.Exists(ExcelPath.Text) Then ExcelPath.Text = ""
        ' AutoFindApply and AFClk are True only for the duration of DefaultActivated and are reset
        ' right after it. AutoFind, set above, stays True.
        AutoFindApply = True
        AFClk = True
        DefaultActivated()
        AFClk = False
        AutoFindApply = False
        LogCmd = True
        SaveToLog("DefaultExternalTools=AutoFind")
    End Sub
    ''' <summary>
    ''' MouseWheel and Sound log under keys without the Default prefix; their toggle logic matches
    ''' the fan-out boxes.
    ''' </summary>
    Private Sub OptMouseWheel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles OptMouseWheel.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptMouseWheel.Checked Then
                SaveToLog("MouseWheel=False")
            Else
                SaveToLog("MouseWheel=True")
            End If
        End If
    End Sub
    Private Sub OptMouseWheel_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptMouseWheel.MouseUp
        LogCmd = True
        If OptMouseWheel.Checked Then
            SaveToLog("MouseWheel=True")
        Else
            SaveToLog("MouseWheel=False")
        End If
    End Sub
    ''' <summary>
    ''' All four unit buttons call WWMils2MicronsClick, so pressing any one converts all four widths
    ''' together.
    ''' </summary>
    Private Sub WWMils2Microns1_Click(sender As Object, e As System.EventArgs) Handles WWMils2Microns1.Click
        WWMils2MicronsClick()
    End Sub
    ''' <summary>
    ''' The direction is chosen from WWmu1 alone. Both branches set all four labels to the same
    ''' letter, which keeps them in step, and any label other than "M" is treated as microns.
    ''' </summary>
    Public Sub WWMils2MicronsClick()
        If WWmu1.Text = "M" Then
            ' Converting M to microns multiplies by 25.4 and rounds to three places: 1 becomes
            ' 25.400 and 0.7 becomes 17.780. Val reads the leading number, so text with no number
            ' converts as 0.
            T1WW.Text = Format(Math.Round(Val(T1WW.Text) * 25.4, 3), "0.000")
            T2WW.Text = Format(Math.Round(Val(T2WW.Text) * 25.4, 3), "0.000")
            T3WW.Text = Format(Math.Round(Val(T3WW.Text) * 25.4, 3), "0.000")
            T4WW.Text = Format(Math.Round(Val(T4WW.Text) * 25.4, 3), "0.000")
            WWmu1.Text = "u"
            WWmu2.Text = "u"
            WWmu3.Text = "u"
            WWmu4.Text = "u"
        Else
            ' Converting microns to M divides by 25.4: 25 becomes 0.984 (25 / 25.4 = 0.98425,
            ' rounded to three places).
            T1WW.Text = Format(Math.Round(Val(T1WW.Text) / 25.4, 3), "0.000")
            T2WW.Text = Format(Math.Round(Val(T2WW.Text) / 25.4, 3), "0.000")
            T3WW.Text = Format(Math.Round(Val(T3WW.Text) / 25.4, 3), "0.000")
            T4WW.Text = Format(Math.Round(Val(T4WW.Text) / 25.4, 3), "0.000")
            WWmu1.Text = "M"
            WWmu2.Text = "M"
            WWmu3.Text = "M"
            WWmu4.Text = "M"
        End If
        ' The new unit letter is logged first, then each width with its slot number and a space,
        ' such as "DefaultWW=1 25.400". LogCmd is set again before every one of the five calls.
        LogCmd = True
        SaveToLog("DefaultWWUnits=" & WWmu1.Text)
        LogCmd = True
        SaveToLog("DefaultWW=1 " & T1WW.Text)
        LogCmd = True
        SaveToLog("DefaultWW=2 " & T2WW.Text)
        LogCmd = True
        SaveToLog("DefaultWW=3 " & T3WW.Text)
        LogCmd = True
        SaveToLog("DefaultWW=4 " & T4WW.Text)
    End Sub
    ''' <summary>
    ''' Second unit button; same shared conversion.
    ''' </summary>
    Private Sub WWMils2Microns2_Click(sender As Object, e As System.EventArgs) Handles WWMils2Microns2.Click
        WWMils2MicronsClick()
    End Sub
    Private Sub WWMils2Microns3_Click(sender As Object, e As System.EventArgs) Handles WWMils2Microns3.Click
        WWMils2MicronsClick()
    End Sub
    Private Sub WWMils2Microns4_Click(sender As Object, e As System.EventArgs) Handles WWMils2Microns4.Click
        WWMils2MicronsClick()
    End Sub
    ''' <summary>
    ''' The untangle option uses the same inverted-on-KeyDown rule as the other fan-out boxes.
    ''' </summary>
    Private Sub FOUntangle_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles FOUntangle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If FOUntangle.Checked Then
                SaveToLog("DefaultFanoutUntangle=False")
            Else
                SaveToLog("defaultFanoutUntangle=True")
            End If
        End If
    End Sub
    Private Sub FOUntangle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FOUntangle.MouseUp
        LogCmd = True
        If FOUntangle.Checked Then
            SaveToLog("DefaultFanoutUntangle=True")
        Else
            SaveToLog("DefaultFanoutUntangle=False")
        End If
    End Sub
    ''' <summary>
    ''' Empty handler; the option is logged from KeyDown and MouseUp.
    ''' </summary>
    Private Sub OptMouseWheel_CheckedChanged(sender As Object, e As System.EventArgs) Handles OptMouseWheel.CheckedChanged
    End Sub
    ''' <summary>
    ''' Empty handler; sound changes are logged from the KeyDown and MouseUp handlers below.
    ''' </summary>
    Private Sub OptSound_CheckedChanged(sender As Object, e As System.EventArgs) Handles OptSound.CheckedChanged
    End Sub
    Private Sub OptSound_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles OptSound.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptSound.Checked Then
                SaveToLog("Sound=False")
            Else
                SaveToLog("Sound=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' MouseUp logs the already-toggled Checked value under the Sound key.
    ''' </summary>
    Private Sub OptSound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptSound.MouseUp
        LogCmd = True
        If OptSound.Checked Then
            SaveToLog("Sound=True")
        Else
            SaveToLog("Sound=False")
        End If
    End Sub

#End Region

End Class
