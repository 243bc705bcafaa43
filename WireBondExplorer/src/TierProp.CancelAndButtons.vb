' Turns edits on the tier property form into text entries sent to CCP.SaveToLog, and handles the
' form's Cancel button. Each numeric text box pairs a GotFocus handler, which copies its text into
' the shared InValue field, with a LostFocus handler. When the text has changed, the LostFocus
' handler rewrites it through FormatString and logs a "Key=tier value" line. Check boxes and
' option buttons log on MouseUp and on a Space KeyDown instead. Each logging path raises LogCmd
' just before SaveToLog, while Cancel clears LogCmd around Zall and restores it before closing the
' form.
Partial Public Class TierProp
    Inherits System.Windows.Forms.Form

#Region "Tier 2 FocusLost"
    ''' <summary>
    ''' Compares the box against InValue, the text it held when it gained focus. It reformats and
    ''' logs only when the text has changed, so tabbing through the box without editing writes
    ''' nothing to the log.
    ''' </summary>
    Private Sub T2W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2P.LostFocus
        ' The test uses the text as typed, before FormatString runs. Any edit that leaves a
        ' different string is therefore logged, even one that FormatString turns back into the old
        ' value.
        If Not T2W2P.Text = InValue Then
            ' The formatted text is written back before logging, so the log entry and the next
            ' GotFocus snapshot both hold the formatted form. Assigning Text does not move focus,
            ' so this does not raise another focus event.
            T2W2P.Text = FormatString(T2W2P.Text)
            LogCmd = True
            ' Each entry is the key, "=", the tier digit, a space and then the formatted text. For
            ' example, if the tier 2 W2P box now reads "0.5", this logs "W2P=2 " followed by
            ' whatever FormatString("0.5") returns.
            CCP.SaveToLog("W2P=2 " & T2W2P.Text)
        End If
    End Sub
    ''' <summary>
    ''' InValue is one field shared by all the text boxes. This works because Windows sends
    ''' kill-focus to the old box before set-focus to the new one. Each LostFocus therefore compares
    ''' against the snapshot taken when its own box gained focus.
    ''' </summary>
    Private Sub T2P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2P2P.GotFocus
        InValue = T2P2P.Text
    End Sub
    ''' <summary>
    ''' If the user empties a box that held a value, the empty string differs from the snapshot.
    ''' FormatString then receives an empty string, and its result is still written back and logged.
    ''' </summary>
    Private Sub T2P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2P2P.LostFocus
        If Not T2P2P.Text = InValue Then
            T2P2P.Text = FormatString(T2P2P.Text)
            LogCmd = True
            ' Logged under key P2P for tier 2. Only the key text and the tier digit distinguish
            ' this entry from the matching tier 3 and tier 4 entries.
            CCP.SaveToLog("P2P=2 " & T2P2P.Text)
        End If
    End Sub
    ''' <summary>
    ''' The handler name differs in case from the control (T2maxlength versus T2MaxLength). Visual
    ''' Basic ignores case, and the Handles clause, not the method name, ties the handler to the
    ''' control.
    ''' </summary>
    Private Sub T2maxlength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxLength.GotFocus
        InValue = T2MaxLength.Text
    End Sub
    ''' <summary>
    ''' Logs key MaxWireLength for tier 2. Whatever FormatString returns is both shown in the box
    ''' and logged, so a change to FormatString changes the text of every numeric log entry on this
    ''' form at once.
    ''' </summary>
    Private Sub T2MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxLength.LostFocus
        ' A box that keeps its focus-time text skips the block completely. In that case LogCmd is
        ' left as it was rather than being raised.
        If Not T2MaxLength.Text = InValue Then
            T2MaxLength.Text = FormatString(T2MaxLength.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireLength=2 " & T2MaxLength.Text)
        End If
    End Sub
    ''' <summary>
    ''' Takes the focus-time snapshot for the tier 2 maximum angle box. Its LostFocus pair below
    ''' relies on this snapshot having been taken first.
    ''' </summary>
    Private Sub T2MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxAngle.GotFocus
        InValue = T2MaxAngle.Text
    End Sub
    Private Sub T2MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxAngle.LostFocus
        ' As with the other boxes, no numeric range is checked here. Any text, including
        ' non-numeric text, is passed to FormatString and logged once it differs from the
        ' snapshot.
        If Not T2MaxAngle.Text = InValue Then
            T2MaxAngle.Text = FormatString(T2MaxAngle.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireAngle=2 " & T2MaxAngle.Text)
        End If
    End Sub
#End Region

#Region "Tier 3 FocusLost"
    ''' <summary>
    ''' The tier 3 handlers repeat the tier 2 pattern and add the TierDistance, TierBulge, SBPWidth,
    ''' SBPHeight, WW and W2W keys. Adding a field means a new GotFocus/LostFocus pair with its own
    ''' key string and the correct tier digit.
    ''' </summary>
    Private Sub T3Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Distance.GotFocus
        InValue = T3Distance.Text
    End Sub
    ''' <summary>
    ''' Follows the same order as every LostFocus handler: compare with the snapshot, rewrite the
    ''' box with the formatted text, raise LogCmd, then call SaveToLog. Reordering would log
    ''' unformatted text or call SaveToLog before LogCmd is set.
    ''' </summary>
    Private Sub T3Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Distance.LostFocus
        If Not T3Distance.Text = InValue Then
            T3Distance.Text = FormatString(T3Distance.Text)
            LogCmd = True
            ' The tier digit is hard-coded in each string. A handler copied to another tier must
            ' have both its control references and this digit changed, or the entry will be filed
            ' under the wrong tier.
            CCP.SaveToLog("TierDistance=3 " & T3Distance.Text)
        End If
    End Sub
    ''' <summary>
    ''' Snapshot for the tier 3 bulge box. Without it, InValue would still hold the text of
    ''' whichever box last gained focus, and the comparison below would test against the wrong
    ''' value.
    ''' </summary>
    Private Sub T3Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Bulge.GotFocus
        InValue = T3Bulge.Text
    End Sub
    Private Sub T3Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Bulge.LostFocus
        ' If the user types the same text that was there on entry, the strings are equal. The box
        ' is then left unformatted and nothing is logged.
        If Not T3Bulge.Text = InValue Then
            T3Bulge.Text = FormatString(T3Bulge.Text)
            LogCmd = True
            CCP.SaveToLog("TierBulge=3 " & T3Bulge.Text)
        End If
    End Sub
    Private Sub T3Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Width.GotFocus
        InValue = T3Width.Text
    End Sub
    ''' <summary>
    ''' The SBPWidth and SBPHeight entries use the same "Key=tier value" layout as the other numeric
    ''' keys. For example, tier 3 width logs "SBPWidth=3 " followed by the formatted text.
    ''' </summary>
    Private Sub T3Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Width.LostFocus
        If Not T3Width.Text = InValue Then
            T3Width.Text = FormatString(T3Width.Text)
            LogCmd = True
            CCP.SaveToLog("SBPWidth=3 " & T3Width.Text)
        End If
    End Sub
    Private Sub T3Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Height.GotFocus
        InValue = T3Height.Text
    End Sub
    ''' <summary>
    ''' The height box follows the identical compare, format and log sequence. Only the key
    ''' SBPHeight and the digit 3 set it apart from the tier 4 height handler.
    ''' </summary>
    Private Sub T3Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Height.LostFocus
        If Not T3Height.Text = InValue Then
            T3Height.Text = FormatString(T3Height.Text)
            LogCmd = True
            CCP.SaveToLog("SBPHeight=3 " & T3Height.Text)
        End If
    End Sub
    Private Sub T3WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3WW.GotFocus
        InValue = T3WW.Text
    End Sub
    ''' <summary>
    ''' Logs under key WW. Because InValue is the only snapshot, this handler can tell changed from
    ''' unchanged text only when WW's own GotFocus ran just before.
    ''' </summary>
    Private Sub T3WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3WW.LostFocus
        If Not T3WW.Text = InValue Then
            T3WW.Text = FormatString(T3WW.Text)
            LogCmd = True
            CCP.SaveToLog("WW=3 " & T3WW.Text)
        End If
    End Sub
    Private Sub T3W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2W.GotFocus
        InValue = T3W2W.Text
    End Sub
    ''' <summary>
    ''' Logs under key W2W for tier 3. The tier 2 region has no W2W, WW, SBP or distance boxes, so
    ''' those keys are logged only for tiers 3 and 4.
    ''' </summary>
    Private Sub T3W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2W.LostFocus
        If Not T3W2W.Text = InValue Then
            T3W2W.Text = FormatString(T3W2W.Text)
            LogCmd = True
            CCP.SaveToLog("W2W=3 " & T3W2W.Text)
        End If
    End Sub
    Private Sub T3W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2P.GotFocus
        InValue = T3W2P.Text
    End Sub
    ''' <summary>
    ''' The W2P handlers for tiers 2, 3 and 4 differ only in control and tier digit. They produce
    ''' "W2P=2 ...", "W2P=3 ..." and "W2P=4 ..." respectively.
    ''' </summary>
    Private Sub T3W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2P.LostFocus
        If Not T3W2P.Text = InValue Then
            T3W2P.Text = FormatString(T3W2P.Text)
            LogCmd = True
            CCP.SaveToLog("W2P=3 " & T3W2P.Text)
        End If
    End Sub
    Private Sub T3P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3P2P.GotFocus
        InValue = T3P2P.Text
    End Sub
    Private Sub T3P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3P2P.LostFocus
        If Not T3P2P.Text = InValue Then
            T3P2P.Text = FormatString(T3P2P.Text)
            LogCmd = True
            CCP.SaveToLog("P2P=3 " & T3P2P.Text)
        End If
    End Sub
    ''' <summary>
    ''' The same lowercase-name difference as in tier 2. The Handles clause binds this handler to
    ''' T3MaxLength whatever the method name's case.
    ''' </summary>
    Private Sub T3maxlength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxLength.GotFocus
        InValue = T3MaxLength.Text
    End Sub
    Private Sub T3MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxLength.LostFocus
        If Not T3MaxLength.Text = InValue Then
            T3MaxLength.Text = FormatString(T3MaxLength.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireLength=3 " & T3MaxLength.Text)
        End If
    End Sub
    Private Sub T3MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxAngle.GotFocus
        InValue = T3MaxAngle.Text
    End Sub
    ''' <summary>
    ''' MaxWireAngle for tier 3. The formatted text replaces what the user typed, so after focus
    ''' leaves, the box shows FormatString's output rather than the raw entry.
    ''' </summary>
    Private Sub T3MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxAngle.LostFocus
        If Not T3MaxAngle.Text = InValue Then
            T3MaxAngle.Text = FormatString(T3MaxAngle.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireAngle=3 " & T3MaxAngle.Text)
        End If
    End Sub
#End Region

#Region "Tier 4 FocusLost"
    ''' <summary>
    ''' The tier 4 handlers mirror tier 3 one for one. Each string carries the digit 4, so a search
    ''' for "=4 " finds every tier 4 log key in this file.
    ''' </summary>
    Private Sub T4Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Distance.GotFocus
        InValue = T4Distance.Text
    End Sub
    ''' <summary>
    ''' Logs TierDistance for tier 4. For example, if the box held "10" on entry and now reads "12",
    ''' the entry is "TierDistance=4 " followed by FormatString("12").
    ''' </summary>
    Private Sub T4Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Distance.LostFocus
        If Not T4Distance.Text = InValue Then
            T4Distance.Text = FormatString(T4Distance.Text)
            LogCmd = True
            CCP.SaveToLog("TierDistance=4 " & T4Distance.Text)
        End If
    End Sub
    Private Sub T4Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Bulge.GotFocus
        InValue = T4Bulge.Text
    End Sub
    ''' <summary>
    ''' Tier 4 bulge. As everywhere else, LogCmd is raised only when the text actually differs from
    ''' the focus-time snapshot.
    ''' </summary>
    Private Sub T4Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Bulge.LostFocus
        If Not T4Bulge.Text = InValue Then
            T4Bulge.Text = FormatString(T4Bulge.Text)
            LogCmd = True
            CCP.SaveToLog("TierBulge=4 " & T4Bulge.Text)
        End If
    End Sub
    Private Sub T4Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Width.GotFocus
        InValue = T4Width.Text
    End Sub
    Private Sub T4Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Width.LostFocus
        If Not T4Width.Text = InValue Then
            T4Width.Text = FormatString(T4Width.Text)
            LogCmd = True
            CCP.SaveToLog("SBPWidth=4 " & T4Width.Text)
        End If
    End Sub
    Private Sub T4Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Height.GotFocus
        InValue = T4Height.Text
    End Sub
    ''' <summary>
    ''' Tier 4 height. Because the formatted text becomes the box's new text, the next visit's
    ''' snapshot is that formatted form, so leaving again without editing logs nothing.
    ''' </summary>
    Private Sub T4Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Height.LostFocus
        If Not T4Height.Text = InValue Then
            T4Height.Text = FormatString(T4Height.Text)
            LogCmd = True
            CCP.SaveToLog("SBPHeight=4 " & T4Height.Text)
        End If
    End Sub
    Private Sub T4WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4WW.GotFocus
        InValue = T4WW.Text
    End Sub
    Private Sub T4WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4WW.LostFocus
        If Not T4WW.Text = InValue Then
            T4WW.Text = FormatString(T4WW.Text)
            LogCmd = True
            CCP.SaveToLog("WW=4 " & T4WW.Text)
        End If
    End Sub
    Private Sub T4W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2W.GotFocus
        InValue = T4W2W.Text
    End Sub
    ''' <summary>
    ''' Tier 4 W2W. This repeats the sequence of the tier 3 W2W handler, with only the control and
    ''' the digit changed.
    ''' </summary>
    Private Sub T4W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2W.LostFocus
        If Not T4W2W.Text = InValue Then
            T4W2W.Text = FormatString(T4W2W.Text)
            LogCmd = True
            CCP.SaveToLog("W2W=4 " & T4W2W.Text)
        End If
    End Sub
    Private Sub T4W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2P.GotFocus
        InValue = T4W2P.Text
    End Sub
    Private Sub T4W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2P.LostFocus
        If Not T4W2P.Text = InValue Then
            T4W2P.Text = FormatString(T4W2P.Text)
            LogCmd = True
            CCP.SaveToLog("W2P=4 " & T4W2P.Text)
        End If
    End Sub
    Private Sub T4P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4P2P.GotFocus
        InValue = T4P2P.Text
    End Sub
    Private Sub T4P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4P2P.LostFocus
        If Not T4P2P.Text = InValue Then
            T4P2P.Text = FormatString(T4P2P.Text)
            LogCmd = True
            CCP.SaveToLog("P2P=4 " & T4P2P.Text)
        End If
    End Sub
    Private Sub T4maxlength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxLength.GotFocus
        InValue = T4MaxLength.Text
    End Sub
    Private Sub T4MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxLength.LostFocus
        If Not T4MaxLength.Text = InValue Then
            T4MaxLength.Text = FormatString(T4MaxLength.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireLength=4 " & T4MaxLength.Text)
        End If
    End Sub
    Private Sub T4MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxAngle.GotFocus
        InValue = T4MaxAngle.Text
    End Sub
    ''' <summary>
    ''' Last numeric handler for tier 4. It logs MaxWireAngle for tier 4 under the same rules as the
    ''' handlers above.
    ''' </summary>
    Private Sub T4MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxAngle.LostFocus
        If Not T4MaxAngle.Text = InValue Then
            T4MaxAngle.Text = FormatString(T4MaxAngle.Text)
            LogCmd = True
            CCP.SaveToLog("MaxWireAngle=4 " & T4MaxAngle.Text)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' The button handler raises LogCmd before calling Cancel. Cancel saves that value and restores
    ''' it after Zall, so the form closes with LogCmd True whatever it was before the click.
    ''' </summary>
    Private Sub Cancel_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        LogCmd = True
        Cancel()
    End Sub
    ''' <summary>
    ''' Public, so it can also be called without the button. In that case LogCmd keeps whatever
    ''' value the caller left, because Cancel restores its own saved copy rather than forcing True.
    ''' </summary>
    Public Sub Cancel()
        Dim holdlog As Boolean
        ' LogCmd is saved first so that it can be cleared for Zall and then put back. Without the
        ' save, the caller's setting would be lost.
        holdlog = LogCmd
        ' Zall runs with LogCmd False, so any code that reads the flag during Zall sees logging
        ' switched off.
        LogCmd = False
        Call Zall()
        ' The flag is restored before Close. Any code that runs while the form closes therefore
        ' sees the caller's LogCmd value rather than False.
        LogCmd = holdlog
        Me.Close()
    End Sub

#Region "Properties KeyDown and MouseUp"
    ''' <summary>
    ''' Handles the Space key on the tier 4 enable box. Windows Forms toggles a check box when Space
    ''' is released, so at KeyDown the box still shows the old state. The handler therefore logs the
    ''' opposite of the current state: a checked box logs False.
    ''' </summary>
    Private Sub T4Enabled_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Enabled.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            ' Any state other than Unchecked counts as checked here, so Indeterminate is treated
            ' like Checked.
            If T4Enabled.CheckState <> CheckState.Unchecked Then
                CCP.SaveToLog("TierActive=4 False")
            Else
                CCP.SaveToLog("TierActive=4 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike KeyDown, this logs the state as it stands. It relies on the click having already
    ''' changed the check state by the time MouseUp is raised, so checked logs True.
    ''' </summary>
    Private Sub T4Enabled_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Enabled.MouseUp
        LogCmd = True
        ' MouseUp is raised for any mouse button, so the current state is logged on each release
        ' over the box.
        If T4Enabled.CheckState <> CheckState.Unchecked Then
            CCP.SaveToLog("TierActive=4 True")
        Else
            CCP.SaveToLog("TierActive=4 False")
        End If
    End Sub

    ''' <summary>
    ''' Same inverse logic as the tier 4 key handler. Pressing Space while tier 3 is checked logs
    ''' "TierActive=3 False", the state the box is about to take.
    ''' </summary>
    Private Sub T3Enabled_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Enabled.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            ' Other keys fall through without logging or touching LogCmd; only Space toggles the
            ' box.
            If T3Enabled.CheckState <> CheckState.Unchecked Then
                CCP.SaveToLog("TierActive=3 False")
            Else
                CCP.SaveToLog("TierActive=3 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tier 3 click path. It reads the state after the click, the mirror image of the KeyDown
    ''' handler above, so both paths log the resulting state.
    ''' </summary>
    Private Sub T3Enabled_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Enabled.MouseUp
        LogCmd = True
        If T3Enabled.CheckState <> CheckState.Unchecked Then
            CCP.SaveToLog("TierActive=3 True")
        Else
            CCP.SaveToLog("TierActive=3 False")
        End If
    End Sub

    ''' <summary>
    ''' Tier 2 enable box, Space path. It logs the state the box will have once the key is released.
    ''' </summary>
    Private Sub T2Enabled_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Enabled.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T2Enabled.CheckState <> CheckState.Unchecked Then
                CCP.SaveToLog("TierActive=2 False")
            Else
                CCP.SaveToLog("TierActive=2 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tier 2 enable box, mouse path. It logs the current state after the click.
    ''' </summary>
    Private Sub T2Enabled_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Enabled.MouseUp
        LogCmd = True
        If T2Enabled.CheckState <> CheckState.Unchecked Then
            CCP.SaveToLog("TierActive=2 True")
        Else
            CCP.SaveToLog("TierActive=2 False")
        End If
    End Sub

    ''' <summary>
    ''' Tier 1 enable box, keyboard path. Only the enable boxes and text-free option buttons cover
    ''' tier 1 in this file; it has no numeric LostFocus handlers here.
    ''' </summary>
    Private Sub T1Enabled_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Enabled.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T1Enabled.CheckState <> CheckState.Unchecked Then
                CCP.SaveToLog("TierActive=1 False")
            Else
                CCP.SaveToLog("TierActive=1 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tier 1 enable box, mouse path. It uses the same state-after-click reading as the other
    ''' MouseUp handlers.
    ''' </summary>
    Private Sub T1Enabled_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Enabled.MouseUp
        LogCmd = True
        If T1Enabled.CheckState <> CheckState.Unchecked Then
            CCP.SaveToLog("TierActive=1 True")
        Else
            CCP.SaveToLog("TierActive=1 False")
        End If
    End Sub

    ''' <summary>
    ''' The Ring and Guide option buttons share the TierStyle key. Each handler logs its own fixed
    ''' choice without checking whether it was already selected, so pressing Space or clicking an
    ''' already selected option logs the same entry again.
    ''' </summary>
    Private Sub T4Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=4 Ring")
        End If
    End Sub
    ''' <summary>
    ''' A mouse release over the button logs the choice directly. The log text does not depend on
    ''' the button's Checked state.
    ''' </summary>
    Private Sub T4Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ring.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=4 Ring")
    End Sub

    Private Sub T3Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=3 Ring")
        End If
    End Sub
    Private Sub T3Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ring.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=3 Ring")
    End Sub

    Private Sub T2Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=2 Ring")
        End If
    End Sub
    Private Sub T2Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ring.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=2 Ring")
    End Sub

    ''' <summary>
    ''' Tier 1 Ring, keyboard path. It logs "TierStyle=1 Ring" on Space, whatever the current
    ''' selection.
    ''' </summary>
    Private Sub T1Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=1 Ring")
        End If
    End Sub
    Private Sub T1Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ring.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=1 Ring")
    End Sub

    ''' <summary>
    ''' The Guide handlers are the other value of the TierStyle key. For any tier, the last Ring or
    ''' Guide entry in the log reflects the user's latest action on that pair.
    ''' </summary>
    Private Sub T1Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=1 Guide")
        End If
    End Sub
    Private Sub T1Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Guide.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=1 Guide")
    End Sub

    Private Sub T2Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=2 Guide")
        End If
    End Sub
    Private Sub T2Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Guide.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=2 Guide")
    End Sub

    Private Sub T3Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=3 Guide")
        End If
    End Sub
    Private Sub T3Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Guide.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=3 Guide")
    End Sub

    ''' <summary>
    ''' Tier 4 Guide, keyboard path. It uses the same fixed-string logging as the other option
    ''' buttons.
    ''' </summary>
    Private Sub T4Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierStyle=4 Guide")
        End If
    End Sub
    Private Sub T4Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Guide.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierStyle=4 Guide")
    End Sub

    ''' <summary>
    ''' The Arc and Flat buttons log the TierShape key. As with TierStyle, each handler writes its
    ''' fixed value and does no state comparison.
    ''' </summary>
    Private Sub T1Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=1 Arc")
        End If
    End Sub
    Private Sub T1Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Arc.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=1 Arc")
    End Sub

    Private Sub T2Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=2 Arc")
        End If
    End Sub
    Private Sub T2Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Arc.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=2 Arc")
    End Sub

    Private Sub T3Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=3 Arc")
        End If
    End Sub
    Private Sub T3Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Arc.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=3 Arc")
    End Sub

    Private Sub T4Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=4 Arc")
        End If
    End Sub
    Private Sub T4Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Arc.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=4 Arc")
    End Sub

    ''' <summary>
    ''' Flat is the second TierShape value. For example, a click on the tier 1 Flat button logs
    ''' "TierShape=1 Flat" even if Flat was already chosen.
    ''' </summary>
    Private Sub T1Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=1 Flat")
        End If
    End Sub
    Private Sub T1Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Flat.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=1 Flat")
    End Sub

    Private Sub T2Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=2 Flat")
        End If
    End Sub
    Private Sub T2Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Flat.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=2 Flat")
    End Sub

    Private Sub T3Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=3 Flat")
        End If
    End Sub
    Private Sub T3Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Flat.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=3 Flat")
    End Sub

    ''' <summary>
    ''' Tier 4 Flat, keyboard path. It logs only when the key is Space.
    ''' </summary>
    Private Sub T4Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierShape=4 Flat")
        End If
    End Sub
    Private Sub T4Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Flat.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierShape=4 Flat")
    End Sub

    ''' <summary>
    ''' Power, Ground and Signal are the three values logged under the TierType key. Each of the
    ''' twelve buttons logs its own value for its tier on Space or mouse release.
    ''' </summary>
    Private Sub T1Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=1 Power")
        End If
    End Sub
    Private Sub T1Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Power.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=1 Power")
    End Sub

    Private Sub T2Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=2 Power")
        End If
    End Sub
    Private Sub T2Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Power.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=2 Power")
    End Sub

    Private Sub T3Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=3 Power")
        End If
    End Sub
    Private Sub T3Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Power.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=3 Power")
    End Sub

    Private Sub T4Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=4 Power")
        End If
    End Sub
    Private Sub T4Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Power.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=4 Power")
    End Sub

    ''' <summary>
    ''' Ground for tier 1. This handler has the same structure as the Power handlers, with only the
    ''' value text changed.
    ''' </summary>
    Private Sub T1Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=1 Ground")
        End If
    End Sub
    Private Sub T1Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ground.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=1 Ground")
    End Sub

    Private Sub T2Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=2 Ground")
        End If
    End Sub
    Private Sub T2Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ground.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=2 Ground")
    End Sub

    Private Sub T3Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=3 Ground")
        End If
    End Sub
    Private Sub T3Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ground.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=3 Ground")
    End Sub

    Private Sub T4Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=4 Ground")
        End If
    End Sub
    Private Sub T4Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ground.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=4 Ground")
    End Sub

    ''' <summary>
    ''' Signal for tier 1. It is logged under TierType like Power and Ground, so a reader of the log
    ''' sees one key with three possible values per tier.
    ''' </summary>
    Private Sub T1Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=1 Signal")
        End If
    End Sub
    Private Sub T1Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Signal.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=1 Signal")
    End Sub

    Private Sub T2Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=2 Signal")
        End If
    End Sub
    Private Sub T2Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Signal.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=2 Signal")
    End Sub

    Private Sub T3Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=3 Signal")
        End If
    End Sub
    Private Sub T3Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Signal.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=3 Signal")
    End Sub

    Private Sub T4Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("TierType=4 Signal")
        End If
    End Sub
    Private Sub T4Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Signal.MouseUp
        LogCmd = True
        CCP.SaveToLog("TierType=4 Signal")
    End Sub

    ''' <summary>
    ''' Ortho and Angle are the two values logged under the SBPOrient key. Tier 1 appears here even
    ''' though the numeric SBP boxes in this file belong only to tiers 3 and 4.
    ''' </summary>
    Private Sub T1Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=1 Ortho")
        End If
    End Sub
    Private Sub T1Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ortho.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=1 Ortho")
    End Sub

    Private Sub T2Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=2 Ortho")
        End If
    End Sub
    Private Sub T2Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ortho.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=2 Ortho")
    End Sub

    Private Sub T3Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=3 Ortho")
        End If
    End Sub
    Private Sub T3Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ortho.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=3 Ortho")
    End Sub

    Private Sub T4Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=4 Ortho")
        End If
    End Sub
    Private Sub T4Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ortho.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=4 Ortho")
    End Sub

    ''' <summary>
    ''' The Angle option for tier 1 logs "SBPOrient=1 Angle". This is an orientation value and is
    ''' separate from the MaxWireAngle text boxes.
    ''' </summary>
    Private Sub T1Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=1 Angle")
        End If
    End Sub
    Private Sub T1Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Angle.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=1 Angle")
    End Sub

    Private Sub T2Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=2 Angle")
        End If
    End Sub
    Private Sub T2Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Angle.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=2 Angle")
    End Sub

    Private Sub T3Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=3 Angle")
        End If
    End Sub
    Private Sub T3Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Angle.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=3 Angle")
    End Sub

    Private Sub T4Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPOrient=4 Angle")
        End If
    End Sub
    Private Sub T4Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Angle.MouseUp
        LogCmd = True
        CCP.SaveToLog("SBPOrient=4 Angle")
    End Sub

    ''' <summary>
    ''' Logs the SBPEndCap key with value Flat for tier 1 on Space. Like the other option handlers,
    ''' it raises LogCmd first and writes a fixed string.
    ''' </summary>
    Private Sub T1FlatCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1FlatCap.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            CCP.SaveToLog("SBPEndCap=1 Flat")
        End If
    End Sub

#End Region

End Class
