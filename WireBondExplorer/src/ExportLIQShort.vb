''' <summary>
''' Dialog that chooses which parts of the pad layout go into a LIQ file and records each choice as
''' a command log entry. Load decides which checkboxes can be used, from the loaded pads, the
''' presence of tiers and the attach style. Export asks for a path and passes the five checkbox
''' states to ExportLIQShortFormat. Toggles made with the mouse or the Space key are logged as
''' Name=True/False lines, and the origin box runs a DieOrigin command at once. The Cancel button
''' logs the cancel and sets ExportLIQClosedLogged, so the Disposed handler logs it only when the
''' form was closed some other way.
''' </summary>
Public Class ExportLIQShort

    Private Sub ExportLIQShort_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' ExportLIQClosedLogged is True only after ExportLIQCancel has already written the cancel
        ' entry. Otherwise, such as after the window's close box, the cancel is logged here so the
        ' close still leaves one entry.
        If Not ExportLIQClosedLogged Then
            LogCmd = True
            SaveToLog("ExportLIQCancel")
            ExportLIQClosedLogged = False
            ClearCmdLine()
        End If
    End Sub

    Private Sub ExportLIQShort_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The bounds of a minimized window are not its usable size, so it is restored before they
        ' are saved. Load reapplies only the saved Top and Left on the next opening.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If
        ExportLIQLoc.Height = Me.Height
        ExportLIQLoc.Width = Me.Width
        ExportLIQLoc.Top = Me.Top
        ExportLIQLoc.Left = Me.Left
    End Sub
    Private Sub ExportLIQShort_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            ' Reset here so that a close without the Cancel button is logged by the Disposed
            ' handler.
            ExportLIQClosedLogged = False
            Me.Top = ExportLIQLoc.Top
            Me.Left = ExportLIQLoc.Left

            ' With no pads past index 0, the checkboxes keep their designer states, and
            ' Export_Click also does nothing.
            If UBound(Pad) = 0 Then
                Exit Sub
            End If

            CBPs.Enabled = True
            ' These three options depend on tiers. Without tiers they are also unchecked, so
            ' Export cannot pass True for them.
            If ThereAreTiers() Then
                SBPs.Enabled = True
                Wires.Enabled = True
                Rings.Enabled = True
            Else
                SBPs.Enabled = False
                Wires.Enabled = False
                Rings.Enabled = False
                SBPs.Checked = False
                Wires.Checked = False
                Rings.Checked = False
            End If

            ' UCase makes the test case-insensitive, so "none" or "None" also disables and clears
            ' the attach pad option.
            If UCase(Project.Attach.Styl) = "NONE" Then
                DieAttachPad.Enabled = False
                DieAttachPad.Checked = False
            Else
                DieAttachPad.Enabled = True
            End If
            ' Mirrors the current project option. Changing the box runs a command through
            ' Origin_Click rather than setting the option directly.
            Origin.Checked = Project.Options.DDDieOrigin
    End Sub

    Private Sub Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBton.Click
        If UBound(Pad) > 0 Then
            With Main.Fsave
                .DefaultExt = "liq"
                .FileName = GetName(CurrentProject) + ".liq"
                .Filter = "LIQ|*.liq|All files|*.*"
                .Title = "Save LIQ"
                .InitialDirectory = WorkPath
                ' Cancelling the file dialog leaves the form open and writes nothing.
                If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                ' FileName now holds the chosen path in place of the suggested project name. The
                ' checkbox states are read at the moment of the click.
                ExportLIQShortFormat(.FileName, CBPs.Checked, SBPs.Checked, Wires.Checked, Rings.Checked, DieAttachPad.Checked)
            End With
        End If
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        ExportLIQCancel()
    End Sub
    Public Sub ExportLIQCancel()
        LogCmd = True
        SaveToLog("ExportLIQCancel")
        ' Marks the cancel as logged before Close, so Disposed skips writing its own entry.
        ExportLIQClosedLogged = True
        Me.Close()
    End Sub

    Private Sub DieAttachPad_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DieAttachPad.CheckedChanged
    End Sub

    Private Sub CBPs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CBPs.KeyDown
        ' KeyDown runs before Space toggles the box, so Checked still holds the old state and the
        ' inverse is logged. For example, an unchecked box logs ExportLIQCBP=True.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If CBPs.Checked Then
                SaveToLog("ExportLIQCBP=False")
            Else
                SaveToLog("ExportLIQCBP=True")
            End If
        End If
    End Sub

    Private Sub CBPs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CBPs.MouseUp
        LogCmd = True
        ' By MouseUp the click has already toggled the box, so the current state is logged as it
        ' stands, unlike in the KeyDown handler.
        If CBPs.Checked Then
            SaveToLog("ExportLIQCBP=True")
        Else
            SaveToLog("ExportLIQCBP=False")
        End If
    End Sub

    Private Sub SBPs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SBPs.KeyDown
        ' Same inversion as CBPs_KeyDown: the state before the toggle is logged negated.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If SBPs.Checked Then
                SaveToLog("ExportLIQSBP=False")
            Else
                SaveToLog("ExportLIQSBP=True")
            End If
        End If
    End Sub

    Private Sub SBPs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SBPs.MouseUp
        LogCmd = True
        ' Logs the state after the toggle, as in CBPs_MouseUp.
        If SBPs.Checked Then
            SaveToLog("ExportLIQSBP=True")
        Else
            SaveToLog("ExportLIQSBP=False")
        End If
    End Sub

    Private Sub Wires_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Wires.KeyDown
        ' Space has not toggled the box yet, so the opposite of Checked is logged.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If Wires.Checked Then
                SaveToLog("ExportLIQWire=False")
            Else
                SaveToLog("ExportLIQWire=True")
            End If
        End If
    End Sub

    Private Sub Wires_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Wires.MouseUp
        LogCmd = True
        If Wires.Checked Then
            SaveToLog("ExportLIQWire=True")
        Else
            SaveToLog("ExportLIQWire=False")
        End If

    End Sub

    Private Sub Rings_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Rings.KeyDown
        ' Space has not toggled the box yet, so the opposite of Checked is logged.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If Rings.Checked Then
                SaveToLog("ExportLIQRing=False")
            Else
                SaveToLog("ExportLIQRing=True")
            End If
        End If
    End Sub

    Private Sub Rings_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Rings.MouseUp
        LogCmd = True
        If Rings.Checked Then
            SaveToLog("ExportLIQRing=True")
        Else
            SaveToLog("ExportLIQRing=False")
        End If

    End Sub

    Private Sub DieAttachPad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DieAttachPad.KeyDown
        ' Space has not toggled the box yet, so the opposite of Checked is logged.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If DieAttachPad.Checked Then
                SaveToLog("ExportLIQAttach=False")
            Else
                SaveToLog("ExportLIQAttach=True")
            End If
        End If
    End Sub

    Private Sub DieAttachPad_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieAttachPad.MouseUp
        LogCmd = True
        ' Logs the state after the toggle, as in the other MouseUp handlers.
        If DieAttachPad.Checked Then
            SaveToLog("ExportLIQAttach=True")
        Else
            SaveToLog("ExportLIQAttach=False")
        End If
    End Sub

    Private Sub CBPs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBPs.CheckedChanged

    End Sub

    Private Sub Origin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Origin.CheckedChanged
    End Sub

    Private Sub Origin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Origin.Click
        ' Checked selects Center and unchecked selects LLC. The command runs immediately rather
        ' than at export, and Load reads the result back from Project.Options.DDDieOrigin.
        If Origin.Checked Then
            RunCCP("DieOrigin=Center")
        Else
            RunCCP("DieOrigin=LLC")
        End If
    End Sub
End Class
