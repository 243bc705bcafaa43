' Applies parsed command parameters to the die-attach tool, the defaults form's attach, options
' and tiers tabs, and the tier property form. Each handler takes its value from Params (Val, Lst
' or Tail), checks it, writes it into the matching control and appends a key=value line through
' SaveToLog. Tab selection or ShowAttachTool runs before the value is read, and tier handlers stop
' when the tier selector returns -1. A handler returns True only after logging. An invalid value,
' a refused tool or any runtime error leaves the Boolean default False. GetLstNumber is the shared
' picker that pulls the numeric text out of Params.Lst.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Int32
Partial Module CCP
#Region "* CCP Commands"

    ''' <summary>
    ''' Sets the die-attach margin on the attach tool from the one-number form of the parameter
    ''' list. A rejected value exits before anything is written or logged.
    ''' </summary>
    Private Function CCPAttachMargin() As Boolean
        On Error GoTo ErrL
        ' The attach tool must be shown successfully before its controls are written; on failure
        ' nothing is changed or logged.
        If Not ShowAttachTool() Then Exit Function
        ' True asks GetLstNumber for the value that includes the first list entry (joined with the
        ' second when there are three entries), unlike the tier commands, which pass False and
        ' never receive Lst(0).
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) Then
            Attach.DieAttachMargin.Text = FormatString(Val)
            ' The log records the same FormatString result that was written to the field, so the
            ' logged text matches what the control shows.
            SaveToLog("AttachMargin=" & FormatString(Val))
        Else : Exit Function
        End If
        Return True
' Control falls through to End Function, so an error returns False but leaves any field already
' written in place.
ErrL:
    End Function
    ''' <summary>
    ''' Default-form counterpart of the attach width command. It selects the defaults attach tab
    ''' instead of showing the attach tool, and that selection has no result to check.
    ''' </summary>
    Private Function CCPDefAttachWidth() As Boolean
        On Error GoTo ErrL
        SelDefAttachTab()
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) Then
            Defaults.AttachWidth.Text = FormatString(Val)
            SaveToLog("DefaultAttachHatchWidth=" & FormatString(Val))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Writes the hatch width on the attach tool; the logged key is AttachHatchWidth although the
    ''' control is StyleWidth.
    ''' </summary>
    Private Function CCPAttachWidth() As Boolean
        On Error GoTo ErrL
        If Not ShowAttachTool() Then Exit Function
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) Then
            Attach.StyleWidth.Text = FormatString(Val)
            SaveToLog("AttachHatchWidth=" & FormatString(Val))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Column and row counts read Params.Val directly rather than going through GetLstNumber, so
    ''' they take the raw single value. Format with "0" renders CVI's result with no decimal places.
    ''' </summary>
    Private Function CCPDefAttachColumns() As Boolean
        On Error GoTo ErrL
        SelDefAttachTab()
        Dim Val As String = Params.Val
        ' The test is on Params.Val, which holds the same text as Val at this point.
        If IsNumber(Params.Val) Then
            ' CVI is applied twice, once for the field and once for the log; both calls see the
            ' same input, so field and log agree.
            Defaults.AttachColumns.Text = Format(CVI(Val), "0")
            SaveToLog("DefaultAttachHatchColumns=" & Format(CVI(Val), "0"))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Attach-tool counterpart of CCPDefAttachColumns; the tool must be shown before the count is
    ''' written.
    ''' </summary>
    Private Function CCPAttachColumns() As Boolean
        On Error GoTo ErrL
        If Not ShowAttachTool() Then Exit Function
        Dim Val As String = Params.Val
        If IsNumber(Params.Val) Then
            Attach.StyleColumns.Text = Format(CVI(Val), "0")
            SaveToLog("AttachHatchColumns=" & Format(CVI(Val), "0"))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default hatch row count, following the same raw-value and whole-number formatting as the
    ''' column command.
    ''' </summary>
    Private Function CCPDefAttachRows() As Boolean
        On Error GoTo ErrL
        SelDefAttachTab()
        Dim Val As String = Params.Val
        If IsNumber(Params.Val) Then
            Defaults.AttachRows.Text = Format(CVI(Val), "0")
            SaveToLog("DefaultAttachHatchRows=" & Format(CVI(Val), "0"))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Attach-tool counterpart of CCPDefAttachRows.
    ''' </summary>
    Private Function CCPAttachRows() As Boolean
        On Error GoTo ErrL
        If Not ShowAttachTool() Then Exit Function
        Dim Val As String = Params.Val
        If IsNumber(Params.Val) Then
            Attach.StyleRows.Text = Format(CVI(Val), "0")
            SaveToLog("AttachHatchRows=" & Format(CVI(Val), "0"))
        Else : Exit Function
        End If
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Chooses the default attach fill mode from the first letter of Params.Val, ignoring case: S
    ''' gives Solid, H gives Hatch, N gives None.
    ''' </summary>
    Private Function CCPDefAttachStyle() As Boolean
        On Error GoTo ErrL
        Dim S As String
        SelDefAttachTab()
        ' Only the first character counts, so "hatch", "h" and "Hx" all pick Hatch. An empty value
        ' or any other letter exits False with no radio changed and nothing logged.
        S = UCase$(LeftStr(Params.Val, 1))
        Select Case S
            Case "S"
                ' S is reused to hold the full word, so the log shows "Solid" rather than the
                ' letter typed.
                S = "Solid"
                Defaults.AttachSolid.Checked = True
            Case "H"
                S = "Hatch"
                Defaults.AttachHatch.Checked = True
            Case "N"
                S = "None"
                Defaults.AttachNone.Checked = True
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultAttachStyle=" & S)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Attach-tool counterpart of CCPDefAttachStyle, with the same letter rule and log words under
    ''' the key AttachStyle.
    ''' </summary>
    Private Function CCPAttachStyle() As Boolean
        On Error GoTo ErrL
        Dim S As String
        If Not ShowAttachTool() Then Exit Function
        S = UCase$(LeftStr(Params.Val, 1))
        Select Case S
            Case "S"
                S = "Solid"
                Attach.DieAttachStyleSolid.Checked = True
            Case "H"
                S = "Hatch"
                Attach.DieAttachStyleHatch.Checked = True
            Case "N"
                S = "None"
                Attach.DieAttachStyleNone.Checked = True
            Case Else : Exit Function
        End Select
        SaveToLog("AttachStyle=" & S)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Sets the default fill-pads option. A first letter of Y or T checks it, N or F clears it, and
    ''' an empty value toggles it. Anything else returns False with the box untouched.
    ''' </summary>
    Private Function CCPDefFillPads() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptFill.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptFill.Checked = False
                REP = "False"
            ' An empty Params.Val yields an empty first letter, so a bare command flips the
            ' current state; for example, a checked box becomes unchecked and "False" is logged.
            Case ""
                Defaults.OptFill.Checked = Not Defaults.OptFill.Checked
                If Defaults.OptFill.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        ' The log holds the resulting state rather than the input text, so "yes" and "true" both
        ' log True.
        SaveToLog("DefaultFillPads=" & REP)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Same Y/T, N/F and empty-toggles rule, applied to the default pad-text option.
    ''' </summary>
    Private Function CCPDefPadText() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptPadText.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptPadText.Checked = False
                REP = "False"
            Case ""
                Defaults.OptPadText.Checked = Not Defaults.OptPadText.Checked
                If Defaults.OptPadText.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultPadText=" & REP)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Same Y/T, N/F and empty-toggles rule, applied to the default wires option.
    ''' </summary>
    Private Function CCPDefWires() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptWires.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptWires.Checked = False
                REP = "False"
            Case ""
                Defaults.OptWires.Checked = Not Defaults.OptWires.Checked
                If Defaults.OptWires.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultWires=" & REP)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Same Y/T, N/F and empty-toggles rule, applied to the default die-attach option.
    ''' </summary>
    Private Function CCPDefDieAttach() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptAttach.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptAttach.Checked = False
                REP = "False"
            Case ""
                Defaults.OptAttach.Checked = Not Defaults.OptAttach.Checked
                If Defaults.OptAttach.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultDieAttach=" & REP)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Die origin uses its own letters: C checks the box, logged as Center, and L clears it, logged
    ''' as LLC. An empty value toggles, and Y, N, T and F are all rejected here.
    ''' </summary>
    Private Function CCPDefDieOrigin() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "C"
                Defaults.OptDieOrigin.Checked = True
                REP = "Center"
            Case "L"
                Defaults.OptDieOrigin.Checked = False
                REP = "LLC"
            Case ""
                Defaults.OptDieOrigin.Checked = Not Defaults.OptDieOrigin.Checked
                If Defaults.OptDieOrigin.Checked Then
                    REP = "Center"
                Else : REP = "LLC"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultDieOrigin=" & REP)
        Return True
ErrL:
    End Function

    ''' <summary>
    ''' Same Y/T, N/F and empty-toggles rule, applied to the default tool-tips option.
    ''' </summary>
    Private Function CCPDefToolTips() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptToolTips.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptToolTips.Checked = False
                REP = "False"
            Case ""
                Defaults.OptToolTips.Checked = Not Defaults.OptToolTips.Checked
                If Defaults.OptToolTips.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultToolTips=" & REP)
        Return True
ErrL:
    End Function

    ''' <summary>
    ''' Same Y/T, N/F and empty-toggles rule, applied to the default die-only option.
    ''' </summary>
    Private Function CCPDefDieOnly() As Boolean
        On Error GoTo ErrL
        Dim REP As String
        SelDefOptionsTab()
        REP = UCase$(LeftStr(Params.Val, 1))
        Select Case REP
            Case "Y", "T"
                Defaults.OptDieOnly.Checked = True
                REP = "True"
            Case "N", "F"
                Defaults.OptDieOnly.Checked = False
                REP = "False"
            Case ""
                Defaults.OptDieOnly.Checked = Not Defaults.OptDieOnly.Checked
                If Defaults.OptDieOnly.Checked Then
                    REP = "True"
                Else : REP = "False"
                End If
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultDieOnly=" & REP)
        Return True
ErrL:
    End Function

    ''' <summary>
    ''' Sets one tier's default maximum wire angle. SelDefTiersTab returns the tier number or -1,
    ''' and -1 aborts before any value is read.
    ''' </summary>
    Private Function CCPDefMaxWireAngle() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        ' With False, the value is the second entry when the list has three entries, and the
        ' second and third joined by a space when it has four. Any other count gives the sentinel.
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            ' Only tiers 1 through 4 have controls; any other tier number exits False without
            ' logging.
            Select Case Tier
                Case 1
                    Defaults.T1MaxAngle.Text = FormatString(Val)
                Case 2
                    Defaults.T2MaxAngle.Text = FormatString(Val)
                Case 3
                    Defaults.T3MaxAngle.Text = FormatString(Val)
                Case 4
                    Defaults.T4MaxAngle.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        ' The log line carries the tier and the formatted value separated by a space; for example,
        ' tier 2 produces "DefaultMaxWireAngle=2 " followed by the value.
        SaveToLog("DefaultMaxWireAngle=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Sets the wire-width unit for all four default tiers at once from Params.Tail. M or U in
    ''' either case is accepted and stored as "M" or lowercase "u".
    ''' </summary>
    Private Function CCPDefWWUnits() As Boolean
        On Error GoTo ErrL
        ' Lst(0) is set to "1" before SelDefTiersTab runs. The returned tier is only checked for
        ' -1, because every tier's unit field is written below.
        Params.Lst(0) = "1"
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        ' The whole Tail is compared, so only a single letter matches; longer text such as "mm"
        ' exits False.
        Dim UT As String = UCase$(Params.Tail)
        Select Case UT
            Case "M"
                Defaults.WWmu1.Text = "M"
                Defaults.WWmu2.Text = "M"
                Defaults.WWmu3.Text = "M"
                Defaults.WWmu4.Text = "M"
                ' Tail is rewritten in its stored case so the log shows "M" or "u" regardless of
                ' what was typed.
                Params.Tail = "M"
            Case "U"
                Defaults.WWmu1.Text = "u"
                Defaults.WWmu2.Text = "u"
                Defaults.WWmu3.Text = "u"
                Defaults.WWmu4.Text = "u"
                Params.Tail = "u"
            Case Else : Exit Function
        End Select
        SaveToLog("DefaultWWUnits=" & Params.Tail)
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Tier-property counterpart of CCPDefMaxWireAngle. SelTiersTab and TierProp take the place of
    ''' SelDefTiersTab and Defaults, with the same -1 check, 1–4 range and log format.
    ''' </summary>
    Private Function CCPMaxWireAngle() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    TierProp.T1MaxAngle.Text = FormatString(Val)
                Case 2
                    TierProp.T2MaxAngle.Text = FormatString(Val)
                Case 3
                    TierProp.T3MaxAngle.Text = FormatString(Val)
                Case 4
                    TierProp.T4MaxAngle.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("MaxWireAngle=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default maximum wire length per tier, using the same tier selection, value pick and 1–4
    ''' dispatch as the default angle command.
    ''' </summary>
    Private Function CCPDefMaxWireLength() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    Defaults.T1MaxLength.Text = FormatString(Val)
                Case 2
                    Defaults.T2MaxLength.Text = FormatString(Val)
                Case 3
                    Defaults.T3MaxLength.Text = FormatString(Val)
                Case 4
                    Defaults.T4MaxLength.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("DefaultMaxWireLength=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Tier-property counterpart of CCPDefMaxWireLength, logged under MaxWireLength.
    ''' </summary>
    Private Function CCPMaxWireLength() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    TierProp.T1MaxLength.Text = FormatString(Val)
                Case 2
                    TierProp.T2MaxLength.Text = FormatString(Val)
                Case 3
                    TierProp.T3MaxLength.Text = FormatString(Val)
                Case 4
                    TierProp.T4MaxLength.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("MaxWireLength=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default P2P value per tier, with the same -1 abort, GetLstNumber(False) pick and 1–4
    ''' dispatch as the other tier commands.
    ''' </summary>
    Private Function CCPDefP2P() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    Defaults.T1P2P.Text = FormatString(Val)
                Case 2
                    Defaults.T2P2P.Text = FormatString(Val)
                Case 3
                    Defaults.T3P2P.Text = FormatString(Val)
                Case 4
                    Defaults.T4P2P.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("DefaultP2P=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Tier-property counterpart of CCPDefP2P, writing TierProp fields and logging under P2P.
    ''' </summary>
    Private Function CCPP2P() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    TierProp.T1P2P.Text = FormatString(Val)
                Case 2
                    TierProp.T2P2P.Text = FormatString(Val)
                Case 3
                    TierProp.T3P2P.Text = FormatString(Val)
                Case 4
                    TierProp.T4P2P.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("P2P=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default W2P value per tier, following the shared tier-command flow.
    ''' </summary>
    Private Function CCPDefW2P() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    Defaults.T1W2P.Text = FormatString(Val)
                Case 2
                    Defaults.T2W2P.Text = FormatString(Val)
                Case 3
                    Defaults.T3W2P.Text = FormatString(Val)
                Case 4
                    Defaults.T4W2P.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("DefaultW2P=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Tier-property counterpart of CCPDefW2P, logged under W2P.
    ''' </summary>
    Private Function CCPW2P() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    TierProp.T1W2P.Text = FormatString(Val)
                Case 2
                    TierProp.T2W2P.Text = FormatString(Val)
                Case 3
                    TierProp.T3W2P.Text = FormatString(Val)
                Case 4
                    TierProp.T4W2P.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("W2P=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default W2W value per tier, following the shared tier-command flow.
    ''' </summary>
    Private Function CCPDefW2W() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    Defaults.T1W2W.Text = FormatString(Val)
                Case 2
                    Defaults.T2W2W.Text = FormatString(Val)
                Case 3
                    Defaults.T3W2W.Text = FormatString(Val)
                Case 4
                    Defaults.T4W2W.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("DefaultW2W=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Tier-property counterpart of CCPDefW2W, logged under W2W.
    ''' </summary>
    Private Function CCPW2W() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    TierProp.T1W2W.Text = FormatString(Val)
                Case 2
                    TierProp.T2W2W.Text = FormatString(Val)
                Case 3
                    TierProp.T3W2W.Text = FormatString(Val)
                Case 4
                    TierProp.T4W2W.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("W2W=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Default WW value per tier, written to the Defaults T1WW–T4WW fields. CCPDefWWUnits sets the
    ''' matching unit labels.
    ''' </summary>
    Private Function CCPDefWW() As Boolean
        On Error GoTo ErrL
        Dim Tier As Integer = SelDefTiersTab()
        If Tier = -1 Then Exit Function
        Dim Val As String = GetLstNumber(False)
        If IsNumber(Val) Then
            Select Case Tier
                Case 1
                    Defaults.T1WW.Text = FormatString(Val)
                Case 2
                    Defaults.T2WW.Text = FormatString(Val)
                Case 3
                    Defaults.T3WW.Text = FormatString(Val)
                Case 4
                    Defaults.T4WW.Text = FormatString(Val)
                Case Else : Exit Function
            End Select
        Else : Exit Function
        End If
        SaveToLog("DefaultWW=" & CStr(Tier) & " " & FormatString(Val))
        Return True
ErrL:
    End Function
    ''' <summary>
    ''' Picks the numeric text from Params.Lst according to its upper bound. With One False, Lst(0)
    ''' is never returned. Any count it does not handle produces the sentinel "XXX".
    ''' </summary>
    Private Function GetLstNumber(ByVal One As Boolean) As String
        On Error GoTo ErrL
        ' UBound is the highest index, so Case 1 means two entries. For example, entries
        ' {"a","b","c"} (UBound 2) give "a b" when One is True and "b" when it is False; UBound 3
        ' gives "b c" only when One is False.
        Select Case UBound(Params.Lst)
            Case 1
                If One Then
                    Return Params.Lst(0)
                Else : Return "XXX"
                End If
            Case 2
                If One Then
                    Return Params.Lst(0) & " " & Params.Lst(1)
                Else : Return Params.Lst(1)
                End If
            Case 3
                If One Then
                    Return "XXX"
                Else : Return Params.Lst(1) & " " & Params.Lst(2)
                End If
            ' An empty list (UBound -1), a single entry (UBound 0) or five or more entries all
            ' yield the sentinel.
            Case Else : Return "XXX"
        End Select
        Exit Function
' A runtime error, such as UBound on a Params.Lst that is Nothing, also returns the sentinel
' instead of reaching the caller.
ErrL:
        Return "XXX"
    End Function
#End Region
End Module
