' Turns user actions on the tier property dialog into logged commands. Each end-cap button for
' tiers 1 to 4 writes an SBPEndCap entry naming the tier and Flat or Round. The entry is written
' on mouse release or, in the handlers that watch keys, on the space bar. Tab clicks log the
' chosen tier tab, and the wire-width toggle converts all four tier width boxes before logging the
' new unit and each value. Every write goes through CCP.SaveToLog right after CCP.LogCmd is set to
' True, so no write relies on the flag an earlier call left behind.
Partial Public Class TierProp
    Inherits System.Windows.Forms.Form

#Region " Controls "

    ''' <summary>
    ''' Logs on release without checking which mouse button was used, so a right click records the
    ''' same tier 1 Flat choice as a left click.
    ''' </summary>
    Private Sub T1FlatCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1FlatCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=1 Flat")
    End Sub

    ''' <summary>
    ''' Only the space bar logs the choice; every other key passes through, so moving between the
    ''' cap buttons by keyboard writes nothing.
    ''' </summary>
    Private Sub T2FlatCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2FlatCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=2 Flat")
        End If
    End Sub

    Private Sub T2FlatCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2FlatCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=2 Flat")
    End Sub

    Private Sub T3FlatCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3FlatCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=3 Flat")
        End If
    End Sub

    Private Sub T3FlatCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3FlatCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=3 Flat")
    End Sub

    Private Sub T4FlatCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4FlatCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=4 Flat")
        End If
    End Sub

    Private Sub T4FlatCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4FlatCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=4 Flat")
    End Sub

    Private Sub T1RoundCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1RoundCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=1 Round")
        End If
    End Sub

    Private Sub T1RoundCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1RoundCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=1 Round")
    End Sub

    Private Sub T2RoundCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2RoundCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=2 Round")
        End If
    End Sub

    Private Sub T2RoundCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2RoundCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=2 Round")
    End Sub

    Private Sub T3RoundCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3RoundCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=3 Round")
        End If
    End Sub

    Private Sub T3RoundCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3RoundCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=3 Round")
    End Sub

    Private Sub T4RoundCap_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4RoundCap.KeyDown
        If e.KeyValue = Keys.Space Then
            CCP.LogCmd = True
            CCP.SaveToLog("SBPEndCap=4 Round")
        End If
    End Sub

    Private Sub T4RoundCap_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4RoundCap.MouseUp
        CCP.LogCmd = True
        CCP.SaveToLog("SBPEndCap=4 Round")
    End Sub

#End Region

#Region " General "

    Private Sub TierTabs_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TierTabs.MouseUp
        ' The tier number comes from the page's Name, not its caption or index. A page named
        ' anything other than TabPage1 to TabPage4 logs nothing, but focus still moves to the
        ' Cancel button below.
        Dim Tab As String = TierTabs.SelectedTab.Name
        If Tab = "TabPage1" Then
            CCP.LogCmd = True
            CCP.SaveToLog("TierTab=1")
        ElseIf Tab = "TabPage2" Then
            CCP.LogCmd = True
            CCP.SaveToLog("TierTab=2")
        ElseIf Tab = "TabPage3" Then
            CCP.LogCmd = True
            CCP.SaveToLog("TierTab=3")
        ElseIf Tab = "TabPage4" Then
            CCP.LogCmd = True
            CCP.SaveToLog("TierTab=4")
        End If
        Cancel_Button.Focus()
    End Sub

    Private Sub WWMils2Microns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WWMils2Microns.Click
        ' The conversion and logging live in a Public Sub, so they can also be invoked without
        ' this click event.
        WWMils2MicronsClick()
    End Sub

    Public Sub WWMils2MicronsClick()
        ' Only the first unit label decides the direction. "M" means the boxes hold mils and are
        ' multiplied by 25.4; any other text is treated as microns and divided. All four labels
        ' are then set together so they stay in step.
        If WWmu1.Text = "M" Then
            ' Val reads the leading number and gives 0 when there is none, so a blank box becomes
            ' 0.000. Example: 1.234 mils × 25.4 = 31.3436, rounded to 31.344.
            T1WW.Text = Format(Math.Round(Val(T1WW.Text) * 25.4, 3), "0.000")
            T2WW.Text = Format(Math.Round(Val(T2WW.Text) * 25.4, 3), "0.000")
            T3WW.Text = Format(Math.Round(Val(T3WW.Text) * 25.4, 3), "0.000")
            T4WW.Text = Format(Math.Round(Val(T4WW.Text) * 25.4, 3), "0.000")
            WWmu1.Text = "u"
            WWmu2.Text = "u"
            WWmu3.Text = "u"
            WWmu4.Text = "u"
        Else
            ' Reverse example: 31.344 / 25.4 = 1.23401…, rounded to 1.234. Rounding to three
            ' decimals on each pass means a round trip need not return the exact starting text.
            T1WW.Text = Format(Math.Round(Val(T1WW.Text) / 25.4, 3), "0.000")
            T2WW.Text = Format(Math.Round(Val(T2WW.Text) / 25.4, 3), "0.000")
            T3WW.Text = Format(Math.Round(Val(T3WW.Text) / 25.4, 3), "0.000")
            T4WW.Text = Format(Math.Round(Val(T4WW.Text) / 25.4, 3), "0.000")
            WWmu1.Text = "M"
            WWmu2.Text = "M"
            WWmu3.Text = "M"
            WWmu4.Text = "M"
        End If
        ' The unit entry is written before the four width entries, so each logged width follows
        ' the unit it is expressed in.
        CCP.LogCmd = True
        CCP.SaveToLog("WWUnits=" + WWmu1.Text)
        CCP.LogCmd = True
        CCP.SaveToLog("WW=1 " + T1WW.Text)
        CCP.LogCmd = True
        CCP.SaveToLog("WW=2 " + T2WW.Text)
        CCP.LogCmd = True
        CCP.SaveToLog("WW=3 " + T3WW.Text)
        CCP.LogCmd = True
        CCP.SaveToLog("WW=4 " + T4WW.Text)
    End Sub

    Private Sub T1Ortho_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1Ortho.CheckedChanged

    End Sub

#End Region

End Class
