''' <summary>
''' Shows one pad's CBP, SBP and wire, and one stitch's offsets. The boxes are only a working copy:
''' typed commands and edits fill them, and Apply/OK (StitchApply/StitchOK for the stitch) write
''' them back into Pad() and Stitch(). Each box's Tag holds the name of its typed command.
''' </summary>
Public Class PadProp

    Dim InValue As String = ""
    ' Index of the pad and of the stitch shown, -1 for none.
    Dim P As Integer = -1
    Dim St As Integer = -1

    Private Sub PadProp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Zorder = "PadProp"
    End Sub

    Private Sub PadProp_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' Any close not made through OK or StitchOK is logged here as PadPropCancel.
        If PadPropCloseLogged = False Then
            CCP.LogCmd = True
            SaveToLog("PadPropCancel")
        End If
        PadPropCloseLogged = False
        ClearCmdLine()
    End Sub

    Private Sub PadProp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = Windows.Forms.FormWindowState.Normal
        End If

        PadPropLoc.Top = Me.Top
        PadPropLoc.Left = Me.Left
        PadPropLoc.Height = Me.Height
        PadPropLoc.Width = Me.Width
    End Sub

    Private Sub PadProp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub PadProp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PadPropCloseLogged = False
        Me.Left = PadPropLoc.Left
        Me.Top = PadPropLoc.Top

        UpdateProp("-1")
    End Sub

    ''' <summary>
    ''' s is a pad index (hover), or "-1" for the first selected pad and the first selected stitch.
    ''' Called on every mouse move over a pad, so it only fills boxes and never logs. OK and Apply
    ''' are enabled only while the pad shown is selected.
    ''' </summary>
    Public Sub UpdateProp(ByVal s As String)
        Dim n As Integer = CVI(s)
        Dim i As Integer
        Dim T As Integer

        If n = -1 Then
            UpdateNoSelect()
            For i = 0 To UBound(Stitch) - 1
                If Stitch(i).S Then
                    St = i
                    P1offx.Text = L2S(Stitch(i).cbp1Xoff)
                    P1offy.Text = L2S(Stitch(i).cbp1Yoff)
                    P2offx.Text = L2S(Stitch(i).cbp2Xoff)
                    P2offy.Text = L2S(Stitch(i).cbp2Yoff)
                    StitchApplyBton.Enabled = True
                    StitchOKBton.Enabled = True
                    Exit For
                End If
            Next
            For i = 0 To UBound(Pad) - 1
                If Pad(i).cbp.S Or Pad(i).sbp.S Or Pad(i).wire.S Then
                    n = i
                    Exit For
                End If
            Next
            If n = -1 Then Exit Sub
        End If

        P = n
        With Pad(n)
            CBPpad.Text = .cbp.Pin
            CBPtype.Text = Type2String(n)
            CBPx.Text = L2S(.cbp.X)
            CBPy.Text = L2S(.cbp.Y)
            CBPwidth.Text = L2S(.cbp.W)
            CBPheight.Text = L2S(.cbp.H)
            CBPedge.Text = CBPEdge2String(n)
            CBPnet.Text = .cbp.Net
            CBPoffx.Text = L2S(.wire.cbpXoff)
            CBPoffy.Text = L2S(.wire.cbpYoff)
            SBPpin.Text = .cbp.PPin
            SBPx.Text = L2S(.sbp.X)
            SBPy.Text = L2S(.sbp.Y)
            SBPedge.Text = SBPEdge2String(n)
            SBPoffx.Text = L2S(.wire.sbpXoff)
            SBPoffy.Text = L2S(.wire.sbpYoff)
            SBProt.Text = Format(.sbp.Rot / 1000, "0.000")
            T = .sbp.Tier
            If T = -1 Then
                SBPtier.Text = ""
                SBPwidth.Text = ""
                SBPheight.Text = ""
                WireWidth.Text = ""
                WireLength.Text = ""
                WireAngle.Text = ""
            Else
                SBPtier.Text = Format(T + 1)
                SBPwidth.Text = L2S(Project.Tiers(T).PadW)
                SBPheight.Text = L2S(Project.Tiers(T).PadH)
                WireWidth.Text = L2S(Project.Tiers(T).WW)
                WireLength.Text = S2S(.wire.L)
                WireAngle.Text = Format(.wire.A, "0.000")
            End If
            ' An SBP without a tier is set along its CBP ("SetAlongCBP"): its pin, position and
            ' edge cannot be set until a tier is given.
            SBPpin.ReadOnly = (T = -1)
            SBPx.ReadOnly = (T = -1)
            SBPy.ReadOnly = (T = -1)
            SBPedge.ReadOnly = (T = -1)
            ApplyBton.Enabled = .cbp.S Or .sbp.S Or .wire.S
            OKBton.Enabled = ApplyBton.Enabled
        End With

        ' The focused box was refilled, so its LostFocus must not log the new text as an edit.
        If TypeOf ActiveControl Is TextBox Then InValue = ActiveControl.Text
    End Sub

    Public Sub UpdateNoSelect()
        Dim G As Control
        Dim C As Control

        P = -1
        St = -1
        For Each G In Controls
            For Each C In G.Controls
                If TypeOf C Is TextBox Then C.Text = ""
            Next
        Next
        OKBton.Enabled = False
        ApplyBton.Enabled = False
        StitchApplyBton.Enabled = False
        StitchOKBton.Enabled = False
        InValue = ""
    End Sub

    ''' <summary>
    ''' Returns the word of Words (space separated) whose first letter is the first letter of s, so
    ''' "t" gives "Top" from "Left Bottom Right Top"; "" when none matches.
    ''' </summary>
    Private Function Word(ByVal s As String, ByVal Words As String) As String
        For Each W As String In Words.Split(" "c)
            If s <> "" And UCase(LeftStr(s, 1)) = LeftStr(W, 1) Then Return W
        Next
        Return ""
    End Function

    Private Function PinUsed(ByVal s As String, ByVal PPin As Boolean) As Boolean
        Dim i As Integer
        For i = 0 To UBound(Pad) - 1
            If PPin Then
                If UCase(Pad(i).cbp.PPin) = UCase(s) Then Return True
            Else
                If UCase(Pad(i).cbp.Pin) = UCase(s) Then Return True
            End If
        Next
        Return False
    End Function

    Sub ApplyApply()
        Dim L As String

        If P <> -1 Then
            With Pad(P)
                .cbp.Pin = CBPpad.Text
                L = LeftStr(Word(CBPtype.Text, "Power Ground Signal"), 1)
                If L <> "" Then .cbp.Type = L
                .cbp.X = CVL(CBPx.Text)
                .cbp.Y = CVL(CBPy.Text)
                .cbp.W = CVL(CBPwidth.Text)
                .cbp.H = CVL(CBPheight.Text)
                L = LeftStr(Word(CBPedge.Text, "Left Bottom Right Top"), 1)
                If L <> "" Then .cbp.Edge = L
                .cbp.Net = CBPnet.Text
                .wire.cbpXoff = CVL(CBPoffx.Text)
                .wire.cbpYoff = CVL(CBPoffy.Text)
                .wire.sbpXoff = CVL(SBPoffx.Text)
                .wire.sbpYoff = CVL(SBPoffy.Text)
                .cbp.PPin = SBPpin.Text
                L = LeftStr(Word(SBPedge.Text, "Left Bottom Right Top"), 1)
                If L <> "" Then .sbp.Edge = L
                If .sbp.Tier = -1 Then
                    ' Set along the CBP, as a loaded pin list leaves it; a new tier starts from here.
                    .sbp.X = .cbp.X
                    .sbp.Y = .cbp.Y
                    If .sbp.Edge = "" Then .sbp.Edge = .cbp.Edge
                Else
                    .sbp.X = CVL(SBPx.Text)
                    .sbp.Y = CVL(SBPy.Text)
                End If
                Select Case SBPtier.Text
                    Case "1", "2", "3", "4"
                        .sbp.Tier = CVI(SBPtier.Text) - 1
                End Select
                If .sbp.Tier <> -1 Then
                    .wire.cbpIndex = .cbp.Pin
                    .wire.sbpIndex = .cbp.PPin
                End If
            End With
            ' The SBP goes back onto its tier and turns toward the CBP, as after a move.
            If Pad(P).sbp.Tier <> -1 Then Slide2Tier(P, Pad(P).sbp.Tier, Pad(P).sbp.Edge)
        End If

        Zall()
        If P <> -1 Then UpdateProp(P.ToString())
    End Sub

    Private Sub ApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        CCP.LogCmd = True
        Apply()
    End Sub

    Sub Apply()
        SaveToLog("PadPropApply")
        ApplyApply()
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        CCP.LogCmd = True
        OK()
    End Sub

    Sub OK()
        SaveToLog("PadPropOK")

        ApplyApply()
        PadPropCloseLogged = True
        Close()
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        CCP.LogCmd = True
        Cancel()
    End Sub

    Sub Cancel()
        Close()
    End Sub

    Private Sub StitchApply()
        If St <> -1 Then
            Stitch(St).cbp1Xoff = CVL(P1offx.Text)
            Stitch(St).cbp1Yoff = CVL(P1offy.Text)
            Stitch(St).cbp2Xoff = CVL(P2offx.Text)
            Stitch(St).cbp2Yoff = CVL(P2offy.Text)
        End If
        Zall()
    End Sub

    Private Sub StitchApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StitchApplyBton.Click
        StitchApplyBtonClick()
    End Sub

    Public Sub StitchApplyBtonClick()
        LogCmd = True
        SaveToLog("StitchPropApply")
        StitchApply()
    End Sub

    Private Sub StitchOKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StitchOKBton.Click
        StitchOK()
    End Sub

    Public Sub StitchOK()
        LogCmd = True
        SaveToLog("StitchPropOK")
        StitchApply()
        PadPropCloseLogged = True
        Close()
    End Sub

    Private Sub Box_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPpad.GotFocus, CBPtype.GotFocus, CBPx.GotFocus, CBPy.GotFocus, CBPwidth.GotFocus, CBPheight.GotFocus, CBPedge.GotFocus, CBPnet.GotFocus, CBPoffx.GotFocus, CBPoffy.GotFocus, SBPpin.GotFocus, SBPtier.GotFocus, SBPx.GotFocus, SBPy.GotFocus, SBPedge.GotFocus, SBPoffx.GotFocus, SBPoffy.GotFocus, P1offx.GotFocus, P1offy.GotFocus, P2offx.GotFocus, P2offy.GotFocus
        InValue = CType(sender, TextBox).Text
    End Sub

    Private Sub Box_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPpad.LostFocus, CBPtype.LostFocus, CBPx.LostFocus, CBPy.LostFocus, CBPwidth.LostFocus, CBPheight.LostFocus, CBPedge.LostFocus, CBPnet.LostFocus, CBPoffx.LostFocus, CBPoffy.LostFocus, SBPpin.LostFocus, SBPtier.LostFocus, SBPx.LostFocus, SBPy.LostFocus, SBPedge.LostFocus, SBPoffx.LostFocus, SBPoffy.LostFocus, P1offx.LostFocus, P1offy.LostFocus, P2offx.LostFocus, P2offy.LostFocus
        Dim B As TextBox = CType(sender, TextBox)
        Dim V As String = B.Text

        If V = InValue Then Exit Sub

        ' The value is checked and written the way its typed command does, so the log replays.
        Select Case CStr(B.Tag)
            Case "CBPx", "CBPy", "CBPWidth", "CBPHeight", "SBPx", "SBPy"
                V = FormatString(V)
            Case "CBPtype"
                V = Word(V, "Power Ground Signal")
            Case "CBPEdge", "SBPEdge"
                V = Word(V, "Left Bottom Right Top")
            Case "SBPTier"
                V = LeftStr(V, 1)
                If V < "1" Or V > "4" Then V = ""
            Case "CBPPad"
                If PinUsed(V, False) Then V = ""
            Case "SBPPin"
                If PinUsed(V, True) Then V = ""
            Case "CBPNet"
            Case Else
                If Not IsNumber(V) Then V = ""
        End Select
        ' A value that its command would refuse puts the old text back.
        If V = "" And B IsNot CBPnet Then
            B.Text = InValue
            Exit Sub
        End If

        B.Text = V
        CCP.LogCmd = True
        SaveToLog(B.Tag & "=" & V)
        If B Is SBPedge Then
            ' As the SBPEdge command, the SBP is lined up with the CBP across the new edge.
            If V = "Top" Or V = "Bottom" Then
                SBPx.Text = CBPx.Text
                CCP.LogCmd = True
                SaveToLog("*SBPx=" & SBPx.Text)
            Else
                SBPy.Text = CBPy.Text
                CCP.LogCmd = True
                SaveToLog("*SBPy=" & SBPy.Text)
            End If
        End If
    End Sub

End Class
