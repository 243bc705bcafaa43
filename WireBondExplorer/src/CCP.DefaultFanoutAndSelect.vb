' These handlers carry out script commands. Some set the fanout defaults, some drive the selection
' dialog, and two zoom in and delete. Each fanout handler first calls SelDefFanoutTab, reads its
' argument from Params, sets one control on Defaults, and writes a normalised Name=value line
' through SaveToLog. The selection handlers call ShowSel first and fail when it returns False;
' some of them also set LogCmd before acting. Most handlers return True on success, and return
' False on an unrecognised argument or on any runtime error caught by On Error GoTo Err_.
Option Strict Off
Option Explicit On

Partial Module CCP

    ''' <summary>
    ''' Takes the first list argument as an effort level, checks that it is numeric, then clamps it
    ''' to the range 1 to 10 before storing the text in FOEffort and logging it.
    ''' </summary>
    Private Function CCPDefFanoutEffort() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()
        Dim s As String = Params.Lst(0)

        ' A non-numeric argument returns False before the Effort box or the log is touched,
        ' although SelDefFanoutTab has already run.
        If IsNumber(s) = False Then Return False
        ' The clamp replaces the text itself, so "0" is stored and logged as "1" and "15" as "10",
        ' while an in-range "5" is kept exactly as given.
        If CVI(s) < 1 Then s = "1"
        If CVI(s) > 10 Then s = "10"
        Defaults.FOEffort.Text = s
        SaveToLog("DefaultFanoutEffort=" + s)

        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Only the first character of Params.val is read, uppercased, so "yes", "Y", "true" and "t"
    ''' all check FOUntangle, and "no" or "false" clear it.
    ''' </summary>
    Private Function CCPDefFanoutUntangle() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOUntangle.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOUntangle.Checked = False
                s = "False"
            ' An empty argument flips the current state instead of setting it, so two bare
            ' commands in a row restore the original value.
            Case ""
                Defaults.FOUntangle.Checked = Not Defaults.FOUntangle.Checked
                ' s is rewritten from the resulting state so that the log line records the
                ' explicit True or False outcome, not an empty toggle.
                If Defaults.FOUntangle.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                ' Any other first letter jumps past SaveToLog, so a rejected value changes nothing
                ' and leaves no log entry.
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutUntangle=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Applies the same Y/T, N/F and empty-toggle parsing as CCPDefFanoutUntangle, here to FOCKDRC,
    ''' and logs the resolved value under DefaultFanoutCheckDRC.
    ''' </summary>
    Private Function CCPDefFanoutCheckDRC() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOCKDRC.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOCKDRC.Checked = False
                s = "False"
            Case ""
                Defaults.FOCKDRC.Checked = Not Defaults.FOCKDRC.Checked
                If Defaults.FOCKDRC.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutCheckDRC=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Applies the same three-way parse to FOPushPull; an empty argument toggles it, and the logged
    ''' value is always the resulting state.
    ''' </summary>
    Private Function CCPDefFanoutPushPull() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOPushPull.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOPushPull.Checked = False
                s = "False"
            Case ""
                Defaults.FOPushPull.Checked = Not Defaults.FOPushPull.Checked
                If Defaults.FOPushPull.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutPushPull=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Applies the same parse to FOKeepEdges; an unrecognised letter returns False without logging.
    ''' </summary>
    Private Function CCPDefFanoutKeepEdges() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOKeepEdges.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOKeepEdges.Checked = False
                s = "False"
            Case ""
                Defaults.FOKeepEdges.Checked = Not Defaults.FOKeepEdges.Checked
                If Defaults.FOKeepEdges.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutKeepEdges=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Applies the same parse to FOKeepOrder, with the log line naming the state after any toggle.
    ''' </summary>
    Private Function CCPDefFanoutKeepOrder() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOKeepOrder.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOKeepOrder.Checked = False
                s = "False"
            Case ""
                Defaults.FOKeepOrder.Checked = Not Defaults.FOKeepOrder.Checked
                If Defaults.FOKeepOrder.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutKeepOrder=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Unlike the boolean options, this one has no toggle: an empty argument falls to Case Else and
    ''' fails. "S…" checks FOSelected and "A…" checks FOAll, and the full word Selected or All is
    ''' logged whatever the user typed after the first letter.
    ''' </summary>
    Private Function CCPDefFanout() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            ' This only sets the chosen control to True; the handler itself never clears the other
            ' one.
            Case "S"
                s = "Selected"
                Defaults.FOSelected.Checked = True
            Case "A"
                s = "All"
                Defaults.FOAll.Checked = True
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanout=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' The four edge options (Top, Right, Bottom, Left) each use the same Y/T, N/F and empty-toggle
    ''' parse on their own Defaults checkbox.
    ''' </summary>
    Private Function CCPDefFanoutTop() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOTop.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOTop.Checked = False
                s = "False"
            Case ""
                Defaults.FOTop.Checked = Not Defaults.FOTop.Checked
                If Defaults.FOTop.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutTop=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Same parse, applied to FORight.
    ''' </summary>
    Private Function CCPDefFanoutRight() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FORight.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FORight.Checked = False
                s = "False"
            Case ""
                Defaults.FORight.Checked = Not Defaults.FORight.Checked
                If Defaults.FORight.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutRight=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Same parse, applied to FOBottom.
    ''' </summary>
    Private Function CCPDefFanoutBottom() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOBottom.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOBottom.Checked = False
                s = "False"
            Case ""
                Defaults.FOBottom.Checked = Not Defaults.FOBottom.Checked
                If Defaults.FOBottom.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutBottom=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Same parse, applied to FOLeft.
    ''' </summary>
    Private Function CCPDefFanoutLeft() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOLeft.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOLeft.Checked = False
                s = "False"
            Case ""
                Defaults.FOLeft.Checked = Not Defaults.FOLeft.Checked
                If Defaults.FOLeft.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutLeft=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Digits 1 to 3 map to controls numbered one lower. "2" checks FOPrecision1 and logs "2".
    ''' Because only the first character is read, "12" is taken as "1".
    ''' </summary>
    Private Function CCPDefFanoutPrecision() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        ' UCase has no effect on digits; any other first character, including an empty argument,
        ' fails without logging.
        Select Case s
            Case "1"
                s = "1"
                Defaults.FOPrecision0.Checked = True
            Case "2"
                s = "2"
                Defaults.FOPrecision1.Checked = True
            Case "3"
                s = "3"
                Defaults.FOPrecision2.Checked = True
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutPrecision=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Same Y/T, N/F and empty-toggle parse, applied to FOKeepGroups.
    ''' </summary>
    Private Function CCPDefFanoutKeepGroups() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOKeepGroups.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOKeepGroups.Checked = False
                s = "False"
            Case ""
                Defaults.FOKeepGroups.Checked = Not Defaults.FOKeepGroups.Checked
                If Defaults.FOKeepGroups.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutKeepGroups=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' The command name says CenterGroups but the control set is FOCenter; the parse is the same as
    ''' the other boolean options.
    ''' </summary>
    Private Function CCPDefFanoutCenterGroups() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOCenter.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOCenter.Checked = False
                s = "False"
            Case ""
                Defaults.FOCenter.Checked = Not Defaults.FOCenter.Checked
                If Defaults.FOCenter.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutCenterGroups=" + s)
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Same parse, applied to FOClear, logged as DefaultFanoutClearBefore.
    ''' </summary>
    Private Function CCPDefFanoutClearBefore() As Boolean
        On Error GoTo Err_
        SelDefFanoutTab()

        Dim s As String = UCase(LeftStr(Params.val, 1))

        Select Case s
            Case "Y", "T"
                Defaults.FOClear.Checked = True
                s = "True"
            Case "N", "F"
                Defaults.FOClear.Checked = False
                s = "False"
            Case ""
                Defaults.FOClear.Checked = Not Defaults.FOClear.Checked
                If Defaults.FOClear.Checked = True Then
                    s = "True"
                Else
                    s = "False"
                End If
            Case Else
                GoTo Err_
        End Select
        SaveToLog("DefaultFanoutClearBefore=" + s)
        Return True
Err_:
        Return False
    End Function


    ''' <summary>
    ''' The dialog must be shown first; if ShowSel returns False the command fails before reading
    ''' any argument.
    ''' </summary>
    Private Function CCPSelectBy() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        ' The whole first list argument is compared, without UCase, unlike SelectEdge. Nothing is
        ' logged by this handler.
        Dim s As String = Params.Lst(0)

        Select Case s
            Case "CBP"
                Sel.SelCBP.Checked = True
            Case "SBP"
                Sel.SelSBP.Checked = True
            Case Else
                GoTo Err_
        End Select
        Return True

Err_:
        Return False
    End Function
    ''' <summary>
    ''' Cancel, OK and Clear leave LogCmd unchanged and hand the action straight to the dialog's
    ''' DoDo methods.
    ''' </summary>
    Private Function CCPSelectCancel() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        Sel.DoDoCancel()
        Return True
Err_:
        Return False
    End Function
    Private Function CCPSelectOK() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        Sel.DoDoOK()
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Apply differs from Cancel, OK and Clear in that it sets LogCmd to True before the dialog's
    ''' apply runs.
    ''' </summary>
    Private Function CCPSelectApply() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        LogCmd = True
        Sel.DoDoApply()
        Return True
Err_:
        Return False
    End Function
    Private Function CCPSelectClear() As Boolean

        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_

        Sel.DoDoClear()
        Return True
Err_:
        Return False

    End Function
    ''' <summary>
    ''' FindString returns the index of the first net list item that begins with the given text, or
    ''' -1 when none does, in which case the command fails without changing any check state.
    ''' </summary>
    Private Function CCPSelectNet() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        Dim n As Integer = Sel.SelNet.FindString(Params.Lst(0))
        If n = -1 Then Return False

        ' Only the exact text True checks the item; any other second argument unchecks it. A
        ' missing second argument raises an error that ends in Err_.
        If Params.Lst(1) = "True" Then
            Sel.SelNet.SetItemCheckState(n, CheckState.Checked)
        Else
            Sel.SelNet.SetItemCheckState(n, CheckState.Unchecked)
        End If

        ' The log records both arguments as given, not the resulting check state.
        LogCmd = True
        SaveToLog("SelectNet=" + Params.Lst(0) + " " + Params.Lst(1))
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' The edge name is uppercased, so either a single letter or the full word is accepted, such as
    ''' "l" or "Left". The new state comes from Params.Bool1.
    ''' </summary>
    Private Function CCPSelectEdge() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        LogCmd = True

        Select Case UCase(Params.Lst(0))
            Case "L", "LEFT"
                Sel.SelL.Checked = Params.Bool1
                ' The log reads the checkbox back after assignment, so it records the state
                ' actually applied.
                SaveToLog("SelectEdge=Left " + CStr(Sel.SelL.Checked))
            Case "B", "BOTTOM"
                Sel.SelB.Checked = Params.Bool1
                SaveToLog("SelectEdge=Bottom " + CStr(Sel.SelB.Checked))
            Case "R", "RIGHT"
                Sel.SelR.Checked = Params.Bool1
                SaveToLog("SelectEdge=Right " + CStr(Sel.SelR.Checked))
            Case "T", "TOP"
                Sel.SelT.Checked = Params.Bool1
                SaveToLog("SelectEdge=Top " + CStr(Sel.SelT.Checked))
            Case Else
                ' An unknown edge puts LogCmd back to False before failing, undoing the True set
                ' just above.
                LogCmd = False
                Return False
        End Select

        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Works like SelectEdge for tiers "1" to "4": Bool1 sets the matching checkbox, the result is
    ''' logged, and an unknown tier clears LogCmd and fails. The tier text is not uppercased.
    ''' </summary>
    Private Function CCPSelectTier() As Boolean
        On Error GoTo Err_
        If ShowSel() = False Then GoTo Err_
        LogCmd = True
        Select Case Params.Lst(0)
            Case "1"
                Sel.SelT1.Checked = Params.Bool1
                SaveToLog("SelectTier=1 " + CStr(Sel.SelT1.Checked))
            Case "2"
                Sel.SelT2.Checked = Params.Bool1
                SaveToLog("SelectTier=2 " + CStr(Sel.SelT2.Checked))
            Case "3"
                Sel.SelT3.Checked = Params.Bool1
                SaveToLog("SelectTier=3 " + CStr(Sel.SelT3.Checked))
            Case "4"
                Sel.SelT4.Checked = Params.Bool1
                SaveToLog("SelectTier=4 " + CStr(Sel.SelT4.Checked))
            Case Else
                LogCmd = False
                Return False
        End Select
        Return True
Err_:
        Return False

    End Function
    ''' <summary>
    ''' Reads no argument; the result depends only on whether ShowSel succeeds.
    ''' </summary>
    Private Function CCPSelectTool() As Boolean
        On Error GoTo Err_

        If ShowSel() = False Then GoTo Err_


        Return True
Err_:
        Return False
    End Function

    ''' <summary>
    ''' The caller's LogCmd is kept in lc so it can be restored once the pan is done.
    ''' </summary>
    Private Function CCPZin() As Boolean
        On Error GoTo Err_

        Dim lc As Boolean = LogCmd

        ' LogCmd is held False while CCPPan runs, so the pan happens under logging off and only
        ' one Zin line, carrying the centre point, is written for the command.
        LogCmd = False
        ' With arguments, the view is first panned to (x1, y1) and then zoomed; without them,
        ' LogCmd is restored and the zoom runs about the current view, with no log line from this
        ' handler.
        If Params.Tail <> "" Then
            CCPPan(Params.x1, Params.y1)
            LogCmd = lc
            SaveToLog("Zin=(" + L2S(Params.x1) + ":" + L2S(Params.y1) + ")")
            Zin()
        Else
            LogCmd = lc
            Zin()
        End If
        Return True
Err_:
        Return False
    End Function
    ''' <summary>
    ''' Returns whatever Main.DoDelete reports. The False from Err_ is reached only when the call
    ''' raises an error.
    ''' </summary>
    Private Function CCPDeleteSelected() As Boolean
        On Error GoTo Err_
        Return Main.DoDelete()
Err_:
        Return False
    End Function


End Module
