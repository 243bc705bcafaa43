' Handles the option, selection, view and script commands of a command processor, each reading its
' arguments from the shared Params record. The option handlers flip or set one display flag in
' Project.Options, mark it changed and redraw through UpdateTools. The select handlers clear the
' current selection, mark matching pads and take a snapshot. CCPRun loads a command file into the
' XC array, splices in any nested Run files through ExpandXC and LoadXC, then feeds each line to
' RunCCP with pause, step and escape control. The XC and XC2 arrays keep one unused empty slot at
' the end, so UBound equals the item count.
Imports System.IO

Partial Module CCP

    ''' <summary>
    ''' Parsed form of one command; the handlers below read Params.val for option values and
    ''' Params.Lst for names to match.
    ''' </summary>
    Public Structure Param
        Dim Act As String                                                     'The Full Action Text
        Dim Tail As String                                                    'The Tail End Full Command Line Args
        Public x1 As Long
        Public y1 As Long
        Public x2 As Long
        Public y2 As Long
        Public val As String                                                  'This is single statement normally after x the =
        Public Lst() As String                                                'List of Strings Comma Delimited after the =
        Public Bool0 As Boolean                                               'True if ( exists
        Public Bool1 As Boolean                                               'True if () exists
    End Structure

    ''' <summary>
    ''' Sets or toggles the sound option and reports whether the value was understood; unlike the
    ''' other option handlers it takes no snapshot.
    ''' </summary>
    Private Function CCPOPSound() As Boolean
        On Error GoTo Err
        Dim ts As String = ""
        '=================
        'Toggle Sound
        '=================
        If Params.val = "" Then
            Project.Options.DDSound = Not Project.Options.DDSound
            Project.Options.DDSoundChange = True
            UpdateTools()
            Return True
        Else
            ' Only the first character counts, in either case, so "true", "t" and "Tx" all give
            ' True; Sound takes only T or F, not Y or N.
            ts = UCase(LeftStr(Params.val, 1))
            If ts = "T" Then
                Project.Options.DDSound = True
                Project.Options.DDSoundChange = True
                UpdateTools()
                Return True
            ElseIf ts = "F" Then
                Project.Options.DDSound = False
                Project.Options.DDSoundChange = True
                UpdateTools()
                Return True
            End If
            ' Any other first character leaves the flag as it was, sets no Change flag, skips the
            ' redraw and returns False.
            Project.Options.DDSound = Project.Options.DDSound
            Return False
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles the die-only view; Y or T set it, N or F clear it, an empty value toggles
    ''' it.
    ''' </summary>
    Private Function CCPOPDieOnly() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle DieOnly
        '=======================
        If Params.val = "" Then
            Project.Options.DDDieOnly = Not Project.Options.DDDieOnly
            Project.Options.DDDieOnlyChange = True
            UpdateTools()
            ' After the flag changes, UpdateTools runs first, then Zall, then TakeSnapshot; this
            ' same order appears on all three success paths.
            Zall()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDDieOnly = True
                Project.Options.DDDieOnlyChange = True
                UpdateTools()
                Zall()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDDieOnly = False
                Project.Options.DDDieOnlyChange = True
                UpdateTools()
                Zall()
                TakeSnapshot(True)
                Return True
            End If
            Project.Options.DDDieOnly = Project.Options.DDDieOnly
            Return False
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles tool tips with the same Y/T, N/F and empty-value rules as the die-only
    ''' handler.
    ''' </summary>
    Private Function CCPOPToolTips() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle Tool Tips
        '=======================
        If Params.val = "" Then
            Project.Options.DDToolTips = Not Project.Options.DDToolTips
            Project.Options.DDToolTipsChange = True
            UpdateTools()
            ' LoadToolTips is called whether tips were turned on or off.
            LoadToolTips()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDToolTips = True
                Project.Options.DDToolTipsChange = True
                UpdateTools()
                LoadToolTips()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDToolTips = False
                Project.Options.DDToolTipsChange = True
                UpdateTools()
                LoadToolTips()
                TakeSnapshot(True)
                Return True
            End If
            Project.Options.DDToolTips = Project.Options.DDToolTips
            Return False
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles the die attach pad display with the same value rules as the other option
    ''' handlers.
    ''' </summary>
    Private Function CCPOPDieAttachPad() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle Die Attach Pad
        '=======================
        If Params.val = "" Then
            Project.Options.DDDieAttach = Not Project.Options.DDDieAttach
            Project.Options.DDDieAttachChange = True
            UpdateTools()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDDieAttach = True
                Project.Options.DDDieAttachChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDDieAttach = False
                Project.Options.DDDieAttachChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            End If
            ' An unrecognised value drops out of the If to the Return False below; the error label
            ' also leads there.
            Project.Options.DDDieAttach = Project.Options.DDDieAttach
Err:
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles wire display; Y or T set it, N or F clear it, empty toggles.
    ''' </summary>
    Private Function CPPOPWires() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle Wires
        '=======================
        If Params.val = "" Then
            Project.Options.DDWires = Not Project.Options.DDWires
            Project.Options.DDWiresChange = True
            UpdateTools()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDWires = True
                Project.Options.DDWiresChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDWires = False
                Project.Options.DDWiresChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            End If
            Project.Options.DDWires = Project.Options.DDWires
            Return False
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles pad text display with the same value rules; an unrecognised value ends at
    ''' the Return False after the If.
    ''' </summary>
    Private Function CPPOPPadText() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle Pad Text
        '=======================
        If Params.val = "" Then
            Project.Options.DDPadTxt = Not Project.Options.DDPadTxt
            Project.Options.DDPadTxtChange = True
            UpdateTools()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDPadTxt = True
                Project.Options.DDPadTxtChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDPadTxt = False
                Project.Options.DDPadTxtChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            End If
            Project.Options.DDPadTxt = Project.Options.DDPadTxt
Err:
        End If
        Return False
    End Function

    ''' <summary>
    ''' Sets or toggles pad fill; Y or T set it, N or F clear it, empty toggles, anything else
    ''' returns False with no change.
    ''' </summary>
    Private Function CCPOPFillPads() As Boolean
        On Error GoTo Err
        Dim t As String = ""
        '========================
        'Toggle Fill Pads
        '=======================
        If Params.val = "" Then
            Project.Options.DDFill = Not Project.Options.DDFill
            Project.Options.DDFillChange = True
            UpdateTools()
            TakeSnapshot(True)
            Return True
        Else
            t = UCase(LeftStr(Params.val, 1))
            If t = "Y" Or t = "T" Then
                Project.Options.DDFill = True
                Project.Options.DDFillChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            ElseIf t = "N" Or t = "F" Then
                Project.Options.DDFill = False
                Project.Options.DDFillChange = True
                UpdateTools()
                TakeSnapshot(True)
                Return True
            End If
            Return False
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Selects one die by component name from the first list entry and returns False if none
    ''' matches.
    ''' </summary>
    Private Function CCPSelectDie() As Boolean
        On Error GoTo Err
        Dim i As Integer
        Dim k As Integer = 0
        '=========================
        'Select Die Component
        '========================
        i = -1
        ' With the trailing empty slot, UBound 0 means the die list has no entries.
        If UBound(Project.Die) = 0 Then Return False
        ' This one pass clears every die's selection and records the matching index; with
        ' duplicate names the last match wins.
        For k = 0 To UBound(Project.Die) - 1
            If UCase(Params.Lst(0)) = Project.Die(k).Component Then
                i = k
            End If
            Project.Die(k).S = False
        Next
        If i = -1 Then                                                         'Component Does Not exists
            Return False
        Else
            ' The die is marked selected and logged only in die-only mode; otherwise all dies stay
            ' cleared and the function still returns True.
            If Project.Options.DDDieOnly Then
                For k = 0 To UBound(Project.Die) - 1
                    If k = i Then
                        Project.Die(k).S = True
                    End If
                Next
                SaveToLog("SelectDie=" & Project.Die(i).Component)
            End If
            TakeSnapshot(True)
            Return True
        End If
Err:
        Return False
    End Function

    ''' <summary>
    ''' Selects the wires of every pad whose net is in the list, compared without regard to case,
    ''' and logs the distinct nets found.
    ''' </summary>
    Private Function CCPSelectWireNet() As Boolean
        On Error GoTo Err
        Dim Nets As String = ""                                               'Which Nets Selected
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        '=====================
        'Select Wire
        '=====================
        i = 0
        Nets = ""
        ClearSelected()
        For j = 0 To UBound(Pad) - 1
            ' The list loop stops before the last entry, the same trailing-slot convention as the
            ' pad loop.
            For k = 0 To UBound(Params.Lst) - 1
                If UCase(Pad(j).cbp.Net) = UCase(Params.Lst(k)) Then
                    Pad(j).wire.S = True
                    WireSelectMode = True
                    ' This is a substring test, so a net is skipped if its name already appears
                    ' inside Nets; after "VDD " is added, "VD" is found and not appended.
                    i = InStr(Nets, Pad(j).cbp.Net)
                    If i = 0 Then Nets = Nets & Pad(j).cbp.Net & " "
                End If
            Next
        Next
        If WireSelectMode Then
            TakeSnapshot(True)
            ' Nets ends with a space, which is cut off; pads on GND, GND and VDD give "GND VDD "
            ' and log "SelectWireNet=GND VDD".
            SaveToLog("SelectWireNet=" & LeftStr(Nets, Len(Nets) - 1))
            Return True
        Else
Err:
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selects the SBP of every pad whose net is listed, using the same matching and logging as
    ''' CCPSelectWireNet.
    ''' </summary>
    Private Function CCPSelectSBPNet() As Boolean
        On Error GoTo Err
        Dim Nets As String = ""                                               'Which Nets Selected
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        '=====================
        'Select SBP Net
        '=====================
        i = 0
        Nets = ""
        ClearSelected()
        For j = 0 To UBound(Pad) - 1
            For k = 0 To UBound(Params.Lst) - 1
                ' The match still uses the pad's cbp.Net, but the sbp selection flag is the one
                ' set.
                If UCase(Pad(j).cbp.Net) = UCase(Params.Lst(k)) Then
                    Pad(j).sbp.S = True
                    SBPSelectMode = True
                    i = InStr(Nets, Pad(j).cbp.Net)
                    If i = 0 Then Nets = Nets & Pad(j).cbp.Net & " "
                End If
            Next
        Next
        If SBPSelectMode Then
            TakeSnapshot(True)
            SaveToLog("SelectSBPNet=" & LeftStr(Nets, Len(Nets) - 1))
            Return True
        Else
Err:
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selects the CBP of every pad whose net is listed, with the same substring check on Nets and
    ''' trailing-space trimming.
    ''' </summary>
    Private Function CCPSelectCBPNet() As Boolean
        On Error GoTo Err
        Dim Nets As String = ""                                               'Which Nets Selected
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        '========================
        'Select CBP Net
        '========================
        i = 0
        Nets = ""
        ClearSelected()
        For j = 0 To UBound(Pad) - 1
            For k = 0 To UBound(Params.Lst) - 1
                If UCase(Pad(j).cbp.Net) = UCase(Params.Lst(k)) Then
                    Pad(j).cbp.S = True
                    CBPSelectMode = True
                    i = InStr(Nets, Pad(j).cbp.Net)
                    If i = 0 Then Nets = Nets & Pad(j).cbp.Net & " "
                End If
            Next
        Next
        If CBPSelectMode Then
            TakeSnapshot(True)
            SaveToLog("SelectCBPNet=" & LeftStr(Nets, Len(Nets) - 1))
            Return True
        Else
Err:
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selects the wire of each pad whose cbp.Pin equals a listed entry exactly, so case matters,
    ''' unlike the net selectors.
    ''' </summary>
    Private Function CCPSelectWire() As Boolean
        On Error GoTo Err
        Dim j As Integer = 0
        Dim k As Integer = 0
        '=====================
        'Select Wire
        '=====================
        ClearSelected()
        For k = 0 To UBound(Pad) - 1
            For j = 0 To UBound(Params.Lst) - 1
                If Pad(k).cbp.Pin = Params.Lst(j) Then
                    Pad(k).wire.S = True
                    WireSelectMode = True
                End If
            Next
        Next
        If WireSelectMode Then
            TakeSnapshot(True)
            ' When the pad property window is open, it is refreshed with "-1" after the selection
            ' changes.
            If My.Forms.PadProp.Visible Then My.Forms.PadProp.UpdateProp("-1")
            Return True
        Else
            ' With no match, the view is redrawn and the property window refreshed before
            ' returning False.
            RefreshAll()
            If My.Forms.PadProp.Visible Then My.Forms.PadProp.UpdateProp("-1")
Err:
            Return False
        End If
    End Function

    ''' <summary>
    ''' Selects the SBP of each pad whose cbp.PPin equals a listed entry, after making sure die-only
    ''' mode is off.
    ''' </summary>
    Private Function CCPSelectSBP() As Boolean
        On Error GoTo Err
        Dim j As Integer = 0
        Dim k As Integer = 0
        '=====================
        'Select SBP
        '=====================
        If Project.Options.DDDieOnly Then
            Project.Options.DDDieOnly = False
            Project.Options.DDDieOnlyChange = True
            UpdateTools()
            Zall()
            TakeSnapshot(True)
        End If
        ClearSelected()
        For k = 0 To UBound(Pad) - 1
            For j = 0 To UBound(Params.Lst) - 1
                ' The match is on PPin, not Pin as in CCPSelectWire and CCPSelectCBP, and is an
                ' exact, case-sensitive comparison.
                If Pad(k).cbp.PPin = Params.Lst(j) Then
                    Pad(k).sbp.S = True
                    SBPSelectMode = True
                End If
            Next
        Next
        If SBPSelectMode Then
            TakeSnapshot(True)
            If My.Forms.PadProp.Visible Then My.Forms.PadProp.UpdateProp("-1")
            Return True
Err:
        End If
        Return False
    End Function

    ''' <summary>
    ''' Selects the CBP of each pad whose cbp.Pin equals a listed entry exactly, returning False if
    ''' none matches.
    ''' </summary>
    Private Function CCPSelectCBP() As Boolean
        On Error GoTo Err
        Dim j As Integer = 0
        Dim k As Integer = 0
        '=====================
        'Select CBP
        '=====================
        ClearSelected()
        For k = 0 To UBound(Pad) - 1
            For j = 0 To UBound(Params.Lst) - 1
                If Pad(k).cbp.Pin = Params.Lst(j) Then
                    Pad(k).cbp.S = True
                    CBPSelectMode = True
                End If
            Next
        Next
        If CBPSelectMode Then
            TakeSnapshot(True)
            If My.Forms.PadProp.Visible Then My.Forms.PadProp.UpdateProp("-1")
            Return True
Err:
        End If
        Return False
    End Function

    ''' <summary>
    ''' Zooms to the rectangle given by two corners in thousandths of a drawing unit, converting
    ''' them to screen coordinates for ZoomWindow.
    ''' </summary>
    Private Function CCPZoomWindow(ByVal x1 As Long, ByVal y1 As Long, _
           ByVal x2 As Long, ByVal y2 As Long) As Boolean
        On Error GoTo Err
        '========================================
        'Zoomin to a Window
        '========================================
        StartX = CSng(x1 / 1000)
        StartY = CSng(y1 / 1000)
        EndX = CSng(x2 / 1000)
        EndY = CSng(y2 / 1000)
        ' Screen X is (X + Xoff) * ZF + DPCX; with Xoff 0, ZF 10 and DPCX 400, X = 2.5 maps to
        ' 425.
        PStartX = (StartX + Xoff) * ZF + DPCX
        ' Y is flipped so it grows upward in the drawing and downward on screen: DPCY - (Y - Yoff)
        ' * ZF; with Yoff 0, ZF 10 and DPCY 300, Y = 2.5 maps to 275.
        PStartY = -((StartY - Yoff) * ZF - DPCY)
        PEndX = (EndX + Xoff) * ZF + DPCX
        PEndY = -((EndY - Yoff) * ZF - DPCY)
        ' ZoomWindow reads the PStart and PEnd values set above, so they must be filled in first.
        ZoomWindow()
        Return True
Err:
        Return False
    End Function

    ''' <summary>
    ''' Sets the view offsets from a point given in thousandths of a unit; the values replace the
    ''' old offsets rather than adding to them.
    ''' </summary>
    Private Function CCPPan(ByVal x As Long, ByVal y As Long) As Boolean
        On Error GoTo Err
        '=======================
        'Pan by X Y
        '=======================
        SaveToLog("Pan=(" & L2S(x) & ":" & L2S(y) & ")")
        ' X is negated while Y is not, to match the mapping in CCPZoomWindow; x = 2000 gives Xoff
        ' = -2, so drawing X 2 lands at DPCX, and the point lands at DPCX, DPCY.
        Xoff = CSng(-x / 1000)
        Yoff = CSng(y / 1000)
        TakeSnapshot(True)
        Return True

Err:
        Return False
    End Function

    ' Run Named .xc file
    ' Run = <pathfile>                                                     'Run takes a named file which will be executed with Return back to the <cr>
    Private Function CCPRun(ByVal Filn As String) As Boolean
        ' Loads the file, expands nested Run lines, then runs each line in order; lines starting
        ' with "*" are only logged, and a failed command is logged and skipped.
        Dim i As Integer = 0
        On Error GoTo Err
        ' Both arrays start with just the empty trailing slot, so LoadXC writes the file's first
        ' line into index 0.
        ReDim XC(0)
        ReDim XC2(0)
        If Not LoadXC(Filn) Then
            LogCmd = True
            SaveToLog("***ERROR in Command Run=" & GetFiln(Filn))
            Return False
        End If

        LogCmd = True
        SaveToLog("***Run=" & GetFiln(Filn))
        ' Each ExpandXC call splices in one nested file; looping until it returns False also
        ' expands Run lines that the spliced files bring in.
        Do Until ExpandXC() = False                                           'Expand nested Run Commands
        Loop
        ' The run flags are reset before the first command so an earlier pause, step or escape
        ' does not carry over.
        Running = True
        Pause = False
        NextStep = False
        EscKey = False
        Main.UpdateRun()
        For i = 0 To UBound(XC) - 1
            ' While Pause is set, the loop keeps the window responsive through DoEvents and waits
            ' for an escape or a step request.
            Do While Pause                                                    'Pause between each command
                Main.UpdateRun()
                Application.DoEvents()
                ' Escape jumps straight to Done, which logs the stop and leaves the command loop.
                If EscKey Then GoTo Done
                ' NextStep lets exactly one command through; Pause stays set, so the loop waits
                ' again before the next command.
                If NextStep Then                                              'Procced to next step
                    NextStep = False
                    LogCmd = True
                    SaveToLog("*" & "Step")
                    Exit Do
                End If
            Loop
            ' Lines starting with "*" are logged, not run; these include the "***Run=" and
            ' "***ERROR" markers that ExpandXC adds.
            If LeftStr(XC(i), 1) = "*" Then
                LogCmd = True
                SaveToLog(XC(i))
            Else
                LogCmd = True
                If Not RunCCP(XC(i)) Then                                    'Run the Command
                    ' ProgramExit has closed Main: leave at once, as typed ProgramExit does, so the
                    ' program ends.
                    If MainClose Then Return False
                    ' Any other failed command is logged, and the run continues with the next
                    ' line.
                    LogCmd = True
                    SaveToLog("***ERROR in Command " & XC(i))
                End If
                Application.DoEvents()
            End If
Done:
            ' Done is reached both after a normal command and from the pause loop, so escape is
            ' checked after every command.
            If EscKey Then
                LogCmd = True
                SaveToLog("*Run Terminated by Operator")
                ' EscKey is cleared here so the next run does not end at once.
                EscKey = False
                Exit For
            End If
        Next i
        LogCmd = True
        SaveToLog("***End Run")
        ' The run flags are cleared and the menus refreshed so the interface leaves run mode.
        Running = False
        Pause = False
        NextStep = False
        Main.UpdateMenus()
        Return True
Err:
        ' On an error the same flags are cleared and menus refreshed, but no "End Run" line is
        ' logged.
        Running = False
        Pause = False
        NextStep = False
        Main.UpdateMenus()
        Return False
    End Function

    ''' <summary>
    ''' Replaces the first "RUN=" line in XC with that file's lines, keeps the rest after them, and
    ''' returns True; returns False when none is left.
    ''' </summary>
    Private Function ExpandXC() As Boolean
        Dim ts As String                                                      'Nested XC string
        Dim i As Integer = 0
        Dim j As Integer = 0
        On Error GoTo Err
        'Expand Nested Commands
        ts = ""
        For i = 0 To UBound(XC) - 1
            If UCase(LeftStr(XC(i), 4)) = "RUN=" Then                         'Expand Command File
                ts = RightStr(XC(i), Len(XC(i)) - 4)
                ' The "***" prefix makes CCPRun log the line instead of running it, and stops
                ' later scans from matching it again.
                XC(i) = "***" & XC(i)                                         'Put Command into log beforehand
                ReDim XC2(0)
                ' The lines after the Run line are saved in XC2, ending with its empty slot.
                For j = i + 1 To UBound(XC) - 1
                    XC2(UBound(XC2)) = XC(j)
                    ReDim Preserve XC2(UBound(XC2) + 1)
                Next
                ' XC now holds indices 0 to i; the next two lines assign XC(i) to itself and add a
                ' new empty slot.
                ReDim Preserve XC(i)
                XC(UBound(XC)) = XC(i)
                ReDim Preserve XC(UBound(XC) + 1)
                ' LoadXC appends the nested file's lines into that empty slot, and a missing file
                ' leaves an error marker line.
                If Not LoadXC(ts) Then
                    XC(UBound(XC)) = "***ERROR in Command " & XC(i)
                    ReDim Preserve XC(UBound(XC) + 1)
                End If

                ' The saved lines go back after the nested ones; XC {A, Run=sub, B, ""} with sub
                ' holding C and D becomes {A, ***Run=sub, C, D, B, ""}.
                For j = 0 To UBound(XC2) - 1
                    XC(UBound(XC)) = XC2(j)
                    ReDim Preserve XC(UBound(XC) + 1)
                Next

                ' Only one Run line is expanded per call, so CCPRun calls this in a loop.
                Return True
            End If
        Next
' Finishing the scan with no "RUN=" line reaches this label and returns False, which ends the
' caller's loop.
Err:
        Return False
    End Function

    'Load .XC File 
    Private Function LoadXC(ByVal Filn As String) As Boolean
        ' Appends every non-empty line of a command file to XC; returns False if the file is
        ' missing or reading fails.
        Dim f As StreamReader                                                 'Command File
        Dim ts As String = ""                                                 'Temp String
        On Error GoTo LoadErr
        '=============================
        'Run XC file
        '    Not used in run, just loads it (Run sub expands)
        LoadXC = True
        FILE_NAME = Filn
        ' ".kmd" is added only when the name has no dot anywhere, so "test" becomes "test.kmd" but
        ' a dot in a folder name stops it.
        N = InStr(FILE_NAME, ".")
        If N = 0 Then
            FILE_NAME = FILE_NAME & ".kmd"
        End If
        ' A name with no backslash and no leading "/" is taken from the current project's folder,
        ' even for files nested in another Run file.
        N = InStr(FILE_NAME, "\")
        If N = 0 And LeftStr(FILE_NAME, 1) <> "/" Then
            FILE_NAME = GetPath(CurrentProject) & FILE_NAME                   'Use current project path
        End If
        If File.Exists(FILE_NAME) Then
            f = New StreamReader(FILE_NAME)
            ' Peek returns -1 at end of file, so every line is read.
            Do While f.Peek <> -1                                             'Read XC to the end
                ts = f.ReadLine
                If ts = "" Then
                    Continue Do
                Else
                    ' Each line fills the empty last slot, then the array grows by one so there is
                    ' always a new empty slot at the end.
                    XC(UBound(XC)) = ts
                    ReDim Preserve XC(UBound(XC) + 1)
                End If
            Loop
            LoadXC = True
' Both a normal finish and a read error come here, so the reader is closed either way.
LoadExit:
            f.Close()
            f.Dispose()
            Exit Function

' A read error sets the result to False, and any lines already appended stay in XC.
LoadErr:
            LoadXC = False
            GoTo LoadExit
        Else
            ' A missing file returns False without touching XC.
            Return False
        End If
    End Function

End Module
