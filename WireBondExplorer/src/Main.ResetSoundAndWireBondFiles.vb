' Main-form handlers for restoring install-time settings, deleting log files, importing, saving
' wire bond files and toggling sound, plus a command channel through the KMD text box. The reset
' empties the project arrays, deletes Default.def and WBE.ini and writes them again, and resets
' the log counters. It and the log cleanup both store the counters through SaveSetting. KMD text
' has the form NAME=value and is split into Vars.Tmps, then dispatched by name. SaveWireBondFiles
' turns a path into a base name and writes a _CNTR and an _LLC file beside each other.
Imports System.IO
Imports System.IO.Ports

Imports System.Math

Imports System.Object


Partial Public Class Main
    Inherits System.Windows.Forms.Form

    Private Sub DoResetToInitialState_Click(sender As Object, e As EventArgs) Handles DoResetToInitialState.Click
        Dim style As Long
        Dim filePath As String = Functions.App_Path()
        Dim msg As String
        Dim result As Long
        Dim title As String

        msg = "This will restore all variables and program settings back to the state they were in after installing the program." & vbCrLf & "Do you want to continue?"
        title = "Program Restore"
        style = MsgBoxStyle.Question Or MsgBoxStyle.YesNo
        result = MsgBox(msg, CType(style, MsgBoxStyle), title)
        ' Only an explicit Yes continues; No leaves every form, file and setting untouched.
        If result = MsgBoxResult.Yes Then
            If My.Forms.FileView.WindowState <> FormWindowState.Normal Then WindowState = FormWindowState.Normal
            If WindowState <> FormWindowState.Normal Then WindowState = FormWindowState.Normal
            If My.Forms.Assign.Visible Then My.Forms.Assign.Close()
            If My.Forms.Attach.Visible Then My.Forms.Attach.Close()
            If My.Forms.Defaults.Visible Then My.Forms.Defaults.Close()
            If My.Forms.ExportLIQShort.Visible Then My.Forms.ExportLIQShort.Close()
            If My.Forms.FanOut.Visible Then My.Forms.FanOut.Close()
            If My.Forms.FileView.Visible Then My.Forms.FileView.Close()
            If My.Forms.ProjectProp.Visible Then My.Forms.ProjectProp.Close()
            If My.Forms.PadProp.Visible Then My.Forms.PadProp.Close()
            If My.Forms.Sel.Visible Then My.Forms.Sel.Close()
            If My.Forms.Split.Visible Then My.Forms.Split.Close()
            If My.Forms.Stitches.Visible Then My.Forms.Stitches.Close()
            If My.Forms.TierProp.Visible Then My.Forms.TierProp.Close()
            Functions.View3D.HideAll()
            FileNew(False)
            ' App_Path ends with a separator, since later lines append file names straight to it;
            ' the last character is dropped before the path is made the current directory.
            filePath = Functions.LeftStr(filePath, Len(filePath) - 1)
            Directory.SetCurrentDirectory(filePath)
            If File.Exists(filePath) Then Kill(filePath)
            ' Each array is rebuilt with the single index-0 slot the rest of the program treats as
            ' empty; Tiers and Projects get four slots, 0 to 3.
            Vars.Project.Die = New Vars.dieData(0) {}
            Vars.Pad = New Vars.padData(0) {}
            Vars.Project.Tiers = New Vars.Tier(3) {}
            Vars.Project.Projects = New Vars.Pro(3) {}
            Vars.Stitch = New Vars.StitchData(0) {}
            Vars.SelectList = New Vars.SelItm(0) {}
            Functions.SaveTTips()
            ' Default.def is deleted before LoadDefaults runs, then SaveDefaults writes a new file
            ' holding whatever LoadDefaults set.
            filePath = Functions.App_Path() & "Default.def"
            If File.Exists(filePath) Then Kill(filePath)
            Functions.LoadDefaults()
            filePath = Functions.App_Path() & "Default.def"
            Functions.SaveDefaults(filePath)
            filePath = Functions.App_Path() & "WBE.ini"
            If File.Exists(filePath) Then Kill(filePath)
            ' 269 and 303 are the integer halves of the 539 by 607 size set below, so the form is
            ' centred in the working area; on a 1920-wide area, Left = 960 - 269 = 691.
            With Me
                .Left = My.Computer.Screen.WorkingArea.Width \ 2 - 269
            End With
            With Me
                .Top = My.Computer.Screen.WorkingArea.Height \ 2 - 303
            End With
            Me.Width = 539
            Me.Height = 607
            ' WBE.ini was deleted above, so it is written again by SaveINI from whatever LoadINI
            ' produced.
            Functions.LoadINI()
            Functions.SaveINI()
            RS()
            UpdateMenus()
            World.Visible = False
            Functions.UpdateFL()
            ' Log numbering restarts at 0 under today's date, and both values are persisted so the
            ' next session continues from them.
            CCP.LogDate = Format(Now, "ddMMyyyy")
            CCP.LogNumber = "0"
            SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogNumber", CCP.LogNumber)
            SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogDate", CCP.LogDate)
        End If
    End Sub

    Private Sub DoCleanUpKmdFiles_Click(sender As Object, e As EventArgs) Handles DoCleanUpKmdFiles.Click
        Dim style As Long
        ' The array always keeps one unused slot at its end, so UBound(files) equals the number of
        ' files collected.
        Dim files(0) As String
        Dim msg As String
        Dim result As Long
        Dim title As String
        Dim i As Integer

        For Each logFile As String In Directory.GetFiles(Functions.App_Path(), "*.Log")
            ' Log files that another process holds open are skipped and never offered for
            ' deletion.
            If Not Functions.FileInUse(logFile) Then
                files(UBound(files)) = logFile
                ReDim Preserve files(UBound(files) + 1)
            End If
        Next
        ' With two free logs, files spans 0 to 2, the prompt says 2, and the loop deletes indices
        ' 0 and 1; with none, UBound is 0 and the loop body never runs.
        msg = "Delete all " & Format(UBound(files), "") & " log files?"
        title = ".log file cleanup"
        style = MsgBoxStyle.Question Or MsgBoxStyle.YesNo
        result = MsgBox(msg, CType(style, MsgBoxStyle), title)
        If result = MsgBoxResult.Yes Then
            For i = 0 To UBound(files) - 1
                File.Delete(files(i))
            Next
            CCP.LogDate = Format(Now, "ddMMyyyy")
            CCP.LogNumber = "0"
            SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogNumber", CCP.LogNumber)
            SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogDate", CCP.LogDate)
        End If
    End Sub

    Private Sub DoImportPadRingExplorerLIQ_Click(sender As Object, e As EventArgs) Handles DoImportPadRingExplorerLIQ.Click
        ImportPadRingExplorerLIQ(True)
    End Sub

    ''' <summary>
    ''' The check runs again each time the Import menu drops down, not once at startup.
    ''' </summary>
    Private Sub DoImport_DropDownOpening(sender As Object, e As EventArgs) Handles DoImport.DropDownOpening
        CheckForPRELIQFile()
    End Sub

    Private Sub KMD_TextChanged(sender As Object, e As EventArgs) Handles KMD.TextChanged
        Dim command As String
        ' Empty text is ignored, which also stops the clearing assignment at the end of this
        ' handler from being processed as a command.
        If KMD.Text = "" Then
        Else
            ' Trailing CR and LF are stripped so a command sent as a full line matches; the text
            ' is then split on "=".
            Functions.SplitStr(KMD.Text.TrimEnd(ControlChars.Cr, ControlChars.Lf), "=")
            command = UCase(Vars.Tmps(0))
            If command = "LOG" Then
                CCP.LogCmd = True
                ' A value that itself contains "=" lands split across Tmps(1) and Tmps(2); it is
                ' joined again, so LOG=a=b logs "a=b".
                If Vars.Tmps(2) = Nothing Then
                    CCP.SaveToLog(Vars.Tmps(1))
                Else
                    CCP.SaveToLog(Vars.Tmps(1) & "=" & Vars.Tmps(2))
                End If
            ElseIf command = "DVLEFT" Then
                ' Val reads the leading number and gives 0 for non-numeric text; CInt then rounds
                ' it.
                Vars.DVLoc.Left = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DVTOP" Then
                Vars.DVLoc.Top = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DVWIDTH" Then
                Vars.DVLoc.Width = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DVHEIGHT" Then
                Vars.DVLoc.Height = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DVONTOP" Then
                ' CBool throws on text such as "abc", so only True/False or numeric values are
                ' accepted here.
                Vars.DVOnTop = CBool(Vars.Tmps(1))
            ElseIf command = "MOUSEWHEEL" Then
                DoDoMouseWheel()
            ElseIf command = "WBTOP" Then
                Vars.WBLoc.Top = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "WBLEFT" Then
                Vars.WBLoc.Left = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DXFTOP" Then
                Vars.DXFLoc.Top = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "DXFLEFT" Then
                Vars.DXFLoc.Left = CInt(Val(Vars.Tmps(1)))
            ElseIf command = "WBSETUP" Then
                DoDoWireBondSetup()
            End If
            ' Cleared, so the same line written again is a change and is handled again.
            KMD.Text = ""
        End If
    End Sub

    Private Sub TBWireBonSetup_Click(sender As Object, e As EventArgs) Handles TBWireBonSetup.Click
        DoDoWireBondSetup()
    End Sub

    Private Sub TBView3D_Click(sender As Object, e As EventArgs) Handles TBView3D.Click
        DoDoView3D()
    End Sub

    Private Sub DoSaveWireBondFiles_Click(sender As Object, e As EventArgs) Handles DoSaveWireBondFiles.Click
        ' Nothing is saved while Vars.Pad holds only its empty index-0 slot, as it does right
        ' after a reset.
        If UBound(Vars.Pad) > 0 Then
            With Fsave
                .DefaultExt = "wbp"
                ' The suggested name carries the _LLC suffix; SaveWireBondFiles strips it, so
                ' either suffix picks the same pair of files.
                .FileName = Functions.GetName(Vars.CurrentProject) & "_LLC.wbp"
                .Filter = "WireBondFiles|*.wbp|All files|*.*"
                .Title = "Save (LLC and CNTR Wire Bond Files"
                .InitialDirectory = Vars.WorkPath
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                CCP.LogCmd = True
                If Not SaveWireBondFiles(.FileName) Then
                    MsgBox("The wire bond files could not be saved.", MsgBoxStyle.Exclamation, "Save Wire Bond Files")
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Writes both wire bond files and returns True, or False if any step raises; the _CNTR file
    ''' may already exist when the _LLC save fails.
    ''' </summary>
    Public Function SaveWireBondFiles(Path As String) As Boolean
        On Error GoTo ErrorHandler
        ' An empty path falls back to the current project's folder and name.
        If Path = "" Then
            Path = Functions.GetPath(Vars.CurrentProject) & Functions.GetName(Vars.CurrentProject) & "."
        End If
        Dim fileName As String
        Dim pos As Integer = 0
        pos = InStr(Path, ".")
        If pos = 0 Then
            Path &= "."
        End If
        ' A bare file name gets a leading "\", so GetPath returns "\" and the folder becomes
        ' Vars.WorkPath.
        pos = InStr(Replace(Path, "/", "\"), "\")
        If pos = 0 Then
            Path = "\" & Path
        End If
        Dim baseName As String = Functions.GetName(Path)
        Dim folder As String = Functions.GetPath(Path)
        If folder = "\" Then
            folder = Vars.WorkPath
        End If
        ' InStrRev finds the last match, and the position test accepts it only as a suffix; for a
        ' base name of chip_LLC, Len is 8 and the match is at 5 = 8 - 3, leaving chip.
        pos = InStrRev(baseName, "_LLC")
        If pos > 0 AndAlso pos = Len(baseName) - 3 Then
            baseName = Functions.LeftStr(baseName, Len(baseName) - 4)
        Else
            pos = InStrRev(baseName, "_CNTR")
            If pos > 0 AndAlso pos = Len(baseName) - 4 Then
                baseName = Functions.LeftStr(baseName, Len(baseName) - 5)
            End If
        End If
        fileName = folder & baseName & "_CNTR.wbp"
        Functions.SaveAstroWBCNTR(fileName)
        fileName = folder & baseName & "_LLC.wbp"
        Functions.SaveAstroWBLLC(fileName)
        ' Removing the last 8 characters ("_LLC.wbp") leaves the folder and base name, which is
        ' what gets logged.
        fileName = Functions.LeftStr(fileName, Len(fileName) - 8)
        CCP.LogCmd = True
        CCP.SaveToLog("SaveWireBondFiles=" & fileName)
        SaveWireBondFiles = True
        Exit Function
ErrorHandler:
        SaveWireBondFiles = False
    End Function

    Private Sub Cmd_TextChanged(sender As Object, e As EventArgs) Handles Cmd.TextChanged
    End Sub

    Private Sub TbFillPads_Click(sender As Object, e As EventArgs) Handles TbFillPads.Click
    End Sub

    Private Sub TbMouseWheel_Click(sender As Object, e As EventArgs) Handles TbMouseWheel.Click
    End Sub

    Private Sub TbSound_Click(sender As Object, e As EventArgs) Handles TbSound.Click
        DoDOSound()
    End Sub

    ''' <summary>
    ''' Flips the project's sound option and flags the change; the toolbar button and the menu item
    ''' both route through here, so they toggle the same option.
    ''' </summary>
    Private Sub DoDOSound()
        Vars.Project.Options.DDSound = Not Vars.Project.Options.DDSound
        Vars.Project.Options.DDSoundChange = True
        CCP.LogCmd = True
        ' UpdateTools runs after the flag changes, so the tools are refreshed from the new value.
        Functions.UpdateTools()
    End Sub

    Private Sub DoSound_Click(sender As Object, e As EventArgs) Handles DoSound.Click
        DoDOSound()
    End Sub
End Class
