' Edits the settings of the four bond tiers held in Project.Tiers, indices 0 to 3, which the form
' shows as T1 to T4. Load copies each tier into check boxes, radio buttons and text boxes,
' dividing stored numbers by 1000 for display. UpdateVars reads them back, and UpdateDB uses it to
' redraw active tiers, re-slide pads tied to a tier, refresh menus and call Zall. OK and Apply log
' a command through SaveToLog before updating, and each text box's LostFocus logs an edited value
' as a command naming the field and the 1-based tier number. The shared InValue field holds a
' box's text from GotFocus so that LostFocus can tell whether it changed, and TierPropLoc keeps
' the window bounds between openings.
Partial Public Class TierProp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the window bounds into TierPropLoc so the next Load can put the form back where it
    ''' was. A minimized window reports its minimized bounds, so the state is set back to Normal
    ''' first; otherwise the saved Left and Top would not be a usable position.
    ''' </summary>
    Private Sub TierProp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        TierPropLoc.Left = Me.Left
        TierPropLoc.Top = Me.Top
        TierPropLoc.Height = Me.Height
        TierPropLoc.Width = Me.Width
    End Sub

    ''' <summary>
    ''' Makes Enter act like Tab. The key press is suppressed so no control receives it as input,
    ''' then focus moves forward through tab-stop controls, descending into containers and wrapping
    ''' from the last control to the first.
    ''' </summary>
    Private Sub TierProp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    ''' <summary>
    ''' Fills every control from Project.Tiers. Only Left and Top are restored from TierPropLoc, so
    ''' the form keeps its designed size even though FormClosing also saves Height and Width.
    ''' Numeric fields show the stored value divided by 1000 with three decimals, so a stored Dist
    ''' of 1250 appears as 1.250.
    ''' </summary>
    Private Sub Tiers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared on each opening; OK sets it back to true just before the form closes.
        TiersCloseLogged = False
        Me.Left = TierPropLoc.Left
        Me.Top = TierPropLoc.Top
        If Project.Tiers(0).Active Then
            T1Enabled.Checked = True
        Else
            T1Enabled.Checked = False
        End If
        If Project.Tiers(1).Active Then
            T2Enabled.Checked = True
        Else
            T2Enabled.Checked = False
        End If
        If Project.Tiers(2).Active Then
            T3Enabled.Checked = True
        Else
            T3Enabled.Checked = False
        End If
        If Project.Tiers(3).Active Then
            T4Enabled.Checked = True
        Else
            T4Enabled.Checked = False
        End If
        T1Distance.Text = Format(Project.Tiers(0).Dist / 1000, "0.000")
        T2Distance.Text = Format(Project.Tiers(1).Dist / 1000, "0.000")
        T3Distance.Text = Format(Project.Tiers(2).Dist / 1000, "0.000")
        T4Distance.Text = Format(Project.Tiers(3).Dist / 1000, "0.000")
        ' Style, Shape, PadOrtho and EndCap are each shown by checking one control of a pair
        ' (Guide/Ring, Flat/Arc, Ortho/Angle, FlatCap/RoundCap), where true selects the first
        ' control and false the second.
        If Project.Tiers(0).Style Then
            T1Guide.Checked = True
        Else
            T1Ring.Checked = True
        End If
        If Project.Tiers(1).Style Then
            T2Guide.Checked = True
        Else
            T2Ring.Checked = True
        End If
        If Project.Tiers(2).Style Then
            T3Guide.Checked = True
        Else
            T3Ring.Checked = True
        End If
        If Project.Tiers(3).Style Then
            T4Guide.Checked = True
        Else
            T4Ring.Checked = True
        End If
        If Project.Tiers(0).Shape Then
            T1Flat.Checked = True
        Else
            T1Arc.Checked = True
        End If
        If Project.Tiers(1).Shape Then
            T2Flat.Checked = True
        Else
            T2Arc.Checked = True
        End If
        If Project.Tiers(2).Shape Then
            T3Flat.Checked = True
        Else
            T3Arc.Checked = True
        End If
        If Project.Tiers(3).Shape Then
            T4Flat.Checked = True
        Else
            T4Arc.Checked = True
        End If
        T1Bulge.Text = Format(Project.Tiers(0).Bulge / 1000, "0.000")
        T2Bulge.Text = Format(Project.Tiers(1).Bulge / 1000, "0.000")
        T3Bulge.Text = Format(Project.Tiers(2).Bulge / 1000, "0.000")
        T4Bulge.Text = Format(Project.Tiers(3).Bulge / 1000, "0.000")
        ' Signal is checked first as the default and is then replaced by Power for "P" or Ground
        ' for "G". Any other Type value, including "S", leaves Signal checked.
        T1Signal.Checked = True
        If Project.Tiers(0).Type = "P" Then T1Power.Checked = True
        If Project.Tiers(0).Type = "G" Then T1Ground.Checked = True
        T2Signal.Checked = True
        If Project.Tiers(1).Type = "P" Then T2Power.Checked = True
        If Project.Tiers(1).Type = "G" Then T2Ground.Checked = True
        T3Signal.Checked = True
        If Project.Tiers(2).Type = "P" Then T3Power.Checked = True
        If Project.Tiers(2).Type = "G" Then T3Ground.Checked = True
        T4Signal.Checked = True
        If Project.Tiers(3).Type = "P" Then T4Power.Checked = True
        If Project.Tiers(3).Type = "G" Then T4Ground.Checked = True
        If Project.Tiers(0).PadOrtho Then
            T1Ortho.Checked = True
        Else
            T1Angle.Checked = True
        End If
        If Project.Tiers(1).PadOrtho Then
            T2Ortho.Checked = True
        Else
            T2Angle.Checked = True
        End If
        If Project.Tiers(2).PadOrtho Then
            T3Ortho.Checked = True
        Else
            T3Angle.Checked = True
        End If
        If Project.Tiers(3).PadOrtho Then
            T4Ortho.Checked = True
        Else
            T4Angle.Checked = True
        End If
        If Project.Tiers(0).EndCap Then
            T1FlatCap.Checked = True
        Else
            T1RoundCap.Checked = True
        End If
        If Project.Tiers(1).EndCap Then
            T2FlatCap.Checked = True
        Else
            T2RoundCap.Checked = True
        End If
        If Project.Tiers(2).EndCap Then
            T3FlatCap.Checked = True
        Else
            T3RoundCap.Checked = True
        End If
        If Project.Tiers(3).EndCap Then
            T4FlatCap.Checked = True
        Else
            T4RoundCap.Checked = True
        End If
        T1Height.Text = Format(Project.Tiers(0).PadH / 1000, "0.000")
        T2Height.Text = Format(Project.Tiers(1).PadH / 1000, "0.000")
        T3Height.Text = Format(Project.Tiers(2).PadH / 1000, "0.000")
        T4Height.Text = Format(Project.Tiers(3).PadH / 1000, "0.000")
        T1Width.Text = Format(Project.Tiers(0).PadW / 1000, "0.000")
        T2Width.Text = Format(Project.Tiers(1).PadW / 1000, "0.000")
        T3Width.Text = Format(Project.Tiers(2).PadW / 1000, "0.000")
        T4Width.Text = Format(Project.Tiers(3).PadW / 1000, "0.000")
        ' The unit flag text is copied into each tier's own label, but only tier 1's flag chooses
        ' the conversion below.
        WWmu1.Text = Project.Tiers(0).Mils
        WWmu2.Text = Project.Tiers(1).Mils
        WWmu3.Text = Project.Tiers(2).Mils
        WWmu4.Text = Project.Tiers(3).Mils
        ' Width is stored scaled by 1000 and, when the flag is "M", is also divided by 25.4 before
        ' display, then rounded to three places. A stored 25400 shows as 1.000 under "M" and as
        ' 25.400 otherwise. UpdateVars multiplies by 25.4 again when reading it back.
        If Project.Tiers(0).Mils = "M" Then
            T1WW.Text = Format(Math.Round(Project.Tiers(0).WW / 25.4 / 1000, 3), "0.000")
            T2WW.Text = Format(Math.Round(Project.Tiers(1).WW / 25.4 / 1000, 3), "0.000")
            T3WW.Text = Format(Math.Round(Project.Tiers(2).WW / 25.4 / 1000, 3), "0.000")
            T4WW.Text = Format(Math.Round(Project.Tiers(3).WW / 25.4 / 1000, 3), "0.000")
        Else
            T1WW.Text = Format(Math.Round(Project.Tiers(0).WW / 1000, 3), "0.000")
            T2WW.Text = Format(Math.Round(Project.Tiers(1).WW / 1000, 3), "0.000")
            T3WW.Text = Format(Math.Round(Project.Tiers(2).WW / 1000, 3), "0.000")
            T4WW.Text = Format(Math.Round(Project.Tiers(3).WW / 1000, 3), "0.000")
        End If
        ' W2W, W2P, P2P, MaxLen and MaxAngle use the same divide-by-1000 display without the
        ' rounding step; Format alone limits them to three decimals.
        T1W2W.Text = Format(Project.Tiers(0).W2W / 1000, "0.000")
        T2W2W.Text = Format(Project.Tiers(1).W2W / 1000, "0.000")
        T3W2W.Text = Format(Project.Tiers(2).W2W / 1000, "0.000")
        T4W2W.Text = Format(Project.Tiers(3).W2W / 1000, "0.000")
        T1W2P.Text = Format(Project.Tiers(0).W2P / 1000, "0.000")
        T2W2P.Text = Format(Project.Tiers(1).W2P / 1000, "0.000")
        T3W2P.Text = Format(Project.Tiers(2).W2P / 1000, "0.000")
        T4W2P.Text = Format(Project.Tiers(3).W2P / 1000, "0.000")
        T1P2P.Text = Format(Project.Tiers(0).P2P / 1000, "0.000")
        T2P2P.Text = Format(Project.Tiers(1).P2P / 1000, "0.000")
        T3P2P.Text = Format(Project.Tiers(2).P2P / 1000, "0.000")
        T4P2P.Text = Format(Project.Tiers(3).P2P / 1000, "0.000")
        T1MaxLength.Text = Format(Project.Tiers(0).MaxLen / 1000, "0.000")
        T2MaxLength.Text = Format(Project.Tiers(1).MaxLen / 1000, "0.000")
        T3MaxLength.Text = Format(Project.Tiers(2).MaxLen / 1000, "0.000")
        T4MaxLength.Text = Format(Project.Tiers(3).MaxLen / 1000, "0.000")
        T1MaxAngle.Text = Format(Project.Tiers(0).MaxAngle / 1000, "0.000")
        T2MaxAngle.Text = Format(Project.Tiers(1).MaxAngle / 1000, "0.000")
        T3MaxAngle.Text = Format(Project.Tiers(2).MaxAngle / 1000, "0.000")
        T4MaxAngle.Text = Format(Project.Tiers(3).MaxAngle / 1000, "0.000")

    End Sub

    ''' <summary>
    ''' Sets LogCmd before calling OK so the button press is recorded. OK itself is public and runs
    ''' with LogCmd in whatever state its caller left it.
    ''' </summary>
    Private Sub OK_Button_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        LogCmd = True
        OK()
    End Sub

    ''' <summary>
    ''' Logs the command, then commits and redraws through UpdateDB. It marks the close as already
    ''' logged before Close raises FormClosing.
    ''' </summary>
    Public Sub OK()
        SaveToLog("TierOK")
        UpdateDB()
        TiersCloseLogged = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets LogCmd so that Apply records the button press before committing.
    ''' </summary>
    Private Sub Apply_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Apply_Button.Click
        LogCmd = True
        Apply()
    End Sub

    ''' <summary>
    ''' Unlike OK, this clears LogCmd after writing the log entry and before UpdateDB, so LogCmd is
    ''' false for the whole of UpdateDB. The form stays open.
    ''' </summary>
    Public Sub Apply()
        SaveToLog("TierApply")
        LogCmd = False
        UpdateDB()
    End Sub

    ''' <summary>
    ''' Order matters here. UpdateVars must run first so that DrawTier and Slide2Tier see the edited
    ''' values. Only active tiers are redrawn; inactive ones are left untouched.
    ''' </summary>
    Public Sub UpdateDB()
        Dim i As Integer

        UpdateVars()
        For i = 0 To 3
            If Project.Tiers(i).Active Then DrawTier(i)
        Next
        ' A pad whose sbp.Tier is -1 is not tied to a tier and is skipped; each other pad is slid
        ' onto its tier at its stored Edge. The loop stops at UBound(Pad) - 1, so the highest
        ' index is not visited, and a Pad array whose upper bound is 0 is skipped entirely.
        If UBound(Pad) > 0 Then
            For i = 0 To UBound(Pad) - 1
                If Pad(i).sbp.Tier <> -1 Then Slide2Tier(i, Pad(i).sbp.Tier, Pad(i).sbp.Edge)
            Next
        End If
        ' Menus and the view are refreshed last, after all tier and pad geometry has been updated.
        Main.UpdateMenus()
        Zall()
    End Sub

    ''' <summary>
    ''' Copies every control back into Project.Tiers without any range check. Text fields pass
    ''' through CVL, so what CVL does with empty or non-numeric text decides the stored value.
    ''' </summary>
    Private Sub UpdateVars()
        ' Active takes the CheckState value rather than Checked, so it is converted implicitly
        ' from the enumeration, where Unchecked is zero.
        Project.Tiers(0).Active = T1Enabled.CheckState
        Project.Tiers(1).Active = T2Enabled.CheckState
        Project.Tiers(2).Active = T3Enabled.CheckState
        Project.Tiers(3).Active = T4Enabled.CheckState

        Project.Tiers(0).Dist = CVL(T1Distance.Text)
        Project.Tiers(1).Dist = CVL(T2Distance.Text)
        Project.Tiers(2).Dist = CVL(T3Distance.Text)
        Project.Tiers(3).Dist = CVL(T4Distance.Text)

        ' Each paired option stores true when the first control of its pair is checked and false
        ' otherwise, which mirrors how Load chose the control to check.
        If T1Guide.Checked Then Project.Tiers(0).Style = True Else Project.Tiers(0).Style = False
        If T2Guide.Checked Then Project.Tiers(1).Style = True Else Project.Tiers(1).Style = False
        If T3Guide.Checked Then Project.Tiers(2).Style = True Else Project.Tiers(2).Style = False
        If T4Guide.Checked Then Project.Tiers(3).Style = True Else Project.Tiers(3).Style = False
        If T1Flat.Checked Then Project.Tiers(0).Shape = True Else Project.Tiers(0).Shape = False
        If T2Flat.Checked Then Project.Tiers(1).Shape = True Else Project.Tiers(1).Shape = False
        If T3Flat.Checked Then Project.Tiers(2).Shape = True Else Project.Tiers(2).Shape = False
        If T4Flat.Checked Then Project.Tiers(3).Shape = True Else Project.Tiers(3).Shape = False
        Project.Tiers(0).Bulge = CVL(T1Bulge.Text)
        Project.Tiers(1).Bulge = CVL(T2Bulge.Text)
        Project.Tiers(2).Bulge = CVL(T3Bulge.Text)
        Project.Tiers(3).Bulge = CVL(T4Bulge.Text)

        ' The buttons are tested in the order Power, Ground, Signal, so if more than one were
        ' checked Signal would win. If none is checked, Type keeps its previous value.
        If T1Power.Checked Then Project.Tiers(0).Type = "P"
        If T1Ground.Checked Then Project.Tiers(0).Type = "G"
        If T1Signal.Checked Then Project.Tiers(0).Type = "S"
        If T2Power.Checked Then Project.Tiers(1).Type = "P"
        If T2Ground.Checked Then Project.Tiers(1).Type = "G"
        If T2Signal.Checked Then Project.Tiers(1).Type = "S"
        If T3Power.Checked Then Project.Tiers(2).Type = "P"
        If T3Ground.Checked Then Project.Tiers(2).Type = "G"
        If T3Signal.Checked Then Project.Tiers(2).Type = "S"
        If T4Power.Checked Then Project.Tiers(3).Type = "P"
        If T4Ground.Checked Then Project.Tiers(3).Type = "G"
        If T4Signal.Checked Then Project.Tiers(3).Type = "S"

        If T1Ortho.Checked Then Project.Tiers(0).PadOrtho = True Else Project.Tiers(0).PadOrtho = False
        If T2Ortho.Checked Then Project.Tiers(1).PadOrtho = True Else Project.Tiers(1).PadOrtho = False
        If T3Ortho.Checked Then Project.Tiers(2).PadOrtho = True Else Project.Tiers(2).PadOrtho = False
        If T4Ortho.Checked Then Project.Tiers(3).PadOrtho = True Else Project.Tiers(3).PadOrtho = False
        If T1FlatCap.Checked Then Project.Tiers(0).EndCap = True Else Project.Tiers(0).EndCap = False
        If T2FlatCap.Checked Then Project.Tiers(1).EndCap = True Else Project.Tiers(1).EndCap = False
        If T3FlatCap.Checked Then Project.Tiers(2).EndCap = True Else Project.Tiers(2).EndCap = False
        If T4FlatCap.Checked Then Project.Tiers(3).EndCap = True Else Project.Tiers(3).EndCap = False

        Project.Tiers(0).PadH = CVL(T1Height.Text)
        Project.Tiers(1).PadH = CVL(T2Height.Text)
        Project.Tiers(2).PadH = CVL(T3Height.Text)
        Project.Tiers(3).PadH = CVL(T4Height.Text)

        Project.Tiers(0).PadW = CVL(T1Width.Text)
        Project.Tiers(1).PadW = CVL(T2Width.Text)
        Project.Tiers(2).PadW = CVL(T3Width.Text)
        Project.Tiers(3).PadW = CVL(T4Width.Text)

        ' All four tiers take their unit flag from WWmu1, so one unit rule applies to every width
        ' below.
        Project.Tiers(0).Mils = WWmu1.Text
        Project.Tiers(1).Mils = WWmu1.Text
        Project.Tiers(2).Mils = WWmu1.Text
        Project.Tiers(3).Mils = WWmu1.Text

        ' Under "M" the entered width is multiplied by 25.4, reversing the division that Load
        ' applied; for example, text 1.000 is stored as CVL("1.000") times 25.4. Any other flag
        ' stores CVL's result unchanged.
        If WWmu1.Text = "M" Then
            Project.Tiers(0).WW = CVL(T1WW.Text) * 25.4
            Project.Tiers(1).WW = CVL(T2WW.Text) * 25.4
            Project.Tiers(2).WW = CVL(T3WW.Text) * 25.4
            Project.Tiers(3).WW = CVL(T4WW.Text) * 25.4
        Else
            Project.Tiers(0).WW = CVL(T1WW.Text)
            Project.Tiers(1).WW = CVL(T2WW.Text)
            Project.Tiers(2).WW = CVL(T3WW.Text)
            Project.Tiers(3).WW = CVL(T4WW.Text)
        End If

        ' The remaining spacing and limit fields are read back through CVL with no unit
        ' conversion.
        Project.Tiers(0).W2W = CVL(T1W2W.Text)
        Project.Tiers(1).W2W = CVL(T2W2W.Text)
        Project.Tiers(2).W2W = CVL(T3W2W.Text)
        Project.Tiers(3).W2W = CVL(T4W2W.Text)

        Project.Tiers(0).W2P = CVL(T1W2P.Text)
        Project.Tiers(1).W2P = CVL(T2W2P.Text)
        Project.Tiers(2).W2P = CVL(T3W2P.Text)
        Project.Tiers(3).W2P = CVL(T4W2P.Text)

        Project.Tiers(0).P2P = CVL(T1P2P.Text)
        Project.Tiers(1).P2P = CVL(T2P2P.Text)
        Project.Tiers(2).P2P = CVL(T3P2P.Text)
        Project.Tiers(3).P2P = CVL(T4P2P.Text)

        Project.Tiers(0).MaxLen = CVL(T1MaxLength.Text)
        Project.Tiers(1).MaxLen = CVL(T2MaxLength.Text)
        Project.Tiers(2).MaxLen = CVL(T3MaxLength.Text)
        Project.Tiers(3).MaxLen = CVL(T4MaxLength.Text)

        Project.Tiers(0).MaxAngle = CVL(T1MaxAngle.Text)
        Project.Tiers(1).MaxAngle = CVL(T2MaxAngle.Text)
        Project.Tiers(2).MaxAngle = CVL(T3MaxAngle.Text)
        Project.Tiers(3).MaxAngle = CVL(T4MaxAngle.Text)

    End Sub

    ''' <summary>
    ''' InValue is a single shared field that records a box's text when the box gains focus. Each
    ''' LostFocus handler compares against it to decide whether the user edited that box.
    ''' </summary>
    Private Sub T1Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Distance.GotFocus
        InValue = T1Distance.Text
    End Sub

    ''' <summary>
    ''' The comparison uses the raw typed text, so any change in spelling counts as an edit. The
    ''' text is normalized by FormatString before it is logged with tier number 1. This handler does
    ''' not itself write Project.Tiers; that happens only when OK or Apply runs UpdateVars.
    ''' </summary>
    Private Sub T1Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Distance.LostFocus
        If Not T1Distance.Text = InValue Then
            T1Distance.Text = FormatString(T1Distance.Text)
            LogCmd = True
            SaveToLog("TierDistance=1 " & T1Distance.Text)
        End If
    End Sub

    Private Sub T1Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Bulge.GotFocus
        InValue = T1Bulge.Text
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the distance box, logged under the TierBulge tag for tier 1.
    ''' </summary>
    Private Sub T1Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Bulge.LostFocus
        If Not T1Bulge.Text = InValue Then
            T1Bulge.Text = FormatString(T1Bulge.Text)
            LogCmd = True
            SaveToLog("TierBulge=1 " & T1Bulge.Text)
        End If
    End Sub

    Private Sub T1Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Width.GotFocus
        InValue = T1Width.Text
    End Sub

    ''' <summary>
    ''' Pad width edits are logged under the SBPWidth tag rather than a Tier tag.
    ''' </summary>
    Private Sub T1Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Width.LostFocus
        If Not T1Width.Text = InValue Then
            T1Width.Text = FormatString(T1Width.Text)
            LogCmd = True
            SaveToLog("SBPWidth=1 " & T1Width.Text)
        End If
    End Sub

    Private Sub T1Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Height.GotFocus
        InValue = T1Height.Text
    End Sub

    ''' <summary>
    ''' Pad height edits are logged as SBPHeight for tier 1.
    ''' </summary>
    Private Sub T1Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Height.LostFocus
        If Not T1Height.Text = InValue Then
            T1Height.Text = FormatString(T1Height.Text)
            LogCmd = True
            SaveToLog("SBPHeight=1 " & T1Height.Text)
        End If
    End Sub

    Private Sub T1WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1WW.GotFocus
        InValue = T1WW.Text
    End Sub

    ''' <summary>
    ''' Logs the width text as typed in the current unit. The 25.4 conversion for "M" happens only
    ''' later, in UpdateVars.
    ''' </summary>
    Private Sub T1WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1WW.LostFocus
        If Not T1WW.Text = InValue Then
            T1WW.Text = FormatString(T1WW.Text)
            LogCmd = True
            SaveToLog("WW=1 " & T1WW.Text)
        End If
    End Sub

    Private Sub T1W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2W.GotFocus
        InValue = T1W2W.Text
    End Sub

    ''' <summary>
    ''' Wire-to-wire edits for tier 1 are logged under the W2W tag.
    ''' </summary>
    Private Sub T1W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2W.LostFocus
        If Not T1W2W.Text = InValue Then
            T1W2W.Text = FormatString(T1W2W.Text)
            LogCmd = True
            SaveToLog("W2W=1 " & T1W2W.Text)
        End If
    End Sub

    Private Sub T1W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2P.GotFocus
        InValue = T1W2P.Text
    End Sub

    ''' <summary>
    ''' Logged under the W2P tag after FormatString has normalized the text.
    ''' </summary>
    Private Sub T1W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2P.LostFocus
        If Not T1W2P.Text = InValue Then
            T1W2P.Text = FormatString(T1W2P.Text)
            LogCmd = True
            SaveToLog("W2P=1 " & T1W2P.Text)
        End If
    End Sub

    Private Sub T1P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1P2P.GotFocus
        InValue = T1P2P.Text
    End Sub

    ''' <summary>
    ''' Logged under the P2P tag for tier 1.
    ''' </summary>
    Private Sub T1P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1P2P.LostFocus
        If Not T1P2P.Text = InValue Then
            T1P2P.Text = FormatString(T1P2P.Text)
            LogCmd = True
            SaveToLog("P2P=1 " & T1P2P.Text)
        End If
    End Sub

    Private Sub T1maxlength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxLength.GotFocus
        InValue = T1MaxLength.Text
    End Sub

    ''' <summary>
    ''' Maximum length edits are logged under the MaxWireLength tag, which differs from the
    ''' control's name.
    ''' </summary>
    Private Sub T1MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxLength.LostFocus
        If Not T1MaxLength.Text = InValue Then
            T1MaxLength.Text = FormatString(T1MaxLength.Text)
            LogCmd = True
            SaveToLog("MaxWireLength=1 " & T1MaxLength.Text)
        End If
    End Sub

    Private Sub T1MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxAngle.GotFocus
        InValue = T1MaxAngle.Text
    End Sub

    ''' <summary>
    ''' Maximum angle edits are logged under the MaxWireAngle tag, also divided by 1000 on display
    ''' like the other fields.
    ''' </summary>
    Private Sub T1MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxAngle.LostFocus
        If Not T1MaxAngle.Text = InValue Then
            T1MaxAngle.Text = FormatString(T1MaxAngle.Text)
            LogCmd = True
            SaveToLog("MaxWireAngle=1 " & T1MaxAngle.Text)
        End If
    End Sub

    ''' <summary>
    ''' The tier 2 handlers repeat the tier 1 pattern with only the control and the number after "="
    ''' changed. The log number is 1-based while Project.Tiers is indexed from 0, so tier 2 here is
    ''' Project.Tiers(1).
    ''' </summary>
    Private Sub T2Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Distance.GotFocus
        InValue = T2Distance.Text
    End Sub

    ''' <summary>
    ''' Logged as TierDistance=2 only when the text differs from the value captured on focus.
    ''' </summary>
    Private Sub T2Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Distance.LostFocus
        If Not T2Distance.Text = InValue Then
            T2Distance.Text = FormatString(T2Distance.Text)
            LogCmd = True
            SaveToLog("TierDistance=2 " & T2Distance.Text)
        End If
    End Sub

    Private Sub T2Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Bulge.GotFocus
        InValue = T2Bulge.Text
    End Sub

    ''' <summary>
    ''' Logged under the TierBulge tag with tier number 2.
    ''' </summary>
    Private Sub T2Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Bulge.LostFocus
        If Not T2Bulge.Text = InValue Then
            T2Bulge.Text = FormatString(T2Bulge.Text)
            LogCmd = True
            SaveToLog("TierBulge=2 " & T2Bulge.Text)
        End If
    End Sub

    Private Sub T2Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Width.GotFocus
        InValue = T2Width.Text
    End Sub

    ''' <summary>
    ''' Logged as SBPWidth=2, matching the tag that tier 1 uses.
    ''' </summary>
    Private Sub T2Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Width.LostFocus
        If Not T2Width.Text = InValue Then
            T2Width.Text = FormatString(T2Width.Text)
            LogCmd = True
            SaveToLog("SBPWidth=2 " & T2Width.Text)
        End If
    End Sub

    Private Sub T2Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Height.GotFocus
        InValue = T2Height.Text
    End Sub

    ''' <summary>
    ''' Logged as SBPHeight=2 after the text is reformatted.
    ''' </summary>
    Private Sub T2Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Height.LostFocus
        If Not T2Height.Text = InValue Then
            T2Height.Text = FormatString(T2Height.Text)
            LogCmd = True
            SaveToLog("SBPHeight=2 " & T2Height.Text)
        End If
    End Sub

    Private Sub T2WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2WW.GotFocus
        InValue = T2WW.Text
    End Sub

    ''' <summary>
    ''' The width is logged in whatever unit the box shows; no conversion is applied here.
    ''' </summary>
    Private Sub T2WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2WW.LostFocus
        If Not T2WW.Text = InValue Then
            T2WW.Text = FormatString(T2WW.Text)
            LogCmd = True
            SaveToLog("WW=2 " & T2WW.Text)
        End If
    End Sub

    Private Sub T2W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2W.GotFocus
        InValue = T2W2W.Text
    End Sub

    ''' <summary>
    ''' Logged under the W2W tag for tier 2.
    ''' </summary>
    Private Sub T2W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2W.LostFocus
        If Not T2W2W.Text = InValue Then
            T2W2W.Text = FormatString(T2W2W.Text)
            LogCmd = True
            SaveToLog("W2W=2 " & T2W2W.Text)
        End If
    End Sub

    ''' <summary>
    ''' Records the tier 2 W2P text on focus so that a later LostFocus can compare against it.
    ''' </summary>
    Private Sub T2W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2P.GotFocus
        InValue = T2W2P.Text
    End Sub

End Class
