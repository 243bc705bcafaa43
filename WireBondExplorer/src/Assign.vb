Public Class Assign
    ''' <summary>
    ''' Die index whose pads the lists now show; LoadLists sets it and DieList_SelectedIndexChanged
    ''' compares against it to skip reloading the same die.
    ''' </summary>
    Dim Indx As Integer = 0
    ''' <summary>
    ''' Entries moved by the current operation, one array per target list (0 unassigned, 1..4 tiers
    ''' 0..3); each keeps a spare empty slot at its end, so UBound is the count, and must be reset
    ''' with ReDim (0) before AddToPinlistN writes into it.
    ''' </summary>
    Dim PinList0() As String
    Dim PinList1() As String
    Dim PinList2() As String
    Dim PinList3() As String
    Dim PinList4() As String
    ''' <summary>
    ''' False from a mouse press on DieList until its release; gates the AssignDie log line.
    ''' </summary>
    Dim DieListUp As Boolean = False

    ''' <summary>
    ''' Row indexes of List0..List4 that ChangeLists saves across a rebuild, kept with the same
    ''' spare end slot as the pin lists.
    ''' </summary>
    Dim SelLst0() As Integer
    Dim SelLst1() As Integer
    Dim SelLst2() As Integer
    Dim SelLst3() As Integer
    Dim SelLst4() As Integer

    Private Sub Assign_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Zorder = "Assign"
    End Sub

    ''' <summary>
    ''' OK sets AssignCloseLogged before closing, so only a close by any other route logs
    ''' AssignCancel here; the flag is then cleared for the next opening, as LoadAll also does.
    ''' </summary>
    Private Sub Assign_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If AssignCloseLogged Then Exit Sub
        LogCmd = True
        SaveToLog("AssignCancel")
        ClearCmdLine()
        AssignCloseLogged = False
    End Sub

    Private Sub Assign_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While minimized a window reports off-screen bounds, so it is restored first and the
        ' saved values are its normal bounds; LoadAll later restores only Left and Top.
        If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
        AssignPropLoc.Top = Me.Top
        AssignPropLoc.Left = Me.Left
        AssignPropLoc.Height = Me.Height
        AssignPropLoc.Width = Me.Width
    End Sub

    Private Sub Assign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab: the key is kept from the focused control and focus moves to the
            ' next tab stop, wrapping at the end.
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub Assign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadAll()
    End Sub

    ''' <summary>
    ''' Rebuilds the form for the current project: restores its position, lists the dies, enables
    ''' only the controls whose tiers are active, then loads the first die's pads.
    ''' </summary>
    Public Sub LoadAll()
        Dim I As Integer = 0
        AssignCloseLogged = False
        Me.Left = AssignPropLoc.Left
        Me.Top = AssignPropLoc.Top
        DieList.Items.Clear()
        ' Every move, back and split control starts disabled and is re-enabled below only for
        ' active tiers, so a tier switched off since the last load loses its buttons.
        T1_1.Enabled = False
        T1_2.Enabled = False
        T1_3.Enabled = False
        T1_4.Enabled = False
        T2_1.Enabled = False
        T2_2.Enabled = False
        T2_3.Enabled = False
        T2_4.Enabled = False
        T3_1.Enabled = False
        T3_2.Enabled = False
        T3_3.Enabled = False
        T3_4.Enabled = False
        T4_1.Enabled = False
        T4_2.Enabled = False
        T4_3.Enabled = False
        T4_4.Enabled = False
        T1_Back.Enabled = False
        T2_Back.Enabled = False
        T3_Back.Enabled = False
        T4_Back.Enabled = False
        T1_Split.Enabled = False
        T2_Split.Enabled = False
        T3_Split.Enabled = False
        T4_Split.Enabled = False

        For I = 0 To UBound(Project.Die, 1) - 1
            DieList.Items.Add(Project.Die(I).Component)
        Next
        ' Selecting the first die raises SelectedIndexChanged, but that handler returns early when
        ' the index already equals Indx (0 on a first load), so LoadLists is also called
        ' explicitly at the end.
        DieList.SelectedIndex = 0

        ' Naming: TN_K moves the selection into list K (K = 1..4 stands for tier K-1) and is
        ' enabled only when the tiers of its source and destination lists are both active; for
        ' example T2_1 moves List2 (tier 1) into L1 (tier 0) and needs tiers 0 and 1. TN_Split and
        ' TN_Back depend on tier N-1 alone.
        If Project.Tiers(0).Active Then
            T1_1.Enabled = True
            T1_Split.Enabled = True
            T1_Back.Enabled = True
            If Project.Tiers(1).Active Then
                T2_1.Enabled = True
            End If
            If Project.Tiers(2).Active Then
                T3_1.Enabled = True
            End If
            If Project.Tiers(3).Active Then
                T4_1.Enabled = True
            End If
        End If
        If Project.Tiers(1).Active Then
            T1_2.Enabled = True
            T2_Split.Enabled = True
            T2_Back.Enabled = True
            If Project.Tiers(0).Active Then
                T2_2.Enabled = True
            End If
            If Project.Tiers(2).Active Then
                T3_2.Enabled = True
            End If
            If Project.Tiers(3).Active Then
                T4_2.Enabled = True
            End If
        End If
        If Project.Tiers(2).Active Then
            T1_3.Enabled = True
            T3_Split.Enabled = True
            T3_Back.Enabled = True
            If Project.Tiers(0).Active Then
                T2_3.Enabled = True
            End If
            If Project.Tiers(1).Active Then
                T3_3.Enabled = True
            End If
            If Project.Tiers(3).Active Then
                T4_3.Enabled = True
            End If
        End If
        If Project.Tiers(3).Active Then
            T1_4.Enabled = True
            T4_Split.Enabled = True
            T4_Back.Enabled = True
            If Project.Tiers(0).Active Then
                T2_4.Enabled = True
            End If
            If Project.Tiers(1).Active Then
                T3_4.Enabled = True
            End If
            If Project.Tiers(2).Active Then
                T4_4.Enabled = True
            End If
        End If
        LoadLists()
    End Sub

    ''' <summary>
    ''' Fills L0..L4 with the pads of the die chosen in DieList, filed by their current tier, and
    ''' adds each distinct net of the pads to Nets.
    ''' </summary>
    Public Sub LoadLists()
        Dim I As Integer = 0
        Dim ind As Integer = 0
        Dim List As String = ""
        List0.Items.Clear()
        List1.Items.Clear()
        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()
        L0.Items.Clear()
        L1.Items.Clear()
        L2.Items.Clear()
        L3.Items.Clear()
        L4.Items.Clear()
        ' Indx follows DieList here, so every later die change is compared against the die
        ' actually loaded.
        Indx = DieList.SelectedIndex
        List = ""
        ' Pad also has an unused last slot, so the loop stops one short of UBound; pads of other
        ' dies are skipped for the lists but still feed Nets below.
        For I = 0 To UBound(Pad) - 1
            If Pad(I).cbp.dieID = Indx Then
                ' Builds the fixed seven-character prefix that ChangeLists, UpdateLists and Apply
                ' rely on: the index right-aligned in four characters, then " - ". Example: pad 12
                ' gives "    12", RightStr keeps "  12", and the entry starts "  12 - "; the
                ' layout holds indexes up to 9999.
                List = "    " & Format(I, "0")
                List = RightStr(List, 4) & " - "
                ' Only the label for the checked display mode is appended; ChangeLists later swaps
                ' it while keeping the prefix.
                If Pin.Checked Then List &= Pad(I).cbp.Pin
                If PkgPin.Checked Then List &= Pad(I).cbp.PPin
                If Net.Checked Then List &= Pad(I).cbp.Net
                ' Tiers 0..3 go to L1..L4; any other value, such as the -1 that Apply writes for
                ' unassigned pads, goes to L0.
                Select Case Pad(I).sbp.Tier
                    Case 0
                        L1.Items.Add(List)
                    Case 1
                        L2.Items.Add(List)
                    Case 2
                        L3.Items.Add(List)
                    Case 3
                        L4.Items.Add(List)
                    Case Else
                        L0.Items.Add(List)
                End Select
            End If
            ' Nets is searched linearly for this pad's net and a match jumps past the Add, so each
            ' name appears once; Nets is not cleared here, so names from earlier loads stay.
            For ind = 0 To Nets.Items.Count - 1
                If Pad(I).cbp.Net = Nets.Items(ind).ToString Then GoTo NextPad
            Next
            Nets.Items.Add(Pad(I).cbp.Net)
NextPad:
        Next
        ' The visible lists are rebuilt from L0..L4 only after all entries are filed.
        UpdateLists()
    End Sub

    ''' <summary>
    ''' Relabels every entry for the newly checked display mode without moving any pad, keeping the
    ''' user's selection: selected rows are saved, each LN entry keeps its prefix and gets the new
    ''' label, UpdateLists rebuilds List0..List4 (which clears their selection), and the saved rows
    ''' are selected again.
    ''' </summary>
    Public Sub ChangeLists()
        Dim I As Integer = 0
        Dim List As String = ""
        ReDim SelLst0(0)
        ReDim SelLst1(0)
        ReDim SelLst2(0)
        ReDim SelLst3(0)
        ReDim SelLst4(0)
        ' The net picker is shown only in Net mode, with its prompt text.
        If Pin.Checked Then
            Nets.Visible = False
        ElseIf PkgPin.Checked Then
            Nets.Visible = False
        ElseIf Net.Checked Then
            Nets.Visible = True
            Nets.Text = "Select Net"
        End If

        For I = 0 To L0.Items.Count - 1
            If List0.GetSelected(I) = True Then
                ' Store in the spare slot, then grow, so UBound(SelLst0) stays the number of saved
                ' rows.
                SelLst0(UBound(SelLst0)) = I
                ReDim Preserve SelLst0(UBound(SelLst0) + 1)
            End If
            List = LeftStr(L0.Items(I).ToString, 7)
            ' The prefix is passed to CVI and the result indexes Pad, so the new label is read
            ' from the pad, not from the old text.
            If Pin.Checked Then List = List & Pad(CVI(List)).cbp.Pin
            If PkgPin.Checked Then List = List & Pad(CVI(List)).cbp.PPin
            If Net.Checked Then List = List & Pad(CVI(List)).cbp.Net
            L0.Items.Item(I) = List
        Next
        ' The four loops below repeat the L0 step for L1..L4, each with its own saved selection.
        For I = 0 To L1.Items.Count - 1
            If List1.GetSelected(I) = True Then
                SelLst1(UBound(SelLst1)) = I
                ReDim Preserve SelLst1(UBound(SelLst1) + 1)
            End If
            List = LeftStr(L1.Items(I).ToString, 7)
            If Pin.Checked Then List = List & Pad(CVI(List)).cbp.Pin
            If PkgPin.Checked Then List = List & Pad(CVI(List)).cbp.PPin
            If Net.Checked Then List = List & Pad(CVI(List)).cbp.Net
            L1.Items.Item(I) = List
        Next
        For I = 0 To L2.Items.Count - 1
            If List2.GetSelected(I) = True Then
                SelLst2(UBound(SelLst2)) = I
                ReDim Preserve SelLst2(UBound(SelLst2) + 1)
            End If
            List = LeftStr(L2.Items(I).ToString, 7)
            If Pin.Checked Then List = List & Pad(CVI(List)).cbp.Pin
            If PkgPin.Checked Then List = List & Pad(CVI(List)).cbp.PPin
            If Net.Checked Then List = List & Pad(CVI(List)).cbp.Net
            L2.Items.Item(I) = List
        Next
        For I = 0 To L3.Items.Count - 1
            If List3.GetSelected(I) = True Then
                SelLst3(UBound(SelLst3)) = I
                ReDim Preserve SelLst3(UBound(SelLst3) + 1)
            End If
            List = LeftStr(L3.Items(I).ToString, 7)
            If Pin.Checked Then List = List & Pad(CVI(List)).cbp.Pin
            If PkgPin.Checked Then List = List & Pad(CVI(List)).cbp.PPin
            If Net.Checked Then List = List & Pad(CVI(List)).cbp.Net
            L3.Items.Item(I) = List
        Next
        For I = 0 To L4.Items.Count - 1
            If List4.GetSelected(I) = True Then
                SelLst4(UBound(SelLst4)) = I
                ReDim Preserve SelLst4(UBound(SelLst4) + 1)
            End If
            List = LeftStr(L4.Items(I).ToString, 7)
            If Pin.Checked Then List = List & Pad(CVI(List)).cbp.Pin
            If PkgPin.Checked Then List = List & Pad(CVI(List)).cbp.PPin
            If Net.Checked Then List = List & Pad(CVI(List)).cbp.Net
            L4.Items.Item(I) = List
        Next
        ' UpdateLists may call Apply when AutoApply is on, so a label change can also re-apply the
        ' tier assignment.
        UpdateLists()
        ' Each restore loop ends at UBound - 1 to skip the spare slot.
        For I = 0 To UBound(SelLst0) - 1
            List0.SetSelected(SelLst0(I), True)
        Next
        For I = 0 To UBound(SelLst1) - 1
            List1.SetSelected(SelLst1(I), True)
        Next
        For I = 0 To UBound(SelLst2) - 1
            List2.SetSelected(SelLst2(I), True)
        Next
        For I = 0 To UBound(SelLst3) - 1
            List3.SetSelected(SelLst3(I), True)
        Next
        For I = 0 To UBound(SelLst4) - 1
            List4.SetSelected(SelLst4(I), True)
        Next
    End Sub

    ''' <summary>
    ''' All three mode buttons relabel through ChangeLists; their log lines come from the separate
    ''' MouseUp and KeyDown handlers.
    ''' </summary>
    Private Sub Pin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Pin.Click
        ChangeLists()
    End Sub

    Private Sub PkgPin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PkgPin.Click
        ChangeLists()
    End Sub

    Private Sub Net_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Net.Click
        ChangeLists()
    End Sub

    ''' <summary>
    ''' Stores Pin in the spare last slot and grows by one, leaving a new spare slot. Example: after
    ''' ReDim PinList0(0), adding "A" then "B" gives {"A", "B", Nothing} with UBound 2. The caller
    ''' must ReDim first, since an unset array has no slot to write.
    ''' </summary>
    Private Sub AddToPinlist0(ByVal Pin As String)

        PinList0(UBound(PinList0)) = Pin

        ReDim Preserve PinList0(UBound(PinList0) + 1)

    End Sub

    ''' <summary>
    ''' Same append as AddToPinlist0, for entries going to L1.
    ''' </summary>
    Private Sub AddToPinlist1(ByVal Pin As String)

        PinList1(UBound(PinList1)) = Pin

        ReDim Preserve PinList1(UBound(PinList1) + 1)

    End Sub

    ''' <summary>
    ''' Same append, for entries going to L2.
    ''' </summary>
    Private Sub AddToPinlist2(ByVal Pin As String)

        PinList2(UBound(PinList2)) = Pin

        ReDim Preserve PinList2(UBound(PinList2) + 1)

    End Sub

    ''' <summary>
    ''' Same append, for entries going to L3.
    ''' </summary>
    Private Sub AddToPinlist3(ByVal Pin As String)

        PinList3(UBound(PinList3)) = Pin

        ReDim Preserve PinList3(UBound(PinList3) + 1)

    End Sub

    ''' <summary>
    ''' Same append, for entries going to L4.
    ''' </summary>
    Private Sub AddToPinlist4(ByVal Pin As String)

        PinList4(UBound(PinList4)) = Pin

        ReDim Preserve PinList4(UBound(PinList4) + 1)

    End Sub

    ''' <summary>
    ''' Writes one AssignToTier command for the entries just moved into L0; the number after the
    ''' equals sign is the list number, so 0 means unassigned and 1..4 stand for the tiers 0..3 that
    ''' Apply stores.
    ''' </summary>
    Private Sub LogPinList0()
        Dim I As Integer = 0
        Dim LogS1 As String
        Dim LogS2 As String
        Dim Tstr As String = ""

        ' UBound 0 means only the spare slot exists, so nothing was moved and nothing is logged.
        If UBound(PinList0) = 0 Then Exit Sub


        LogS1 = ""
        LogS2 = ""

        ' Movers fill the array from the bottom of the source list up, so walking it backwards
        ' emits the entries top to bottom. Example: rows 2 and 5 selected add row 5 first, then
        ' row 2; this loop emits row 2, then row 5.
        For I = UBound(PinList0) - 1 To 0 Step -1

            LogS1 = LogS1 & " " & PinList0(I)
            ' LogS2 is overwritten on each pass and ends holding PinList0(0), the single entry
            ' used in Net mode.
            LogS2 = " " & PinList0(I)

        Next I
        LogCmd = True
        If Pin.Checked = True Then
            Tstr = "Pin"
        ElseIf Net.Checked = True Then
            Tstr = "Net"
            ' In Net mode only one entry is logged; with two or more dies (UBound above 1 given
            ' the spare slot) the die name from DieList is appended.
            LogS1 = LogS2
            If UBound(Project.Die) > 1 Then
                LogS1 = LogS1 & " " & DieList.Text
            End If
        Else
            Tstr = "PkgPin"
        End If

        SaveToLog("AssignToTier=0 " & Tstr & LogS1)
        ' With AutoApply on, an *AssignApply line follows the assignment line.
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If
    End Sub

    ''' <summary>
    ''' Same as LogPinList0 for entries moved into L1, logged as AssignToTier=1 (tier 0).
    ''' </summary>
    Private Sub LogPinList1()
        Dim I As Integer = 0
        Dim LogS1 As String
        Dim LogS2 As String
        Dim Tstr As String = ""

        If UBound(PinList1) = 0 Then Exit Sub


        LogS1 = ""
        LogS2 = ""

        For I = UBound(PinList1) - 1 To 0 Step -1

            LogS1 = LogS1 & " " & PinList1(I)
            LogS2 = " " & PinList1(I)

        Next I
        LogCmd = True
        If Pin.Checked = True Then
            Tstr = "Pin"
        ElseIf Net.Checked = True Then
            Tstr = "Net"
            LogS1 = LogS2
            If UBound(Project.Die) > 1 Then
                LogS1 = LogS1 & " " & DieList.Text
            End If
        Else
            Tstr = "PkgPin"
        End If

        SaveToLog("AssignToTier=1 " & Tstr & LogS1)
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If
    End Sub

    ''' <summary>
    ''' Same for entries moved into L2, logged as AssignToTier=2 (tier 1).
    ''' </summary>
    Private Sub LogPinList2()
        Dim I As Integer = 0
        Dim LogS1 As String
        Dim LogS2 As String
        Dim Tstr As String = ""

        If UBound(PinList2) = 0 Then Exit Sub


        LogS1 = ""
        LogS2 = ""

        For I = UBound(PinList2) - 1 To 0 Step -1

            LogS1 = LogS1 & " " & PinList2(I)
            LogS2 = " " & PinList2(I)

        Next I
        LogCmd = True
        If Pin.Checked = True Then
            Tstr = "Pin"
        ElseIf Net.Checked = True Then
            Tstr = "Net"
            LogS1 = LogS2
            If UBound(Project.Die) > 1 Then
                LogS1 = LogS1 & " " & DieList.Text
            End If
        Else
            Tstr = "PkgPin"
        End If

        SaveToLog("AssignToTier=2 " & Tstr & LogS1)
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If
    End Sub

    ''' <summary>
    ''' Same for entries moved into L3, logged as AssignToTier=3 (tier 2).
    ''' </summary>
    Private Sub LogPinList3()
        Dim I As Integer = 0
        Dim LogS1 As String
        Dim LogS2 As String
        Dim Tstr As String = ""

        If UBound(PinList3) = 0 Then Exit Sub


        LogS1 = ""
        LogS2 = ""

        For I = UBound(PinList3) - 1 To 0 Step -1

            LogS1 = LogS1 & " " & PinList3(I)
            LogS2 = " " & PinList3(I)

        Next I
        LogCmd = True
        If Pin.Checked = True Then
            Tstr = "Pin"
        ElseIf Net.Checked = True Then
            Tstr = "Net"
            LogS1 = LogS2
            If UBound(Project.Die) > 1 Then
                LogS1 = LogS1 & " " & DieList.Text
            End If
        Else
            Tstr = "PkgPin"
        End If

        SaveToLog("AssignToTier=3 " & Tstr & LogS1)
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If
    End Sub

    ''' <summary>
    ''' Same for entries moved into L4, logged as AssignToTier=4 (tier 3).
    ''' </summary>
    Private Sub LogPinList4()
        Dim I As Integer = 0
        Dim LogS1 As String
        Dim LogS2 As String
        Dim Tstr As String = ""

        If UBound(PinList4) = 0 Then Exit Sub
        LogS1 = ""
        LogS2 = ""

        For I = UBound(PinList4) - 1 To 0 Step -1

            LogS1 = LogS1 & " " & PinList4(I)
            LogS2 = " " & PinList4(I)

        Next I
        LogCmd = True
        If Pin.Checked = True Then
            Tstr = "Pin"
        ElseIf Net.Checked = True Then
            Tstr = "Net"
            LogS1 = LogS2
            If UBound(Project.Die) > 1 Then
                LogS1 = LogS1 & " " & DieList.Text
            End If
        Else
            Tstr = "PkgPin"
        End If

        SaveToLog("AssignToTier=4 " & Tstr & LogS1)
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If
    End Sub

    Private Sub T1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_1.Click
        DoDoT1_1()
    End Sub

    ''' <summary>
    ''' Moves the rows selected in List0 to L1. The loop runs from the last row up, so RemoveAt on
    ''' L0 never shifts a row not yet visited; List0 is left alone until UpdateLists, so its rows
    ''' and selection stay aligned with L0 throughout. The full prefixed entry goes to L1, while the
    ''' visible text goes to PinList1 for the log.
    ''' </summary>
    Public Sub DoDoT1_1()
        Dim I As Integer = 0

        ReDim PinList1(0)

        For I = List0.Items.Count - 1 To 0 Step -1

            If List0.GetSelected(I) Then
                L1.Items.Add(L0.Items(I))
                AddToPinlist1(List0.Items(I).ToString)
                L0.Items.RemoveAt(I)
            End If

        Next
        ' Logging comes before UpdateLists, which clears List0's selection and may call Apply.
        LogPinList1()
        UpdateLists()
    End Sub


    Private Sub T1_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_2.Click
        DoDoT1_2()
    End Sub

    ''' <summary>
    ''' Same as DoDoT1_1, moving selected unassigned rows into L2 (tier 1).
    ''' </summary>
    Public Sub DoDoT1_2()
        Dim I As Integer = 0

        ReDim PinList2(0)

        For I = List0.Items.Count - 1 To 0 Step -1

            If List0.GetSelected(I) Then
                L2.Items.Add(L0.Items(I))
                AddToPinlist2(List0.Items(I).ToString)
                L0.Items.RemoveAt(I)
            End If

        Next
        LogPinList2()
        UpdateLists()

    End Sub

    Private Sub T1_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_3.Click
        DoDoT1_3()
    End Sub

    ''' <summary>
    ''' Same as DoDoT1_1, moving selected unassigned rows into L3 (tier 2).
    ''' </summary>
    Public Sub DoDoT1_3()
        Dim I As Integer = 0

        ReDim PinList3(0)

        For I = List0.Items.Count - 1 To 0 Step -1

            If List0.GetSelected(I) Then
                L3.Items.Add(L0.Items(I))
                AddToPinlist3(List0.Items(I).ToString)
                L0.Items.RemoveAt(I)
            End If

        Next
        LogPinList3()
        UpdateLists()

    End Sub

    Private Sub T1_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_4.Click
        DoDoT1_4()
    End Sub

    ''' <summary>
    ''' Same as DoDoT1_1, moving selected unassigned rows into L4 (tier 3).
    ''' </summary>
    Public Sub DoDoT1_4()
        Dim I As Integer = 0

        ReDim PinList4(0)
        For I = List0.Items.Count - 1 To 0 Step -1

            If List0.GetSelected(I) Then
                L4.Items.Add(L0.Items(I))
                AddToPinlist4(List0.Items(I).ToString)
                L0.Items.RemoveAt(I)
            End If

        Next
        LogPinList4()
        UpdateLists()
    End Sub

    ''' <summary>
    ''' Moves selected tier-0 rows (List1) back to L0, bottom-up as in DoDoT1_1, and logs them as
    ''' AssignToTier=0.
    ''' </summary>
    Private Sub T1_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_Back.Click
        Dim I As Integer = 0

        ReDim PinList0(0)
        For I = List1.Items.Count - 1 To 0 Step -1

            If List1.GetSelected(I) Then
                L0.Items.Add(L1.Items(I))
                AddToPinlist0(List1.Items(I).ToString)
                L1.Items.RemoveAt(I)
            End If

        Next
        LogPinList0()
        UpdateLists()
    End Sub

    ''' <summary>
    ''' Moves selected List2 rows (tier 1) into L1 (tier 0).
    ''' </summary>
    Private Sub T2_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_1.Click
        Dim I As Integer = 0

        ReDim PinList1(0)

        For I = List2.Items.Count - 1 To 0 Step -1

            If List2.GetSelected(I) Then
                L1.Items.Add(L2.Items(I))
                AddToPinlist1(List2.Items(I).ToString)
                L2.Items.RemoveAt(I)
            End If

        Next
        LogPinList1()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List1 rows (tier 0) into L2 (tier 1); here the entry is logged before it is
    ''' added, which changes nothing.
    ''' </summary>
    Private Sub T2_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_2.Click
        Dim I As Integer = 0

        ReDim PinList2(0)

        For I = List1.Items.Count - 1 To 0 Step -1

            If List1.GetSelected(I) Then
                AddToPinlist2(List1.Items(I).ToString)
                L2.Items.Add(L1.Items(I))
                L1.Items.RemoveAt(I)
            End If

        Next
        LogPinList2()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List1 rows (tier 0) into L3 (tier 2).
    ''' </summary>
    Private Sub T2_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_3.Click
        Dim I As Integer = 0

        ReDim PinList3(0)

        For I = List1.Items.Count - 1 To 0 Step -1

            If List1.GetSelected(I) Then
                L3.Items.Add(L1.Items(I))
                AddToPinlist3(List1.Items(I).ToString)
                L1.Items.RemoveAt(I)
            End If

        Next
        LogPinList3()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List1 rows (tier 0) into L4 (tier 3).
    ''' </summary>
    Private Sub T2_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_4.Click
        Dim I As Integer = 0

        ReDim PinList4(0)

        For I = List1.Items.Count - 1 To 0 Step -1

            If List1.GetSelected(I) Then
                L4.Items.Add(L1.Items(I))
                AddToPinlist4(List1.Items(I).ToString)
                L1.Items.RemoveAt(I)
            End If

        Next
        LogPinList4()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List3 rows (tier 2) into L1 (tier 0).
    ''' </summary>
    Private Sub T3_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_1.Click
        Dim I As Integer = 0

        ReDim PinList1(0)

        For I = List3.Items.Count - 1 To 0 Step -1

            If List3.GetSelected(I) Then
                L1.Items.Add(L3.Items(I))
                AddToPinlist1(List3.Items(I).ToString)
                L3.Items.RemoveAt(I)
            End If

        Next
        LogPinList1()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List3 rows (tier 2) into L2 (tier 1).
    ''' </summary>
    Private Sub T3_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_2.Click
        Dim I As Integer = 0

        ReDim PinList2(0)

        For I = List3.Items.Count - 1 To 0 Step -1

            If List3.GetSelected(I) Then
                L2.Items.Add(L3.Items(I))
                AddToPinlist2(List3.Items(I).ToString)
                L3.Items.RemoveAt(I)
            End If

        Next
        LogPinList2()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List2 rows (tier 1) into L3 (tier 2).
    ''' </summary>
    Private Sub T3_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_3.Click
        Dim I As Integer = 0

        ReDim PinList3(0)

        For I = List2.Items.Count - 1 To 0 Step -1

            If List2.GetSelected(I) Then
                L3.Items.Add(L2.Items(I))
                AddToPinlist3(List2.Items(I).ToString)
                L2.Items.RemoveAt(I)
            End If

        Next
        LogPinList3()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List2 rows (tier 1) into L4 (tier 3).
    ''' </summary>
    Private Sub T3_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_4.Click
        Dim I As Integer = 0

        ReDim PinList4(0)

        For I = List2.Items.Count - 1 To 0 Step -1

            If List2.GetSelected(I) Then
                L4.Items.Add(L2.Items(I))
                AddToPinlist4(List2.Items(I).ToString)
                L2.Items.RemoveAt(I)
            End If

        Next
        LogPinList4()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List3 rows (tier 2) back to L0.
    ''' </summary>
    Private Sub T3_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_Back.Click
        Dim I As Integer = 0

        ReDim PinList0(0)

        For I = List3.Items.Count - 1 To 0 Step -1

            If List3.GetSelected(I) Then
                L0.Items.Add(L3.Items(I))
                AddToPinlist0(List3.Items(I).ToString)
                L3.Items.RemoveAt(I)
            End If

        Next
        LogPinList0()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List4 rows (tier 3) into L1 (tier 0).
    ''' </summary>
    Private Sub T4_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_1.Click
        Dim I As Integer = 0

        ReDim PinList1(0)

        For I = List4.Items.Count - 1 To 0 Step -1

            If List4.GetSelected(I) Then
                L1.Items.Add(L4.Items(I))
                AddToPinlist1(List4.Items(I).ToString)
                L4.Items.RemoveAt(I)
            End If

        Next
        LogPinList1()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List4 rows (tier 3) into L2 (tier 1).
    ''' </summary>
    Private Sub T4_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_2.Click
        Dim I As Integer = 0

        ReDim PinList2(0)

        For I = List4.Items.Count - 1 To 0 Step -1

            If List4.GetSelected(I) Then
                L2.Items.Add(L4.Items(I))
                AddToPinlist2(List4.Items(I).ToString)
                L4.Items.RemoveAt(I)
            End If

        Next
        LogPinList2()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List4 rows (tier 3) into L3 (tier 2).
    ''' </summary>
    Private Sub T4_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_3.Click
        Dim I As Integer = 0

        ReDim PinList3(0)

        For I = List4.Items.Count - 1 To 0 Step -1

            If List4.GetSelected(I) Then
                L3.Items.Add(L4.Items(I))
                AddToPinlist3(List4.Items(I).ToString)
                L4.Items.RemoveAt(I)
            End If

        Next
        LogPinList3()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List3 rows (tier 2) into L4 (tier 3).
    ''' </summary>
    Private Sub T4_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_4.Click
        Dim I As Integer = 0

        ReDim PinList4(0)

        For I = List3.Items.Count - 1 To 0 Step -1

            If List3.GetSelected(I) Then
                L4.Items.Add(L3.Items(I))
                AddToPinlist4(List3.Items(I).ToString)
                L3.Items.RemoveAt(I)
            End If

        Next
        LogPinList4()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List4 rows (tier 3) back to L0.
    ''' </summary>
    Private Sub T4_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_Back.Click
        Dim I As Integer = 0

        ReDim PinList0(0)

        For I = List4.Items.Count - 1 To 0 Step -1

            If List4.GetSelected(I) Then
                L0.Items.Add(L4.Items(I))
                AddToPinlist0(List4.Items(I).ToString)
                L4.Items.RemoveAt(I)
            End If

        Next
        LogPinList0()
        UpdateLists()

    End Sub

    ''' <summary>
    ''' Moves selected List2 rows (tier 1) back to L0.
    ''' </summary>
    Private Sub T2_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_Back.Click
        Dim I As Integer = 0

        ReDim PinList0(0)

        For I = List2.Items.Count - 1 To 0 Step -1

            If List2.GetSelected(I) Then
                L0.Items.Add(L2.Items(I))
                AddToPinlist0(List2.Items(I).ToString)
                L2.Items.RemoveAt(I)
            End If

        Next
        LogPinList0()
        UpdateLists()

    End Sub


    ''' <summary>
    ''' DoDoSplit returns False when nothing in List0 is selected; LogCmd is then lowered again so
    ''' the raised flag isn't left set.
    ''' </summary>
    Private Sub Split_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Split.Click
        LogCmd = True
        If Not DoDoSplit() Then LogCmd = False
    End Sub

    ''' <summary>
    ''' Deals the selected unassigned rows round-robin, in list order, over the tiers whose split
    ''' box is checked and whose tier is active, then logs one AssignToTier line per list that
    ''' received rows. Returns False, changing nothing, when no row in List0 is selected.
    ''' </summary>
    Public Function DoDoSplit() As Boolean
        Dim I As Integer = 0
        Dim J As Integer = 0
        Dim Tiers() As Integer
        ' The caller's LogCmd is saved and logging turned off, so the ChangeLists call below runs
        ' with it off; the saved value is put back before each log write.
        Dim TLCtmp As Boolean = LogCmd
        LogCmd = False

        ' Jumps past the Return False at the first selected row.
        For I = 0 To List0.Items.Count - 1
            If List0.GetSelected(I) Then
                GoTo goout1
            End If
        Next

        Return False
goout1:
        ' Splitting always works in Pin mode: if another mode is shown, Pin is checked, the lists
        ' are relabeled and the change is logged as *AssignBy=Pin. ChangeLists keeps the
        ' selection, so the rows to split survive the relabel.
        If Pin.Checked = False Then
            Pin.Checked = True
            Nets.Visible = False
            ChangeLists()
            LogCmd = TLCtmp
            SaveToLog("*AssignBy=Pin")
        End If
        LogCmd = TLCtmp
        SaveToLog("*AssignSplit=* Split")
        ' Tiers collects list numbers 1..4 with a spare end slot, so UBound(Tiers) is the number
        ' of targets; UpdateSplit enables the Split button only when at least two tiers qualify.
        ReDim Tiers(0)

        If T1_Split.Checked And Project.Tiers(0).Active Then
            Tiers(UBound(Tiers)) = 1
            ReDim Preserve Tiers(UBound(Tiers) + 1)
        End If
        If T2_Split.Checked And Project.Tiers(1).Active Then
            Tiers(UBound(Tiers)) = 2
            ReDim Preserve Tiers(UBound(Tiers) + 1)
        End If
        If T3_Split.Checked And Project.Tiers(2).Active Then
            Tiers(UBound(Tiers)) = 3
            ReDim Preserve Tiers(UBound(Tiers) + 1)
        End If
        If T4_Split.Checked And Project.Tiers(3).Active Then
            Tiers(UBound(Tiers)) = 4
            ReDim Preserve Tiers(UBound(Tiers) + 1)
        End If

        ' Example: targets {1, 3} and selected rows a, b, c: J goes 0, 1, 0, so a goes to L1, b to
        ' L3 and c to L1.
        J = 0
        ' Only the four tier arrays are reset here; PinList0 is reused below as scratch.
        ReDim PinList1(0)
        ReDim PinList2(0)
        ReDim PinList3(0)
        ReDim PinList4(0)

        ' This pass runs top to bottom and only adds, so the dealing order follows the list;
        ' removal is left to the next loop.
        For I = 0 To List0.Items.Count - 1
            If List0.GetSelected(I) Then
                Select Case Tiers(J)
                    Case 1
                        AddToPinlist1(List0.Items(I).ToString)
                        L1.Items.Add(L0.Items(I))
                        J = J + 1
                        If J = UBound(Tiers) Then J = 0
                    Case 2
                        AddToPinlist2(List0.Items(I).ToString)
                        L2.Items.Add(L0.Items(I))
                        J = J + 1
                        If J = UBound(Tiers) Then J = 0
                    Case 3
                        AddToPinlist3(List0.Items(I).ToString)
                        L3.Items.Add(L0.Items(I))
                        J = J + 1
                        If J = UBound(Tiers) Then J = 0
                    Case 4
                        AddToPinlist4(List0.Items(I).ToString)
                        L4.Items.Add(L0.Items(I))
                        J = J + 1
                        If J = UBound(Tiers) Then J = 0
                End Select
            End If
        Next I

        ' Selected rows are removed bottom-up so rows still to check don't shift; List0 still
        ' holds the old rows, so its selection matches the first pass.
        For I = List0.Items.Count - 1 To 0 Step -1
            If List0.GetSelected(I) Then
                L0.Items.RemoveAt(I)
            End If
        Next I
        ' The split added entries top to bottom, but LogPinListN reads backwards, so each list is
        ' reversed through PinList0 before logging. Example: {a, c, Nothing} becomes {c, a,
        ' Nothing} and is logged as a c. ReDim gives PinList0 a new array each time, so each tier
        ' array keeps its own; a list that got no rows is not logged.
        ReDim PinList0(UBound(PinList1))
        If UBound(PinList1) > 0 Then
            For I = 0 To UBound(PinList0) - 1
                PinList0(UBound(PinList0) - 1 - I) = PinList1(I)
            Next I
            PinList1 = PinList0
            LogPinList1()
        End If
        ReDim PinList0(UBound(PinList2))
        If UBound(PinList2) > 0 Then
            For I = 0 To UBound(PinList0) - 1
                PinList0(UBound(PinList0) - 1 - I) = PinList2(I)
            Next I
            PinList2 = PinList0
            LogPinList2()
        End If
        ReDim PinList0(UBound(PinList3))
        If UBound(PinList3) > 0 Then
            For I = 0 To UBound(PinList0) - 1
                PinList0(UBound(PinList0) - 1 - I) = PinList3(I)
            Next I
            PinList3 = PinList0
            LogPinList3()
        End If
        ReDim PinList0(UBound(PinList4))
        If UBound(PinList4) > 0 Then
            For I = 0 To UBound(PinList0) - 1
                PinList0(UBound(PinList0) - 1 - I) = PinList4(I)
            Next I
            PinList4 = PinList0
            LogPinList4()
        End If
        ' Visible lists are rebuilt only after all logging, since UpdateLists may call Apply.
        UpdateLists()
        Return True
    End Function

    Private Sub DieList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieList.MouseDown
        ' DieList_SelectedIndexChanged logs a die change only while this flag is True.
        DieListUp = False
    End Sub


    Private Sub DieList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DieList.MouseUp
        DieListUp = True
    End Sub

    Private Sub DieList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DieList.SelectedIndexChanged
        ' Returns when the die shown is already loaded, so reselecting it neither reloads the
        ' lists nor logs.
        If DieList.SelectedIndex = Indx Then Exit Sub
        LoadLists()
        ' DieListUp starts False, so a change made before the first mouse release on DieList is
        ' reloaded but not logged.
        If DieListUp = True Then
            LogCmd = True
            SaveToLog("AssignDie=" & DieList.Text)
        End If

    End Sub

    Public Sub UpdateLists()
        Dim I As Integer = 0
        Dim Test As String = ""
        Dim TestInt As Integer = 0

        List0.Items.Clear()
        List1.Items.Clear()
        List2.Items.Clear()
        List3.Items.Clear()
        List4.Items.Clear()

        For I = 0 To L0.Items.Count - 1
            Test = L0.Items(I).ToString
            ' Example: "  12 - VDD" has length 10, so RightStr keeps the last 3 characters, VDD;
            ' an entry with an empty label becomes an empty row.
            TestInt = Test.Length - 7
            Test = RightStr(L0.Items(I).ToString, TestInt)
            List0.Items.Add(Test)
        Next

        For I = 0 To L1.Items.Count - 1
            Test = L1.Items(I).ToString
            TestInt = Test.Length - 7
            Test = RightStr(L1.Items(I).ToString, TestInt)
            List1.Items.Add(Test)
        Next

        For I = 0 To L2.Items.Count - 1
            Test = L2.Items(I).ToString
            TestInt = Test.Length - 7
            Test = RightStr(L2.Items(I).ToString, TestInt)
            List2.Items.Add(Test)
        Next

        For I = 0 To L3.Items.Count - 1
            Test = L3.Items(I).ToString
            TestInt = Test.Length - 7
            Test = RightStr(L3.Items(I).ToString, TestInt)
            List3.Items.Add(Test)
        Next

        For I = 0 To L4.Items.Count - 1
            Test = L4.Items(I).ToString
            TestInt = Test.Length - 7
            Test = RightStr(L4.Items(I).ToString, TestInt)
            List4.Items.Add(Test)
        Next
        ' With AutoApply on, every change ending here is written to Pad at once, which is why the
        ' Apply button is disabled in that mode.
        If AutoApply.Checked Then Apply()
    End Sub
    ''' <summary>
    ''' Counts tiers that are both checked for splitting and active; Split is enabled only for two
    ''' or more.
    ''' </summary>
    Private Sub UpdateSplit()
        Me.Split.Enabled = False
        Dim I As Integer = 0
        If T1_Split.Checked And Project.Tiers(0).Active Then I = I + 1
        If T2_Split.Checked And Project.Tiers(1).Active Then I = I + 1
        If T3_Split.Checked And Project.Tiers(2).Active Then I = I + 1
        If T4_Split.Checked And Project.Tiers(3).Active Then I = I + 1
        If I > 1 Then
            Me.Split.Enabled = True
        End If
    End Sub


    Private Sub Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        LogCmd = True
        Apply()
    End Sub

    ''' <summary>
    ''' Writes the lists into Pad: pads in L0 become unassigned (Tier -1), pads in L1..L4 get tiers
    ''' 0..3, take their edge from cbp.Edge and are placed by Assign2Tier. Only pads listed for the
    ''' current die are changed here; pads of other dies keep their tiers.
    ''' </summary>
    Public Sub Apply()
        Dim I As Integer = 0
        Dim T As Integer = 0

        SaveToLog("AssignApply")
        For I = 0 To L0.Items.Count - 1
            ' The pad index is taken from the entry's leading prefix through CVI, as in
            ' ChangeLists.
            T = CVI(L0.Items(I).ToString)
            Pad(T).sbp.Tier = -1
            Pad(T).sbp.Group = -1
        Next

        For I = 0 To L1.Items.Count - 1
            T = CVI(L1.Items(I).ToString)
            Pad(T).sbp.Tier = 0
            Pad(T).sbp.Edge = Pad(T).cbp.Edge
            Assign2Tier(T)
        Next
        For I = 0 To L2.Items.Count - 1
            T = CVI(L2.Items(I).ToString)
            Pad(T).sbp.Tier = 1
            Pad(T).sbp.Edge = Pad(T).cbp.Edge
            Assign2Tier(T)
        Next
        For I = 0 To L3.Items.Count - 1
            T = CVI(L3.Items(I).ToString)
            Pad(T).sbp.Tier = 2
            Pad(T).sbp.Edge = Pad(T).cbp.Edge
            Assign2Tier(T)
        Next
        For I = 0 To L4.Items.Count - 1
            T = CVI(L4.Items(I).ToString)
            Pad(T).sbp.Tier = 3
            Pad(T).sbp.Edge = Pad(T).cbp.Edge
            Assign2Tier(T)
        Next
        ' Group is cleared for every pad, including other dies, after the per-tier placement;
        ' GetPadZ and Zall run last.
        For I = 0 To UBound(Pad) - 1
            Pad(I).sbp.Group = -1
        Next I
        GetPadZ()
        Zall()
    End Sub
    ''' <summary>
    ''' Sets each pad's Z to the running total of die T values up to and including its own die.
    ''' Example: dies with T 10, 20 and 5 give totals 10, 30, 35, so die 1 pads get Z 30; indexes
    ''' past the last die repeat the final sum. T is a new local of 17 entries on each call, so it
    ''' starts at zero and covers die indexes 0 to 16.
    ''' </summary>
    Public Sub GetPadZ()
        Dim T(0 To 16) As Long
        Dim i As Integer = 0

        ' Get Die Tier offsets
        For i = 0 To UBound(Project.Die) - 1
            T(i) = Project.Die(i).T
        Next
        For i = 1 To 16
            T(i) = T(i - 1) + T(i)
        Next

        ' Apply Die Tier offsets to pads
        For i = 0 To UBound(Pad) - 1
            Pad(i).cbp.Z = T(Pad(i).cbp.dieID)
        Next
    End Sub
    Private Sub ResetBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetBton.Click
        LogCmd = True
        Reset()
    End Sub

    ''' <summary>
    ''' Moves every tier entry back to L0 and empties L1..L4. Unlike the move buttons, no
    ''' AssignToTier line is written; AssignReset, plus *AssignApply when AutoApply is on, records
    ''' the whole operation.
    ''' </summary>
    Public Sub Reset()
        Dim I As Integer = 0
        SaveToLog("AssignReset")
        ' Each loop is bounded by the visible ListN count while reading LN, relying on the two
        ' having the same length; entries are appended bottom-up, so each tier's rows land in
        ' reverse order.
        For I = List1.Items.Count - 1 To 0 Step -1

            L0.Items.Add(L1.Items(I))

        Next I
        For I = List2.Items.Count - 1 To 0 Step -1

            L0.Items.Add(L2.Items(I))

        Next I
        For I = List3.Items.Count - 1 To 0 Step -1

            L0.Items.Add(L3.Items(I))

        Next I
        For I = List4.Items.Count - 1 To 0 Step -1

            L0.Items.Add(L4.Items(I))

        Next I
        L1.Items.Clear()
        L2.Items.Clear()
        L3.Items.Clear()
        L4.Items.Clear()
        UpdateLists()
        If AutoApply.Checked Then
            LogCmd = True
            SaveToLog("*AssignApply")
        End If

    End Sub

    Private Sub Nets_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Nets.MouseDown
        ' Shows the prompt when no net is picked, so the box never shows a stale name.
        If Nets.SelectedIndex = -1 Then
            Nets.Text = "Select Net"
        End If
    End Sub

    ''' <summary>
    ''' Selects, in all five visible lists, every row whose text equals the chosen net and deselects
    ''' the rest; rows show net names only in Net mode, the one mode in which Nets is visible.
    ''' </summary>
    Private Sub Nets_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Nets.SelectedIndexChanged
        Dim I As Integer = 0
        ' Index -1 means nothing picked; this also ends the re-entry caused by clearing the index
        ' at the end.
        If Nets.SelectedIndex = -1 Then Exit Sub

        For I = 0 To List0.Items.Count - 1

            If List0.Items(I).ToString = Nets.Text Then
                List0.SetSelected(I, True)
            Else
                List0.SetSelected(I, False)
            End If

        Next I

        For I = 0 To List1.Items.Count - 1

            If List1.Items(I).ToString = Nets.Text Then
                List1.SetSelected(I, True)
            Else
                List1.SetSelected(I, False)
            End If

        Next I

        For I = 0 To List2.Items.Count - 1

            If List2.Items(I).ToString = Nets.Text Then
                List2.SetSelected(I, True)
            Else
                List2.SetSelected(I, False)
            End If

        Next I

        For I = 0 To List3.Items.Count - 1

            If List3.Items(I).ToString = Nets.Text Then
                List3.SetSelected(I, True)
            Else
                List3.SetSelected(I, False)
            End If

        Next I

        For I = 0 To List4.Items.Count - 1

            If List4.Items(I).ToString = Nets.Text Then
                List4.SetSelected(I, True)
            Else
                List4.SetSelected(I, False)
            End If

        Next I
        ' Clearing the pick lets choosing the same net again raise this event again.
        Nets.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Places a tiered pad: copies the cbp X and Y to the sbp position, zeroes rotation and the sbp
    ''' wire offsets, records Pin and PPin as the wire's indexes, and passes the tier and edge to
    ''' Slide2Tier. Unassigned pads (Tier -1) are left untouched.
    ''' </summary>
    Public Sub Assign2Tier(ByVal P As Integer)
        If Pad(P).sbp.Tier = -1 Then Exit Sub
        Pad(P).sbp.X = Pad(P).cbp.X
        Pad(P).sbp.Y = Pad(P).cbp.Y
        Pad(P).sbp.Rot = 0
        If Pad(P).wire.cbpXoff = 0 Then Pad(P).wire.cbpXoff = 0
        If Pad(P).wire.cbpYoff = 0 Then Pad(P).wire.cbpYoff = 0
        Pad(P).wire.sbpXoff = 0
        Pad(P).wire.sbpYoff = 0
        Pad(P).wire.cbpIndex = Pad(P).cbp.Pin
        Pad(P).wire.sbpIndex = Pad(P).cbp.PPin
        Slide2Tier(P, Pad(P).sbp.Tier, Pad(P).sbp.Edge)
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        LogCmd = True
        OK()
    End Sub

    ''' <summary>
    ''' Apply runs with LogCmd False and the caller's value is restored before AssignOK is written.
    ''' AssignCloseLogged is set before Close so the Disposed handler doesn't also log AssignCancel.
    ''' </summary>
    Public Sub OK()
        Dim TLC As Boolean = LogCmd
        LogCmd = False
        Apply()
        LogCmd = TLC
        SaveToLog("AssignOK")
        AssignCloseLogged = True
        Me.Close()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        Cancel()
    End Sub

    ''' <summary>
    ''' Closing applies nothing by itself; when the form is disposed, the Disposed handler writes
    ''' AssignCancel because AssignCloseLogged is still False.
    ''' </summary>
    Public Sub Cancel()
        Me.Close()
    End Sub

    Private Sub T1_Split_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T1_Split.CheckedChanged
        UpdateSplit()
    End Sub

    Private Sub T2_Split_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T2_Split.CheckedChanged
        UpdateSplit()
    End Sub

    Private Sub T3_Split_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T3_Split.CheckedChanged
        UpdateSplit()
    End Sub

    Private Sub T4_Split_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles T4_Split.CheckedChanged
        UpdateSplit()
    End Sub

    Private Sub AutoApply_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoApply.CheckedChanged
        ' The Apply button is disabled while AutoApply is on because UpdateLists already applies
        ' after every change.
        If AutoApply.Checked Then
            ApplyBton.Enabled = False
        Else
            ApplyBton.Enabled = True
        End If
    End Sub

    Private Sub SelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelAll.Click
        LogCmd = True
        SelectAll()
    End Sub

    ''' <summary>
    ''' Selects every unassigned row; the tier lists keep their selection.
    ''' </summary>
    Public Sub SelectAll()
        Dim I As Integer = 0
        SaveToLog("AssignSelectAll")

        For I = 0 To List0.Items.Count - 1

            List0.SetSelected(I, True)

        Next

    End Sub

    ''' <summary>
    ''' Mode changes are logged here and from Space in KeyDown, separately from the Click handler
    ''' that relabels the lists.
    ''' </summary>
    Private Sub Pin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Pin.MouseUp
        LogCmd = True
        SaveToLog("AssignBy=Pin")
    End Sub

    Private Sub Net_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Net.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AssignBy=Net")
        End If
    End Sub

    Private Sub Net_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Net.MouseUp
        LogCmd = True
        SaveToLog("AssignBy=Net")
    End Sub

    Private Sub PkgPin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PkgPin.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AssignBy=PkgPin")
        End If
    End Sub

    Private Sub PkgPin_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PkgPin.MouseUp
        LogCmd = True
        SaveToLog("AssignBy=PkgPin")
    End Sub

    ''' <summary>
    ''' Space toggles a check box after KeyDown, so CheckState still holds the old state here and
    ''' the logged value is its inverse, the state about to be set; any nonzero CheckState counts as
    ''' True.
    ''' </summary>
    Private Sub T1_Split_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T1_Split.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T1_Split.CheckState Then
                SaveToLog("AssignSplit=1 False")
            Else
                SaveToLog("AssignSplit=1 True")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Logs Checked as read at MouseUp, whereas the KeyDown handler logs the inverse of the state
    ''' before Space toggles it.
    ''' </summary>
    Private Sub T1_Split_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1_Split.MouseUp
        LogCmd = True
        If T1_Split.Checked Then
            SaveToLog("AssignSplit=1 True")
        Else
            SaveToLog("AssignSplit=1 False")
        End If
    End Sub

    ''' <summary>
    ''' Same Space logic as T1_Split_KeyDown, for tier 2's split box.
    ''' </summary>
    Private Sub T2_Split_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T2_Split.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T2_Split.CheckState Then
                SaveToLog("AssignSplit=2 False")
            Else
                SaveToLog("AssignSplit=2 True")
            End If
        End If
    End Sub

    Private Sub T2_Split_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T2_Split.MouseUp
        LogCmd = True
        If T2_Split.Checked Then
            SaveToLog("AssignSplit=2 True")
        Else
            SaveToLog("AssignSplit=2 False")
        End If
    End Sub

    ''' <summary>
    ''' Same Space logic, for tier 3's split box.
    ''' </summary>
    Private Sub T3_Split_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T3_Split.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T3_Split.CheckState Then
                SaveToLog("AssignSplit=3 False")
            Else
                SaveToLog("AssignSplit=3 True")
            End If
        End If
    End Sub

    Private Sub T3_Split_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T3_Split.MouseUp
        LogCmd = True
        If T3_Split.Checked Then
            SaveToLog("AssignSplit=3 True")
        Else
            SaveToLog("AssignSplit=3 False")
        End If
    End Sub

    ''' <summary>
    ''' Same Space logic, for tier 4's split box.
    ''' </summary>
    Private Sub T4_Split_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles T4_Split.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If T4_Split.CheckState Then
                SaveToLog("AssignSplit=4 False")
            Else
                SaveToLog("AssignSplit=4 True")
            End If
        End If
    End Sub

    Private Sub T4_Split_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T4_Split.MouseUp
        LogCmd = True
        If T4_Split.Checked Then
            SaveToLog("AssignSplit=4 True")
        Else
            SaveToLog("AssignSplit=4 False")
        End If
    End Sub

    Private Sub AutoApply_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles AutoApply.KeyDown
        ' As with the split boxes, KeyDown sees the state before Space toggles it, so the inverse
        ' is logged.
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            If AutoApply.CheckState Then
                SaveToLog("AssignAutoApply=False")
            Else
                SaveToLog("AssignAutoApply=True")
            End If
        End If
    End Sub

    Private Sub AutoApply_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AutoApply.MouseUp
        LogCmd = True
        If AutoApply.Checked Then
            SaveToLog("AssignAutoApply=True")
        Else
            SaveToLog("AssignAutoApply=False")
        End If
    End Sub

    ''' <summary>
    ''' Space on the Pin button logs the mode change, matching Pin_MouseUp for the mouse.
    ''' </summary>
    Private Sub Pin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Pin.KeyDown
        If e.KeyValue = Keys.Space Then
            LogCmd = True
            SaveToLog("AssignBy=Pin")
        End If
    End Sub


End Class
