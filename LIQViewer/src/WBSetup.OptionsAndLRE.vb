' Handles the setup form's buttons and option controls. OK and Cancel hide the form and hand focus
' back to VLIQ, the default-to button cycles the die-height fraction, and the LRE button
' recomputes segment and total lengths over BW and loads the resulting report into Vu. Each option
' handler follows one pattern: raise Logging, write a "LOG=3D…" entry into VLIQ.KMD, set
' DataChanged, then refresh through UpdateLables(False) or UpdateVals. The numeric boxes share a
' protocol built on the fields IsKeyDown, HasFocus, InVal and KeyPressed. KeyDown marks a press,
' KeyPress filters through IsNumber, KeyUp may jump to T, Leave moves to the next group's checked
' option, and LostFocus reformats the value and logs it only when it differs from InVal.
Partial Public Class WBSetup
    Inherits Form

#Region "Button"

    ''' <summary>
    ''' Cancel puts the stored values back into the controls before hiding, so edits not yet taken
    ''' by Apply or OK are dropped. It differs from OK by that and its log entry. Both set Cancel3D
    ''' True and WBSUActive False.
    ''' </summary>
    Private Sub BtonCancel_Click(sender As Object, e As EventArgs) Handles BtonCancel.Click
        If VLIQ.Visible Then ForceUpdate = True
        ' LoadFormData runs between two raisings of ForceUpdate, so when VLIQ is visible the flag
        ' is True again after whatever LoadFormData leaves behind.
        LoadFormData()
        If VLIQ.Visible Then ForceUpdate = True
        Hide()
        WBSUActive = False
        VLIQ.KMD.Text = "LOG=3DCancel" & vbCrLf
        Cancel3D = True
        ' VLIQ is selected only while visible, and ForceUpdate is raised on both sides of Select,
        ' so the flag is True when the handler returns.
        If VLIQ.Visible Then
            ForceUpdate = True
            VLIQ.Select()
            ForceUpdate = True
        End If
    End Sub

    Private Sub BtonOK_Click(sender As Object, e As EventArgs) Handles BtonOK.Click
        ' UpdateVals runs before Hide, while the controls still hold the user's edits; this call
        ' is where OK takes them, in place of Cancel's LoadFormData.
        UpdateVals()
        If VLIQ.Visible Then ForceUpdate = True
        Hide()
        WBSUActive = False
        VLIQ.KMD.Text = "LOG=3DOK" & vbCrLf
        Cancel3D = True
        If VLIQ.Visible Then
            ForceUpdate = True
            VLIQ.Select()
            ForceUpdate = True
        End If
    End Sub

    ''' <summary>
    ''' Steps DefaultTo one place along a fixed cycle, rewrites every default label and value box
    ''' from it, and logs the new setting.
    ''' </summary>
    Private Sub BtonDefaultTo_Click(sender As Object, e As EventArgs) Handles BtonDefaultTo.Click
        Logging = True
        DataChanged = True
        ' Cycle is "1/8" to "1/4" to "1/2" to "" and back to "1/8"; a DefaultTo holding any other
        ' string matches no case and is left unchanged.
        Select Case DefaultTo
            Case "1/8"
                DefaultTo = "1/4"
            Case "1/4"
                DefaultTo = "1/2"
            Case "1/2"
                DefaultTo = ""
            Case ""
                DefaultTo = "1/8"
        End Select
        ' UpdateLables(True) overwrites the five value boxes before UpdateVals runs, so UpdateVals
        ' sees the new defaults; reversing the two calls would hand it the old box contents.
        UpdateLables(True)
        UpdateVals()
        If VLIQ.Visible Then ForceUpdate = True
        ' The entry carries the new value, so the step to the empty setting is logged as
        ' "LOG=3DDefaultTo=" with nothing after the equals sign.
        VLIQ.KMD.Text = "LOG=3DDefaultTo=" & DefaultTo & vbCrLf
        Logging = False
        If VLIQ.Visible Then ForceUpdate = True
        Focus()
    End Sub

    ''' <summary>
    ''' Refreshes the five "Default to … Die Height" captions and the Save button caption from
    ''' DefaultTo and AutoSave; with All True it also resets the five height and extension value
    ''' boxes.
    ''' </summary>
    Sub UpdateLables(All As Boolean)
        'Base Hieght
        BLHDie.Text = "Default to " & DefaultTo & " Die Height"
        BLEDie.Text = "Default to " & DefaultTo & " Die Height"
        'Stack Hieght
        SLHDie.Text = "Default to " & DefaultTo & " Die Height"
        SLEDie.Text = "Default to " & DefaultTo & " Die Height"
        STLEDie.Text = "Default to " & DefaultTo & " Die Height"
        ' Save button shows "Auto" while AutoSave is set, otherwise "Save".
        If AutoSave Then BtonSave.Text = "Auto" Else BtonSave.Text = "Save"
        ' GetDefaultTo is called once per box, and Format with "0.000" pads or rounds to three
        ' decimals, so a return of 0.25 shows as "0.250" and 1.5 as "1.500".
        If All Then
            BLHval.Text = Format(GetDefaultTo(), "0.000")
            BLEVal.Text = Format(GetDefaultTo(), "0.000")
            SLHVal.Text = Format(GetDefaultTo(), "0.000")
            SLEVal.Text = Format(GetDefaultTo(), "0.000")
            STLEVal.Text = Format(GetDefaultTo(), "0.000")
        End If
    End Sub

    ''' <summary>
    ''' Logging stays raised across the whole LRE run and its log entry, then is cleared.
    ''' </summary>
    Private Sub BtonLRE_Click(sender As Object, e As EventArgs) Handles BtonLRE.Click

        Logging = True
        LRE()
        VLIQ.KMD.Text = "LOG=3DLREstimator" & vbCrLf
        Logging = False
        Focus()

    End Sub

    ''' <summary>
    ''' Reloads the project, shows the 3D view, sets each wire's segment lengths and total length
    ''' from the checked model, then runs CalcL, CalcR and WriteLCRdoc and loads the written report
    ''' into Vu.
    ''' </summary>
    Sub LRE()
        Dim MSL As Double, MODEL As String
        Dim Cnt As Integer = 0, SegCnt As Integer = 0, EndBound As Integer
        MSL = 0
        EndBound = 0
        ' VLIQ is hidden first only when ViewActive is False; LoadLIQ then runs, and the view is
        ' shown and its cube rebuilt after the load.
        If ViewActive = False Then VLIQ.Hide()
        LoadLIQ(AppPath)
        VLIQ.Show()
        VLIQ.BuildCube(False)
        VLIQ.Text = ProName
        BringToFront()
        ' Walks BW indices from 0 up to UBound(BW) - 1.
        For Cnt = 0 To UBound(BW) - 1
            ' ModelChecked is upper-cased, so the model match ignores letter case.
            MODEL = UCase(ModelChecked)
            ' EndBound is the last segment index to compute: STD gives six segments (0 to 5),
            ' SIMPLE three (0 to 2), COMPLEX three for a stitched wire and four otherwise; a model
            ' matching no case keeps the EndBound from the previous wire, or 0 on the first.
            Select Case MODEL
                Case "STD"
                    EndBound = 5
                Case "SIMPLE"
                    EndBound = 2
                Case "COMPLEX"
                    If BW(Cnt).Stitch = True Then EndBound = 2 Else EndBound = 3
            End Select

            ' MSL is reset per wire so each TLen holds only that wire's segment sum.
            MSL = 0
            ' Each segment length is both stored in SegData and added to MSL; for example, three
            ' SIMPLE segments of 0.4, 0.3 and 0.5 give TLen 1.2.
            For SegCnt = 0 To EndBound
                BW(Cnt).SegData(SegCnt).sl = GetSegLength(Cnt, SegCnt)
                MSL = MSL + BW(Cnt).SegData(SegCnt).sl
            Next SegCnt
            BW(Cnt).TLen = MSL

            ' ReDim Preserve keeps existing entries and resizes SegData to indices 0 through
            ' EndBound + 1, one past the last computed segment; under STD that is 0 to 6, seven
            ' entries.
            ReDim Preserve BW(Cnt).SegData(EndBound + 1)
        Next Cnt
        'LOAD ALL No modify
        CalcL()
        ' CalcR follows CalcL, and both come before WriteLCRdoc, so the document is written from
        ' the freshly computed values.
        CalcR()
        WriteLCRdoc()
        ' The report file is read from WorkPath & ProName & "_LR.doc" as plain text, so any
        ' formatting codes in it appear as raw text in Vu.
        Vu.LoadFile(WorkPath & ProName & "_LR.doc", RichTextBoxStreamType.PlainText)
    End Sub

#End Region

#Region "Mat and Diam"

    ''' <summary>
    ''' Material selection only logs and refreshes the captions; UpdateLables(False) leaves the
    ''' value boxes untouched.
    ''' </summary>
    Private Sub Au_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Au.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DMaterial=Au"
        DataChanged = True
        UpdateLables(False)
        Focus()
        Logging = False
        Focus()
    End Sub

    Private Sub Al_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Al.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DMaterial=Al"
        DataChanged = True
        UpdateLables(False)
        Focus()
        Logging = False
        Focus()
    End Sub

    Private Sub Cu_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Cu.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DMaterial=Cu"
        DataChanged = True
        UpdateLables(False)
        Focus()
        Logging = False
        Focus()
    End Sub

    ''' <summary>
    ''' Each diameter option logs its own fixed value, while WDCustom logs "Custom"; the typed
    ''' custom diameter is logged separately when WDVal loses focus.
    ''' </summary>
    Private Sub WD0_5_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD0_5.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=0.5"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WD0_7_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD0_7.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=0.7"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WD0_8_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD0_8.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=0.8"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WD1_0_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD1_0.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=1.0"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WD1_25_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD1_25.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=1.25"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WD1_5_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WD1_5.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=1.5"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub
    Private Sub WDCustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles WDCustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DDiameter=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    ''' <summary>
    ''' Marks that a key went down in this box, and suppresses Enter so it never reaches KeyPress or
    ''' the text.
    ''' </summary>
    Private Sub WDVal_KeyDown(sender As Object, e As KeyEventArgs) Handles WDVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    ''' <summary>
    ''' A rejected key is replaced with the null character so nothing is typed.
    ''' </summary>
    Private Sub WDVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WDVal.KeyPress
        If IsNumber(WDVal.Text, e.KeyChar, False) = False Then e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Decides whether key e may be typed into text S; Int True allows digits and backspace only,
    ''' Int False also allows one decimal separator, either "." or ",".
    ''' </summary>
    Function IsNumber(ByVal S As String, ByVal e As String, ByVal Int As Boolean) As Boolean
        ' InStr is 1-based and returns 0 when absent, so any value above 0 means S already holds a
        ' separator.
        Dim qPeriodLoc = InStr(S, ".")
        Dim qCommaLoc = InStr(S, ",")
        ' In integer mode a digit or backspace is accepted here; every other key in that mode ends
        ' False on the last line.
        If (IsNumeric(e) = True Or e = Chr(8)) And Int = True Then Return True
        ' A second separator is refused whichever kind is already present: with S = "1.5",
        ' pressing "," returns False.
        If qPeriodLoc > 0 Or qCommaLoc > 0 Then If e = "." Or e = "," Then Return False
        ' Anything other than a digit, backspace, "." or "," returns False, as does any key in
        ' integer mode that got this far.
        If (IsNumeric(e) = True Or e = Chr(8) Or e = "." Or e = ",") And Int = False Then Return True Else Return False
    End Function

    ''' <summary>
    ''' The jump to T happens only when the same box also saw the KeyDown, so a key pressed
    ''' elsewhere and released here does not move focus.
    ''' </summary>
    Private Sub WDVal_KeyUp(sender As Object, e As KeyEventArgs) Handles WDVal.KeyUp
        If KeyPressed And IsKeyDown Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' With KeyPressed set, leaving the diameter box sends focus to Freq.
    ''' </summary>
    Private Sub WDVal_Leave(sender As Object, e As EventArgs) Handles WDVal.Leave
        IsKeyDown = False
        If KeyPressed Then Freq.Focus()
    End Sub

    ''' <summary>
    ''' Acts only when HasFocus names this box, so a LostFocus without the matching focus
    ''' bookkeeping changes nothing.
    ''' </summary>
    Private Sub WDVal_LostFocus(sender As Object, e As EventArgs) Handles WDVal.LostFocus
        If HasFocus <> "WDVal" Then
        Else
            ' The text is normalised to three decimals before the comparison, so the logged value
            ' is the formatted one.
            WDVal.Text = Format(CVS(WDVal.Text), "0.000")
            ' Compared as numbers through CVS rather than as strings, so reformatting alone, such
            ' as "1" becoming "1.000", logs nothing when CVS reads both as the same number.
            If CVS(WDVal.Text) <> CVS(InVal) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DDiameterValue=" & WDVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                ' After a logged change, focus moves to T.
                T.Focus()
            End If
        End If
    End Sub

#End Region

#Region "Hieght's"

    ''' <summary>
    ''' Height, extension and gap option buttons follow the diameter pattern: log the choice, mark
    ''' DataChanged and refresh only the captions.
    ''' </summary>
    Private Sub BLHDie_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles BLHDie.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DBaseLoopHeight=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub BLHCustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles BLHCustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DBaseLoopHeight=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub BLHval_KeyDown(sender As Object, e As KeyEventArgs) Handles BLHval.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub BLHval_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BLHval.KeyPress
        If IsNumber(BLHval.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub BLHval_KeyUp(sender As Object, e As KeyEventArgs) Handles BLHval.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' Leaving with KeyPressed set moves to the base-extension group, landing on whichever of
    ''' BLEDie and BLECustom is checked.
    ''' </summary>
    Private Sub BLHval_Leave(sender As Object, e As EventArgs) Handles BLHval.Leave
        IsKeyDown = False
        If KeyPressed Then
            If BLEDie.Checked Then BLEDie.Focus() Else BLECustom.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same reformat-and-compare steps as the diameter box, logged as BaseLoopHeightValue.
    ''' </summary>
    Private Sub BLHval_LostFocus(sender As Object, e As EventArgs) Handles BLHval.LostFocus
        ' Matching against HasFocus is an ordinary string comparison, so the name here must match
        ' exactly what the GotFocus bookkeeping stores.
        If HasFocus <> "BLHVal" Then
        Else
            BLHval.Text = Format(CVS(BLHval.Text), "0.000")
            If CVS(BLHval.Text) <> CVS(InVal) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DBaseLoopHeightValue=" & BLHval.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub
#End Region

#Region "Base Extension"

    ''' <summary>
    ''' Base-extension options mirror the base-height ones, logging BaseExtension=Default or Custom.
    ''' </summary>
    Private Sub BLEDie_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles BLEDie.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DBaseExtension=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub BLECustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles BLECustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DBaseExtension=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub BLEVal_KeyDown(sender As Object, e As KeyEventArgs) Handles BLEVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub BLEVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles BLEVal.KeyPress
        If IsNumber(BLEVal.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub BLEVal_KeyUp(sender As Object, e As KeyEventArgs) Handles BLEVal.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' From the base extension the focus chain continues to the gap group, landing on its checked
    ''' option.
    ''' </summary>
    Private Sub BLEVal_Leave(sender As Object, e As EventArgs) Handles BLEVal.Leave
        IsKeyDown = False
        If KeyPressed Then
            If GapDefault.Checked Then GapDefault.Focus() Else GapCustom.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Logged as BaseExtensionValue when the formatted number differs from InVal.
    ''' </summary>
    Private Sub BLEVal_LostFocus(sender As Object, e As EventArgs) Handles BLEVal.LostFocus
        If HasFocus <> "BLEVal" Then
        Else
            BLEVal.Text = Format(CVS(BLEVal.Text), "0.000")
            If CVS(BLEVal.Text) <> CVS(InVal) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DBaseExtensionValue=" & BLEVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub

#End Region

#Region "Stack Extension"

    ''' <summary>
    ''' Stack-height options log StackLoopHeight=Default or Custom.
    ''' </summary>
    Private Sub SLHDie_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLHDie.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStackLoopHeight=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub SLHCustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLHCustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStackLoopHeight=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub SLHVal_KeyDown(sender As Object, e As KeyEventArgs) Handles SLHVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub SLHVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SLHVal.KeyPress
        If IsNumber(SLHVal.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub SLHVal_KeyUp(sender As Object, e As KeyEventArgs) Handles SLHVal.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' The stack-extension group has three options, so the checked one is found in the order
    ''' SLEDie, SLEBD, then SLECustom as the fallback.
    ''' </summary>
    Private Sub SLHVal_Leave(sender As Object, e As EventArgs) Handles SLHVal.Leave
        IsKeyDown = False
        If KeyPressed Then
            If SLEDie.Checked Then
                SLEDie.Focus()
            ElseIf SLEBD.Checked Then
                SLEBD.Focus()
            Else
                SLECustom.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logged as StackLoopHeightValue when the formatted number differs from InVal.
    ''' </summary>
    Private Sub SLHVal_LostFocus(sender As Object, e As EventArgs) Handles SLHVal.LostFocus
        If HasFocus <> "SLHVal" Then
        Else
            SLHVal.Text = Format(CVS(SLHVal.Text), "0.000")
            If CVS(SLHVal.Text) <> CVS(InVal) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DStackLoopHeightValue=" & SLHVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stack-extension options log StackExtension with Default, Custom or, in SLEBD's handler,
    ''' BaseDieEdge.
    ''' </summary>
    Private Sub SLEDie_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLEDie.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStackExtension=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub SLECustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLECustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStackExtension=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub SLEVal_KeyDown(sender As Object, e As KeyEventArgs) Handles SLEVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub SLEVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles SLEVal.KeyPress
        If IsNumber(SLEVal.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub SLEVal_KeyUp(sender As Object, e As KeyEventArgs) Handles SLEVal.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' From the stack extension the chain moves to the stitch-extension group.
    ''' </summary>
    Private Sub SLEVal_Leave(sender As Object, e As EventArgs) Handles SLEVal.Leave
        IsKeyDown = False
        If KeyPressed Then
            If STLEDie.Checked Then STLEDie.Focus() Else STLECustom.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Logged as StackExtensionValue when the formatted number differs from InVal.
    ''' </summary>
    Private Sub SLEVal_LostFocus(sender As Object, e As EventArgs) Handles SLEVal.LostFocus
        If HasFocus <> "SLEVal" Then
        Else
            SLEVal.Text = Format(CVS(SLEVal.Text), "0.000")
            If CVS(SLEVal.Text) <> CVS(InVal) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DStackExtensionValue=" & SLEVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub

    Private Sub SLEBD_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles SLEBD.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStackExtension=BaseDieEdge"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

#End Region

#Region "Stitch Extension"

    ''' <summary>
    ''' Stitch-extension options log StitchExtension=Default or Custom.
    ''' </summary>
    Private Sub STLEDie_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles STLEDie.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStitchExtension=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub STLECustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles STLECustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DStitchExtension=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub STLEVal_KeyDown(sender As Object, e As KeyEventArgs) Handles STLEVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub STLEVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles STLEVal.KeyPress
        If IsNumber(STLEVal.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub STLEVal_KeyUp(sender As Object, e As KeyEventArgs) Handles STLEVal.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' From the stitch extension the chain moves to the model group: ModelSTD, then ModelSimple,
    ''' with ModelComplex as the fallback.
    ''' </summary>
    Private Sub STLEVal_Leave(sender As Object, e As EventArgs) Handles STLEVal.Leave
        IsKeyDown = False
        If KeyPressed Then
            If ModelSTD.Checked Then
                ModelSTD.Focus()
            ElseIf ModelSimple.Checked Then
                ModelSimple.Focus()
            Else
                ModelComplex.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same reformat-and-compare steps, logged as StitchExtensionValue.
    ''' </summary>
    Private Sub STLEVal_LostFocus(sender As Object, e As EventArgs) Handles STLEVal.LostFocus
        If HasFocus <> "STLEVal" Then
        Else
            STLEVal.Text = Format(CVS(STLEVal.Text), "0.000")
            If CVS(InVal) <> CVS(STLEVal.Text) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DStitchExtensionValue=" & STLEVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                ' Unlike the other value boxes, a logged change here moves focus to ModelSTD
                ' rather than T.
                ModelSTD.Focus()
            End If
        End If
    End Sub

#End Region

#Region "Gap"

    ''' <summary>
    ''' Gap options log WireGap=Default or Custom.
    ''' </summary>
    Private Sub GapDefault_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GapDefault.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DWireGap=Default"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub GapCustom_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GapCustom.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DWireGap=Custom"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    ''' <summary>
    ''' Records the entry state that LostFocus relies on: IsKeyDown is cleared, and the text on
    ''' entry is kept in InVal as the baseline for detecting a change.
    ''' </summary>
    Private Sub GapVal_GotFocus(sender As Object, e As EventArgs) Handles GapVal.GotFocus
        IsKeyDown = False
        InVal = GapVal.Text
        ' HasFocus names this box so its LostFocus handler knows the focus passed through GotFocus
        ' first.
        HasFocus = "GapVal"
        ' Puts the caret at the start with nothing selected, so the first keystroke does not
        ' replace the whole value.
        GapVal.Select(0, 0)
    End Sub

    Private Sub GapVal_KeyDown(sender As Object, e As KeyEventArgs) Handles GapVal.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub GapVal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles GapVal.KeyPress
        If IsNumber(GapVal.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub GapVal_KeyUp(sender As Object, e As KeyEventArgs) Handles GapVal.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' From the gap box the chain moves to the stack-height group, SLHDie or SLHCustom.
    ''' </summary>
    Private Sub GapVal_Leave(sender As Object, e As EventArgs) Handles GapVal.Leave
        IsKeyDown = False
        If KeyPressed Then
            If SLHDie.Checked Then SLHDie.Focus() Else SLHCustom.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Logged as WireGapValue when the formatted number differs from InVal.
    ''' </summary>
    Private Sub GapVal_LostFocus(sender As Object, e As EventArgs) Handles GapVal.LostFocus
        If HasFocus <> "GapVal" Then
        Else
            GapVal.Text = Format(CVS(GapVal.Text), "0.000")
            If CVS(InVal) <> CVS(GapVal.Text) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DWireGapValue=" & GapVal.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub

#End Region

#Region "Hz"

    ''' <summary>
    ''' Each unit option logs its unit name, while the numeric frequency is logged from Freq's
    ''' LostFocus.
    ''' </summary>
    Private Sub hz_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles hz.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DFrequency=hz"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub Khz_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Khz.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DFrequency=Khz"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub Mhz_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Mhz.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DFrequency=Mhz"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub Ghz_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Ghz.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DFrequency=Ghz"
        DataChanged = True
        UpdateLables(False)
        Logging = False
        Focus()
    End Sub

    Private Sub Freq_KeyDown(sender As Object, e As KeyEventArgs) Handles Freq.KeyDown
        IsKeyDown = True
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True
    End Sub

    Private Sub Freq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Freq.KeyPress
        If IsNumber(Freq.Text, e.KeyChar, False) = False Then e.KeyChar = ChrW(0)
    End Sub

    Private Sub Freq_KeyUp(sender As Object, e As KeyEventArgs) Handles Freq.KeyUp
        If KeyPressed And IsKeyDown = True Then T.Focus()
        IsKeyDown = False
    End Sub

    ''' <summary>
    ''' Leaving Freq lands on the checked unit, tested in the order hz, Khz, Mhz, with Ghz as the
    ''' fallback.
    ''' </summary>
    Private Sub Freq_Leave(sender As Object, e As EventArgs) Handles Freq.Leave
        IsKeyDown = False
        If KeyPressed Then
            If hz.Checked Then
                hz.Focus()
            ElseIf Khz.Checked Then
                Khz.Focus()
            ElseIf Mhz.Checked Then
                Mhz.Focus()
            Else
                Ghz.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Frequency is reformatted to three decimals and logged as FrequencyValue only when CVS reads
    ''' it as a different number from InVal.
    ''' </summary>
    Private Sub Freq_LostFocus(sender As Object, e As EventArgs) Handles Freq.LostFocus
        If HasFocus <> "Freq" Then
        Else
            Freq.Text = Format(CVS(Freq.Text), "0.000")
            If CVS(InVal) <> CVS(Freq.Text) Then
                Logging = True
                VLIQ.KMD.Text = "LOG=3DFrequencyValue=" & Freq.Text
                DataChanged = True
                UpdateLables(False)
                Logging = False
                T.Focus()
            End If
        End If
    End Sub

#End Region

#Region "Model"

    ''' <summary>
    ''' Model options call UpdateVals instead of UpdateLables, and their log entries end with a line
    ''' break.
    ''' </summary>
    Private Sub ModelSTD_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ModelSTD.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DModel=STD" & vbCrLf
        DataChanged = True
        ' The model choice is taken through UpdateVals right away, so a following LRE run reads
        ' the matching ModelChecked.
        UpdateVals()
        Logging = False
        Focus()
    End Sub


    Private Sub ModelSimple_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ModelSimple.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DModel=Simple" & vbCrLf
        DataChanged = True
        UpdateVals()
        Logging = False
        Focus()
    End Sub

    Private Sub ModelComplex_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ModelComplex.MouseUp
        Logging = True
        VLIQ.KMD.Text = "LOG=3DModel=Complex" & vbCrLf
        DataChanged = True
        UpdateVals()
        Logging = False
        Focus()
    End Sub

#End Region

End Class
