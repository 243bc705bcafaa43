Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

#Region "Control of the 'Defaults' form's Standard Buttons, and related logic"

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        ' Closing here applies nothing, so any edits made in the form are discarded.
        DefaultCancel()
    End Sub

    '****************************************************** 
    Public Sub DefaultCancel()
        ' Do not apply and WRITE to the Defaults Form's Dynamic Parameters.
        ' Just Quit. 
        Me.Close()
    End Sub

    '****************************************************** 
    Private Sub SaveBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBton.Click
        ' Will write all the parameters first
        WriteDefaults()

        'Then will write the params to a file. 
        Dim TmpStr As String
        ' WriteDefaults has already pushed the widgets into memory, so the file gets the current
        ' form values. An empty result skips both the log entry and the reload.
        TmpStr = DoDoSaveDefaults()
        If TmpStr <> "" Then
            ' This forces logging on so the save is recorded, and the shown code never turns it
            ' back off.
            CCP.LogCmd = True  ' Make sure command logging is turned on. 
            CCP.SaveToLog("DefaultSave=" & TmpStr)

            ' Read the Default File into the Form's Widgets, right now. Got to do this to
            ' make the new settings re-engage instantly.
            ReadDefaults()
        End If
        ' Zall runs whether or not anything was saved.
        Zall()
    End Sub

    '****************************************************** 
    Private Sub LoadBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadBton.Click
        ' And read all the parameters from a file if they so choose. 
        Dim TmpStr As String
        ' The form is not written to memory first, so unsaved edits in the widgets are replaced by
        ' ReadDefaults after a successful load.
        TmpStr = DoDoLoadDefaults()
        If TmpStr <> "" Then
            CCP.LogCmd = True  ' Make sure command logging is turned on. 
            CCP.SaveToLog("DefaultLoad=" & TmpStr)

            ' Read the Default File into the Form's Widgets, right now. Got to do this to
            ' make the new settings re-engage instantly.
            ReadDefaults()
        End If
    End Sub


    '****************************************************** 
    Public Sub WriteDefaults()
        ' Need to Write all the form's settings back to the in-memory data structures:
        WriteExternalTools()
        ' Tier n on the form maps to Project.Tiers(n-1).
        WriteT1()
        WriteT2()
        WriteT3()
        WriteT4()
        WriteOptions()
        WriteAttach()
        WriteFO()
    End Sub
    Private Sub WriteExternalTools()
        XPath.ExcelPath = ExcelPath.Text
        XPath.WordPath = WordPath.Text
    End Sub
    Private Sub WriteT1()
        Project.Tiers(0).Active = T1Active.Checked
        Project.Tiers(0).Dist = CVL(T1Distance.Text)
        Project.Tiers(0).Style = T1Guide.Checked
        Project.Tiers(0).Shape = T1Flat.Checked
        Project.Tiers(0).Bulge = CVL(T1Bulge.Text)
        ' If no type box is checked, the tier keeps its previous Type. If several are checked,
        ' Signal wins over Ground, and Ground wins over Power, because later assignments
        ' overwrite.
        If T1Power.Checked Then Project.Tiers(0).Type = "P"
        If T1Ground.Checked Then Project.Tiers(0).Type = "G"
        If T1Signal.Checked Then Project.Tiers(0).Type = "S"
        Project.Tiers(0).PadOrtho = T1Ortho.Checked
        Project.Tiers(0).PadW = CVL(T1Width.Text)
        Project.Tiers(0).PadH = CVL(T1Height.Text)
        Project.Tiers(0).EndCap = T1EndCapFlat.Checked
        Project.Tiers(0).W2W = CVL(T1W2W.Text)
        Project.Tiers(0).W2P = CVL(T1W2P.Text)
        Project.Tiers(0).P2P = CVL(T1P2P.Text)
        Project.Tiers(0).MaxLen = CVL(T1MaxLength.Text)
        Project.Tiers(0).MaxAngle = CVL(T1MaxAngle.Text)
        ' The unit label text is stored alongside the width. WW itself is converted only when the
        ' label is "M".
        Project.Tiers(0).Mils = WWmu1.Text
        If WWmu1.Text = "M" Then
            ' When the unit label reads exactly "M" (case-sensitive), the wire width was typed in
            ' mils and is stored as whole microns. CLng rounds to the nearest integer, with ties
            ' going to the even one: 1 mil gives 25.4, stored as 25, and 1.5 mils gives 38.1,
            ' stored as 38.
            Project.Tiers(0).WW = CLng(CVL(T1WW.Text) * 25.4)
        Else
            Project.Tiers(0).WW = CVL(T1WW.Text)
        End If
    End Sub

#End Region
End Class
