' Implements named commands that act on the current pad selection and on the Assign and FanOut
' tool forms, all driven by arguments already parsed into Params. Each handler checks its
' arguments, changes the pad data or a form control, writes a canonical form of the command
' through SaveToLog and returns True; bad input returns False, and any runtime error jumps to
' Err_Section, which also returns False. Handlers that drive form actions copy LogCmd into
' bLogCmd, clear it while the form works, and restore it before their own SaveToLog. SelectList,
' Project.Die and Pad are walked from 0 to UBound - 1, so an upper bound of 0 means the list is
' empty.
Option Explicit On

Partial Module CCP

    Private Function CCPMoveToTier() As Boolean
        On Error GoTo Err_Section

        Dim Tier As Integer
        Dim I As Integer = 0

        ' Only the literal strings "1" to "4" pass. A padded or spelled-out tier is rejected
        ' before anything is logged.
        Select Case Params.val
            Case "1", "2", "3", "4" 'okay
            Case Else
                Return False
        End Select

        SaveToLog("MoveToTier=" & Params.val)
        ' Converts the one-based tier to zero-based, so "3" is stored as Tier 2.
        Tier = CVI(Params.val) - 1

        If UBound(SelectList) = 0 Then
            Return False
        End If
        ' Tiers belong to the sbp side of a pad, so the command is refused unless SBP selection
        ' mode is on.
        If Not SBPSelectMode Then
            Return False
        End If

        For I = 0 To UBound(SelectList) - 1
            N = SelectList(I).Indx
            Pad(N).sbp.Tier = Tier
            ' Slide2Tier is called after the new tier is stored, using the pad's current edge, so
            ' the sbp is placed for its new tier.
            Slide2Tier(N, Tier, Pad(N).sbp.Edge)
        Next

        ' The form refresh comes before DrawAllSelected so the selection highlight is drawn after
        ' the repaint.
        Main.Refresh()
        DrawAllSelected()

        Return True

Err_Section:
        Return False
    End Function

    ''' <summary>
    ''' Shifts every selected pad by the offset (Params.x1, Params.y1). CBP mode is tested first, so
    ''' it wins if both modes are set.
    ''' </summary>
    Private Function CCPMove() As Boolean
        Dim I As Integer = 0

        On Error GoTo Err_Section

        If UBound(SelectList) = 0 Then
            Return False
        End If
        SaveToLog("Move=(" & L2S(Params.x1) & ":" & L2S(Params.y1) & ")")

        If CBPSelectMode Then
            For I = 0 To UBound(SelectList) - 1
                Dim Indx As Integer = SelectList(I).Indx
                ' The offset is relative: X of 100 with x1 of -20 gives 80. Only cbp coordinates
                ' change here, with no per-pad redraw.
                Pad(Indx).cbp.X = Pad(Indx).cbp.X + Params.x1
                Pad(Indx).cbp.Y = Pad(Indx).cbp.Y + Params.y1
            Next
        Else
            If SBPSelectMode Then
                For I = 0 To UBound(SelectList) - 1
                    N = SelectList(I).Indx
                    With Pad(N)
                        .sbp.X = .sbp.X + Params.x1
                        .sbp.Y = .sbp.Y + Params.y1
                    End With
                    ' After the sbp is moved it is slid back onto its existing tier and edge, then
                    ' the sbp and its wire are redrawn. Later pads in the loop see earlier pads'
                    ' new positions.
                    Slide2Tier(N, Pad(N).sbp.Tier, Pad(N).sbp.Edge)
                    DrawSBP(N)
                    DrawWire(N, Pad(N).sbp.Edge)
                Next
            End If
        End If

        Main.Refresh()
        DrawAllSelected()

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignAutoApply() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        If Not ShowAssignTool() Then
            Return False
        End If

        ' Only the first letter counts, case-insensitively, so "yes", "True" and "t" all check the
        ' box. The value is logged in the canonical form "True" or "False". The fanout toggles
        ' below use the same rule.
        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : Assign.AutoApply.Checked = True
            Case "F", "N" : X = "False" : Assign.AutoApply.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("AssignAutoApply=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignDie() As Boolean
        Dim I As Integer
        Dim bLogCmd As Boolean
        On Error GoTo Err_Section

        If Not ShowAssignTool() Then
            Return False
        End If
        bLogCmd = LogCmd
        LogCmd = False

        ' Die names match case-insensitively. The first match sets the Assign die list's selection
        ' index to that die's position in Project.Die.
        For I = 0 To UBound(Project.Die) - 1
            If UCase(Project.Die(I).Component) = UCase(Params.Lst(0)) Then
                Assign.DieList.SelectedIndex = I
                ' LogCmd is put back only on a match, just before the command is logged.
                LogCmd = bLogCmd
                SaveToLog("AssignDie=" & Params.Lst(0))
                Return True
            End If
        Next

        Return False

Err_Section:
        Return False
    End Function

    Private Function CCPAssignSplit() As Boolean
        Dim X As Boolean
        Dim Y As String
        On Error GoTo Err_Section

        If Not ShowAssignTool() Then
            Return False
        End If

        X = False

        ' With no arguments, this runs the form's split action and returns its result with LogCmd
        ' on. Otherwise it expects exactly a tier and a yes/no flag.
        If UBound(Params.Lst) = 0 Then
            LogCmd = True
            Return Assign.DoDoSplit()
        ElseIf UBound(Params.Lst) = 2 Then
            ' ok
        Else
            Return False
        End If

        Y = UCase(LeftStr(Params.Lst(1), 1))
        Select Case Y
            Case "Y", "T" : X = True
            Case "N", "F" : X = False
            Case Else
                Return False
        End Select

        ' The tier number picks one of the four split checkboxes. For example, "3 No" clears
        ' T3_Split and logs "AssignSplit=3 False".
        Select Case Params.Lst(0)
            Case "1" : Assign.T1_Split.Checked = X
            Case "2" : Assign.T2_Split.Checked = X
            Case "3" : Assign.T3_Split.Checked = X
            Case "4" : Assign.T4_Split.Checked = X
            Case Else
                Return False
        End Select

        SaveToLog("AssignSplit=" & Params.Lst(0) & " " & CStr(X))
        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignAll() As Boolean
        Dim bLogCmd As Boolean
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        bLogCmd = LogCmd
        ' SelectAll runs in Pin mode. The switch is logged with a leading "*" only when the mode
        ' actually changes.
        If Not Assign.Pin.Checked Then
            Assign.Pin.Checked = True
            SaveToLog("*AssignBy=Pin")
        End If
        LogCmd = bLogCmd
        Assign.SelectAll()

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignBy() As Boolean
        Dim bLogCmd As Boolean
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        bLogCmd = LogCmd
        LogCmd = False

        ' The keyword match ignores case. By is rewritten to a fixed capitalisation, so "pkgpin"
        ' is logged as "PkgPin".
        Dim By As String = UCase(Params.Lst(0))
        Select Case By
            Case "PIN" : Assign.Pin.Checked = True : By = "Pin"
            Case "NET" : Assign.Net.Checked = True : By = "Net"
            Case "PKGPIN" : Assign.PkgPin.Checked = True : By = "PkgPin"
            Case Else
                Return False
        End Select
        ' ChangeLists runs while LogCmd is cleared.
        Assign.ChangeLists()

        LogCmd = bLogCmd
        SaveToLog("AssignBy=" & By)
        Return True

Err_Section:
        Return False
    End Function

    ''' <summary>
    ''' Sets the tier of pads picked by pin, net or package pin, or runs the form's whole-tier or
    ''' split action. Params.Lst(0) is the one-based tier and Params.Lst(1) is the key type.
    ''' </summary>
    Private Function CCPAssignToTier() As Boolean
        Dim Tier As Integer
        Dim J As Integer = 0
        Dim I As Integer = 0
        Dim Xstr, Ystr, dstr As String
        Dim bLogCmd As Boolean
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        bLogCmd = LogCmd
        ' Short argument lists are padded with "*". A lone tier number therefore becomes the "*"
        ' form, which runs the form's tier action, and an upper bound of 0 means no arguments.
        Select Case UBound(Params.Lst)
            Case 0 : Return False
            Case 1 : ReDim Preserve Params.Lst(3) : Params.Lst(1) = "*" : Params.Lst(2) = "*"
            Case 2 : ReDim Preserve Params.Lst(3) : Params.Lst(2) = "*"
        End Select

        Tier = CVI(Params.Lst(0)) - 1
        ' Params.Lst(1) = PIN, NET, PKGPIN, options... or SPLIT, or *

        Xstr = UCase(Params.Lst(1))
        Ystr = ""
        dstr = ""
        Select Case Xstr
            Case "PIN" : Assign.Pin.Checked = True : Ystr = "Pin"
            Case "NET" : Assign.Net.Checked = True : Ystr = "Net"
            Case "PKGPIN" : Assign.PkgPin.Checked = True : Ystr = "PkgPin"
            Case "*", "SPLIT" ' ok
            Case Else
                GoTo Err_Section
        End Select

        ' After the minus one, the tier may run from -1 to 3, so input 0 to 4 is accepted. The
        ' key-type check above has already set the matching Assign radio button.
        If Tier < -1 Or Tier > 3 Then
            GoTo Err_Section
        End If
        For I = 0 To UBound(Pad) - 1
            ' Values start at Params.Lst(2), and the last index is not visited. Each pad is
            ' compared against the values until one matches, and then Break1 moves on to the next
            ' pad.
            For J = 2 To UBound(Params.Lst) - 1
                Select Case UCase(Xstr)
                    Case "PIN"
                        ' Tracing Params.Lst = ("2","PIN","A1","B3",""): every pad whose pin is A1
                        ' or B3 gets Tier 1. dstr collects one name per matched pad, in pad order.
                        If Pad(I).cbp.Pin = Params.Lst(J) Then
                            Pad(I).sbp.Tier = Tier
                            dstr = dstr & " " & Params.Lst(J)
                            GoTo Break1
                        End If
                    Case "NET"
                        ' A net takes only Params.Lst(2) as its name. Params.Lst(3) optionally
                        ' names a die component, and an empty value matches pads on any die.
                        If J = 2 Then
                            If Pad(I).cbp.Net = Params.Lst(2) Then
                                If Params.Lst(3) = "" OrElse
                                 Project.Die(Pad(I).cbp.dieID).Component = Params.Lst(3) Then
                                    Pad(I).sbp.Tier = Tier
                                    ' dstr is replaced here rather than appended, so the log
                                    ' carries a single net name. It also carries the die name when
                                    ' the project has more than one die.
                                    dstr = " " & Params.Lst(2)
                                    If UBound(Project.Die) > 1 Then
                                        dstr = dstr & " " & _
                                         Project.Die(Pad(I).cbp.dieID).Component
                                    End If
                                    GoTo Break1
                                End If
                            End If
                        End If
                    Case "PKGPIN"
                        If Pad(I).cbp.PPin = Params.Lst(J) Then
                            Pad(I).sbp.Tier = Tier
                            dstr = dstr & " " & Params.Lst(J)
                            GoTo Break1
                        End If
                    ' The "*" form runs once through the first pad and jumps straight out. It
                    ' calls the form's action for the chosen tier and is refused for tier -1.
                    Case "*" ' am Pin or Net or Pkgpin
                        dstr = "*"
                        Select Case Tier
                            Case -1 : Return False
                            Case 0 : Assign.DoDoT1_1()
                            Case 1 : Assign.DoDoT1_2()
                            Case 2 : Assign.DoDoT1_3()
                            Case 3 : Assign.DoDoT1_4()
                        End Select
                        GoTo DoneAssignToTier
                    ' Split mode restores LogCmd before running the form's split. A failed split
                    ' returns False.
                    Case "SPLIT" 'and only split in table
                        LogCmd = bLogCmd
                        dstr = "*"
                        If Assign.DoDoSplit() Then
                            GoTo DoneAssignToTier
                        Else
                            GoTo Err_Section
                        End If
                End Select
            Next
Break1:     Next
' A dstr of "*" means the form action has already run, so nothing is logged here. An empty dstr
' means no pad matched, and the command fails. Otherwise the explicit assignment is logged,
' followed by "*AssignApply".
DoneAssignToTier: If dstr = "*" Then
            ElseIf dstr = "" Then
                GoTo Err_Section
            Else
                SaveToLog("AssignToTier=" & Format(Tier + 1, "") & " " & _
                      Ystr & dstr)
                LogCmd = bLogCmd
                SaveToLog("*AssignApply")
            End If

        ' The Assign lists are reloaded after any successful path, so the form shows the new
        ' tiers.
        Assign.LoadLists()

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignCancel() As Boolean
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        Assign.Cancel()

        Return True

Err_Section:
        Return False
    End Function

    ''' <summary>
    ''' LogCmd is cleared even before the tool is shown, so the per-die Apply calls run with it off.
    ''' It is restored before OK.
    ''' </summary>
    Private Function CCPAssignOK() As Boolean
        Dim I As Integer = 0
        Dim bLogCmd As Boolean = LogCmd
        LogCmd = False

        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        ' Apply works on the die selected in DieList. Each die is selected in turn and its lists
        ' are loaded first, so every die's assignments are applied.
        For I = 0 To UBound(Project.Die) - 1
            Assign.DieList.SelectedIndex = I
            Assign.LoadLists()
            Assign.Apply()
        Next

        LogCmd = bLogCmd
        Assign.OK()

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignApply() As Boolean
        Dim I As Integer = 0

        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        ' The same per-die select, load and apply pass as CCPAssignOK, but LogCmd is left as it is
        ' and the tool stays open.
        For I = 0 To UBound(Project.Die) - 1
            Assign.DieList.SelectedIndex = I
            Assign.LoadLists()
            Assign.Apply()
        Next

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignReset() As Boolean
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowAssignTool() Then
            Return False
        End If

        Assign.Reset()

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPAssignTool() As Boolean
        ' --- Show ---
        On Error GoTo Err_Section
        If Not ShowAssignTool() Then
            Return False
        End If

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutEffort() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = Params.Lst(0)
        ' Non-numeric input is refused. Numbers are clamped to 0–10 before being used, so "15"
        ' sets the slider to 10 and logs "FanoutEffort=10".
        If Not IsNumber(X) Then
            Return False
        End If
        If CVI(X) < 0 Then X = "0"
        If CVI(X) > 10 Then X = "10"
        FanOut.Effort.Value = CVI(X)
        SaveToLog("FanoutEffort=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutUntangle() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.Untangle.Checked = True
            Case "F", "N" : X = "False" : FanOut.Untangle.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutUntangle=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutCheckDRC() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.CKDRC.Checked = True
            Case "F", "N" : X = "False" : FanOut.CKDRC.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutCheckDRC=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutPushPull() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.PushPull.Checked = True
            Case "F", "N" : X = "False" : FanOut.PushPull.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutPushPull=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutKeepGroups() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.KeepGroups.Checked = True
            Case "F", "N" : X = "False" : FanOut.KeepGroups.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutKeepGroups=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutPrecision() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = Params.Lst(0)
        ' "1", "2" and "3" select Precision0, Precision00 and Precision000 respectively. Any other
        ' value is refused.
        Select Case Params.Lst(0)
            Case "1" : FanOut.Precision0.Checked = True
            Case "2" : FanOut.Precision00.Checked = True
            Case "3" : FanOut.Precision000.Checked = True
            Case Else
                Return False
        End Select
        SaveToLog("FanoutPrecision=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutOverRun() As Boolean
        Dim X As String
        On Error GoTo Err_Section
        Dim bLogCmd As Boolean = LogCmd

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = Params.Lst(0)
        If Not IsNumber(X) Then
            Return False
        End If
        ' The over-run is clamped to 0–50 and stored as text.
        If CVI(X) < 0 Then X = "0"
        If CVI(X) > 50 Then X = "50"
        FanOut.OverRun.Text = X
        ' When clamping changed the value, the requested figure is logged first with a "*" prefix.
        ' "75" logs "*FanoutOverRun=75" and then "FanoutOverRun=50". An in-range value logs only
        ' the second line.
        If X <> Params.Lst(0) Then SaveToLog("*FanoutOverRun=" & Params.Lst(0))
        LogCmd = bLogCmd
        SaveToLog("FanoutOverRun=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutKeepEdges() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.KeepEdges.Checked = True
            Case "F", "N" : X = "False" : FanOut.KeepEdges.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutKeepEdges=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutKeepOrder() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.KeepOrder.Checked = True
            Case "F", "N" : X = "False" : FanOut.KeepOrder.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutKeepOrder=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanout() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        ' The first letter picks the scope, so "a" or "All" checks All and "s" or "Sel" checks
        ' Selected. The full word is what gets logged.
        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "A" : X = "All" : FanOut.All.Checked = True
            Case "S" : X = "Selected" : FanOut.Selected.Checked = True
            Case Else
                Return False
        End Select
        SaveToLog("Fanout=" & X)

        Return True

Err_Section:
        Return False
    End Function

    Private Function CCPFanoutTop() As Boolean
        Dim X As String
        On Error GoTo Err_Section

        ' --- Show ---
        If Not ShowFanoutTool() Then
            Return False
        End If

        ' Uses the same yes/no first-letter rule as the other toggles, here driving the TopEdge
        ' checkbox.
        X = UCase(LeftStr(Params.Lst(0), 1))
        Select Case X
            Case "T", "Y" : X = "True" : FanOut.TopEdge.Checked = True
            Case "F", "N" : X = "False" : FanOut.TopEdge.Checked = False
            Case Else
                Return False
        End Select
        SaveToLog("FanoutTop=" & X)

        Return True

Err_Section:
        Return False
    End Function

End Module
