' Keeps a command log and opens the tool windows and property pages that commands refer to. At
' module load, the saved log number is read and a StreamWriter is opened on a log file named from
' the current day and that number. SaveToLog is the one place a command is recorded: in the file,
' in the CmdList array and in the Main.Log list. It writes only when the one-shot LogCmd flag is
' set. LogSelected turns the current selection into a command string, and the Show/SelDef
' functions open windows while holding logging off during Show.
Option Explicit On

Imports System.IO

Partial Module CCP
    'Externals
    Public LogNumber As String = GetSetting("DalvoLia\WireBondExplorer", "Log", "LogNumber", "0")
    Public LogDate As String = GetSetting("DalvoLia\WireBondExplorer", "Log", "LogDate", "0")
    ''' <summary>
    ''' The name is App_Path(), then the day as two-digit day, abbreviated month and two-digit year,
    ''' then "_" and LogNumber, with a ".Log" extension.
    ''' </summary>
    Private LogFiln As String = App_Path() & Format(Now, "ddMMMyy") & "_" & LogNumber & ".Log"
    Public LogWriter As New StreamWriter(LogFiln)
    ''' <summary>
    ''' The last slot is always kept empty for the next command, so CmdList must hold at least one
    ''' element before SaveToLog runs.
    ''' </summary>
    Public CmdList() As String
    Public CmdTxt As String = ""
    ''' <summary>
    ''' LogCmd is set by a caller just before SaveToLog and cleared by it, so each logged command
    ''' needs its own set.
    ''' </summary>
    Public CmdNumber As Integer = 0
    Public LogCmd As Boolean = False
    'Publics
    Public FILE_NAME As String = ""
    Public WaitActive As Boolean = True
    'Privates
    Private Params As Param
    Private Cmd As String = ""
    Private N As Integer = 0
    Private Tmp(0) As String

    Public Sub SaveToLog( _
        ByVal Cmd As String)
        ' Any error skips the remaining steps, and if it comes before the reset, LogCmd is left
        ' set.
        On Error GoTo ErrExit
        If LogCmd Then
            LogWriter.WriteLine(Cmd)
            ' The command fills the spare top slot, and the list entry shows that slot's index.
            ' For example, with UBound 4 the command goes in slot 4 and is shown as "4: cmd". The
            ' array then grows to UBound 5.
            CmdList(UBound(CmdList)) = Cmd
            Main.Log.Items.Add(Format(UBound(CmdList), "") & ": " & Cmd)
            ReDim Preserve CmdList(UBound(CmdList) + 1)
            ' Selects the newest entry so the list scrolls to it.
            Main.Log.SelectedIndex = Main.Log.Items.Count - 1
            LogCmd = False
        End If
ErrExit:
    End Sub

#Region "Selection Commands"
    Public Sub LogSelected()
        Dim mC As Integer = 0
        Dim selCmd As String = ""
        ' Nothing is logged unless the selection changed, or when no select mode is active.
        If SelectListChanged = False Then Exit Sub
        If CBPSelectMode Then
            selCmd = "SelectCBP="
        ElseIf SBPSelectMode Then
            selCmd = "SelectSBP="
        ElseIf WireSelectMode Then
            selCmd = "SelectWire="
        ElseIf DieSelectMode Then
            selCmd = "SelectDie="
        ElseIf StitchSelectMode Then
            selCmd = "SelectStitch="
        Else
            selCmd = ""
        End If
        If selCmd = "" Then Exit Sub
        If DieSelectMode Then ':::::::::::::::::::::::::::::::::::::::::::::::::::::::    D I E   M O D E    ::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
            ' The loops stop at UBound - 1, so the highest index is never read. Die components are
            ' appended with no separator.
            For mC = 0 To UBound(Project.Die) - 1
                If Project.Die(mC).S Then selCmd = selCmd & Project.Die(mC).Component
            Next mC
        ElseIf StitchSelectMode Then ':::::::::::::::::::::::::::::::::::::::::::::::::::::    S T I T C H   M O D E    :::::::::::::::::::::::::::::::::::::::::::::::::::::::::
            For mC = 0 To UBound(Stitch) - 1
                If Stitch(mC).S Then
                    ' Each selected stitch is written as "pin1:pin2 ".
                    selCmd = selCmd & Stitch(mC).cbp1Pin & ":" & Stitch(mC).cbp2Pin & " "
                End If
            Next mC
        Else ':::::::::::::::::::::::::::::::::::::::::::::::::::::::::   P A D   M O D E   ::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::::
            For mC = 0 To UBound(Pad) - 1
                If CBPSelectMode Then
                    If Pad(mC).cbp.S Then selCmd = selCmd & Pad(mC).cbp.Pin & " "
                ElseIf SBPSelectMode Then
                    ' SBP selections are identified by the pad's cbp.PPin rather than by an sbp
                    ' field.
                    If Pad(mC).sbp.S Then selCmd = selCmd & Pad(mC).cbp.PPin & " "
                ElseIf WireSelectMode Then
                    If Pad(mC).wire.S Then selCmd = selCmd & Pad(mC).cbp.Pin & " "
                End If
            Next mC
        End If
        ' Trims the trailing separator. For example, CBP pins A1 and A3 give "SelectCBP=A1 A3".
        If RightStr(selCmd, 1) = " " Then selCmd = LeftStr(selCmd, Len(selCmd) - 1)
        LogCmd = True
        SaveToLog(selCmd)
    End Sub
#End Region

#Region "Tools"
    Private Function SelDefAttachTab() As Boolean
        On Error GoTo SelDefAttachTabErr
        ' The command box text is captured here and written back on both the success path and the
        ' error path.
        Dim CmdText As String = Main.Cmd.Text
        If ShowDefaultProp() Then
            ' Tab 3 of the defaults page.
            Defaults.Def.SelectTab(3)
            Main.Cmd.Text = CmdText
            Return True
        End If
SelDefAttachTabErr:
        Main.Cmd.Text = CmdText
        Return False
    End Function
    Private Function CCPAttachTool() As Boolean
        On Error GoTo ErrExit
        If ShowAttachTool() Then
            Return True
        End If
ErrExit:
        Return False
    End Function
    Private Function ShowAttachTool() As Boolean
        Dim LogState As Boolean
        On Error GoTo ExitFun
        ' The caller's LogCmd is saved so that Show cannot log anything itself. Once it is
        ' restored, "AttachTool" is logged only if the caller had asked for logging.
        LogState = LogCmd
        ' With no dies, the function returns False without opening the window.
        If UBound(Project.Die) = 0 Then GoTo ExitFun
        If Attach.Visible Then
            ' Zorder holds the name of the front window, so BringToFront runs only when another
            ' window is on top.
            If Zorder <> "Attach" Then Attach.BringToFront()
            Attach.Owner = Main
        Else
            LogCmd = False
            Attach.Show(Main)
            LogCmd = LogState
            SaveToLog("AttachTool")
        End If
        ' LogCmd is set back to the caller's value on both paths, even after SaveToLog has cleared
        ' it.
        LogCmd = LogState
        Main.Cmd.Focus()
        Return True
ExitFun:
        LogCmd = LogState
        Return False
    End Function
    Public Function ShowSplit() As Boolean
        Dim LogState As Boolean
        On Error GoTo ExitFun
        LogState = LogCmd
        If UBound(Project.Die) = 0 Then GoTo ExitFun
        If UBound(Pad) = 0 Then GoTo ExitFun
        ' The Split tool also needs pads and at least one tier.
        If Not ThereAreTiers() Then GoTo ExitFun
        If Split.Visible Then
            If Zorder <> "Split" Then Split.BringToFront()
            Split.Owner = Main
        Else
            LogCmd = False
            Split.Show(Main)
            LogCmd = LogState
            SaveToLog("SplitTool")
        End If
        LogCmd = LogState
        Main.Cmd.Focus()
        Return True
ExitFun:
        LogCmd = LogState
        Return False
    End Function
    Private Function ShowStitch() As Boolean
        Dim LogState As Boolean
        On Error GoTo ExitFun
        LogState = LogCmd
        If UBound(Project.Die) = 0 Then GoTo ExitFun
        If UBound(Pad) = 0 Then GoTo ExitFun
        If Stitches.Visible Then
            If Zorder <> "Stitches" Then Stitches.BringToFront()
            Stitches.Owner = Main
        Else
            LogCmd = False
            Stitches.Show(Main)
            LogCmd = LogState
            SaveToLog("StitchTool")
        End If
        LogCmd = LogState
        Main.Cmd.Focus()
        Return True
ExitFun:
        LogCmd = LogState
        Return False
    End Function
#End Region

#Region "Property Pages"
    Private Function SelDefFanoutTab() As Boolean
        On Error GoTo SelDefFanoutTabErr
        Dim CmdText As String = Main.Cmd.Text
        If ShowDefaultProp() Then
            Defaults.Def.SelectTab(4)
            Main.Cmd.Text = CmdText
            Return True
        End If
SelDefFanoutTabErr:
        Main.Cmd.Text = CmdText
        Return False
    End Function
    Private Function SelDefExternalTab() As Boolean
        On Error GoTo SelDefExternalTabErr
        Dim CmdText As String = Main.Cmd.Text
        If ShowDefaultProp() Then
            Defaults.Def.SelectTab(0)
            Main.Cmd.Text = CmdText
            Return True
        End If
SelDefExternalTabErr:
        Main.Cmd.Text = CmdText
        Return False
    End Function
    Private Function SelDefOptionsTab() As Boolean
        On Error GoTo SelDefOptionsTabErr
        Dim CmdText As String = Main.Cmd.Text
        If ShowDefaultProp() Then
            Defaults.Def.SelectTab(2)
            Main.Cmd.Text = CmdText
            Return True
        End If
SelDefOptionsTabErr:
        Main.Cmd.Text = CmdText
        Return False
    End Function
    Private Function SelDefTiersTab() As Integer
        On Error GoTo SelDefTiersTabErr
        Dim t As Integer
        Dim CmdText As String = Main.Cmd.Text
        If ShowDefaultProp() Then
            Defaults.Def.SelectTab(1)
            ' Lst(0) is a one-based tier number: "2" selects tiers tab index 1. Only 1–4 are
            ' accepted, and the function returns the tier number, or -1.
            t = CVI(Params.Lst(0))
            ' Exactly three parameters are required. This return leaves the command box text as it
            ' is.
            If Params.Lst.Count <> 3 Then Return -1
            If t >= 1 And t <= 4 Then
                Defaults.TiersTab.SelectTab(t - 1)
                Main.Cmd.Text = CmdText
                Return t
            Else
                Main.Cmd.Text = CmdText
                Return -1
            End If
        End If
SelDefTiersTabErr:
        Main.Cmd.Text = CmdText
        Return -1
    End Function
    Private Function SelTiersTab() As Integer
        On Error GoTo SelTiersTabErr
        Dim t As Integer
        Dim CmdText As String = Main.Cmd.Text
        If Not ShowTierProp() Then GoTo SelTiersTabErr
        t = CVI(Params.Lst(0))
        ' Three or four parameters are accepted here.
        If Params.Lst.Count < 3 Or Params.Lst.Count > 4 Then Return -1
        If t >= 1 And t <= 4 Then
            TierProp.TierTabs.SelectTab(t - 1)
            Main.Cmd.Text = CmdText
            Return t
        Else
            Main.Cmd.Text = CmdText
            Return -1
        End If
SelTiersTabErr:
        Main.Cmd.Text = CmdText
        Return -1
    End Function
#End Region


End Module
