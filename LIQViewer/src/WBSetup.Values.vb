' Moves wirebond setup settings between the form's controls, a set of working values and a
' snapshot of In* strings. UpdateVals reads the controls into numeric SU* fields, string tokens
' such as ModelChecked and the raw box texts, and LoadFormData pushes the tokens and texts back
' into the controls. SetInVals copies the controls into the In* snapshot and RestoreVals puts that
' snapshot back. SaveWBSU runs UpdateVals, writes the tokens as key=value lines and copies the
' file into AppPath. The Apply, Reset, Save and Load buttons run between Logging = True and False
' and send a LOG=3D line to VLIQ.KMD.
Partial Public Class WBSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each option group is tested with separate Ifs, so if more than one box in a group were
    ''' checked the last test wins, and if none is checked the group's fields keep their earlier
    ''' values. Each group sets a numeric SU* value for use and a token for SaveWBSU and
    ''' LoadFormData.
    ''' </summary>
    Sub UpdateVals()
        Vu.Text = ""
        SUDelta = CVD(DeltaV.Text)
        ' The raw text is kept beside the converted number so the file and the form get back
        ' exactly what was typed.
        DeltaValue = DeltaV.Text
        SUAlpha = CVD(AlphaV.Text)
        AlphaValue = AlphaV.Text
        SUBeta = CVD(BetaV.Text)
        BetaValue = BetaV.Text
        If ModelSTD.Checked Then
            SUModel = "STD"
            ModelChecked = "STD"
        End If
        If ModelSimple.Checked Then
            SUModel = "SIMPLE"
            ModelChecked = "SIMPLE"
        End If
        If ModelComplex.Checked Then
            SUModel = "COMPLEX"
            ModelChecked = "COMPLEX"
        End If
        If Au.Checked Then
            SUMaterial = "Au"
            MaterialChecked = "Au"
        End If
        If Al.Checked Then
            SUMaterial = "Al"
            MaterialChecked = "Al"
        End If
        If Cu.Checked Then
            SUMaterial = "Cu"
            MaterialChecked = "Cu"
        End If
        If WD0_5.Checked Then
            SUDiameter = 0.5
            DiameterChecked = "0.5"
        End If
        If WD0_7.Checked Then
            SUDiameter = 0.7
            DiameterChecked = "0.7"
        End If
        If WD0_8.Checked Then
            SUDiameter = 0.8
            DiameterChecked = "0.8"
        End If
        If WD1_0.Checked Then
            SUDiameter = 1.0
            ' The token is "1", not "1.0"; LoadFormData accepts both spellings.
            DiameterChecked = "1"
        End If
        If WD1_25.Checked Then
            SUDiameter = 1.25
            DiameterChecked = "1.25"
        End If
        If WD1_5.Checked Then
            SUDiameter = 1.5
            DiameterChecked = "1.5"
        End If
        If WDCustom.Checked Then
            ' Only the custom diameter is converted with CVS; every other typed value here goes
            ' through CVD.
            SUDiameter = CVS(WDVal.Text)
            DiameterChecked = "Custom"
        End If
        ' The box text is stored even when a preset diameter is chosen, so a custom entry survives
        ' switching to a preset and back. The same holds for the other Value fields below.
        DiameterValue = WDVal.Text
        If BLHDie.Checked Then
            ' Every Die option in this method takes its number from GetDefaultTo() rather than
            ' from its text box.
            SUBaseLoopHeight = GetDefaultTo()
            BaseLoopHeightChecked = "Die"
        End If
        If BLHCustom.Checked Then
            SUBaseLoopHeight = CVD(BLHval.Text)
            BaseLoopHeightChecked = "Custom"
        End If
        BaseLoopHeightValue = BLHval.Text
        If BLEDie.Checked Then
            SUBaseExtension = GetDefaultTo()
            BaseExtensionChecked = "Die"
        End If
        If BLECustom.Checked Then
            SUBaseExtension = CVD(BLEVal.Text)
            BaseExtensionChecked = "Custom"
        End If
        BaseExtensionValue = BLEVal.Text
        If SLHDie.Checked Then
            SUStackLoopHeight = GetDefaultTo()
            StackLoopHeightChecked = "Die"
        End If
        If SLHCustom.Checked Then
            SUStackLoopHeight = CVD(SLHVal.Text)
            StackLoopHeightChecked = "Custom"
        End If
        StackLoopHeightValue = SLHVal.Text
        If SLEDie.Checked Then
            SUStackExtension = GetDefaultTo()
            StackExtensionChecked = "Die"
        End If
        ' This option stores -1 as the extension and "BDIE" as its token, in place of a length.
        If SLEBD.Checked Then
            SUStackExtension = -1
            ' LoadFormData reads this token back as BDIE or BASEDIEEDGE, but the snapshot in
            ' SetInVals records this option as "-1" instead.
            StackExtensionChecked = "BDIE"
        End If
        If SLECustom.Checked Then
            SUStackExtension = CVD(SLEVal.Text)
            StackExtensionChecked = "Custom"
        End If
        StackExtensionValue = SLEVal.Text
        If STLEDie.Checked Then
            SUStichExtension = GetDefaultTo()
            ' The token here is upper case "DIE" while the other groups write "Die". LoadFormData
            ' compares after UCase, so both spellings load.
            StitchExensionChecked = "DIE"
        End If
        If STLECustom.Checked Then
            SUStichExtension = CVD(STLEVal.Text)
            StitchExensionChecked = "Custom"
        End If
        StitchExtensionValue = STLEVal.Text
        If hz.Checked Then
            ' The frequency is scaled to hertz by its unit. For example, Freq "2.5" with Mhz
            ' checked gives 2.5 * 1000000 = 2500000.
            SUFrequency = CVD(Freq.Text)
            FrequencyChecked = "HZ"
        End If
        If Khz.Checked Then
            SUFrequency = CVD(Freq.Text) * 1000
            FrequencyChecked = "KHZ"
        End If
        If Mhz.Checked Then
            SUFrequency = CVD(Freq.Text) * 1000000
            FrequencyChecked = "MHZ"
        End If
        If Ghz.Checked Then
            SUFrequency = CVD(Freq.Text) * 1000000000
            FrequencyChecked = "GHZ"
        End If
        FrequencyValue = Freq.Text
        If GapDefault.Checked Then
            ' The default gap takes W2W as it stands and ignores GapVal. The token "DEFAULT" is
            ' upper case, unlike the snapshot's "Default".
            SUGap = W2W
            GapChecked = "DEFAULT"
        End If
        If GapCustom.Checked Then
            SUGap = CVD(GapVal.Text)
            GapChecked = "Custom"
        End If
        GapValue = GapVal.Text
        ' Labels and picture are refreshed only after every group is set, so they see the full new
        ' set of values.
        UpdateLables(False)
        UpdateImg()
    End Sub

    ''' <summary>
    ''' Puts back the control state recorded by the last SetInVals. Tokens are matched exactly as
    ''' SetInVals writes them, with no UCase, so a token it does not know leaves that group as it
    ''' is. The working SU* values are not recomputed until UpdateVals runs again.
    ''' </summary>
    Sub RestoreVals()
        DeltaV.Text = InDeltaValue
        AlphaV.Text = InAlphaValue
        BetaV.Text = InBetaValue
        Select Case InModelChecked
            Case "STD"
                ModelSTD.Checked = True
            Case "SIMPLE"
                ModelSimple.Checked = True
            Case "COMPLEX"
                ModelComplex.Checked = True
        End Select
        Select Case InMaterialChecked
            Case "Au"
                Au.Checked = True
            Case "Al"
                Al.Checked = True
            Case "Cu"
                Cu.Checked = True
        End Select
        Select Case InDiameterChecked
            Case "0.5"
                WD0_5.Checked = True
            Case "0.7"
                WD0_7.Checked = True
            Case "0.8"
                WD0_8.Checked = True
            Case "1"
                WD1_0.Checked = True
            Case "1.25"
                WD1_25.Checked = True
            Case "1.5"
                WD1_5.Checked = True
            Case "Custom"
                WDCustom.Checked = True
        End Select
        WDVal.Text = InDiameterValue
        Select Case InBaseLoopHeightChecked
            Case "Die"
                BLHDie.Checked = True
            Case "Custom"
                BLHCustom.Checked = True
        End Select
        BLHval.Text = InBaseLoopHeightValue
        Select Case InBaseExtensionChecked
            Case "Die"
                BLEDie.Checked = True
            Case "Custom"
                BLECustom.Checked = True
        End Select
        BLEVal.Text = InBaseExtensionValue
        Select Case InStackLoopHeightChecked
            Case "Die"
                SLHDie.Checked = True
            Case "Custom"
                SLHCustom.Checked = True
        End Select
        SLHVal.Text = InStackLoopHeightValue
        ' "-1" is the snapshot's name for the base-die option, matching SetInVals, not the "BDIE"
        ' token that UpdateVals writes.
        Select Case InStackExtensionChecked
            Case "Die"
                SLEDie.Checked = True
            Case "-1"
                SLEBD.Checked = True
            Case "Custom"
                SLECustom.Checked = True
        End Select
        SLEVal.Text = InStackExtensionValue
        Select Case InStitchExensionChecked
            Case "Die"
                STLEDie.Checked = True
            Case "Custom"
                STLECustom.Checked = True
        End Select
        STLEVal.Text = InStitchExtensionValue
        ' The unit codes here are the two-letter ones SetInVals writes ("KH", "MH", "GH"), not the
        ' "KHZ" forms that UpdateVals saves to file.
        Select Case InFrequencyChecked
            Case "HZ"
                hz.Checked = True
            Case "KH"
                Khz.Checked = True
            Case "MH"
                Mhz.Checked = True
            Case "GH"
                Ghz.Checked = True
        End Select
        Freq.Text = InFrequencyValue
        Select Case InGapChecked
            Case "Default"
                GapDefault.Checked = True
            Case "Custom"
                GapCustom.Checked = True
        End Select
        GapVal.Text = InGapValue
        ' DefaultTo is restored as well, so GetDefaultTo-based values follow the restored state on
        ' the next UpdateVals.
        DefaultTo = InDefaultTo
    End Sub

    ''' <summary>
    ''' Records the current controls as the state RestoreVals will return to. Reset, Save and Load
    ''' call it last, so the snapshot is always the last reset, saved or loaded state. Nothing is
    ''' converted to numbers here.
    ''' </summary>
    Sub SetInVals()
        InDeltaValue = DeltaV.Text
        InAlphaValue = AlphaV.Text
        InBetaValue = BetaV.Text
        If ModelSTD.Checked Then InModelChecked = "STD"
        If ModelSimple.Checked Then InModelChecked = "SIMPLE"
        If ModelComplex.Checked Then InModelChecked = "COMPLEX"
        If Au.Checked Then InMaterialChecked = "Au"
        If Al.Checked Then InMaterialChecked = "Al"
        If Cu.Checked Then InMaterialChecked = "Cu"
        If WD0_5.Checked Then InDiameterChecked = "0.5"
        If WD0_7.Checked Then InDiameterChecked = "0.7"
        If WD0_8.Checked Then InDiameterChecked = "0.8"
        If WD1_0.Checked Then InDiameterChecked = "1"
        If WD1_25.Checked Then InDiameterChecked = "1.25"
        If WD1_5.Checked Then InDiameterChecked = "1.5"
        If WDCustom.Checked Then InDiameterChecked = "Custom"
        InDiameterValue = WDVal.Text
        If BLHDie.Checked Then InBaseLoopHeightChecked = "Die"
        If BLHCustom.Checked Then InBaseLoopHeightChecked = "Custom"
        InBaseLoopHeightValue = BLHval.Text
        If BLEDie.Checked Then InBaseExtensionChecked = "Die"
        If BLECustom.Checked Then InBaseExtensionChecked = "Custom"
        InBaseExtensionValue = BLEVal.Text
        If SLHDie.Checked Then InStackLoopHeightChecked = "Die"
        If SLHCustom.Checked Then InStackLoopHeightChecked = "Custom"
        InStackLoopHeightValue = SLHVal.Text
        If SLEDie.Checked Then InStackExtensionChecked = "Die"
        If SLEBD.Checked Then InStackExtensionChecked = "-1"
        If SLECustom.Checked Then InStackExtensionChecked = "Custom"
        InStackExtensionValue = SLEVal.Text
        If STLEDie.Checked Then InStitchExensionChecked = "Die"
        If STLECustom.Checked Then InStitchExensionChecked = "Custom"
        InStitchExtensionValue = STLEVal.Text
        If hz.Checked Then InFrequencyChecked = "HZ"
        If Khz.Checked Then InFrequencyChecked = "KH"
        If Mhz.Checked Then InFrequencyChecked = "MH"
        If Ghz.Checked Then InFrequencyChecked = "GH"
        InFrequencyValue = Freq.Text
        If GapDefault.Checked Then InGapChecked = "Default"
        If GapCustom.Checked Then InGapChecked = "Custom"
        InGapValue = GapVal.Text
        InDefaultTo = DefaultTo
    End Sub

    ''' <summary>
    ''' DataChanged and Apply are forced true while UpdateVals runs and the viewer rebuilds. The
    ''' saved State is then put back, so applying leaves the changed flag as it found it.
    ''' </summary>
    Private Sub BtonApply_Click(sender As System.Object, e As System.EventArgs) Handles BtonApply.Click
        Dim State As Boolean = DataChanged
        If VLIQ.Visible Then ForceUpdate = True
        DataChanged = True
        Apply = True
        Logging = True
        UpdateVals()
        If VLIQ.Visible Then ForceUpdate = True
        VLIQ.KMD.Text = "LOG=3DApply" & vbCrLf
        Logging = False
        If VLIQ.Visible Then
            ForceUpdate = True
            ' The viewer rebuilds its model with the new settings while this window stays active.
            VLIQ.BuildCube(False)
            ForceUpdate = True
        End If
        ' Focus returns to this form after the viewer rebuild.
        Me.Select()
        Apply = False
        DataChanged = State
    End Sub

    Friend Sub Tick_Tick(sender As Object, e As System.EventArgs) Handles Tick.Tick
        ' ViewWBSetup calls this at once each time it shows the window; the timer stays disabled,
        ' so each showing gives a single UpdateVals.
        Tick.Enabled = False
        UpdateVals()
        ForceUpdate = True
    End Sub

    ''' <summary>
    ''' ResetVals runs first, then LoadFormData shows the result in the controls and SetInVals takes
    ''' that shown state as the new restore point. DataChanged is cleared first so the reset itself
    ''' does not count as a change.
    ''' </summary>
    Private Sub BtonReset_Click(sender As Object, e As System.EventArgs) Handles BtonReset.Click
        DataChanged = False
        Logging = True
        ResetVals()
        UpdateLables(False)
        LoadFormData()
        ForceUpdate = True
        VLIQ.KMD.Text = "LOG=3DReset" & vbCrLf
        Logging = False
        Focus()
        SetInVals()
    End Sub

    Private Sub BtonSave_Click(sender As Object, e As System.EventArgs) Handles BtonSave.Click
        Logging = True
        ' The suggested file is WBSU.dat in WorkPath, although the dialog's starting folder is
        ' AppPath.
        Dim WFN As String = WorkPath & "WBSU.dat"
        With FSave
            .DefaultExt = "dat"
            .FileName = WFN
            .Filter = "Wirebond Setup|*.dat|All files|*.*"
            .InitialDirectory = AppPath
            ' Any dialog result other than Cancel counts as a confirmed save.
            If .ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                WFN = .FileName
                SaveWBSU(WFN)
                ForceUpdate = True
                VLIQ.KMD.Text = "LOG=3DSave=" & WFN & vbCrLf
                ' The saved state becomes the restore point only after the file is written.
                SetInVals()
            End If
        End With
        Logging = False
        Focus()
    End Sub
    ''' <summary>
    ''' Writes the reset values to AppPath\WBSU.dat. The order matters: ResetVals, then LoadFormData
    ''' so the controls hold them, since SaveWBSU reads the controls through UpdateVals.
    ''' </summary>
    Function SaveNewDefaults() As Boolean
        ResetVals()
        LoadFormData()
        SaveWBSU(AppPath & "WBSU.dat")
    End Function
    Sub SaveWBSU(ByVal FP As String)
        Dim FN, UFN As String
        Dim f As Integer = 0
        ' InStr returns 0 when the path, with / turned into \, has no backslash. A bare name such
        ' as "my.dat" is then placed under WorkPath, while "sub/my.dat" is used as given.
        f = InStr(Replace(FP, "/", "\"), "\")
        If f = 0 Then FP = WorkPath & FP
        ' Tokens and texts are refreshed from the controls so the file matches what the form
        ' shows.
        UpdateVals()
        ' StreamWriter with only a path replaces any existing file.
        Dim WBSUWriter As New System.IO.StreamWriter(FP)
        ' One key=value line per setting in a fixed order. The stitch key is spelled
        ' StitchExtensionChecked even though its field is StitchExensionChecked.
        WBSUWriter.WriteLine("AutoSave=" & AutoSave)
        WBSUWriter.WriteLine("DeltaValue=" & DeltaValue)
        WBSUWriter.WriteLine("AlphaValue=" & AlphaValue)
        WBSUWriter.WriteLine("BetaValue=" & BetaValue)
        WBSUWriter.WriteLine("Model=" & ModelChecked)
        WBSUWriter.WriteLine("DefaultTo=" & DefaultTo)
        WBSUWriter.WriteLine("MaterialChecked=" & MaterialChecked)
        WBSUWriter.WriteLine("DiameterChecked=" & DiameterChecked)
        WBSUWriter.WriteLine("DiameterValue=" & DiameterValue)
        WBSUWriter.WriteLine("FrequencyChecked=" & FrequencyChecked)
        WBSUWriter.WriteLine("FrequencyValue=" & FrequencyValue)
        WBSUWriter.WriteLine("BaseLoopHeightChecked=" & BaseLoopHeightChecked)
        WBSUWriter.WriteLine("BaseLoopHeightValue=" & BaseLoopHeightValue)
        WBSUWriter.WriteLine("BaseExtensionChecked=" & BaseExtensionChecked)
        WBSUWriter.WriteLine("BaseExtensionValue=" & BaseExtensionValue)
        WBSUWriter.WriteLine("StackLoopHeightChecked=" & StackLoopHeightChecked)
        WBSUWriter.WriteLine("StackLoopHeightValue=" & StackLoopHeightValue)
        WBSUWriter.WriteLine("StackExtensionChecked=" & StackExtensionChecked)
        WBSUWriter.WriteLine("StackExtensionValue=" & StackExtensionValue)
        WBSUWriter.WriteLine("StitchExtensionChecked=" & StitchExensionChecked)
        WBSUWriter.WriteLine("StitchExtensionValue=" & StitchExtensionValue)
        WBSUWriter.WriteLine("GapChecked=" & GapChecked)
        WBSUWriter.WriteLine("GapValue=" & GapValue)
        WBSUWriter.Close()
        WBSUWriter.Dispose()
        FN = FP
        ' UFN is AppPath followed by GetFiln of the written path, giving the copy kept in AppPath.
        UFN = AppPath & GetFiln(FN)
        ' When the written file already is that AppPath copy (compared without case), File.Copy
        ' onto itself would throw. So it is first copied to a _tmp sibling, which is then copied
        ' over the target and left on disk.
        If UCase(FN) = UCase(UFN) Then
            System.IO.File.Copy(FN, FN & "_tmp", True)
            FN = FN & "_tmp"
        End If
        System.IO.File.Copy(FN, UFN, True)
        ' The form counts as unchanged once its values are on disk.
        DataChanged = False
        UpdateLables(False)
    End Sub

    Private Sub BtonLoad_Click(sender As Object, e As System.EventArgs) Handles BtonLoad.Click
        DataChanged = False
        Logging = True
        Dim WFN As String = ""
        ' The dialog starts on WorkPath\WBSU.dat if it exists, else AppPath\WBSU.dat, else the
        ' pattern *.dat in AppPath.
        If System.IO.File.Exists(WorkPath & "WBSU.dat") Then
            WFN = WorkPath & "WBSU.dat"
        ElseIf System.IO.File.Exists(AppPath & "WBSU.dat") Then
            WFN = AppPath & "WBSU.dat"
        Else
            WFN = AppPath & "*.dat"
        End If
        With FOpen
            .DefaultExt = "dat"
            .FileName = WFN
            .Filter = "Wirebond Setup|*.dat|All files|*.*"
            .InitialDirectory = WorkPath
            If .ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
                WFN = .FileName
                ' LoadWBSU runs before LoadFormData so the controls show what was read, and
                ' SetInVals then makes the loaded state the restore point.
                LoadWBSU(WFN)
                LoadFormData()
                ForceUpdate = True
                VLIQ.KMD.Text = "LOG=3DLoad=" & WFN & vbCrLf
                SetInVals()
            End If
        End With
        Logging = False
        Focus()
        UpdateLables(False)
    End Sub

    ''' <summary>
    ''' Does the reverse of UpdateVals for tokens and texts. Tokens are compared after UCase and
    ''' some aliases are accepted (".5", "1.0", "DEFAULT" for Die, "BASEDIEEDGE"). An unknown token
    ''' leaves that group's selection unchanged. The numeric SU* values are not touched here.
    ''' </summary>
    Sub LoadFormData()
        Dim Ur As String
        If AutoSave Then
            ' With AutoSave on, the save button is labelled Auto.
            BtonSave.Text = "Auto"
        Else
            BtonSave.Text = "Save"
        End If
        Ur = UCase(ModelChecked)
        If Ur = "STD" Then
            ModelSTD.Checked = True
        ElseIf Ur = "SIMPLE" Then
            ModelSimple.Checked = True
        ElseIf Ur = "COMPLEX" Then
            ModelComplex.Checked = True
        End If
        DeltaV.Text = DeltaValue
        AlphaV.Text = AlphaValue
        BetaV.Text = BetaValue
        Ur = UCase(MaterialChecked)
        If Ur = "AU" Then
            Au.Checked = True
        ElseIf Ur = "AL" Then
            Al.Checked = True
        ElseIf Ur = "CU" Then
            Cu.Checked = True
        End If
        Ur = UCase(DiameterChecked)
        ' For example, a DiameterChecked of ".5" upper-cases to ".5" and checks WD0_5, the same as
        ' "0.5".
        If Ur = "0.5" Or Ur = ".5" Then
            WD0_5.Checked = True
        ElseIf Ur = "0.7" Or Ur = ".7" Then
            WD0_7.Checked = True
        ElseIf Ur = "0.8" Or Ur = ".8" Then
            WD0_8.Checked = True
        ElseIf Ur = "1.0" Or Ur = "1" Then
            WD1_0.Checked = True
        ElseIf Ur = "1.25" Then
            WD1_25.Checked = True
        ElseIf Ur = "1.5" Then
            WD1_5.Checked = True
        ElseIf Ur = "CUSTOM" Then
            WDCustom.Checked = True
        End If
        WDVal.Text = DiameterValue
        ' Only the full unit names written by UpdateVals (HZ, KHZ, MHZ, GHZ) are recognized here,
        ' not the snapshot's two-letter codes.
        Ur = UCase(FrequencyChecked)
        If Ur = "HZ" Then
            hz.Checked = True
        ElseIf Ur = "KHZ" Then
            Khz.Checked = True
        ElseIf Ur = "MHZ" Then
            Mhz.Checked = True
        ElseIf Ur = "GHZ" Then
            Ghz.Checked = True
        End If
        Freq.Text = FrequencyValue
        Ur = UCase(BaseLoopHeightChecked)
        ' Both "DEFAULT" and "DIE" select the Die option for the loop and extension groups.
        If Ur = "DEFAULT" Or Ur = "DIE" Then
            BLHDie.Checked = True
        ElseIf Ur = "CUSTOM" Then
            BLHCustom.Checked = True
        End If
        BLHval.Text = BaseLoopHeightValue
        Ur = UCase(BaseExtensionChecked)
        If Ur = "DEFAULT" Or Ur = "DIE" Then
            BLEDie.Checked = True
        ElseIf Ur = "CUSTOM" Then
            BLECustom.Checked = True
        End If
        BLEVal.Text = BaseExtensionValue
        Ur = UCase(StackLoopHeightChecked)
        If Ur = "DEFAULT" Or Ur = "DIE" Then
            SLHDie.Checked = True
        ElseIf Ur = "CUSTOM" Then
            SLHCustom.Checked = True
        End If
        SLHVal.Text = StackLoopHeightValue
        Ur = UCase(StackExtensionChecked)
        If Ur = "DEFAULT" Or Ur = "DIE" Then
            SLEDie.Checked = True
        ElseIf Ur = "BASEDIEEDGE" Or Ur = "BDIE" Then
            SLEBD.Checked = True
        ElseIf Ur = "CUSTOM" Then
            SLECustom.Checked = True
        End If
        SLEVal.Text = StackExtensionValue
        Ur = UCase(StitchExensionChecked)
        If Ur = "DEFAULT" Or Ur = "DIE" Then
            STLEDie.Checked = True
        ElseIf Ur = "CUSTOM" Then
            STLECustom.Checked = True
        End If
        STLEVal.Text = StitchExtensionValue
        Ur = UCase(GapChecked)
        ' The gap group accepts only "DEFAULT" for its default option, not "DIE".
        If Ur = "DEFAULT" Then
            GapDefault.Checked = True
        ElseIf Ur = "CUSTOM" Then
            GapCustom.Checked = True
        End If
        GapVal.Text = GapValue
        UpdateLables(False)
        UpdateImg()
    End Sub

    ''' <summary>
    ''' Each text box records its text on entry in InVal and its name in HasFocus. It then puts the
    ''' caret at the start with nothing selected. Code comparing HasFocus must use these exact
    ''' strings.
    ''' </summary>
    Private Sub WDVal_GotFocus(sender As Object, e As System.EventArgs) Handles WDVal.GotFocus
        IsKeyDown = False
        InVal = WDVal.Text
        HasFocus = "WDVal"
        WDVal.Select(0, 0)
    End Sub

    Private Sub Freq_GotFocus(sender As Object, e As System.EventArgs) Handles Freq.GotFocus
        IsKeyDown = False
        InVal = Freq.Text
        HasFocus = "Freq"
        Freq.Select(0, 0)
    End Sub


    ''' <summary>
    ''' The HasFocus string is "BLHVal" with a capital V, unlike the control's own name BLHval.
    ''' </summary>
    Private Sub BLHval_GotFocus(sender As Object, e As System.EventArgs) Handles BLHval.GotFocus
        IsKeyDown = False
        InVal = BLHval.Text
        HasFocus = "BLHVal"
        BLHval.Select(0, 0)
    End Sub
    Private Sub BLEVal_GotFocus(sender As Object, e As System.EventArgs) Handles BLEVal.GotFocus
        IsKeyDown = False
        InVal = BLEVal.Text
        HasFocus = "BLEVal"
        BLEVal.Select(0, 0)
    End Sub
    Private Sub SLHVal_GotFocus(sender As Object, e As System.EventArgs) Handles SLHVal.GotFocus
        IsKeyDown = False
        InVal = SLHVal.Text
        HasFocus = "SLHVal"
        SLHVal.Select(0, 0)
    End Sub
    Private Sub SLEVal_GotFocus(sender As Object, e As System.EventArgs) Handles SLEVal.GotFocus
        IsKeyDown = False
        InVal = SLEVal.Text
        HasFocus = "SLEVal"
        SLEVal.Select(0, 0)
    End Sub
    ''' <summary>
    ''' Records the stitch-extension text and sets HasFocus to "STLEVal", as the other boxes do.
    ''' </summary>
    Private Sub STLEVal_GotFocus(sender As Object, e As System.EventArgs) Handles STLEVal.GotFocus
        IsKeyDown = False
        InVal = STLEVal.Text
        HasFocus = "STLEVal"
        STLEVal.Select(0, 0)
    End Sub

End Class
