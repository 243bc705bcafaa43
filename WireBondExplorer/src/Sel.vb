''' <summary>
''' Marks pads as selected, on their CBP side, their SBP side or their wire, from check boxes for
''' tiers and edges, a checked list of nets and a checked list of dies. Load fills the net and die
''' lists from the shared Pad and Project.Die arrays and picks SBP or CBP mode. Apply, OK and Clear
''' then rewrite the S flags on the Pad entries, which code outside the form reads. Every check-box,
''' list and mode action writes a text command through SaveToLog after setting LogCmd. The shared
''' SelectClosedLogged flag makes sure a single closing command, SelectOK or SelectCancel, is logged
''' however the dialog shuts. The window position is kept in the shared SelectPropLoc, which is
''' saved on closing and restored on load.
''' </summary>
Public Class Sel


    Private Sub Sel_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Each time the dialog becomes the active window, its name is stored in the shared Zorder
        ' value.
        Zorder = "Sel"
    End Sub

    ''' <summary>
    ''' This runs whenever the form goes away, including through the title-bar close box, which does
    ''' not pass through DoDoCancel.
    ''' </summary>
    Private Sub Sel_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' If the dialog closed without Cancel setting SelectClosedLogged, a SelectCancel is logged
        ' here.
        If SelectClosedLogged = False Then
            ' LogCmd is set just before SaveToLog, as every logging call in this form does.
            LogCmd = True
            SaveToLog("SelectCancel")
            SelectClosedLogged = False
            ClearCmdLine()
        End If
    End Sub
    Private Sub Sel_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The window is restored from minimized first, so that Top, Left, Height and Width below
        ' give the normal window bounds rather than the minimized placement, and the next Load
        ' puts the dialog back where it was last visible.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = FormWindowState.Normal
        End If

        ' SelectPropLoc is shared state. Sel_Load reads back only Left and Top, so the saved size
        ' is stored but not reapplied by this form.
        SelectPropLoc.Top = Me.Top
        SelectPropLoc.Left = Me.Left
        SelectPropLoc.Height = Me.Height
        SelectPropLoc.Width = Me.Width
    End Sub


    ''' <summary>
    ''' Enter acts like Tab. SuppressKeyPress keeps the key from reaching the focused control, and
    ''' SelectNextControl moves focus forward among tab-stop controls, entering nested containers
    ''' and wrapping from the last control to the first.
    ''' </summary>
    Private Sub Sel_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Return Then 'Enter key
            e.SuppressKeyPress = True

            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

        End If
    End Sub

    Private Sub Sel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is cleared on each load so that the closing logic in Sel_Disposed starts fresh
        ' for this showing.
        SelectClosedLogged = False

        Dim N As Integer = 0


        ' Only the position is restored here; the size is not changed.
        Me.Left = SelectPropLoc.Left
        Me.Top = SelectPropLoc.Top




        ' The net list is rebuilt from the current Pad data on every load.
        UpdateNetList()

        SelDie.Items.Clear()
        ' Like every Pad loop in this form, this loop stops one short of UBound. For example, a
        ' Die array with UBound 3 lists entries 0 to 2, in order, so a die's list index equals its
        ' array index.
        For N = 0 To UBound(Project.Die) - 1
            SelDie.Items.Add(Project.Die(N).Component)
        Next N
        SelDie.Enabled = False


        ' When ThereAreTiers reports True, the dialog opens in SBP mode with panel P1 enabled and
        ' the die list disabled. Otherwise SBP cannot be chosen, and CBP mode with the die list
        ' enabled is forced.
        If ThereAreTiers() = True Then
            SelSBP.Enabled = True
            SelSBP.Checked = True
            P1.Enabled = True
            SelDie.Enabled = False
        Else
            SelSBP.Enabled = False
            SelCBP.Checked = True
            P1.Enabled = False
            SelDie.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Collects the distinct CBP net names from Pad in first-seen order. Nets always keeps one
    ''' empty spare slot at its top index: a new name is written into that slot and the array then
    ''' grows by one, so both the duplicate search and the final fill stop at UBound minus one.
    ''' Example: pad nets A, B, A give Nets = {A, B, spare}, and the list items are A and B.
    ''' </summary>
    Public Sub UpdateNetList()

        'This Subroutine creates the Listbox of Nets based on CBP
        Dim N, N2 As Integer
        Dim NoMoreNets As Boolean
        N = 0
        N2 = 0
        Dim Nets(0) As String
        For N = 0 To UBound(Pad) - 1

            For N2 = 0 To UBound(Nets) - 1
                If Nets(N2) = Pad(N).cbp.Net Then
                    'We already have it, do nothing
                    NoMoreNets = True
                    Exit For
                End If

            Next N2

            ' NoMoreNets marks a duplicate for the current pad only. The Else branch resets it, so
            ' the next pad starts with False.
            If NoMoreNets = False Then
                'This net is not currently in our list
                Nets(UBound(Nets)) = Pad(N).cbp.Net
                ReDim Preserve Nets(UBound(Nets) + 1)
            Else
                NoMoreNets = False
            End If
        Next N
        ' Clearing the items also drops any checked states in SelNet, so nets checked before a
        ' reload come back unchecked.
        SelNet.Items.Clear()
        For N = 0 To UBound(Nets) - 1
            SelNet.Items.Add(Nets(N))
        Next N

    End Sub

    ''' <summary>
    ''' LogCmd is set here before DoDoApply, because DoDoApply calls SaveToLog("SelectApply")
    ''' without setting it.
    ''' </summary>
    Private Sub ApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        LogCmd = True
        DoDoApply()
    End Sub

    ''' <summary>
    ''' Rebuilds the selection from scratch. It clears every pad's flags and encodes the check boxes
    ''' as bit masks. It then selects by tier and edge in SBP mode, or by edge alone in CBP mode.
    ''' Next it adds or narrows by the checked nets and, in CBP mode, drops pads on unchecked dies.
    ''' Finally it logs, takes a snapshot and shows the count in the title.
    ''' </summary>
    Public Sub DoDoApply()
        Dim N As Integer = 0
        Dim Tmp As Integer = 0
        Dim Tier As Integer = 0
        Dim Tier2 As Integer = 0
        Dim Edge As Integer = 0
        Dim Edge2 As Integer = 0
        Dim TierBool As Boolean = False
        Dim EdgeBool As Boolean = False
        Dim Tmp2 As String = ""
        Dim AddIt As Boolean = False

        Dim NumSelect As Integer = 0
        ' Starting from nothing selected means Apply replaces any earlier selection, wire flags
        ' included, rather than adding to it.
        For N = 0 To UBound(Pad) - 1
            Pad(N).cbp.S = False
            Pad(N).sbp.S = False
            Pad(N).wire.S = False
        Next N
        ' Tier packs tiers 1 to 4 into bits 1, 2, 4 and 8, and edges L, B, R and T into 16, 32, 64
        ' and 128. Tier2 keeps only the tier bits, and Edge keeps only the edge bits as 1, 2, 4
        ' and 8. Example: T2 and R checked give Tier = 66, Tier2 = 2 and Edge = 4.
        If SelT1.Checked Then
            Tier = Tier + 1
            Tier2 = Tier2 + 1
        End If
        If SelT2.Checked Then
            Tier = Tier + 2
            Tier2 = Tier2 + 2
        End If
        If SelT3.Checked Then
            Tier = Tier + 4
            Tier2 = Tier2 + 4
        End If
        If SelT4.Checked Then
            Tier = Tier + 8
            Tier2 = Tier2 + 8
        End If
        If SelL.Checked Then
            Tier = Tier + 16
            Edge = Edge + 1
        End If
        If SelB.Checked Then
            Tier = Tier + 32
            Edge = Edge + 2
        End If
        If SelR.Checked Then
            Tier = Tier + 64
            Edge = Edge + 4
        End If
        If SelT.Checked Then
            Tier = Tier + 128
            Edge = Edge + 8
        End If


        ClearSelected()
        'This subroutine looks at the settings in the Selection interface and selects the parts
        'that match.
        If SelCBP.Checked = True Then
            'CBP Selection Mode

        Else 'SBP Selection mode
            'TierBool tells this subroutine whether a given tier is being selected
            'EdgeBool tells this subroutine whether a given edge is being selected

            'First, figure out what corner(s) we are selecting
            For N = 0 To UBound(Pad) - 1
                ' In SBP mode the case depends on which groups of bits are set. With no box
                ' checked the loop exits at once and nothing is selected. Tier bits alone select
                ' by tier, edge bits alone select by edge, and a mix falls to Case Else, which
                ' requires both tier and edge to match. In CBP mode this branch is skipped, and
                ' the edge loop further down does the work.
                Select Case Tier
                    Case 0
                        'Empty selection, nothing selected
                        Exit For
                    ' Box SelT1 matches sbp.Tier 0, SelT2 matches tier 1, and so on. A pad on any
                    ' edge qualifies.
                    Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15
                        'We are selecting parts in a specific tier
                        If SelT1.Checked And Pad(N).sbp.Tier = 0 Then
                            SelIt(N, True)
                        End If
                        If SelT2.Checked And Pad(N).sbp.Tier = 1 Then
                            SelIt(N, True)
                        End If
                        If SelT3.Checked And Pad(N).sbp.Tier = 2 Then
                            SelIt(N, True)
                        End If
                        If SelT4.Checked And Pad(N).sbp.Tier = 3 Then
                            SelIt(N, True)
                        End If

                    ' Only edge bits are set, one edge (16, 32, 64, 128), two (48 = L+B, 80 =
                    ' L+R, 144 = L+T, 96 = B+R, 160 = B+T, 192 = R+T), three or all four. Any pad
                    ' on a checked edge is selected, whatever its tier.
                    Case 16, 32, 64, 128, 48, 80, 144, 96, 160, 192, 112, 176, 208, 224, 240
                        'We are either selecting all tier on chip or No tier and secondary edges
                        If SelL.Checked And Pad(N).sbp.Edge = "L" Then SelIt(N, True)
                        If SelB.Checked And Pad(N).sbp.Edge = "B" Then SelIt(N, True)
                        If SelR.Checked And Pad(N).sbp.Edge = "R" Then SelIt(N, True)
                        If SelT.Checked And Pad(N).sbp.Edge = "T" Then SelIt(N, True)
                    ' Example: T1 and L checked give Tier = 17. Tier2 And 1 is set and Edge And 1
                    ' is set, so only pads with sbp.Tier 0 on edge "L" are selected; a tier-0 pad
                    ' on "B" or a tier-1 pad on "L" is not. Each masked value is tested through
                    ' ToBool.
                    Case Else 'We are selecting an edge with a tier on chip (corners, etc....)
                        TierBool = ToBool(Tier2 And 1)
                        If TierBool Then
                            If Pad(N).sbp.Tier = 0 Then
                                EdgeBool = ToBool(Edge And 1)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "L" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 2)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "B" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 4)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "R" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 8)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "T" Then SelIt(N, True)
                                End If
                            End If
                        End If
                        ' This is the same test for the second tier bit against sbp.Tier 1. The
                        ' four blocks differ only in the bit tested and the tier number.
                        TierBool = ToBool(Tier2 And 2)
                        If TierBool Then
                            If Pad(N).sbp.Tier = 1 Then
                                EdgeBool = ToBool(Edge And 1)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "L" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 2)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "B" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 4)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "R" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 8)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "T" Then SelIt(N, True)
                                End If
                            End If

                        End If
                        TierBool = ToBool(Tier2 And 4)
                        If TierBool Then
                            If Pad(N).sbp.Tier = 2 Then
                                EdgeBool = ToBool(Edge And 1)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "L" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 2)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "B" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 4)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "R" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 8)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "T" Then SelIt(N, True)
                                End If
                            End If

                        End If
                        TierBool = ToBool(Tier2 And 8)
                        If TierBool Then
                            If Pad(N).sbp.Tier = 3 Then
                                EdgeBool = ToBool(Edge And 1)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "L" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 2)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "B" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 4)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "R" Then SelIt(N, True)
                                End If
                                EdgeBool = ToBool(Edge And 8)
                                If EdgeBool Then
                                    If Pad(N).sbp.Edge = "T" Then SelIt(N, True)
                                End If
                            End If

                        End If
                End Select
            Next N
        End If
        ' In CBP mode, selection is by the pad's CBP edge alone. The result is written straight to
        ' cbp.S rather than through SelIt, and the tier boxes are not consulted.
        For N = 0 To UBound(Pad) - 1
            If SelCBP.Checked Then
                If SelL.Checked And Pad(N).cbp.Edge = "L" Then Pad(N).cbp.S = True
                If SelB.Checked And Pad(N).cbp.Edge = "B" Then Pad(N).cbp.S = True
                If SelR.Checked And Pad(N).cbp.Edge = "R" Then Pad(N).cbp.S = True
                If SelT.Checked And Pad(N).cbp.Edge = "T" Then Pad(N).cbp.S = True
            End If
        Next N

        'This subroutine deals with the Net Listbox- 
        If SelNet.CheckedItems.Count > 0 Then
            'There are checked items in SelNet listbox, deal with them
            For N = 0 To UBound(Pad) - 1
                ' AddIt becomes True when the pad's CBP net equals any checked net name. SBP mode
                ' also matches on the CBP net.
                AddIt = False
                For Tmp = 0 To SelNet.CheckedItems.Count - 1
                    If Pad(N).cbp.Net = SelNet.CheckedItems(Tmp).ToString Then
                        AddIt = True
                    End If
                Next Tmp
                ' With no tier or edge box checked, the net list alone adds pads. With any box
                ' checked, the net list narrows the selection by deselecting pads outside the
                ' checked nets. Because Tier includes the edge bits, this holds in CBP mode too.
                ' Example: R plus net A checked leaves only right-edge pads on net A.
                If Tier = 0 Then
                    If AddIt Then SelIt(N, True)
                Else
                    If AddIt = False Then SelIt(N, False)
                End If
            Next N
        End If


        ' The die filter applies in CBP mode only. A selected pad stays selected only if the
        ' SelDie item at its cbp.dieID is checked. When no die is checked, the filter is skipped
        ' and every die is kept.
        If SelCBP.Checked Then
            'Deal with SelDie
            If SelDie.CheckedItems.Count > 0 Then

                For N = 0 To UBound(Pad) - 1
                    If Pad(N).cbp.S Then
                        'Part is currently selected, see if we still want to select it
                        For Tmp = 0 To SelDie.Items.Count - 1
                            If SelDie.GetItemChecked(Pad(N).cbp.dieID) = False Then
                                Pad(N).cbp.S = False
                            End If
                        Next Tmp
                    End If
                Next N
            End If

        End If
        ' The snapshot and the log entry are taken after every filter has run, so they follow the
        ' final flags.
        TakeSnapshot(True)
        SaveToLog("SelectApply")


        ' SBP and CBP flags are counted together, and wire flags are not counted. Example: three
        ' selected SBP pads give the title "Selected = 3".
        For N = 0 To UBound(Pad) - 1
            If Pad(N).sbp.S Then NumSelect = NumSelect + 1
            If Pad(N).cbp.S Then NumSelect = NumSelect + 1
        Next N
        If NumSelect = 0 Then
            Me.Text = "Select"
        Else
            Me.Text = "Selected = " & Format(NumSelect, "")
            ' Only the flag for the current mode is set to True; the other flag is left as it was.
            ' When nothing is selected, neither flag is touched.
            If SelCBP.Checked = True Then CBPSelectMode = True Else SBPSelectMode = True
        End If
        ' UpdateTools runs after the flags and mode settings are final.
        UpdateTools()
    End Sub

    ''' <summary>
    ''' Writes the flag on the side that matches the current mode. In SBP mode, a pad whose sbp.Tier
    ''' is -1 is always set unselected, even when TF is True, so such pads never enter an SBP
    ''' selection or an SBP net match.
    ''' </summary>
    Private Sub SelIt(ByVal P As Integer, ByVal TF As Boolean)
        If SelCBP.Checked Then
            Pad(P).cbp.S = TF
        Else
            If Not Pad(P).sbp.Tier = -1 Then
                Pad(P).sbp.S = TF
            Else
                Pad(P).sbp.S = False
            End If

        End If

    End Sub

    Private Function CkEdge(ByVal N As Integer) As Boolean
        If SelL.Checked And Pad(N).cbp.Edge = "L" Then Return True
        If SelB.Checked And Pad(N).cbp.Edge = "B" Then Return True
        If SelR.Checked And Pad(N).cbp.Edge = "R" Then Return True
        If SelT.Checked And Pad(N).cbp.Edge = "T" Then Return True
        Return False
    End Function

    Private Sub ClearBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearBton.Click
        ' UpdateTools is called here, after DoDoClear, in the same way DoDoApply ends with it.
        DoDoClear()
        UpdateTools()
    End Sub
    ''' <summary>
    ''' Unchecks the tier and edge boxes and every net, and clears all three flags on each pad. The
    ''' mode buttons and the die checks keep their state. The clear is logged before the snapshot is
    ''' taken, which is the reverse of the order in DoDoApply.
    ''' </summary>
    Public Sub DoDoClear()
        'Clears all selections
        Dim N As Integer = 0

        SelT1.Checked = False
        SelT2.Checked = False
        SelT3.Checked = False
        SelT4.Checked = False
        SelL.Checked = False
        SelB.Checked = False
        SelR.Checked = False
        SelT.Checked = False
        For N = 0 To SelNet.Items.Count - 1
            SelNet.SetItemCheckState(N, CheckState.Unchecked)
        Next N
        For N = 0 To UBound(Pad) - 1
            Pad(N).cbp.S = False
            Pad(N).sbp.S = False
            Pad(N).wire.S = False
        Next N
        Me.Text = "Select"
        LogCmd = True
        SaveToLog("SelectClear")
        TakeSnapshot(True)

    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        DoDoOK()
    End Sub
    ''' <summary>
    ''' SelectClosedLogged is set before DoDoApply and again before Close, so that Sel_Disposed does
    ''' not log a SelectCancel after the SelectOK. DoDoApply has already taken one snapshot, and a
    ''' second one follows the OK entry.
    ''' </summary>
    Public Sub DoDoOK()
        'Exits dialog, selecting parts
        SelectClosedLogged = True
        DoDoApply()
        LogCmd = True
        SaveToLog("SelectOK")
        TakeSnapshot(True)
        SelectClosedLogged = True
        Me.Close()
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        DoDoCancel()
    End Sub
    ''' <summary>
    ''' The pad flags are left as the last Apply set them; this method only logs and closes.
    ''' </summary>
    Public Sub DoDoCancel()
        'Closes the dialog without applying the selection
        LogCmd = True
        SaveToLog("SelectCancel")
        SelectClosedLogged = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' KeyDown runs before Space toggles the box, so the logged value is the state the box is about
    ''' to take. For example, an unchecked box logs True.
    ''' </summary>
    Private Sub SelT1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelT1.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelT1.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectTier=1 False")
            Else
                SaveToLog("SelectTier=1 True")
            End If
        End If
    End Sub
    Private Sub SelT2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelT2.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelT2.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectTier=2 False")
            Else
                SaveToLog("SelectTier=2 True")
            End If
        End If
    End Sub
    Private Sub SelT3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelT3.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelT3.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectTier=3 False")
            Else
                SaveToLog("SelectTier=3 True")
            End If

        End If
    End Sub
    Private Sub SelT4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelT4.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelT4.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectTier=4 False")
            Else
                SaveToLog("SelectTier=4 True")
            End If
        End If
    End Sub
    ''' <summary>
    ''' The edge handlers follow the same pattern, with Left, Bottom, Right or Top in the command
    ''' text.
    ''' </summary>
    Private Sub SelL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelL.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelL.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectEdge=Left False")
            Else
                SaveToLog("SelectEdge=Left True")
            End If
        End If
    End Sub
    Private Sub SelB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelB.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelB.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectEdge=Bottom False")
            Else
                SaveToLog("SelectEdge=Bottom True")
            End If
        End If
    End Sub
    Private Sub SelR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelR.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True

            If Not SelR.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectEdge=Right False")
            Else
                SaveToLog("SelectEdge=Right True")
            End If

        End If
    End Sub
    Private Sub SelT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelT.KeyDown
        If e.KeyValue = Keys.Space Then

            LogCmd = True

            If Not SelT.CheckState = CheckState.Unchecked Then
                SaveToLog("SelectEdge=Top False")
            Else
                SaveToLog("SelectEdge=Top True")
            End If

        End If

    End Sub

    ''' <summary>
    ''' The box has already toggled by the time MouseUp runs, so Checked is logged as it now stands,
    ''' written as True or False.
    ''' </summary>
    Private Sub SelT1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelT1.MouseUp
        LogCmd = True
        SaveToLog("SelectTier=1 " & SelT1.Checked)
    End Sub

    Private Sub SelT2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelT2.MouseUp
        LogCmd = True
        SaveToLog("SelectTier=2 " & SelT2.Checked)
    End Sub

    Private Sub SelT3_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelT3.MouseUp
        LogCmd = True
        SaveToLog("SelectTier=3 " & SelT3.Checked)
    End Sub

    Private Sub SelT4_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelT4.MouseUp
        LogCmd = True
        SaveToLog("SelectTier=4 " & SelT4.Checked)
    End Sub

    ''' <summary>
    ''' The edge boxes log on MouseUp in the same way, with the edge name in the command.
    ''' </summary>
    Private Sub SelL_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelL.MouseUp
        LogCmd = True
        SaveToLog("SelectEdge=Left " & SelL.Checked)
    End Sub
    Private Sub SelB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelB.MouseUp
        LogCmd = True
        SaveToLog("SelectEdge=Bottom " & SelB.Checked)
    End Sub
    Private Sub SelR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelR.MouseUp
        LogCmd = True
        SaveToLog("SelectEdge=Right " & SelR.Checked)
    End Sub
    Private Sub SelT_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelT.MouseUp
        LogCmd = True
        SaveToLog("SelectEdge=Top " & SelT.Checked)
    End Sub


    ''' <summary>
    ''' As with the check boxes, Space is logged before it toggles the focused item, which is why
    ''' Not selchk is logged. When no item has focus, nothing is logged.
    ''' </summary>
    Private Sub SelNet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelNet.KeyDown
        If e.KeyValue = Keys.Space Then
            If SelNet.SelectedIndex < 0 Then Exit Sub
            Dim selchk As Boolean
            Dim SelectedNet As String = SelNet.SelectedItem.ToString
            Dim SelectedNetIndex As Integer = SelNet.SelectedIndex
            selchk = SelNet.GetItemChecked(SelectedNetIndex)
            LogCmd = True
            SaveToLog("SelectNet=" & SelectedNet & " " & (Not selchk))
        End If
    End Sub

    ''' <summary>
    ''' Logs the item's checked state as read at release, without negating it. The SelectedIndex
    ''' guard avoids reading SelectedItem when no item is selected.
    ''' </summary>
    Private Sub SelNet_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelNet.MouseUp
        If SelNet.SelectedIndex < 0 Then Exit Sub
        Dim selchk As Boolean
        Dim SelectedNet As String = SelNet.SelectedItem.ToString
        Dim SelectedNetIndex As Integer = SelNet.SelectedIndex
        selchk = SelNet.GetItemChecked(SelectedNetIndex)
        LogCmd = True
        SaveToLog("SelectNet=" & SelectedNet & " " & (selchk))
    End Sub


    ''' <summary>
    ''' Mirrors the SBP branch of Sel_Load: panel P1 is enabled and the die list is disabled.
    ''' </summary>
    Private Sub SelSBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelSBP.Click
        P1.Enabled = True
        SelDie.Enabled = False
    End Sub

    ''' <summary>
    ''' Mode changes are logged from the key and mouse handlers, not from Click.
    ''' </summary>
    Private Sub SelSBP_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelSBP.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("SelectBy=SBP")
        End If
    End Sub

    Private Sub SelSBP_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelSBP.MouseUp
        LogCmd = True
        SaveToLog("SelectBy=SBP")
    End Sub

    ''' <summary>
    ''' Mirrors the CBP branch of Sel_Load: panel P1 is disabled and the die list is enabled.
    ''' </summary>
    Private Sub SelCBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelCBP.Click
        P1.Enabled = False
        SelDie.Enabled = True


    End Sub

    Private Sub SelCBP_KeyDown1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SelCBP.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("SelectBy=CBP")
        End If
    End Sub

    Private Sub SelCBP_MouseUp1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles SelCBP.MouseUp
        LogCmd = True
        SaveToLog("SelectBy=CBP")
    End Sub


    Private Sub SelNet_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelNet.SelectedIndexChanged

    End Sub

    Private Sub SelCBP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelCBP.CheckedChanged

    End Sub
End Class
