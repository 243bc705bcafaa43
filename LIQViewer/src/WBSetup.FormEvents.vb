' Runs the setup window's lifecycle: loading restores a saved position and fills the form,
' activation reloads data when the main die or stitch index no longer matches its array's upper
' bound, and deactivation saves or offers to save pending changes. Unless EndAP is set, closing
' only hides the form. The handlers share the flags WBSUActive, ForceUpdate, DataChanged, Apply
' and Cancel3D, and they send commands by writing text to VLIQ.KMD.
Partial Public Class WBSetup
    Inherits System.Windows.Forms.Form

    Private Sub WBSetup_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If WBSUActive Then
            ' A reload happens only when an index differs from its array's upper bound, for
            ' example MainDie 3 while DieDat's upper bound is 4.
            If MainDie <> UBound(DieDat) Or MainStitch <> UBound(StitchDat) Then
                ForceUpdate = True
                LoadLIQ(AppPath)
                UpdateImg()
            End If
        End If
        ForceUpdate = True
    End Sub
    Private Sub WBSetup_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' A window shown again has not been closed by OK or Cancel, so its close box logs again.
        If Visible Then Cancel3D = False
    End Sub
    Private Sub WBSetup_Deactivate(sender As Object, e As System.EventArgs) Handles Me.Deactivate
        Dim MB As Long
        Dim Str As String
        Dim MBResult As Long
        Dim cap As String

        ' While Logging is true the handler does nothing at all, so no save or prompt happens.
        If Logging = True Then Exit Sub
        ForceUpdate = True
        ' Apply is cleared below on every pass, so each later deactivation checks DataChanged
        ' afresh.
        If DataChanged = True And Apply = False Then '                                                               A change has been caused in the Setup Dataset
            If AutoSave Then
                SaveWBSU("WBSU.dat")
                VLIQ.KMD.Text = "LOG=3DSave=WBSU.dat" & vbCrLf
            Else
                Str = "Some Setup Parameres were changed. Do you want to save these changes?"
                cap = "Update WBSU"
                MB = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                MBResult = MsgBox(Str, MB, cap)
                If MBResult = MsgBoxResult.Yes Then
                    UpdateVals()
                    ForceUpdate = True
                    SaveWBSU("WBSU.dat")
                    VLIQ.KMD.Text = "LOG=3DSave=WBSU.dat" & vbCrLf
                Else
                    ' Declining clears the flag so the prompt is not repeated, and UpdateVals is
                    ' skipped.
                    DataChanged = False
                End If
            End If

        End If
        Apply = False
        ForceUpdate = True
        UpdateLables(False)
    End Sub
    Private Sub WBSetup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Restoring the window first means Top and Left are read from the normal window, not from
        ' a minimized or maximized one.
        If Not (Me.WindowState = FormWindowState.Normal) Then
            Me.WindowState = FormWindowState.Normal
        End If
        VLIQ.KMD.Text = "WBTOP=" & Format(Me.Top, "")
        VLIQ.KMD.Text = "WBLEFT=" & Format(Me.Left, "")
        WBSUActive = False
        ' Cancelling the close keeps the form instance alive to be shown again.
        If Not EndAP Then
            e.Cancel = True
            Me.Hide()
            If Cancel3D = False Then
                VLIQ.KMD.Text = "LOG=3DCancel" & vbCrLf
            End If
        End If
    End Sub
    Private Sub WBSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        T.Left = -1000
        ' The saved position is used only when both Top and Left are nonzero, so Top 0 with Left
        ' 200 keeps the default placement.
        If Not WBLoc.Top = 0 And Not WBLoc.Left = 0 Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Top = WBLoc.Top
            Me.Left = WBLoc.Left
        End If
        WBSU.LoadFormData()
        ForceUpdate = True
        UpdateLables(False)
        WBSUActive = True
        Cancel3D = False
        SetInVals()
    End Sub
End Class
