' Handles the angle entry boxes DeltaV, AlphaV and BetaV on the setup form, and the picture that
' goes with the chosen model. Each box follows the same cycle. GotFocus stores the starting text
' in InVal and claims HasFocus. PreviewKeyDown and KeyDown record whether Tab or Enter was
' pressed, and KeyUp and Leave then move focus on. LostFocus formats, clamps and reports the new
' value. The shared flags KeyPressed, IsKeyDown and HasFocus tie these events together, so
' changing one handler changes how the others behave. Changed values and the AutoSave toggle are
' sent as text commands through VLIQ.KMD.Text, followed by UpdateLables(False).
Partial Public Class WBSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks PB's image from ModelChecked, compared case-insensitively, and from the upper bounds
    ''' of DieDat and StitchDat. A DieDat bound of 1 gives the 1Die picture. A larger bound gives
    ''' 2Die when StitchDat's bound is 0 and 2DieStitch when it is above 0. With a DieDat bound of
    ''' 0, or a model not listed, the image is left as it was, and only COMPLEX shows the three
    ''' angle boxes.
    ''' </summary>
    Private Sub UpdateImg()
        Select Case UCase(ModelChecked)
            Case "STD"
                If UBound(DieDat) = 1 Then PB.Image = Std1Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) = 0 Then PB.Image = Std2Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) > 0 Then PB.Image = Std2DieStitch.Image
                DeltaV.Visible = False
                AlphaV.Visible = False
                BetaV.Visible = False
            Case "SIMPLE"
                If UBound(DieDat) = 1 Then PB.Image = Simple1Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) = 0 Then PB.Image = Simple2Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) > 0 Then PB.Image = Simple2DieStitch.Image
                DeltaV.Visible = False
                AlphaV.Visible = False
                BetaV.Visible = False
            Case "COMPLEX"
                If UBound(DieDat) = 1 Then PB.Image = Complex1Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) = 0 Then PB.Image = Complex2Die.Image
                If UBound(DieDat) > 1 And UBound(StitchDat) > 0 Then PB.Image = Complex2DieStitch.Image
                DeltaV.Visible = True
                AlphaV.Visible = True
                BetaV.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Remembers the text on entry so LostFocus can tell whether the value changed, and marks this
    ''' box as the owner of the current edit. Select(0, 0) puts the caret at the start with nothing
    ''' selected.
    ''' </summary>
    Private Sub AlphaV_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlphaV.GotFocus
        InVal = AlphaV.Text
        HasFocus = "AlphaV"
        AlphaV.Select(0, 0)
    End Sub

    Private Sub AlphaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AlphaV.KeyDown
        IsKeyDown = True
        ' Suppressing Enter stops it from reaching KeyPress and the box; the focus move for Enter
        ' is done in KeyUp instead.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub AlphaV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles AlphaV.KeyPress
        ' IsNumber judges the typed character against the current text; a rejected key is replaced
        ' by Chr(0) so the typed character is not entered.
        If IsNumber(AlphaV.Text, e.KeyChar, False) = False Then e.KeyChar = Chr(0)
    End Sub

    Private Sub AlphaV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AlphaV.KeyUp
        ' Focus goes to T only when PreviewKeyDown saw Tab or Enter and KeyDown ran in this box,
        ' so a key released here after being pressed elsewhere does nothing; IsKeyDown is cleared
        ' either way.
        If KeyPressed = True And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    Private Sub AlphaV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlphaV.Leave
        IsKeyDown = False

        ' After Tab or Enter, focus passes on to BetaV, giving the order DeltaV, AlphaV, BetaV,
        ' then BtonApply.
        If KeyPressed = True Then BetaV.Focus()
    End Sub

    Private Sub AlphaV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AlphaV.LostFocus
        ' Only the box that claimed HasFocus in GotFocus handles the loss, so a LostFocus for any
        ' other box is ignored.
        If Not (HasFocus = "AlphaV") Then Exit Sub
        ' Reformatting first means the old and new values are compared as numbers: with InVal
        ' "45.0", typing "45" becomes "45.0" and nothing is logged.
        AlphaV.Text = Format(CVS(AlphaV.Text), "0.0")
        If Not (CVS(AlphaV.Text) = CVS(InVal)) Then
            ' Logging stays True while the command is written and the labels are refreshed, and is
            ' cleared before focus moves to T.
            Logging = True
            Dim Val As Single
            ' Val is read from the formatted text and the box is then clamped to 1 through 90. For
            ' example, "0.5" becomes "1" and "120" becomes "90", and the clamped text is what goes
            ' into the command.
            Val = CVS(AlphaV.Text)
            If Val < 1 Then AlphaV.Text = "1"
            If Val > 90 Then AlphaV.Text = "90"
            ' The command carries the box text after clamping and ends with vbNewLine, for example
            ' "LOG=3DAlpha=90" and a newline.
            VLIQ.KMD.Text = "LOG=3DAlpha=" & AlphaV.Text & vbNewLine
            DataChanged = True 'so autosave will work
            Call UpdateLables(False)
            Logging = False
            T.Focus()
        End If
    End Sub

    Private Sub BetaV_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BetaV.GotFocus
        InVal = BetaV.Text
        HasFocus = "BetaV"
        BetaV.Select(0, 0)
    End Sub

    Private Sub BetaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BetaV.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub BetaV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BetaV.KeyPress
        If IsNumber(BetaV.Text, e.KeyChar, False) = False Then e.KeyChar = Chr(0)
    End Sub

    Private Sub BetaV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BetaV.KeyUp
        If KeyPressed = True And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    Private Sub BetaV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles BetaV.Leave
        IsKeyDown = False
        ' BetaV is last in the angle chain, so Tab or Enter hands focus to BtonApply.
        If KeyPressed = True Then BtonApply.Focus()
    End Sub

    Private Sub BetaV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BetaV.LostFocus
        If Not (HasFocus = "BetaV") Then Exit Sub
        BetaV.Text = Format(CVS(BetaV.Text), "0.0")
        ' Same format, compare, clamp and log steps as AlphaV, with Beta named in the command.
        If Not (CVS(BetaV.Text) = CVS(InVal)) Then
            Logging = True
            Dim Val As Single
            Val = CVS(BetaV.Text)
            If Val < 1 Then BetaV.Text = "1"
            If Val > 90 Then BetaV.Text = "90"
            VLIQ.KMD.Text = "LOG=3DBeta=" & BetaV.Text & vbNewLine
            DataChanged = True 'so autosave will work
            Call UpdateLables(False)
            Logging = False
            T.Focus()
        End If
    End Sub

    Private Sub DeltaV_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeltaV.GotFocus
        InVal = DeltaV.Text
        HasFocus = "DeltaV"
        ' Unlike the Alpha and Beta handlers, this also clears IsKeyDown, so a KeyUp that reaches
        ' this box without a matching KeyDown here does not send focus to T.
        IsKeyDown = False
        DeltaV.Select(0, 0)
    End Sub

    Private Sub DeltaV_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeltaV.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub DeltaV_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DeltaV.KeyPress
        If IsNumber(DeltaV.Text, e.KeyChar, False) = False Then e.KeyChar = Chr(0)
    End Sub

    Private Sub DeltaV_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DeltaV.KeyUp
        If KeyPressed = True And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    Private Sub DeltaV_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeltaV.Leave
        IsKeyDown = False
        ' Tab or Enter moves from DeltaV to AlphaV, the first step of the angle chain.
        If KeyPressed = True Then AlphaV.Focus()
    End Sub

    Private Sub DeltaV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeltaV.LostFocus
        If Not (HasFocus = "DeltaV") Then Exit Sub
        DeltaV.Text = Format(CVS(DeltaV.Text), "0.0")
        ' Same format, compare, clamp and log steps as AlphaV, with Delta named in the command.
        If Not (CVS(DeltaV.Text) = CVS(InVal)) Then
            Logging = True
            Dim Val As Single
            Val = CVS(DeltaV.Text)
            If Val < 1 Then DeltaV.Text = "1"
            If Val > 90 Then DeltaV.Text = "90"
            VLIQ.KMD.Text = "LOG=3DDelta=" & DeltaV.Text & vbNewLine
            DataChanged = True 'so autosave will work
            Call UpdateLables(False)
            Logging = False
            T.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only a right button press toggles AutoSave. The caption, set through WBSU, reads "Auto" or
    ''' "Save" to match, and the new state is logged as True or False.
    ''' </summary>
    Private Sub BtonSave_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles BtonSave.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            AutoSave = Not (AutoSave)
            If AutoSave = True Then
                WBSU.BtonSave.Text = "Auto"
            Else
                WBSU.BtonSave.Text = "Save"
            End If
            VLIQ.KMD.Text = "LOG=3DAutoSave=" & AutoSave & vbNewLine
            DataChanged = True 'so autosave will work
            Call UpdateLables(False)
        End If
    End Sub

    Private Sub WBSetup_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        If Not (WBSUActive) Then Exit Sub 'stops this from running when loading data
        ' Top and Left are sent as two separate assignments, Top first, each time the form moves.
        VLIQ.KMD.Text = "WBTOP=" & Me.Top
        VLIQ.KMD.Text = "WBLEFT=" & Me.Left
    End Sub

    Private Sub WDVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles WDVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    ''' <summary>
    ''' Shared by the PreviewKeyDown handlers of all the entry boxes. Tab or Enter sets KeyPressed
    ''' and any other key clears it, so a digit typed after a Tab resets the flag before KeyUp or
    ''' Leave read it.
    ''' </summary>
    Private Sub GetKeyPreview(ByVal KCode As Keys)
        If KCode = Keys.Tab Or KCode = Keys.Enter Then
            KeyPressed = True
        Else
            KeyPressed = False
        End If
    End Sub

    Private Sub Freq_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles Freq.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub BLHval_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles BLHval.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub BLEVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles BLEVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub GapVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles GapVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub SLHVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles SLHVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub SLEVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles SLEVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub STLEVal_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles STLEVal.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub


    Private Sub DeltaV_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles DeltaV.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub AlphaV_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles AlphaV.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub BetaV_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles BetaV.PreviewKeyDown
        GetKeyPreview(e.KeyCode)
    End Sub

    Private Sub Au_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Au.CheckedChanged

    End Sub

    Private Sub SLEDie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SLEDie.CheckedChanged

    End Sub

    Private Sub ModelSTD_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelSTD.CheckedChanged

    End Sub

    Private Sub ModelSimple_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelSimple.CheckedChanged

    End Sub

    Private Sub ModelComplex_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ModelComplex.CheckedChanged

    End Sub

    Private Sub DeltaV_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeltaV.TextChanged

    End Sub

    Private Sub WDVal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WDVal.TextChanged

    End Sub

    ''' <summary>
    ''' Holds a form's position and size as four Integer fields; as a structure it is a value type,
    ''' so assigning one copies all four fields.
    ''' </summary>
    Public Structure FrmLoc
        Public Top As Integer
        Public Left As Integer
        Public Height As Integer
        Public Width As Integer

    End Structure
End Class
