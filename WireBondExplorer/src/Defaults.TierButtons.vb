' Records each change a user makes on the Defaults form's tier, option and attach controls as one
' "Name=Value" command passed to SaveToLog, and sets the shared LogCmd flag right before every
' call. Check-box controls are handled twice: KeyDown covers the space bar and MouseUp covers
' clicks. Because these two events read Checked at different moments, their True/False branches
' are mirror images. Option controls such as Ring, Arc or Power log a fixed string, and the tab
' controls log the page picked by SelectedIndex. Text boxes log only when LostFocus finds text
' that differs from InValue, which was saved at GotFocus, and Refresh logs before reloading
' through ReadDefaults.
Imports WireBondExplorer.CCP

Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the box's text in the shared InValue on entry, so a LostFocus check can later tell an
    ''' edit from a visit that changed nothing. InValue is one field for the whole form, so it holds
    ''' only the value of whichever box most recently gained focus through a handler like this one.
    ''' </summary>
    Private Sub FOEffort_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FOEffort.GotFocus
        InValue = FOEffort.Text
    End Sub


    'KeyDown is a near duplicate of MouseUp event except it must test for the SPACE BAR KEY in a KEYDOWN event.
    Private Sub T4Active_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Active.KeyDown
        ' Any key other than space writes nothing, because space is the only key that toggles a
        ' focused check box. KeyDown is raised before the toggle takes effect, so Checked still
        ' shows the old state. That is why a box that reads checked here is logged as becoming
        ' False.
        If e.KeyValue = Keys.Space Then
            ' Every SaveToLog call in this file is preceded by setting LogCmd to True, so a new
            ' handler should set the flag the same way before it logs.
            LogCmd = True
            If T4Active.Checked Then
                SaveToLog("DefaultTierActive=4 False")
            Else
                SaveToLog("DefaultTierActive=4 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' By the time MouseUp is raised, the click has already flipped Checked, so this handler logs
    ''' the current state directly, the reverse of the KeyDown branch above. If only one handler's
    ''' branches were swapped, one input path would record the opposite of what the user chose. The
    ''' event arguments are not examined, so releasing any mouse button over the box writes an
    ''' entry.
    ''' </summary>
    Private Sub T4Active_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Active.MouseUp
        LogCmd = True
        If T4Active.Checked Then
            SaveToLog("DefaultTierActive=4 True")
        Else
            SaveToLog("DefaultTierActive=4 False")
        End If
    End Sub

    ''' <summary>
    ''' Same space-bar rule as tier 4: Checked is read before the toggle, so the logged value is its
    ''' inverse, and only the tier number after the equals sign differs.
    ''' </summary>
    Private Sub T3Active_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Active.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T3Active.Checked Then
                SaveToLog("DefaultTierActive=3 False")
            Else
                SaveToLog("DefaultTierActive=3 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logs tier 3's state after the click has applied, so Checked is taken as it stands.
    ''' </summary>
    Private Sub T3Active_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Active.MouseUp
        LogCmd = True
        If T3Active.Checked Then
            SaveToLog("DefaultTierActive=3 True")
        Else
            SaveToLog("DefaultTierActive=3 False")
        End If
    End Sub

    ''' <summary>
    ''' Tier 2 keyboard path. The entry is DefaultTierActive= followed by the tier number, a space,
    ''' and the new True or False value.
    ''' </summary>
    Private Sub T2Active_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Active.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T2Active.Checked Then
                SaveToLog("DefaultTierActive=2 False")
            Else
                SaveToLog("DefaultTierActive=2 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mouse counterpart for tier 2. It pairs with the KeyDown handler above, whose branches are
    ''' inverted because that handler runs before the toggle.
    ''' </summary>
    Private Sub T2Active_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Active.MouseUp
        LogCmd = True
        If T2Active.Checked Then
            SaveToLog("DefaultTierActive=2 True")
        Else
            SaveToLog("DefaultTierActive=2 False")
        End If
    End Sub

    ''' <summary>
    ''' Tier 1 keyboard path with the same pre-toggle inversion as the other tiers: if the box is
    ''' unchecked when space goes down, True is logged.
    ''' </summary>
    Private Sub T1Active_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Active.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T1Active.Checked Then
                SaveToLog("DefaultTierActive=1 False")
            Else
                SaveToLog("DefaultTierActive=1 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tier 1 mouse path. For example, clicking an unchecked box leaves Checked True by this point,
    ''' so True is written.
    ''' </summary>
    Private Sub T1Active_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Active.MouseUp
        LogCmd = True
        If T1Active.Checked Then
            SaveToLog("DefaultTierActive=1 True")
        Else
            SaveToLog("DefaultTierActive=1 False")
        End If
    End Sub

    ''' <summary>
    ''' Style options log a fixed value and never read Checked, because choosing Ring always means
    ''' Ring whatever was selected before. Pressing space on an option that is already Ring writes
    ''' the same entry again, since nothing here filters repeats.
    ''' </summary>
    Private Sub T4Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=4 Ring")
        End If
    End Sub

    ''' <summary>
    ''' Click path for the tier 4 Ring style. The entry is written on every mouse release over the
    ''' control, whether or not that option was already selected.
    ''' </summary>
    Private Sub T4Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ring.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=4 Ring")
    End Sub
    ''' <summary>
    ''' Tier 3 Ring through the keyboard. In the logged value, the number before the space is the
    ''' tier and the word after it is the style.
    ''' </summary>
    Private Sub T3Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=3 Ring")
        End If
    End Sub

    ''' <summary>
    ''' Tier 3 Ring through the mouse, mirroring the keyboard handler with no state check.
    ''' </summary>
    Private Sub T3Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ring.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=3 Ring")
    End Sub
    ''' <summary>
    ''' Tier 2 Ring through the keyboard. A press of any key other than space is ignored.
    ''' </summary>
    Private Sub T2Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=2 Ring")
        End If
    End Sub

    ''' <summary>
    ''' Tier 2 Ring click. Repeated clicks produce repeated identical entries.
    ''' </summary>
    Private Sub T2Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ring.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=2 Ring")
    End Sub
    ''' <summary>
    ''' Tier 1 Ring through the keyboard, following the same fixed-value pattern.
    ''' </summary>
    Private Sub T1Ring_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ring.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=1 Ring")
        End If
    End Sub

    Private Sub T1Ring_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ring.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=1 Ring")
    End Sub

    ''' <summary>
    ''' Guide is the second value of the DefaultTierStyle key used by the Ring handlers; only the
    ''' word after the tier number changes.
    ''' </summary>
    Private Sub T1Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=1 Guide")
        End If
    End Sub

    ''' <summary>
    ''' Tier 1 Guide click, logged unconditionally on release.
    ''' </summary>
    Private Sub T1Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Guide.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=1 Guide")
    End Sub
    ''' <summary>
    ''' Tier 2 Guide through the keyboard. Only the space bar produces an entry.
    ''' </summary>
    Private Sub T2Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=2 Guide")
        End If
    End Sub

    Private Sub T2Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Guide.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=2 Guide")
    End Sub

    ''' <summary>
    ''' Tier 3 Guide through the keyboard, the same pattern with tier number 3.
    ''' </summary>
    Private Sub T3Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=3 Guide")
        End If
    End Sub

    Private Sub T3Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Guide.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=3 Guide")
    End Sub

    ''' <summary>
    ''' Tier 4 Guide through the keyboard. The four tiers map one-to-one to the T1 to T4 controls.
    ''' </summary>
    Private Sub T4Guide_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Guide.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierStyle=4 Guide")
        End If
    End Sub

    Private Sub T4Guide_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Guide.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierStyle=4 Guide")
    End Sub
    ''' <summary>
    ''' Shape choices use their own key, DefaultTierShape, with Arc and Flat as the two values
    ''' written in this file. Like the styles, they log unconditionally on space or click.
    ''' </summary>
    Private Sub T1Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=1 Arc")
        End If
    End Sub

    Private Sub T1Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Arc.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=1 Arc")
    End Sub
    ''' <summary>
    ''' Tier 2 Arc through the keyboard. Keys other than space write nothing.
    ''' </summary>
    Private Sub T2Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=2 Arc")
        End If
    End Sub

    Private Sub T2Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Arc.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=2 Arc")
    End Sub
    Private Sub T3Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=3 Arc")
        End If
    End Sub

    Private Sub T3Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Arc.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=3 Arc")
    End Sub
    ''' <summary>
    ''' Tier 4 Arc through the keyboard, the last Arc handler in the tier series.
    ''' </summary>
    Private Sub T4Arc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Arc.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=4 Arc")
        End If
    End Sub

    Private Sub T4Arc_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Arc.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=4 Arc")
    End Sub
    ''' <summary>
    ''' Flat is the second value of DefaultTierShape. Each tier's Arc and Flat handlers differ only
    ''' in that word.
    ''' </summary>
    Private Sub T1Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=1 Flat")
        End If
    End Sub

    Private Sub T1Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Flat.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=1 Flat")
    End Sub
    Private Sub T2Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=2 Flat")
        End If
    End Sub

    Private Sub T2Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Flat.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=2 Flat")
    End Sub
    Private Sub T3Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=3 Flat")
        End If
    End Sub

    Private Sub T3Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Flat.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=3 Flat")
    End Sub
    ''' <summary>
    ''' Tier 4 Flat through the keyboard, following the same space-only rule.
    ''' </summary>
    Private Sub T4Flat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Flat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierShape=4 Flat")
        End If
    End Sub

    Private Sub T4Flat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Flat.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierShape=4 Flat")
    End Sub
    ''' <summary>
    ''' Tier type has three values in this file (Power, Ground and Signal), all under
    ''' DefaultTierType, and each is logged without looking at the control's state.
    ''' </summary>
    Private Sub T1Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=1 Power")
        End If
    End Sub

    Private Sub T1Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Power.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=1 Power")
    End Sub
    ''' <summary>
    ''' Tier 2 Power through the keyboard. The tier number precedes the type word in the value.
    ''' </summary>
    Private Sub T2Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=2 Power")
        End If
    End Sub

    Private Sub T2Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Power.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=2 Power")
    End Sub
    Private Sub T3Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=3 Power")
        End If
    End Sub

    Private Sub T3Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Power.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=3 Power")
    End Sub
    ''' <summary>
    ''' Tier 4 Power through the keyboard, completing the Power series.
    ''' </summary>
    Private Sub T4Power_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Power.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=4 Power")
        End If
    End Sub

    Private Sub T4Power_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Power.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=4 Power")
    End Sub
    ''' <summary>
    ''' Ground under DefaultTierType for tier 1. Keyboard entries need the space bar, and other keys
    ''' are ignored.
    ''' </summary>
    Private Sub T1Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=1 Ground")
        End If
    End Sub

    Private Sub T1Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ground.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=1 Ground")
    End Sub
    Private Sub T2Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=2 Ground")
        End If
    End Sub

    Private Sub T2Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ground.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=2 Ground")
    End Sub
    Private Sub T3Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=3 Ground")
        End If
    End Sub

    Private Sub T3Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ground.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=3 Ground")
    End Sub
    ''' <summary>
    ''' Tier 4 Ground through the keyboard, using the same fixed-string pattern as Power.
    ''' </summary>
    Private Sub T4Ground_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ground.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=4 Ground")
        End If
    End Sub

    Private Sub T4Ground_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ground.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=4 Ground")
    End Sub
    ''' <summary>
    ''' Signal is the third DefaultTierType value. The handlers for all four tiers follow the Power
    ''' pattern.
    ''' </summary>
    Private Sub T1Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=1 Signal")
        End If
    End Sub

    Private Sub T1Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Signal.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=1 Signal")
    End Sub
    Private Sub T2Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=2 Signal")
        End If
    End Sub

    Private Sub T2Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Signal.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=2 Signal")
    End Sub
    Private Sub T3Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=3 Signal")
        End If
    End Sub

    Private Sub T3Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Signal.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=3 Signal")
    End Sub
    ''' <summary>
    ''' Tier 4 Signal through the keyboard, the last of the type handlers.
    ''' </summary>
    Private Sub T4Signal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Signal.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultTierType=4 Signal")
        End If
    End Sub

    Private Sub T4Signal_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Signal.MouseUp
        LogCmd = True
        SaveToLog("DefaultTierType=4 Signal")
    End Sub
    ''' <summary>
    ''' Orientation options use the DefaultSBPOrient key with the values Ortho and Angle, tier
    ''' number first as in the other keys.
    ''' </summary>
    Private Sub T1Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=1 Ortho")
        End If
    End Sub

    Private Sub T1Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Ortho.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=1 Ortho")
    End Sub

    ''' <summary>
    ''' Tier 2 Ortho through the keyboard. Only space writes an entry.
    ''' </summary>
    Private Sub T2Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=2 Ortho")
        End If
    End Sub

    Private Sub T2Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Ortho.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=2 Ortho")
    End Sub

    Private Sub T3Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=3 Ortho")
        End If
    End Sub

    Private Sub T3Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Ortho.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=3 Ortho")
    End Sub

    ''' <summary>
    ''' Tier 4 Ortho through the keyboard, with the same fixed value as the click handler below.
    ''' </summary>
    Private Sub T4Ortho_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Ortho.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=4 Ortho")
        End If
    End Sub

    Private Sub T4Ortho_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Ortho.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=4 Ortho")
    End Sub
    ''' <summary>
    ''' Angle is the second DefaultSBPOrient value. Like Ortho, it is logged on each space press or
    ''' click, even when it is already selected.
    ''' </summary>
    Private Sub T1Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=1 Angle")
        End If
    End Sub

    Private Sub T1Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1Angle.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=1 Angle")
    End Sub
    Private Sub T2Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=2 Angle")
        End If
    End Sub

    Private Sub T2Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2Angle.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=2 Angle")
    End Sub
    ''' <summary>
    ''' Tier 3 Angle through the keyboard. Keys other than space fall through without logging.
    ''' </summary>
    Private Sub T3Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=3 Angle")
        End If
    End Sub

    Private Sub T3Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3Angle.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=3 Angle")
    End Sub

    ''' <summary>
    ''' Tier 4 Angle through the keyboard, the last orientation handler.
    ''' </summary>
    Private Sub T4Angle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4Angle.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPOrient=4 Angle")
        End If
    End Sub

    Private Sub T4Angle_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4Angle.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPOrient=4 Angle")
    End Sub

    ''' <summary>
    ''' End-cap options use DefaultSBPEndCap with Flat or Round. This Flat belongs to a different
    ''' key than the tier-shape Flat, so the key name is what tells the two apart in the log.
    ''' </summary>
    Private Sub T1EndCapFlat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1EndCapFlat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=1 Flat")
        End If
    End Sub

    Private Sub T1EndCapFlat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1EndCapFlat.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=1 Flat")
    End Sub

    ''' <summary>
    ''' Tier 2 flat end cap through the keyboard. Only space produces an entry.
    ''' </summary>
    Private Sub T2EndCapFlat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2EndCapFlat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=2 Flat")
        End If
    End Sub

    Private Sub T2EndCapFlat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2EndCapFlat.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=2 Flat")
    End Sub
    Private Sub T3EndCapFlat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3EndCapFlat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=3 Flat")
        End If
    End Sub

    Private Sub T3EndCapFlat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3EndCapFlat.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=3 Flat")
    End Sub

    ''' <summary>
    ''' Tier 4 flat end cap through the keyboard, following the same space-only rule.
    ''' </summary>
    Private Sub T4EndCapFlat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4EndCapFlat.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=4 Flat")
        End If
    End Sub

    Private Sub T4EndCapFlat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4EndCapFlat.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=4 Flat")
    End Sub
    ''' <summary>
    ''' Round is the other DefaultSBPEndCap value. Its tier numbers 1 to 4 map directly to the T1 to
    ''' T4 controls.
    ''' </summary>
    Private Sub T1EndCapRound_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1EndCapRound.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=1 Round")
        End If
    End Sub

    Private Sub T1EndCapRound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1EndCapRound.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=1 Round")
    End Sub

    ''' <summary>
    ''' Tier 2 round end cap through the keyboard, logged as a fixed string.
    ''' </summary>
    Private Sub T2EndCapRound_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2EndCapRound.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=2 Round")
        End If
    End Sub

    Private Sub T2EndCapRound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2EndCapRound.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=2 Round")
    End Sub
    Private Sub T3EndCapRound_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3EndCapRound.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=3 Round")
        End If
    End Sub

    Private Sub T3EndCapRound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3EndCapRound.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=3 Round")
    End Sub

    ''' <summary>
    ''' Tier 4 round end cap through the keyboard, the last of the per-tier handlers.
    ''' </summary>
    Private Sub T4EndCapRound_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4EndCapRound.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultSBPEndCap=4 Round")
        End If
    End Sub

    Private Sub T4EndCapRound_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4EndCapRound.MouseUp
        LogCmd = True
        SaveToLog("DefaultSBPEndCap=4 Round")
    End Sub

    ''' <summary>
    ''' Reads SelectedIndex after the mouse release, so the page just clicked is logged by name;
    ''' index 2, for instance, writes DefaultTab=Options. An index outside 0 to 4 matches no Case
    ''' and logs nothing, even though LogCmd has already been set to True.
    ''' </summary>
    Private Sub Def_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Def.MouseUp
        LogCmd = True

        Select Case Def.SelectedIndex
            Case 0
                SaveToLog("DefaultTab=ExternalTools")
            Case 1
                SaveToLog("DefaultTab=Tiers")
            Case 2
                SaveToLog("DefaultTab=Options")
            Case 3
                SaveToLog("DefaultTab=Attach")
            Case 4
                SaveToLog("DefaultTab=Fanout")
        End Select
    End Sub

    ''' <summary>
    ''' Tier pages are numbered from zero, so index 0 logs Tier1 and index 3 logs Tier4. Any other
    ''' index writes nothing.
    ''' </summary>
    Private Sub TiersTab_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TiersTab.MouseUp
        LogCmd = True
        Select Case TiersTab.SelectedIndex
            Case 0
                SaveToLog("DefaultTier=Tier1")
            Case 1
                SaveToLog("DefaultTier=Tier2")
            Case 2
                SaveToLog("DefaultTier=Tier3")
            Case 3
                SaveToLog("DefaultTier=Tier4")
        End Select
    End Sub

    ''' <summary>
    ''' Space pressed on the fill check box: Checked still holds the pre-toggle state, so a box that
    ''' is checked now is logged as DefaultFillPads=False.
    ''' </summary>
    Private Sub OptFill_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptFill.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptFill.Checked Then
                SaveToLog("DefaultFillPads=False")
            Else
                SaveToLog("DefaultFillPads=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Click path for fill pads, which logs Checked as it stands after the toggle.
    ''' </summary>
    Private Sub OptFill_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptFill.MouseUp
        LogCmd = True
        If OptFill.Checked Then
            SaveToLog("DefaultFillPads=True")
        Else
            SaveToLog("DefaultFillPads=False")
        End If
    End Sub

    ''' <summary>
    ''' Pad text uses the same inverted keyboard logic. Checked here means the option is about to
    ''' turn off.
    ''' </summary>
    Private Sub OptPadText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptPadText.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptPadText.Checked Then
                SaveToLog("DefaultPadText=False")
            Else
                SaveToLog("DefaultPadText=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a click, a checked pad-text box is logged as True, the reverse of the keyboard
    ''' mapping.
    ''' </summary>
    Private Sub OptPadText_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptPadText.MouseUp
        LogCmd = True
        If OptPadText.Checked Then
            SaveToLog("DefaultPadText=True")
        Else
            SaveToLog("DefaultPadText=False")
        End If
    End Sub

    ''' <summary>
    ''' Wires option through the keyboard. The branches are inverted for the same pre-toggle reason
    ''' as the other check boxes.
    ''' </summary>
    Private Sub OptWires_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptWires.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptWires.Checked Then
                SaveToLog("DefaultWires=False")
            Else
                SaveToLog("DefaultWires=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wires option click. This handler and the KeyDown handler above must stay mirror images to
    ''' log the same outcome.
    ''' </summary>
    Private Sub OptWires_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptWires.MouseUp
        LogCmd = True
        If OptWires.Checked Then
            SaveToLog("DefaultWires=True")
        Else
            SaveToLog("DefaultWires=False")
        End If
    End Sub

    ''' <summary>
    ''' Die attach through the keyboard. A checked box is logged as False because the space press is
    ''' about to clear it.
    ''' </summary>
    Private Sub OptAttach_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptAttach.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptAttach.Checked Then
                SaveToLog("DefaultDieAttach=False")
            Else
                SaveToLog("DefaultDieAttach=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Die attach click, logging the post-toggle Checked value directly.
    ''' </summary>
    Private Sub OptAttach_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptAttach.MouseUp
        LogCmd = True
        If OptAttach.Checked Then
            SaveToLog("DefaultDieAttach=True")
        Else
            SaveToLog("DefaultDieAttach=False")
        End If
    End Sub

    ''' <summary>
    ''' Die origin is a two-valued setting driven by one check box: checked means Center and
    ''' unchecked means LLC. KeyDown sees the state before the toggle, so a checked box here is
    ''' about to become unchecked and LLC is logged.
    ''' </summary>
    Private Sub OptDieOrigin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptDieOrigin.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptDieOrigin.Checked Then
                SaveToLog("DefaultDieOrigin=LLC")
            Else
                SaveToLog("DefaultDieOrigin=Center")
            End If
        End If
    End Sub
    ''' <summary>
    ''' After the click, Checked True maps to Center and False maps to LLC, the reverse of the
    ''' KeyDown mapping above.
    ''' </summary>
    Private Sub OptDieOrigin_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptDieOrigin.MouseUp
        LogCmd = True
        If OptDieOrigin.Checked Then
            SaveToLog("DefaultDieOrigin=Center")
        Else
            SaveToLog("DefaultDieOrigin=LLC")
        End If
    End Sub

    ''' <summary>
    ''' Tooltips through the keyboard, with the same pre-toggle inversion as the other options.
    ''' </summary>
    Private Sub OptToolTips_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptToolTips.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptToolTips.Checked Then
                SaveToLog("DefaultToolTips=False")
            Else
                SaveToLog("DefaultToolTips=True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tooltips click, logging the state the box now shows.
    ''' </summary>
    Private Sub OptToolTips_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptToolTips.MouseUp
        LogCmd = True
        If OptToolTips.Checked Then
            SaveToLog("DefaultToolTips=True")
        Else
            SaveToLog("DefaultToolTips=False")
        End If
    End Sub

    ''' <summary>
    ''' Die-only through the keyboard. Checked reads the old state, so its inverse is written.
    ''' </summary>
    Private Sub OptDieOnly_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OptDieOnly.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If OptDieOnly.Checked Then
                SaveToLog("DefaultDieOnly=False")
            Else
                SaveToLog("DefaultDieOnly=True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Die-only click, where Checked True is logged as True.
    ''' </summary>
    Private Sub OptDieOnly_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OptDieOnly.MouseUp
        LogCmd = True
        If OptDieOnly.Checked Then
            SaveToLog("DefaultDieOnly=True")
        Else
            SaveToLog("DefaultDieOnly=False")
        End If
    End Sub

    ''' <summary>
    ''' The button delegates to the public DefaultRefresh, so the same log-then-reload sequence can
    ''' run without a click.
    ''' </summary>
    Private Sub RefreshBton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshBton.Click
        DefaultRefresh()
    End Sub

    ''' <summary>
    ''' Writes the DefaultRefresh command before ReadDefaults runs, so the log entry precedes the
    ''' form's reload.
    ''' </summary>
    Public Sub DefaultRefresh()
        LogCmd = True
        SaveToLog("DefaultRefresh")
        ReadDefaults()
    End Sub

    ''' <summary>
    ''' Attach style is one key, DefaultAttachStyle, with the values Solid, Hatch and None written
    ''' by these handlers. Each handler writes its fixed value whenever space is pressed on its
    ''' control or the mouse is released over it.
    ''' </summary>
    Private Sub AttachSolid_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AttachSolid.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachStyle=Solid")
        End If
    End Sub
    ''' <summary>
    ''' Solid click, logged even if Solid was already selected.
    ''' </summary>
    Private Sub AttachSolid_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AttachSolid.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachStyle=Solid")
    End Sub

    ''' <summary>
    ''' Hatch through the keyboard. Keys other than space write nothing.
    ''' </summary>
    Private Sub AttachHatch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AttachHatch.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachStyle=Hatch")
        End If
    End Sub
    Private Sub AttachHatch_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AttachHatch.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachStyle=Hatch")
    End Sub

    ''' <summary>
    ''' None through the keyboard, the third attach style value.
    ''' </summary>
    Private Sub AttachNone_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AttachNone.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("DefaultAttachStyle=None")
        End If
    End Sub
    Private Sub AttachNone_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AttachNone.MouseUp
        LogCmd = True
        SaveToLog("DefaultAttachStyle=None")
    End Sub


    ''' <summary>
    ''' Acts only if the rows box's text differs from InValue, the text saved by a GotFocus handler;
    ''' an unchanged box writes nothing and keeps its text as typed. On a change, the text is first
    ''' replaced by CVI's result formatted with "0", which shows no decimal places, so the logged
    ''' value is that normalized text rather than the raw input.
    ''' </summary>
    Private Sub AttachRows_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AttachRows.LostFocus
        If AttachRows.Text <> InValue Then
            AttachRows.Text = Format(CVI(AttachRows.Text), "0")
            LogCmd = True
            SaveToLog("DefaultAttachHatchRows=" & AttachRows.Text)
        End If
    End Sub
    ''' <summary>
    ''' Captures the columns box's text in InValue on entry, for the same changed-or-not comparison
    ''' used by the rows box.
    ''' </summary>
    Private Sub AttachColumns_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AttachColumns.GotFocus
        InValue = AttachColumns.Text
    End Sub


End Class
