' Command handlers that drive the property and tool windows from parsed command text. They read
' arguments from Params.Lst and Params.Tail and record accepted commands through SaveToLog. The
' Show helpers open a window owned by Main, or raise it if it is already open. They switch LogCmd
' off during Show so only their own open command is logged, then restore it and return focus to
' Main.Cmd. Most CCP handlers call a Show helper first, so a command aimed at a closed window
' opens it before acting. Each handler returns True when the command was carried out, and On Error
' GoTo err_ turns any runtime error into False.
Partial Module CCP

    ''' <summary>
    ''' Handles the external-tool defaults: AUTOFIND triggers the auto-find action, while EXCEL and
    ''' WORD take a program path from the rest of the command line. A path is accepted only if that
    ''' file exists; otherwise the function returns False and nothing is changed or logged.
    ''' </summary>
    Private Function CCPDefExternalTools() As Boolean
        On Error GoTo err_

        Dim sPath As String

        ' SelDefExternalTab runs before the keyword is checked, so even an unknown keyword has
        ' already called it.
        SelDefExternalTab()

        Select Case UCase(Params.Lst(0))
            Case "AUTOFIND"
                Defaults.AutoFindClk()

            Case "EXCEL"
                ' The keyword and its space are cut from the front of the tail: for the tail
                ' "Excel C:\Tools\xl.exe" (21 characters), RightStr keeps the rightmost 15, giving
                ' "C:\Tools\xl.exe".
                sPath = RightStr(Params.Tail, Len(Params.Tail) - 6)
                If System.IO.File.Exists(sPath) Then
                    ' The form's text box is updated only while Defaults is showing; XPath
                    ' receives the path either way.
                    If Defaults.Visible Then
                        Defaults.ExcelPath.Text = sPath
                    End If

                    XPath.ExcelPath = sPath
                    ' LogCmd is switched on before logging and left on afterwards, whatever its
                    ' value was before.
                    LogCmd = True
                    SaveToLog("DefaultExternalTools=Excel " & sPath)
                Else
                    GoTo err_
                End If

            Case "WORD"
                ' Same as the Excel case with the five-character "Word " prefix: the tail "Word
                ' D:\w.exe" (13 characters) keeps the rightmost 8, "D:\w.exe".
                sPath = RightStr(Params.Tail, Len(Params.Tail) - 5)
                If System.IO.File.Exists(sPath) Then
                    If Defaults.Visible Then
                        Defaults.WordPath.Text = sPath
                    End If

                    XPath.WordPath = sPath
                    LogCmd = True
                    SaveToLog("DefaultExternalTools=Word " & sPath)
                Else
                    GoTo err_
                End If

            Case Else
                Return False
        End Select

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Sets the Active check box of one of the four default tiers; the tier number comes from
    ''' SelDefTiersTab, where -1 means no tier could be chosen.
    ''' </summary>
    Private Function CCPDefTierActive() As Boolean
        'DefaultTierActive=1 T

        On Error GoTo err_

        Dim i As Integer
        Dim s As String

        i = SelDefTiersTab()
        If i = -1 Then Return False

        ' Only the first letter of the second argument is read, case-insensitively, so "yes", "Y",
        ' "true" and "t" all mean on, and "no" or "false" mean off; anything else fails before any
        ' box is touched.
        Select Case UCase(LeftStr(Params.Lst(1), 1))

            Case "Y", "T"
                s = "True"

                Select Case i
                    Case 1 : Defaults.T1Active.Checked = True
                    Case 2 : Defaults.T2Active.Checked = True
                    Case 3 : Defaults.T3Active.Checked = True
                    Case 4 : Defaults.T4Active.Checked = True
                    ' Tier numbers outside 1 to 4 fail here, after s is set but before anything is
                    ' logged.
                    Case Else : Return False
                End Select

            Case "N", "F"
                s = "False"

                Select Case i
                    Case 1 : Defaults.T1Active.Checked = False
                    Case 2 : Defaults.T2Active.Checked = False
                    Case 3 : Defaults.T3Active.Checked = False
                    Case 4 : Defaults.T4Active.Checked = False
                    Case Else : Return False
                End Select

            Case Else : Return False
        End Select

        ' The log records the normalized word, so "DefaultTierActive=2 y" is logged as
        ' "DefaultTierActive=2 True".
        SaveToLog("DefaultTierActive=" & CStr(i) & " " & s)

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same parsing as CCPDefTierActive, but it sets the Enabled boxes on the TierProp window and
    ''' takes the tier number from SelTiersTab.
    ''' </summary>
    Private Function CCPTierActive() As Boolean
        'TierActive=1 T

        On Error GoTo err_

        Dim i As Integer
        Dim s As String

        i = SelTiersTab()
        If i = -1 Then Return False

        Select Case UCase(LeftStr(Params.Lst(1), 1))

            Case "Y", "T"
                s = "True"

                Select Case i
                    Case 1 : TierProp.T1Enabled.Checked = True
                    Case 2 : TierProp.T2Enabled.Checked = True
                    Case 3 : TierProp.T3Enabled.Checked = True
                    Case 4 : TierProp.T4Enabled.Checked = True
                    Case Else : Return False
                End Select

            Case "N", "F"
                s = "False"

                Select Case i
                    Case 1 : TierProp.T1Enabled.Checked = False
                    Case 2 : TierProp.T2Enabled.Checked = False
                    Case 3 : TierProp.T3Enabled.Checked = False
                    Case 4 : TierProp.T4Enabled.Checked = False
                    Case Else : Return False
                End Select

            Case Else : Return False
        End Select

        SaveToLog("TierActive=" & CStr(i) & " " & s)

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Opens or raises the pad properties window; fails when no die or no pad exists.
    ''' </summary>
    Private Function CCPPadProp() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        Return True

err_:
        Return False

    End Function

    Private Function CCPPadPropCancel() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        PadProp.Cancel()

        Return True

err_:
        Return False

    End Function

    Private Function CCPStitchPropApply() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        PadProp.StitchApplyBtonClick()
        Return True
' Reaching err_ here ends the function with its default Boolean value, False.
err_:
    End Function

    Private Function CCPPadPropApply() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        ' Apply runs only while the window's Apply button is enabled, so the command does no more
        ' than a click could; a disabled button makes the command fail.
        If PadProp.ApplyBton.Enabled Then
            PadProp.Apply()
            Return True
        Else
            Return False
        End If

err_:
        Return False

    End Function

    Private Function CCPStitchPropOK() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        PadProp.StitchOK()

        Return True

err_:
        Return False

    End Function

    Private Function CCPPadPropOK() As Boolean
        On Error GoTo err_

        If Not ShowPadProp() Then Return False

        ' Same rule as CCPPadPropApply, keyed on the OK button.
        If PadProp.OKBton.Enabled Then
            PadProp.OK()
            Return True
        Else
            Return False
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Opens or raises the tier window; needs a loaded die.
    ''' </summary>
    Private Function CCPTierProp() As Boolean
        On Error GoTo err_

        If Not ShowTierProp() Then GoTo err_

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Opens the tier window first if it is closed, then applies its current values.
    ''' </summary>
    Private Function CCPTierApply() As Boolean
        On Error GoTo err_

        If Not ShowTierProp() Then GoTo err_

        TierProp.Apply()

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Unlike the other tier handlers, OK does not open the window: it acts only on a TierProp
    ''' window that is already visible and fails otherwise.
    ''' </summary>
    Private Function CCPTierOK() As Boolean
        On Error GoTo err_

        If TierProp.Visible Then
            TierProp.OK()
            Return True
        Else
            Return False
        End If

err_:
        Return False

    End Function

    Private Function CCPTierTab() As Boolean
        On Error GoTo err_

        Dim Val As Integer
        Dim Tmp As String

        ' The command box text is saved before anything else and put back on both the success and
        ' failure paths, so this handler leaves Main.Cmd as it found it.
        Tmp = Main.Cmd.Text

        If Not ShowTierProp() Then GoTo err_
        ' Tabs are zero-based, so the argument 3 selects index 2; values outside 1 to 4 fall
        ' through to err_.
        Val = CVI(Params.Lst(0))
        If Val >= 1 And Val <= 4 Then
            TierProp.TierTabs.SelectTab(Val - 1)
            SaveToLog("TierTab=" & Format(Val, ""))
            Main.Cmd.Text = Tmp
            Return True
        End If

err_:
        Main.Cmd.Text = Tmp
        Return False

    End Function

    Private Function CCPTierCancel() As Boolean
        On Error GoTo err_

        If Not ShowTierProp() Then GoTo err_
        ' Cancel here closes the window directly, after opening it if it was closed.
        TierProp.Close()

        Return True

err_:
        Return False

    End Function

    Private Function CCPProjectProp() As Boolean
        On Error GoTo err_

        If ShowProjectProp() Then Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Opens the project properties window, or raises and re-owns it if already open; fails when no
    ''' die is loaded.
    ''' </summary>
    Private Function ShowProjectProp() As Boolean
        On Error GoTo err_

        ' LogCmd is saved so every exit path, including err_, can restore it.
        Dim Log As Boolean = LogCmd

        ' An upper bound of 0 means no die is loaded, matching the loops elsewhere that read only
        ' indexes 0 to UBound - 1.
        If UBound(Project.Die) = 0 Then GoTo err_

        LogCmd = False

        If ProjectProp.Visible Then
            ' Zorder names the window currently on top; raising is skipped when this window
            ' already is.
            If Zorder <> "ProjectProp" Then
                ProjectProp.BringToFront()
            End If

            ProjectProp.Owner = Main

        Else
            ' Logging is off during Show so nothing run while the window opens is logged; the
            ' single open command is logged afterwards.
            LogCmd = False
            ProjectProp.Show(Main)
            LogCmd = Log
            SaveToLog("ProjectProproperties")

        End If

        LogCmd = Log

        ' Focus goes back to the command box so the next command can be typed at once.
        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    ''' <summary>
    ''' Apply, OK and Cancel for the project each open the window first if needed, then pass the
    ''' action to ProjectProp.
    ''' </summary>
    Private Function CCPProjectApply() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        ProjectProp.Apply()

        Return True

err_:
        Return False

    End Function

    Private Function CCPProjectOK() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        ProjectProp.OK()

        Return True

err_:
        Return False

    End Function

    Private Function CCPProjectCancel() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        ProjectProp.Cancel()

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Deletes the die whose component name matches the first argument, compared
    ''' case-insensitively.
    ''' </summary>
    Private Function CCPDeleteComponent() As Boolean
        On Error GoTo err_

        Dim Val As Integer = 0
        Dim Log As Boolean
        Dim Comp As String
        Dim Sel As Integer

        Log = LogCmd
        If Not ShowProjectProp() Then GoTo err_

        LogCmd = False

        ' The list is rebuilt from Project.Die so the name lookup sees the current dies, and the
        ' previous selection index is kept to restore on a miss.
        Sel = ProjectProp.ComponentList.SelectedIndex
        ProjectProp.ComponentList.Items.Clear()
        ' Die indexes 0 to UBound - 1 are used, so with UBound 3 the list gets three entries.
        For Val = 0 To UBound(Project.Die) - 1
            ProjectProp.ComponentList.Items.Add(Project.Die(Val).Component)
        Next Val

        Comp = ""

        For Val = 0 To ProjectProp.ComponentList.Items.Count - 1
            If UCase(ProjectProp.ComponentList.Items(Val).ToString()) = UCase(Params.Lst(0)) Then
                ProjectProp.ComponentList.SelectedIndex = Val
                GoTo L
            End If
        Next Val

        ' A refused name leaves the die that was selected before the rebuild.
        ProjectProp.ComponentList.SelectedIndex = Sel
        Return False

L:
        ' DeleteComponent works on the list's selected entry, which the loop has just set to the
        ' match.
        ProjectProp.DeleteComponent()
        LogCmd = Log
        ' Logging is restored before this line so the delete itself is recorded, while the rebuild
        ' above is not.
        SaveToLog("DeleteComponent=" & Params.val)

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Selects a component by name and logs it every time, even if it was already selected; returns
    ''' False when no entry matches.
    ''' </summary>
    Private Function CCPProjectComponent() As Boolean
        On Error GoTo err_

        Dim Val As Integer = 0

        If Not ShowProjectProp() Then GoTo err_

        For Val = 0 To ProjectProp.ComponentList.Items.Count - 1
            If UCase(ProjectProp.ComponentList.Items(Val).ToString()) = UCase(Params.Lst(0)) Then
                ProjectProp.ComponentList.SelectedIndex = Val
                SaveToLog("Component=" & Params.Lst(0))

                Return True
            End If
        Next Val

err_:
        Return False

    End Function

    ''' <summary>
    ''' Selection helper for the Die handlers: like CCPProjectComponent, but it logs "Component="
    ''' only when the selection actually changes, so setting several values on one die logs the
    ''' component once.
    ''' </summary>
    Private Function SelectProjectComponent() As Boolean
        On Error GoTo err_

        Dim Val As Integer
        Dim i As Integer = 0
        Dim Log As Boolean

        Log = LogCmd

        If Not ShowProjectProp() Then GoTo err_

        ' i holds the previous selection, the comparison point for the change test below.
        i = ProjectProp.ComponentList.SelectedIndex

        For Val = 0 To ProjectProp.ComponentList.Items.Count - 1
            If UCase(ProjectProp.ComponentList.Items(Val).ToString()) = UCase(Params.Lst(0)) Then
                ProjectProp.ComponentList.SelectedIndex = Val
                If Val <> i Then SaveToLog("Component=" & Params.Lst(0))
                LogCmd = Log

                Return True
            End If
        Next Val

err_:
        LogCmd = Log
        Return False

    End Function

    ''' <summary>
    ''' Sets the width of the named die: the first argument picks the component, and the number is
    ''' read with GetLstNumber and must pass IsNumber.
    ''' </summary>
    Private Function CCPDieWidth() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieWidth.Text = FormatString(sNumber)
            ' The log uses the list text and the formatted box text, not the raw arguments, so a
            ' name typed in another case is logged as it appears in the list.
            SaveToLog("DieWidth=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieWidth.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same steps as CCPDieWidth, for the height box.
    ''' </summary>
    Private Function CCPDieHeight() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieHeight.Text = FormatString(sNumber)
            SaveToLog("DieHeight=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieHeight.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same steps as CCPDieWidth, for the thickness box.
    ''' </summary>
    Private Function CCPDieThick() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieThick.Text = FormatString(sNumber)
            SaveToLog("DieThick=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieThick.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same steps as CCPDieWidth, for the X position box.
    ''' </summary>
    Private Function CCPDieX() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieX.Text = FormatString(sNumber)
            SaveToLog("DieX=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieX.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same steps as CCPDieWidth, for the Y position box.
    ''' </summary>
    Private Function CCPDieY() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieY.Text = FormatString(sNumber)
            SaveToLog("DieY=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieY.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same steps as CCPDieWidth, for the Z position box.
    ''' </summary>
    Private Function CCPDieZ() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)

            If Not IsNumber(sNumber) Then Return False

            ProjectProp.DieZ.Text = FormatString(sNumber)
            SaveToLog("DieZ=" & ProjectProp.ComponentList.Text & " " & ProjectProp.DieZ.Text)

            Return True
        End If

err_:
        Return False

    End Function

    Private Function CCPDieBackBias() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            ' Unlike the numeric die values, back bias takes the second argument as raw text with
            ' no number check.
            ProjectProp.BackBias.Text = Params.Lst(1)
            SaveToLog("DieBackBias=" & ProjectProp.ComponentList.Text & " " & ProjectProp.BackBias.Text)

            Return True
        End If

err_:
        Return False

    End Function

    ''' <summary>
    ''' Same selection and number check as CCPDieWidth, for the rotation box.
    ''' </summary>
    Private Function CCPDieRotation() As Boolean
        On Error GoTo err_

        If Not ShowProjectProp() Then GoTo err_

        If SelectProjectComponent() Then
            Dim sNumber As String = GetLstNumber(False)
            If Not IsNumber(sNumber) Then Return False

            ProjectProp.Rotation.Text = FormatString(sNumber)
            SaveToLog("DieRotation=" & ProjectProp.ComponentList.Text & " " & ProjectProp.Rotation.Text)
        End If

        Return True

err_:
        Return False

    End Function

    Private Function CCPDefaultProp() As Boolean
        On Error GoTo err_

        If Not ShowDefaultProp() Then Return False

        Return True


err_:
        Return False

    End Function

    ''' <summary>
    ''' Opens or raises the defaults window; unlike the project windows it needs no die, so defaults
    ''' can be edited with nothing loaded.
    ''' </summary>
    Private Function ShowDefaultProp() As Boolean
        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        If Defaults.Visible Then
            If Zorder <> "Defaults" Then
                Defaults.BringToFront()
            End If

            Defaults.Owner = Main

        Else
            LogCmd = False
            Defaults.Show(Main)
            LogCmd = Log
            SaveToLog("DefaultProproperties")

        End If

        LogCmd = Log

        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    Private Function ShowTierProp() As Boolean
        On Error GoTo err_

        Dim Log As Boolean

        If UBound(Project.Die) = 0 Then GoTo err_

        Log = LogCmd

        If TierProp.Visible Then
            If Zorder <> "TierProp" Then
                TierProp.BringToFront()
            End If

            TierProp.Owner = Main

        Else
            LogCmd = False
            TierProp.Show(Main)
            LogCmd = Log
            SaveToLog("TierProproperties")

        End If

        LogCmd = Log

        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    ''' <summary>
    ''' The select tool needs both a loaded die and at least one pad.
    ''' </summary>
    Private Function ShowSel() As Boolean
        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        If UBound(Project.Die) = 0 Then GoTo err_

        If UBound(Pad) = 0 Then GoTo err_

        If Sel.Visible Then
            If Zorder <> "Sel" Then
                Sel.BringToFront()
            End If

            Sel.Owner = Main

        Else
            LogCmd = False
            Sel.Show(Main)
            LogCmd = Log
            SaveToLog("SelectTool")
        End If

        LogCmd = Log

        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    Private Function ShowExportLIQ() As Boolean
        ' Shows exportLIQ form and logs command

        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        ' Only a loaded die is required here, not pads.
        If UBound(Project.Die) = 0 Then GoTo err_

        If ExportLIQShort.Visible Then
            If Zorder <> "ExportLIQShort" Then
                ExportLIQShort.BringToFront()
            End If

            ExportLIQShort.Owner = Main

        Else
            LogCmd = False
            ExportLIQShort.Show(Main)
            LogCmd = Log
            SaveToLog("ExportLIQTool")
        End If

        LogCmd = Log

        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    Private Function ShowPadProp() As Boolean
        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        If UBound(Project.Die) = 0 Then GoTo err_

        If UBound(Pad) = 0 Then GoTo err_

        If PadProp.Visible Then
            If Zorder <> "PadProp" Then
                PadProp.BringToFront()
            End If

            PadProp.Owner = Main

        Else
            LogCmd = False
            PadProp.Show(Main)
            LogCmd = Log
            SaveToLog("PadProperties")
        End If

        LogCmd = Log

        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    ''' <summary>
    ''' The fanout tool needs a die, pads, and ThereAreTiers to be true; any missing one fails
    ''' before the window is touched.
    ''' </summary>
    Private Function ShowFanoutTool() As Boolean
        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        If UBound(Project.Die) = 0 Then GoTo err_

        If UBound(Pad) = 0 Then GoTo err_

        If Not ThereAreTiers() Then GoTo err_

        If FanOut.Visible Then
            If Zorder <> "FanOut" Then
                FanOut.BringToFront()
            End If

            FanOut.Owner = Main

        Else
            LogCmd = False
            FanOut.Show(Main)
            LogCmd = Log
            SaveToLog("FanoutTool")
        End If

        LogCmd = Log
        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    ''' <summary>
    ''' Same three requirements as the fanout tool.
    ''' </summary>
    Private Function ShowAssignTool() As Boolean
        On Error GoTo err_

        Dim Log As Boolean = LogCmd

        If UBound(Project.Die) = 0 Then GoTo err_

        If UBound(Pad) = 0 Then GoTo err_

        If Not ThereAreTiers() Then GoTo err_

        If Assign.Visible Then
            If Zorder <> "Assign" Then
                Assign.BringToFront()
            End If

            Assign.Owner = Main

        Else
            LogCmd = False
            Assign.Show(Main)
            LogCmd = Log
            SaveToLog("AssignTool")
        End If

        LogCmd = Log
        Main.Cmd.Focus()

        Return True

err_:
        LogCmd = Log

        Return False

    End Function

    ''' <summary>
    ''' Refresh, Apply and OK for the defaults each go through ShowDefaultProp, so they open the
    ''' window if it is closed.
    ''' </summary>
    Private Function CCPDefaultRefresh() As Boolean
        On Error GoTo err_

        If Not ShowDefaultProp() Then GoTo err_

        Defaults.DefaultRefresh()

        Return True

err_:
        Return False

    End Function

    Private Function CCPDefaultApply() As Boolean
        On Error GoTo err_

        If Not ShowDefaultProp() Then GoTo err_

        Defaults.DefaultApply()

        Return True

err_:
        Return False

    End Function

    Private Function CCPDefaultOK() As Boolean
        On Error GoTo err_

        If Not ShowDefaultProp() Then GoTo err_

        Defaults.DefaultOK()

        Return True

err_:
        Return False

    End Function

    ''' <summary>
    ''' Loads a defaults file with logging switched off, so nothing done during the load is logged.
    ''' </summary>
    Private Function CCPDefaultLoad() As Boolean
        On Error GoTo err_

        Dim Log As Boolean

        If Not ShowDefaultProp() Then GoTo err_

        Log = LogCmd
        LogCmd = False

        ' On success logging is restored and the load is recorded with FILE_NAME; ReadDefaults
        ' runs only after a successful load.
        If CCPLoadDefaultFile() Then
            LogCmd = Log
            SaveToLog("DefaultLoad=" & FILE_NAME)
            Defaults.ReadDefaults()

            Return True
        End If

err_:
        Return False

    End Function

End Module
