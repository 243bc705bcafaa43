''' <summary>
''' Exposes the 3D viewer's entry points to a host program: it opens or raises the DXF export window
''' (DXFX), the wire setup window (WBSU) and the 3D view (VLIQ), runs a DXF export without any user
''' interaction, and applies text commands to the wire settings. Paths, the scale factor, the
''' project name, the window-active flags and every wire setting live in shared variables, which the
''' opening methods fill before showing a window. Wire settings come from WBSU.dat in the work path,
''' else the application path, else ResetVals. CCP and SetForceUpdate change ForceUpdate, which
''' decides whether ViewView rereads that file or keeps the values already held in memory.
''' </summary>
Public Class V3DFunctions

    ''' <summary>
    ''' Opens the export window on first use. Paths and the scale factor are stored before LoadLIQ,
    ''' which receives the application path, and ProName is set only after Show returns. This method
    ''' does not set DXFActive itself; while that flag is set, the stored paths and project name are
    ''' left as they were, and the window is only made visible and raised.
    ''' </summary>
    Public Sub ExportDXF(ByVal IAppPath As String, ByVal IWorkPath As String, ByVal IW2W As Single, ByVal ProjectName As String)

        If DXFActive = False Then

            WorkPath = IWorkPath
            AppPath = IAppPath
            W2W = IW2W

            LoadLIQ(AppPath)
            DXFX.Show()
            ProName = ProjectName


        Else
            ' A window hidden by HideAll is made visible again before it is raised.
            If DXFX.Visible = False Then DXFX.Visible = True
            DXFX.BringToFront()

        End If


    End Sub

    ''' <summary>
    ''' Runs the export with no user interaction: the same shared state as ExportDXF is set, the
    ''' wire settings are loaded, and DoSaveDXF writes to Filn. The paths are joined to "WBSU.dat"
    ''' by plain concatenation, so both must already end in a directory separator; a work path
    ''' without one makes the first Exists check miss, and the lookup falls through to the
    ''' application path.
    ''' </summary>
    Public Sub DoExportDXF(ByVal IAppPath As String, ByVal IWorkPath As String, ByVal IW2W As Single, ByVal ProjectName As String, ByVal Filn As String)
        WorkPath = IWorkPath
        AppPath = IAppPath
        W2W = IW2W

        LoadLIQ(AppPath)
        ProName = ProjectName
        ' The wire settings are read as the export window's Load reads them.
        If System.IO.File.Exists(WorkPath & "WBSU.dat") Then
            LoadWBSU(WorkPath & "WBSU.dat")
        ElseIf System.IO.File.Exists(AppPath & "WBSU.dat") Then
            LoadWBSU(AppPath & "WBSU.dat")
        Else
            ResetVals()
        End If
        ' Unlike ViewView, this lookup runs whatever ForceUpdate holds, so the file or the
        ' ResetVals defaults are always read before the export.
        DXFX.DoSaveDXF(Filn)
    End Sub

    ''' <summary>
    ''' Opens the wire setup window, or only raises it while WBSUActive is set. The stored work and
    ''' application paths are replaced on every call, even when the window is only raised.
    ''' </summary>
    Public Sub ViewWBSetup(ByVal own As Object, ByVal IAppPath As String, ByVal IWorkPath As String, ByVal IW2W As Single, ByVal ProjectName As String)
        LoadLIQ(AppPath)
        W2W = IW2W
        ' On a repeat call, the working values are not reloaded from the file and ProName is not
        ' updated.
        If WBSUActive = False Then LoadWBSU(AppPath & "WBSU.dat")
        WorkPath = IWorkPath
        AppPath = IAppPath
        If WBSUActive = False Then
            WBSU.Show()
            ' Load sets the flag on the first show only; a closed window is only hidden.
            WBSUActive = True
            ' The shown values replace the reloaded file's at once, so a typed command that follows
            ' uses them and a report it loads is not cleared afterwards.
            WBSU.Tick_Tick(WBSU.Tick, EventArgs.Empty)
            ProName = ProjectName
        Else
            WBSU.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Opens the 3D view while ViewActive is clear; while it is set, a call only brings VLIQ
    ''' forward and changes no paths or settings. This method does not set ViewActive; the
    ''' 3DVIEWCANCEL command clears it.
    ''' </summary>
    Public Sub ViewView(ByVal own As Object, ByVal IAppPath As String, ByVal IWorkPath As String, ByVal ProjectName As String)

        If ViewActive = False Then
            WorkPath = IWorkPath
            AppPath = IAppPath
            LoadLIQ(AppPath)
            ' When ForceUpdate is set, through SetForceUpdate or CCP's apply, OK, load, save and
            ' reset commands, the settings already in memory are kept and WBSU.dat is not reread.
            ' Otherwise the lookup matches DoExportDXF, trying the work path first.
            If ForceUpdate = False Then
                If System.IO.File.Exists(IWorkPath & "WBSU.dat") Then
                    LoadWBSU(IWorkPath & "WBSU.dat")
                ElseIf System.IO.File.Exists(IAppPath & "WBSU.dat") Then
                    LoadWBSU(IAppPath & "WBSU.dat")
                Else
                    ResetVals()
                End If
            End If
            ' VLIQ's own force-update flag is set before it runs DVSHOWMAIN. The shared
            ' ForceUpdate is not cleared here, so later calls keep skipping the file reload until
            ' SetForceUpdate(False) is called.
            VLIQ.SetForceUpdate(True)
            VLIQ.RunKmd("DVSHOWMAIN")
            ProName = ProjectName
            VLIQ.Text = ProjectName
        Else
            VLIQ.BringToFront()
        End If

    End Sub

    ''' <summary>
    ''' Passes the flag on to the view window's Loading property and always returns True.
    ''' </summary>
    Public Function SetLoading(ByVal Loading As Boolean) As Boolean
        VLIQ.Loading = Loading
        Return True
    End Function

    ''' <summary>
    ''' Hides whichever of the three windows are visible and always returns True. The WBSUActive,
    ''' DXFActive and ViewActive flags are not touched here, so a later open call for a window still
    ''' flagged active only raises it. ExportDXF also makes its window visible again, whereas
    ''' ViewWBSetup and ViewView only call BringToFront.
    ''' </summary>
    Public Function HideAll() As Boolean
        If WBSU.Visible = True Then WBSU.Hide()
        If DXFX.Visible = True Then DXFX.Hide()
        If VLIQ.Visible = True Then VLIQ.Hide()
        Return True
    End Function

    ''' <summary>
    ''' Stores the caller's die and stitch counts in MainDie and MainStitch unchecked and always
    ''' returns True.
    ''' </summary>
    Public Function SetDieStitchCount(ByVal Dcnt As Integer, ByVal Scnt As Integer) As Boolean
        MainDie = Dcnt
        MainStitch = Scnt
        Return True
    End Function

    ''' <summary>
    ''' Returns the upper bound of DieDat, not its length. An array dimensioned as DieDat(5) has six
    ''' slots, 0 to 5, and yields 5, so the result equals the number of entries only when slot 0
    ''' goes unused.
    ''' </summary>
    Public Function GetDieCount() As Integer
        Return UBound(DieDat)
    End Function

    ''' <summary>
    ''' Same upper-bound rule as GetDieCount, applied to StitchDat.
    ''' </summary>
    Public Function GetStitchCount() As Integer
        Return UBound(StitchDat)
    End Function

    ''' <summary>
    ''' Returns the value just stored, so callers get their own argument back. ViewView reads this
    ''' flag to decide whether WBSU.dat is reread.
    ''' </summary>
    Public Function SetForceUpdate(ByVal F As Boolean) As Boolean
        ForceUpdate = F
        Return ForceUpdate
    End Function

    ''' <summary>
    ''' Applies one text command of the form KEY=VALUE to the shared wire settings. A handled key
    ''' returns True. A value outside a key's allowed list returns False and changes nothing. An
    ''' unknown key falls out of the Select, so the function returns its default, False. Most
    ''' setting keys call WBSUVisible first and LoadFormData last, so the setup window shows the new
    ''' value.
    ''' </summary>
    Public Function CCP(ByVal kmd As String) As Boolean



        ' The whole command is upper-cased before splitting, so keys and listed values match in
        ' any case: "3dfrequency=khz" reaches the KHZ branch with Val = "KHZ". SplitStr leaves the
        ' pieces in the shared tmps2 array.
        SplitStr(UCase(kmd), "=")
        Dim Val As String = tmps2(1)
        ' Resizes tmps2 to indexes 0 through 3 and keeps the existing pieces; any piece beyond the
        ' fourth is dropped.
        ReDim Preserve tmps2(3)
        Select Case tmps2(0)
            Case "3DAUTOSAVE", "3DAUTO"
                WBSUVisible()
                AutoSave = Val
                WBSU.LoadFormData()
                Return True
            Case "3DMODEL"
                WBSUVisible()
                ModelChecked = Val
                WBSU.LoadFormData()
                Return True
            Case "3DDELTA"
                DeltaValue = Val
                WBSU.LoadFormData()
                Return True
            Case "3DALPHA"
                WBSUVisible()
                AlphaValue = Val
                WBSU.LoadFormData()
                Return True
            Case "3DBETA"
                WBSUVisible()
                BetaValue = Val
                WBSU.LoadFormData()
                Return True
            Case "3DVIEWCANCEL"
                ViewVisible()
                VLIQ.Hide()
                ViewActive = False
                Return True
            Case "3DFREQUENCY"
                ' Only the four unit names are accepted; anything else returns False and leaves
                ' FrequencyChecked unchanged.
                Select Case Val
                    Case "HZ", "KHZ", "MHZ", "GHZ"
                        WBSUVisible()
                        FrequencyChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DFREQUENCYVALUE"
                WBSUVisible()
                ' The number is stored as text with three decimals: a value that CVS converts to
                ' 2.4 is stored as "2.400". The other ...VALUE keys below use the same conversion.
                FrequencyValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DMATERIAL", "3DMETAL"
                Select Case Val
                    Case "AU", "AL", "CU"
                        WBSUVisible()
                        MaterialChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DDIAMETER"
                ' Both decimal separators are accepted, with or without a leading zero, and each
                ' is normalised to a dot form. ",7", ".7", "0,7" and "0.7" all store "0.7", and
                ' "1" stores "1.0". An unlisted size such as 0.6 returns False.
                Select Case Val
                    Case "CUSTOM"
                        WBSUVisible()
                        DiameterChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case "0.5", "0,5", ".5", ",5"
                        WBSUVisible()
                        DiameterChecked = "0.5"
                        WBSU.LoadFormData()
                        Return True
                    Case "0.7", "0,7", ".7", ",7"
                        WBSUVisible()
                        DiameterChecked = "0.7"
                        WBSU.LoadFormData()
                        Return True
                    Case "0.8", "0,8", ".8", ",8"
                        WBSUVisible()
                        DiameterChecked = "0.8"
                        WBSU.LoadFormData()
                        Return True
                    Case "1.0", "1,0", "1"
                        WBSUVisible()
                        DiameterChecked = "1.0"
                        WBSU.LoadFormData()
                        Return True
                    Case "1.25", "1,25", "1.25", "1,25"
                        WBSUVisible()
                        DiameterChecked = "1.25"
                        WBSU.LoadFormData()
                        Return True
                    Case "1.5", "1,5", "1.5", "1,5"
                        WBSUVisible()
                        DiameterChecked = "1.5"
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DDIAMETERVALUE"
                WBSUVisible()
                DiameterValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DBASELOOPHEIGHT"
                Select Case Val
                    Case "DEFAULT", "CUSTOM"
                        WBSUVisible()
                        BaseLoopHeightChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DBASELOOPHEIGHTVALUE"
                WBSUVisible()
                BaseLoopHeightValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DBASEEXTENSION"
                Select Case Val
                    Case "DEFAULT", "CUSTOM"
                        WBSUVisible()
                        BaseExtensionChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DBASEEXTENSIONVALUE"
                WBSUVisible()
                BaseExtensionValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DSTACKLOOPHEIGHT"
                Select Case Val
                    Case "DEFAULT", "CUSTOM"
                        WBSUVisible()
                        StackLoopHeightChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DSTACKLOOPHEIGHTVALUE"
                WBSUVisible()
                StackLoopHeightValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DSTACKEXTENSION"
                Select Case Val
                    ' Stacked-loop extension is the only setting with a third choice, BASEDIEEDGE,
                    ' besides DEFAULT and CUSTOM.
                    Case "DEFAULT", "CUSTOM", "BASEDIEEDGE"
                        WBSUVisible()
                        StackExtensionChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DSTACKEXTENSIONVALUE"
                WBSUVisible()
                StackExtensionValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DSTITCHEXTENSION"
                Select Case Val
                    Case "DEFAULT", "CUSTOM"
                        WBSUVisible()
                        StitchExensionChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DSTITCHEXTENSIONVALUE"
                WBSUVisible()
                StitchExtensionValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            Case "3DWIREGAP"
                Select Case Val
                    Case "DEFAULT", "CUSTOM"
                        WBSUVisible()
                        GapChecked = Val
                        WBSU.LoadFormData()
                        Return True
                    Case Else
                        Return False
                End Select
            Case "3DWIREGAPVALUE"
                WBSUVisible()
                GapValue = Format(CVS(Val), "0.000")
                WBSU.LoadFormData()
                Return True
            ' Apply runs UpdateVals and sets ForceUpdate, so the next ViewView keeps the in-memory
            ' settings instead of rereading WBSU.dat; the window stays open.
            Case "3DAPPLY"
                WBSUVisible()
                WBSU.UpdateVals()
                ForceUpdate = True
                Return True
            ' OK does what 3DAPPLY does, then hides the window and clears WBSUActive. The next
            ' ViewWBSetup therefore shows it again and reloads WBSU.dat.
            Case "3DOK"
                WBSUVisible()
                WBSU.UpdateVals()
                ForceUpdate = True
                WBSU.Hide()
                WBSUActive = False
                Return True
            ' Cancel hides and deactivates the window without calling UpdateVals and without
            ' touching ForceUpdate.
            Case "3DCANCEL"
                WBSUVisible()
                WBSU.Hide()
                WBSUActive = False
                Return True
            Case "3DLOAD"
                ' The path is taken from the original command rather than the upper-cased split.
                ' Its letter case is kept, and any further "=" stays part of it: "3DLOAD= proj.dat
                ' " gives Val = "proj.dat". A missing file returns False before the window is
                ' touched.
                Val = Trim(Mid(kmd, InStr(kmd, "=") + 1))
                If System.IO.File.Exists(Val) Then
                    WBSUVisible()
                    LoadWBSU(Val)
                    WBSU.LoadFormData()
                    ForceUpdate = True
                    Return True
                Else
                    Return False
                End If

            Case "3DSAVE"
                WBSUVisible()
                ' The save path is extracted as for 3DLOAD; no existence check is made, because
                ' the file is written rather than read.
                WBSU.SaveWBSU(Trim(Mid(kmd, InStr(kmd, "=") + 1)))
                ForceUpdate = True
                Return True

            Case "3DRESET"
                WBSUVisible()
                ' ResetVals replaces the settings, as it does when no WBSU.dat exists. The labels
                ' are then refreshed with False and the form fields reloaded, and ForceUpdate
                ' makes ViewView keep these values rather than reread the file.
                ResetVals()
                WBSU.UpdateLables(False)
                WBSU.LoadFormData()
                ForceUpdate = True
                Return True
            Case "3DLRESTIMATOR"
                WBSUVisible()
                WBSU.LRE()
                Return True
            Case "3DDEFAULTTO"
                ' An empty value and "1" both store an empty DefaultTo; the three fractions are
                ' stored as given. These branches refresh the labels with UpdateLables(True)
                ' rather than LoadFormData, and they leave ForceUpdate unchanged.
                Select Case Val
                    Case "", "1"
                        WBSUVisible()
                        DefaultTo = ""
                        WBSU.UpdateLables(True)
                        Return True
                    Case "1/8"
                        WBSUVisible()
                        DefaultTo = "1/8"
                        WBSU.UpdateLables(True)

                        Return True
                    Case "1/4"
                        WBSUVisible()
                        DefaultTo = "1/4"
                        WBSU.UpdateLables(True)

                        Return True
                    Case "1/2"
                        WBSUVisible()
                        DefaultTo = "1/2"
                        WBSU.UpdateLables(True)

                        Return True
                    Case Else
                        Return False
                End Select

        End Select

    End Function

    ''' <summary>
    ''' The three ...isActive getters report the shared window flags without changing them.
    ''' </summary>
    Public Function WBSUisActive() As Boolean
        Return WBSUActive
    End Function

    Public Function DXFisActive() As Boolean
        Return DXFActive
    End Function

    Public Function ViewisActive() As Boolean
        Return ViewActive
    End Function

    Public Function SetEndAP(ByVal ND As Boolean) As Boolean
        EndAP = ND
        Return EndAP
    End Function

    ''' <summary>
    ''' Switches the tooltips of the setup and export windows on or off together and returns the new
    ''' state; VLIQ is not touched here.
    ''' </summary>
    Public Function SetTT(ByVal Active As Boolean) As Boolean
        TTActive = Active
        WBSU.TTip.Active = TTActive
        DXFX.TTip.Active = TTActive
        Return TTActive
    End Function

    ''' <summary>
    ''' Assigns tooltip text to the controls named by a key, matched regardless of case. Group keys
    ''' such as WBMAT, WBDIA and WBFREQ put the same text on every control in the group, and each
    ''' ...CUSTOM key sets two controls. An unrecognised key does nothing, and True is returned in
    ''' every case.
    ''' </summary>
    Public Function LoadTT(ByVal Control As String, ByVal Tip As String) As Boolean
        Select Case UCase(Control)
            Case "WBSTD"
                WBSU.TTip.SetToolTip(WBSU.ModelSTD, Tip)
            Case "WBSIMPLE"
                WBSU.TTip.SetToolTip(WBSU.ModelSimple, Tip)
            Case "WBCOMPLEX"
                WBSU.TTip.SetToolTip(WBSU.ModelComplex, Tip)

            Case "WBALPHA"
                WBSU.TTip.SetToolTip(WBSU.AlphaV, Tip)
            Case "WBBETA"
                WBSU.TTip.SetToolTip(WBSU.BetaV, Tip)
            Case "WBDELTA"
                WBSU.TTip.SetToolTip(WBSU.DeltaV, Tip)

            Case "WBMAT"

                WBSU.TTip.SetToolTip(WBSU.Au, Tip)
                WBSU.TTip.SetToolTip(WBSU.Al, Tip)
                WBSU.TTip.SetToolTip(WBSU.Cu, Tip)

            Case "WBDIA"

                WBSU.TTip.SetToolTip(WBSU.WD0_5, Tip)
                WBSU.TTip.SetToolTip(WBSU.WD0_7, Tip)
                WBSU.TTip.SetToolTip(WBSU.WD0_8, Tip)
                WBSU.TTip.SetToolTip(WBSU.WD1_0, Tip)
                WBSU.TTip.SetToolTip(WBSU.WD1_25, Tip)
                WBSU.TTip.SetToolTip(WBSU.WD1_5, Tip)
            Case "WBDIACUSTOM"
                WBSU.TTip.SetToolTip(WBSU.WDCustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.WDVal, Tip)

            Case "WBFREQ"
                WBSU.TTip.SetToolTip(WBSU.Freq, Tip)
                WBSU.TTip.SetToolTip(WBSU.hz, Tip)
                WBSU.TTip.SetToolTip(WBSU.Khz, Tip)
                WBSU.TTip.SetToolTip(WBSU.Mhz, Tip)
                WBSU.TTip.SetToolTip(WBSU.Ghz, Tip)

            Case "WBBLHDEF"
                WBSU.TTip.SetToolTip(WBSU.BLHDie, Tip)
            Case "WBBLHCUSTOM"
                WBSU.TTip.SetToolTip(WBSU.BLHCustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.BLHval, Tip)

            Case "WBBLEDEF"
                WBSU.TTip.SetToolTip(WBSU.BLEDie, Tip)
            Case "WBBLECUSTOM"

                WBSU.TTip.SetToolTip(WBSU.BLECustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.BLEVal, Tip)

                'gap
            Case "WBGAPDEF"
                WBSU.TTip.SetToolTip(WBSU.GapDefault, Tip)
            Case "WBGAPCUSTOM"
                WBSU.TTip.SetToolTip(WBSU.GapCustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.GapVal, Tip)

            Case "WBSLHDEF"
                WBSU.TTip.SetToolTip(WBSU.SLHDie, Tip)
            Case "WBSLHCUSTOM"
                WBSU.TTip.SetToolTip(WBSU.SLHCustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.SLHVal, Tip)

            Case "WBSLEDEF"
                WBSU.TTip.SetToolTip(WBSU.SLEDie, Tip)
            Case "WBSLEEDG"
                WBSU.TTip.SetToolTip(WBSU.SLEBD, Tip)

            Case "WBSLECUSTOM"
                WBSU.TTip.SetToolTip(WBSU.SLECustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.SLEVal, Tip)

            Case "WBSTLEDEF"
                WBSU.TTip.SetToolTip(WBSU.STLEDie, Tip)
            Case "WBSTLECUSTOM"
                WBSU.TTip.SetToolTip(WBSU.STLECustom, Tip)
                WBSU.TTip.SetToolTip(WBSU.STLEVal, Tip)


            Case "WBAPPLY"
                WBSU.TTip.SetToolTip(WBSU.BtonApply, Tip)
            Case "WBOK"
                WBSU.TTip.SetToolTip(WBSU.BtonOK, Tip)
            Case "WBCANCEL"
                WBSU.TTip.SetToolTip(WBSU.BtonCancel, Tip)
            Case "WBLOAD"
                WBSU.TTip.SetToolTip(WBSU.BtonLoad, Tip)
            Case "WBSAVE"
                WBSU.TTip.SetToolTip(WBSU.BtonSave, Tip)
            Case "WBRESET"
                WBSU.TTip.SetToolTip(WBSU.BtonReset, Tip)
            Case "WBLRE"
                WBSU.TTip.SetToolTip(WBSU.BtonLRE, Tip)
            Case "WBDEFTO"
                WBSU.TTip.SetToolTip(WBSU.BtonDefaultTo, Tip)

            ' Keys starting with EXPDXF target the export window's tooltip component instead of
            ' the setup window's.
            Case "EXPDXFBROWSE"
                DXFX.TTip.SetToolTip(DXFX.FilnBton, Tip)
            Case "EXPDXFWBSU"
                DXFX.TTip.SetToolTip(DXFX.WBSetupBton, Tip)
            Case "EXPDXF3DVIEW"
                DXFX.TTip.SetToolTip(DXFX.ViewBton, Tip)
            Case "EXPDXFEXPORT"
                DXFX.TTip.SetToolTip(DXFX.ExportBton, Tip)
            Case "EXPDXFCANCEL"
                DXFX.TTip.SetToolTip(DXFX.CancelBton, Tip)

        End Select


        Return True
    End Function



End Class
