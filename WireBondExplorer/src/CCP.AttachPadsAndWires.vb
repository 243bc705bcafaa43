' Console commands that each push one argument into a field of the fanout, pad-properties, attach
' or defaults dialog, then record the command with SaveToLog. Each handler first makes sure its
' dialog is available (ShowFanoutTool, ShowPadProp, ShowAttachTool, or SelDefAttachTab for
' defaults), then reads its argument from the shared Params (Lst(0), Tail or val), validates and
' normalizes it, and writes it into a control. Handlers return True only after the value is
' written and logged. Any early Exit Function, or any runtime error routed to Err_ at the end,
' leaves the Boolean result at its default of False and writes no log entry. Params, and for the
' pad commands Vars.SelectList, must already be filled when a handler runs.
Option Explicit On

Imports System
Imports Microsoft.VisualBasic
Imports System.Math

Partial Module CCP 'Command Console Processor

    ''' <summary>
    ''' Only the first character of Params.Lst(0), uppercased, is looked at, so "yes", "True" and
    ''' "t" all check the box, while "no" and "false" clear it. Any other first letter exits with
    ''' False and logs nothing. Val is rewritten to "True" or "False" so the log line is canonical,
    ''' e.g. "nope" is logged as FanoutRight=False.
    ''' </summary>
    Private Function CCPFanoutRight() As Boolean
        ' An error here, such as reading Params.Lst(0) from an empty array, jumps to Err_ just
        ' before End Function, so the command reports False without logging.
        On Error GoTo Err_
        ' If the fanout dialog cannot be shown, no control is touched.
        If ShowFanoutTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.Lst(0), 1))
        Select Case Val
            Case "T", "Y"
                Val = "True"
                FanOut.RightEdge.Checked = True
            Case "F", "N"
                Val = "False"
                FanOut.RightEdge.Checked = False
            Case Else
                Exit Function
        End Select
        SaveToLog("FanoutRight" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same first-letter T/Y or F/N parsing as CCPFanoutRight, applied to the bottom-edge box.
    ''' </summary>
    Private Function CCPFanoutBottom() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.Lst(0), 1))
        Select Case Val
            Case "T", "Y"
                Val = "True"
                FanOut.BottomEdge.Checked = True
            Case "F", "N"
                Val = "False"
                FanOut.BottomEdge.Checked = False
            Case Else
                Exit Function
        End Select
        SaveToLog("FanoutBottom" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same first-letter parsing as CCPFanoutRight, applied to the left-edge box.
    ''' </summary>
    Private Function CCPFanoutLeft() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.Lst(0), 1))
        Select Case Val
            Case "T", "Y"
                Val = "True"
                FanOut.LeftEdge.Checked = True
            Case "F", "N"
                Val = "False"
                FanOut.LeftEdge.Checked = False
            Case Else
                Exit Function
        End Select
        SaveToLog("FanoutLeft" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Unlike the edge flags, this command also sets FanOut.Enabled to match the choice: the form
    ''' is enabled together with checking the box, and disabled before the box is cleared.
    ''' </summary>
    Private Function CCPFanoutCenterGroups() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.Lst(0), 1))
        Select Case Val
            Case "T", "Y"
                Val = "True"
                FanOut.CenterGroups.Checked = True
                FanOut.Enabled = True
                FanOut.Enabled = True
                FanOut.Enabled = True
            Case "F", "N"
                FanOut.Enabled = False
                FanOut.Enabled = False
                FanOut.Enabled = False
                Val = "False"
                FanOut.CenterGroups.Checked = False
            Case Else
                Exit Function
        End Select
        SaveToLog("FanoutCenterGroups" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same first-letter parsing, controlling the ClearBeforeFanout box.
    ''' </summary>
    Private Function CCPFanoutClearBefore() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.Lst(0), 1))
        Select Case Val
            Case "T", "Y"
                Val = "True"
                FanOut.ClearBeforeFanout.Checked = True
            Case "F", "N"
                Val = "False"
                FanOut.ClearBeforeFanout.Checked = False
            Case Else
                Exit Function
        End Select
        SaveToLog("FanoutClearBefore" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' The next three commands take no argument; once the tool is shown they hand off to the form's
    ''' own cancel, clear or execute routine and report True. They write nothing to the log here.
    ''' </summary>
    Private Function CCPFanoutCancel() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        FanOut.Cancel()
        Return True
Err_:
    End Function
    Private Function CCPFanoutClear() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        FanOut.DoDoClearFanout()
        Return True
Err_:
    End Function
    Private Function CCPFanoutExecute() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        FanOut.DoDoExecuteFanout()
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Only opens or shows the fanout tool; success means the tool could be shown.
    ''' </summary>
    Private Function CCPFanoutTool() As Boolean
        On Error GoTo Err_
        If ShowFanoutTool() = False Then Exit Function
        Return True
Err_:
    End Function

    ''' <summary>
    ''' The whole remainder of the command line (Params.Tail) is used, not just the first token. It
    ''' is checked only by IsNumber and copied verbatim, without FormatString, into the offset box
    ''' and the log, so "0.50" stays "0.50".
    ''' </summary>
    Private Function CCPWireSBPy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.SBPoffy.Text = Params.Tail
        Call SaveToLog("WireSBPy" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPWireSBPx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.SBPoffx.Text = Params.Tail
        Call SaveToLog("WireSBPx" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPWireCBPy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.CBPoffy.Text = Params.Tail
        Call SaveToLog("WireCBPy" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same pattern as the wire offset commands: Params.Tail must pass IsNumber and is copied
    ''' unformatted.
    ''' </summary>
    Private Function CCPP1offx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.P1offx.Text = Params.Tail
        Call SaveToLog("P1offx" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPP1offy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.P1offy.Text = Params.Tail
        Call SaveToLog("P1offy" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPP2offx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.P2offx.Text = Params.Tail
        Call SaveToLog("P2offx" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPP2offy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.P2offy.Text = Params.Tail
        Call SaveToLog("P2offy" & "=" & Params.Tail)
        Return True
Err_:
    End Function
    Private Function CCPWireCBPx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If IsNumber(Params.Tail) = False Then Exit Function
        PadProp.CBPoffx.Text = Params.Tail
        Call SaveToLog("WireCBPx" & "=" & Params.Tail)
        Return True
Err_:
    End Function

    ''' <summary>
    ''' LogCmd is captured before anything else so it can be put back between the two log entries
    ''' below.
    ''' </summary>
    Private Function CCPSBPEdge() As Boolean
        On Error GoTo Err_
        Dim LogState As Boolean = LogCmd
        If ShowPadProp() = False Then Exit Function
        If PadProp.SBPx.ReadOnly Then Exit Function '---If SBP is in SetAlongCBP mode---
        Dim Val As String
        Dim Cmd As String
        Val = ""
        Cmd = ""
        ' Exits when the upper bound of Params.Lst is 0.
        If UBound(Params.Lst) = 0 Then Exit Function
        Select Case UCase(Functions.LeftStr(Params.Lst(0), 1))
            ' Top and Bottom edges copy the core pad's x into SBPx, while Left and Right copy CBPy
            ' into SBPy. For example, "SBPEdge Left" with CBPy at 12.5 sets SBPy to 12.5 and
            ' builds Cmd as "*SBPy=12.5".
            Case "T"
                Val = "Top"
                PadProp.SBPx.Text = PadProp.CBPx.Text
                Cmd = "*" & "SBPx" & "=" & PadProp.SBPx.Text
            Case "B"
                Val = "Bottom"
                PadProp.SBPx.Text = PadProp.CBPx.Text
                Cmd = "*" & "SBPx" & "=" & PadProp.SBPx.Text
            Case "L"
                Val = "Left"
                PadProp.SBPy.Text = PadProp.CBPy.Text
                Cmd = "*" & "SBPy" & "=" & PadProp.SBPy.Text
            Case "R"
                Val = "Right"
                PadProp.SBPy.Text = PadProp.CBPy.Text
                Cmd = "*" & "SBPy" & "=" & PadProp.SBPy.Text
            Case Else
                Exit Function
        End Select
        ' The edge name is written only after the coordinate copy. An unrecognized first letter
        ' has already exited, with no field changed.
        PadProp.SBPedge.Text = Val
        Call SaveToLog("SBPEdge" & "=" & Val)
        ' LogCmd is restored to its value at entry, so the derived "*"-prefixed coordinate entry
        ' is written under the same LogCmd setting as when the command started, whatever the
        ' preceding steps did to it.
        LogCmd = LogState
        Call SaveToLog(Cmd)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Needs a pad selection (SelectList upper bound not 0). The number comes from
    ''' GetLstNumber(True) and is passed through FormatString. IsNumber is checked after formatting,
    ''' so the box and the log get the formatted text.
    ''' </summary>
    Private Function CCPSBPy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If PadProp.SBPy.ReadOnly Then Exit Function '---If SBP is in SetAlongCBP mode---
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.SBPy.Text = Val
        Call SaveToLog("SBPy" & "=" & Val)
        Return True
Err_:
    End Function
    Private Function CCPSBPx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If PadProp.SBPx.ReadOnly Then Exit Function '---If SBP is in SetAlongCBP mode---
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.SBPx.Text = Val
        Call SaveToLog("SBPx" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Only the first character is kept and compared as a string against "1" to "4". For example,
    ''' "3rd" gives tier 3 and "10" gives tier 1, while "5" or "x" exit without a change.
    ''' </summary>
    Private Function CCPSBPTier() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Params.Lst) = 0 Then Exit Function
        Dim Val As String = Functions.LeftStr(Params.Lst(0), 1)
        If Val < "1" Or Val > "4" Then Exit Function
        PadProp.SBPtier.Text = Val
        Call SaveToLog("SBPTier" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' A pin name is refused, case-insensitively, if it equals the selected pad's cbp.PPin or any
    ''' cbp.PPin in Vars.Pad from index 0 to UBound-1. If SelectList has no element 0, the index
    ''' error routes to Err_ and the command returns False.
    ''' </summary>
    Private Function CCPSBPPin() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If PadProp.SBPpin.ReadOnly Then Exit Function '---If SBP is in SetAlongCBP mode---
        Dim i As Integer = 0
        If UCase(Vars.Pad(Vars.SelectList(0).Indx).cbp.PPin) = UCase(Params.Lst(0)) Then Exit Function
        For i = 0 To UBound(Vars.Pad) - 1
            If UCase(Vars.Pad(i).cbp.PPin) = UCase(Params.Lst(0)) Then Exit Function
        Next
        PadProp.SBPpin.Text = Params.Lst(0)
        Call SaveToLog("SBPPin" & "=" & Params.Lst(0))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' The net name is taken as typed from Params.Lst(0), with no format check beyond requiring a
    ''' selection.
    ''' </summary>
    Private Function CCPCBPNet() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        PadProp.CBPnet.Text = Params.Lst(0)
        Call SaveToLog("CBPNet" & "=" & Params.Lst(0))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Maps the first letter L/B/R/T to a full edge name, e.g. "bot" becomes "Bottom". Other
    ''' letters exit without a change.
    ''' </summary>
    Private Function CCPCBPEdge() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = ""
        Select Case UCase(Functions.LeftStr(Params.Lst(0), 1))
            Case "L"
                Val = "Left"
            Case "B"
                Val = "Bottom"
            Case "R"
                Val = "Right"
            Case "T"
                Val = "Top"
            Case Else
                Exit Function
        End Select
        PadProp.CBPedge.Text = Val
        Call SaveToLog("CBPEdge" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Width, height, x and y of the core pad share one rule: they need a selection, take
    ''' GetLstNumber(True) formatted by FormatString, and accept it only if it is still numeric.
    ''' </summary>
    Private Function CCPCBPWidth() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.CBPwidth.Text = Val
        Call SaveToLog("CBPWidth" & "=" & Val)
        Return True
Err_:
    End Function
    Private Function CCPCBPHeight() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.CBPheight.Text = Val
        Call SaveToLog("CBPHeight" & "=" & Val)
        Return True
Err_:
    End Function
    Private Function CCPCBPy() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.CBPy.Text = Val
        Call SaveToLog("CBPy" & "=" & Val)
        Return True
Err_:
    End Function
    Private Function CCPCBPx() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = FormatString(GetLstNumber(True))
        If IsNumber(Val) = False Then Exit Function
        PadProp.CBPx.Text = Val
        Call SaveToLog("CBPx" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' P, G and S map to Power, Ground and Signal. The log key is written as "CBPtype" with a
    ''' lowercase t.
    ''' </summary>
    Private Function CCPCBPType() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        If UBound(Vars.SelectList) = 0 Then Exit Function
        Dim Val As String = ""
        Select Case UCase(Functions.LeftStr(Params.Lst(0), 1))
            Case "P"
                Val = "Power"
            Case "G"
                Val = "Ground"
            Case "S"
                Val = "Signal"
            Case Else
                Exit Function
        End Select
        PadProp.CBPtype.Text = Val
        Call SaveToLog("CBPtype" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Requires the SelectList upper bound to be exactly 1, a stricter test than the other pad
    ''' commands, which only exclude 0. The new pad name must not match, case-insensitively, the
    ''' selected pad's cbp.Pin or any cbp.Pin checked in the loop.
    ''' </summary>
    Private Function CCPCBPPad() As Boolean
        On Error GoTo Err_
        If ShowPadProp() = False Then Exit Function
        Dim i As Integer = 0
        If UBound(Vars.SelectList) <> 1 Then Exit Function
        If UCase(Vars.Pad(Vars.SelectList(0).Indx).cbp.Pin) = UCase(Params.Lst(0)) Then Exit Function
        For i = 0 To UBound(Vars.Pad) - 1
            If UCase(Vars.Pad(i).cbp.Pin) = UCase(Params.Lst(0)) Then Exit Function
        Next
        PadProp.CBPpad.Text = Params.Lst(0)
        Call SaveToLog("CBPPad" & "=" & Params.Lst(0))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Cancel closes the attach dialog, while OK and Apply below delegate to the form's own
    ''' methods. None of the three logs anything here.
    ''' </summary>
    Private Function CCPAttachCancel() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Attach.Close()
        Return True
Err_:
    End Function
    Private Function CCPAttachOK() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Attach.OK()
        Return True
Err_:
    End Function
    Private Function CCPAttachApply() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Attach.Apply()
        Return True
Err_:
    End Function
    ''' <summary>
    ''' The defaults tab is selected with no success check, so unlike the attach commands this runs
    ''' on even if selection fails. The first letter of Params.val maps C/S/B/N to Corner, Side,
    ''' Both or None, and the matching radio button is checked.
    ''' </summary>
    Private Function CCPDefAttachPoint() As Boolean
        On Error GoTo Err_
        SelDefAttachTab()
        Dim Val As String = UCase(Functions.LeftStr(Params.val, 1))
        Select Case Val
            Case "C"
                Val = "Corner"
                Defaults.RingCorner.Checked = True
            Case "S"
                Val = "Side"
                Defaults.RingSide.Checked = True
            Case "B"
                Val = "Both"
                Defaults.RingBoth.Checked = True
            Case "N"
                Val = "None"
                Defaults.RingNone.Checked = True
            Case Else
                Exit Function
        End Select
        Call SaveToLog("DefaultAttachPoint" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same C/S/B/N mapping as CCPDefAttachPoint, but applied to the live attach dialog's
    ''' inner-ring option buttons.
    ''' </summary>
    Private Function CCPAttachPoint() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.val, 1))
        Select Case Val
            Case "C"
                Val = "Corner"
                Attach.InnerRingAttachCorner.Checked = True
            Case "S"
                Val = "Side"
                Attach.InnerRingAttachSide.Checked = True
            Case "B"
                Val = "Both"
                Attach.InnerRingAttachBoth.Checked = True
            Case "N"
                Val = "None"
                Attach.InnerRingAttachNone.Checked = True
            Case Else
                Exit Function
        End Select
        Call SaveToLog("AttachPoint" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' IsNumber is checked on the raw GetLstNumber value, and FormatString is applied afterwards,
    ''' both to the box text and to the logged value.
    ''' </summary>
    Private Function CCPDefAttachPointWidth() As Boolean
        On Error GoTo Err_
        SelDefAttachTab()
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) = False Then Exit Function
        Defaults.RingWidth.Text = FormatString(Val)
        Call SaveToLog("DefaultAttachPointWidth" & "=" & FormatString(Val))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same raw check and later formatting as the default width, applied to the attach dialog.
    ''' </summary>
    Private Function CCPAttachPointWidth() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) = False Then Exit Function
        Attach.InnerRingAttachWidth.Text = FormatString(Val)
        Call SaveToLog("AttachPointWidth" & "=" & FormatString(Val))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' The count is shown and logged as CVI(Val) formatted with pattern "0", so it carries no
    ''' decimal places. An error raised by the conversion ends at Err_ with False.
    ''' </summary>
    Private Function CCPDefAttachPointCount() As Boolean
        On Error GoTo Err_
        SelDefAttachTab()
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) = False Then Exit Function
        Defaults.RingCount.Text = Format(CVI(Val), "0")
        Call SaveToLog("DefaultAttachPointCount" & "=" & Format(CVI(Val), "0"))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same count handling as the default version, written to the attach dialog's count box.
    ''' </summary>
    Private Function CCPAttachPointCount() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) = False Then Exit Function
        Attach.InnerRingAttachCount.Text = Format(CVI(Val), "0")
        Call SaveToLog("AttachPointCount" & "=" & Format(CVI(Val), "0"))
        Return True
Err_:
    End Function
    ''' <summary>
    ''' O selects Ortho and R selects Radial on the defaults tab. Any other first letter exits.
    ''' </summary>
    Private Function CCPDefAttachPointStyle() As Boolean
        On Error GoTo Err_
        SelDefAttachTab()
        Dim Val As String = UCase(Functions.LeftStr(Params.val, 1))
        Select Case Val
            Case "O"
                Val = "Ortho"
                Defaults.RingOrtho.Checked = True
            Case "R"
                Val = "Radial"
                Defaults.RingRadial.Checked = True
            Case Else
                Exit Function
        End Select
        Call SaveToLog("DefaultAttachPointStyle" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' In the attach dialog, "Radial" checks the control named AngleAttachPoint, so the logged word
    ''' differs from the control name.
    ''' </summary>
    Private Function CCPAttachPointStyle() As Boolean
        On Error GoTo Err_
        If ShowAttachTool() = False Then Exit Function
        Dim Val As String = UCase(Functions.LeftStr(Params.val, 1))
        Select Case Val
            Case "O"
                Val = "Ortho"
                Attach.OrthoAttachPoint.Checked = True
            Case "R"
                Val = "Radial"
                Attach.AngleAttachPoint.Checked = True
            Case Else
                Exit Function
        End Select
        Call SaveToLog("AttachPointStyle" & "=" & Val)
        Return True
Err_:
    End Function
    ''' <summary>
    ''' Same pattern as the width commands: IsNumber on the raw value, then FormatString for both
    ''' the text box and the log.
    ''' </summary>
    Private Function CCPDefAttachMargin() As Boolean
        On Error GoTo Err_
        SelDefAttachTab()
        Dim Val As String = GetLstNumber(True)
        If IsNumber(Val) = False Then Exit Function
        Defaults.AttachMargin.Text = FormatString(Val)
        Call SaveToLog("DefaultAttachMargin" & "=" & FormatString(Val))
        Return True
Err_:
    End Function

End Module
