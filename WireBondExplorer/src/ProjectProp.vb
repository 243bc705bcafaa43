''' <summary>
''' A dialog that shows the current project's name, path and netlist with its list of die
''' components, and lets the user edit one die's size, position, rotation and back-bias at a time.
''' Load fills the component list from the used slots of Project.Die, and selecting a component
''' copies that die's values into the fields through UpdateDieProperties. Edits stay in the text
''' boxes until Apply or OK writes them back through ApplyApply. Each field copies its text into
''' InValue when it gets focus, and if the text has changed when focus leaves, a command is logged
''' through SaveToLog. Deleting a component removes its stitches and pads and renumbers the die
''' indexes held by the remaining pads and stitches. The shared arrays keep one spare slot at the
''' end, so UBound equals the number of used entries.
''' </summary>
Public Class ProjectProp
    
    ''' <summary>
    ''' Text of the control that last got focus; LostFocus and the list's change handlers compare
    ''' against it, so a command is logged only when the value really changed.
    ''' </summary>
    Dim InValue As String = ""

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ProjectProp_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        CancelBton.Focus()
        ' Records this form in the shared Zorder value each time it comes to the front.
        Zorder = "ProjectProp"
    End Sub

    Private Sub ProjectProp_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        ' When the 3D view is active and its die or stitch count no longer matches the arrays, the
        ' new counts are pushed to it and 3D.liq under App_Path is rewritten; UBound gives the
        ' counts because each array keeps a spare last slot.
        If View3D.WBSUisActive() = True Then
            If View3D.GetDieCount() <> UBound(Project.Die) Or View3D.GetStitchCount() <> UBound(Stitch) Then
                View3D.SetDieStitchCount(UBound(Project.Die), UBound(Stitch))
                SaveLIQ(App_Path() & "3D.liq", False)
            End If
        End If
    End Sub

    Private Sub ProjectProp_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        ' ProjectCloseLogged is set only by OK, so closing any other way, such as Cancel or the
        ' window's close box, is logged here as ProjectCancel; the flag is then cleared for the
        ' next opening.
        If ProjectCloseLogged = False Then
            CCP.LogCmd = True
            SaveToLog("ProjectCancel")
        End If
        ProjectCloseLogged = False
        ClearCmdLine()
    End Sub

    Private Sub ProjectProp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A minimized window would report its minimized placement, so it is restored first and the
        ' saved bounds are the normal ones; Load reuses Left and Top from ProjectPropLoc.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.WindowState = Windows.Forms.FormWindowState.Normal
        End If

        ProjectPropLoc.Top = Me.Top
        ProjectPropLoc.Left = Me.Left
        ProjectPropLoc.Height = Me.Height
        ProjectPropLoc.Width = Me.Width
    End Sub

    Private Sub ProjectProp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter moves focus to the next control in tab order, wrapping at the end, and the key
        ' itself never reaches the focused control.
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub ProjectProp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer = 0

        ProjectCloseLogged = False
        Me.Left = ProjectPropLoc.Left
        Me.Top = ProjectPropLoc.Top

        ProjectName.Text = GetName(Vars.CurrentProject)
        WorkPath.Text = GetPath(Vars.CurrentProject)

        If Vars.Project.Files.NLFiln <> "" Then
            NetList.Text = Vars.Project.Files.NLFiln
        Else
            NetList.Text = ""
        End If

        ComponentList.Items.Clear()
        ' Only slots 0 to UBound-1 hold dies. After the loop, i equals the die count (UBound 3
        ' lists dies 0 to 2 and leaves i at 3), and it stays 0 when there are no dies. The test
        ' below therefore selects the first die only when one exists, and that selection fires
        ' SelectedIndexChanged, which fills the die fields.
        For i = 0 To UBound(Project.Die) - 1
            ComponentList.Items.Add(Project.Die(i).Component)
        Next
        If i <> 0 Then
            ComponentList.SelectedIndex = 0
            RotateBton.Enabled = False
        End If
    End Sub

    Private Sub ComponentList_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComponentList.DropDownClosed
        ' Logs the new selection once and moves InValue to it, so the later LostFocus check does
        ' not log the same change again.
        If InValue <> ComponentList.Text Then
            CCP.LogCmd = True
            SaveToLog("Component=" & ComponentList.Text)
            InValue = ComponentList.Text
        End If
    End Sub

    Private Sub ComponentList_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComponentList.GotFocus
        InValue = ComponentList.Text
    End Sub

    Private Sub ComponentList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComponentList.KeyDown
        ' Keystrokes are dropped, so the component can only be changed by picking from the
        ' drop-down.
        e.SuppressKeyPress = True
    End Sub


    Private Sub ComponentList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComponentList.LostFocus
        ' Compares with the focus snapshot; nothing is written if DropDownClosed or
        ' SelectedIndexChanged has already moved InValue to the new text.
        If InValue <> ComponentList.Text Then
            CCP.LogCmd = True
            SaveToLog("Component=" & ComponentList.Text)
        End If
    End Sub


    Private Sub ComponentList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComponentList.SelectedIndexChanged
        ' Only a selection made while the list has focus is logged; selections set from code, as
        ' in Load and DeleteComponent, are not.
        If ComponentList.Focused = True Then
            If InValue <> ComponentList.Text Then
                CCP.LogCmd = True
                SaveToLog("Component=" & ComponentList.Text)
                InValue = ComponentList.Text
            End If
        End If
        UpdateDieProperties()

        ' The first die's position and rotation are locked; every other index, including -1 for no
        ' selection, unlocks them.
        If ComponentList.SelectedIndex = 0 Then
            RotateBton.Enabled = False
            DieX.Enabled = False
            DieY.Enabled = False
        Else
            RotateBton.Enabled = True
            DieX.Enabled = True
            DieY.Enabled = True
        End If
    End Sub

    Private Sub UpdateDieProperties()
        ' LogCmd is saved and turned off only while Zall runs, then restored, so refreshing the
        ' fields leaves the caller's logging state as it was.
        Dim Lock As Boolean = LogCmd
        Dim l As Integer

        ' Under Mono, removing the selected component raises SelectedIndexChanged with no
        ' selection, so an empty selection is shown as an empty list.
        If ComponentList.SelectedIndex < 0 Then
            Part.Text = ""
            PinList.Text = ""
            ID.Text = ""
            DieHeight.Text = ""
            DieWidth.Text = ""
            DieThick.Text = ""
            DieX.Text = ""
            DieY.Text = ""
            DieZ.Text = ""
            Rotation.Text = ""
            BackBias.Text = ""
            ComponentList.Text = ""
        Else
            ' The list index doubles as the die index because Load fills the list in Project.Die
            ' order and DeleteComponent removes from both at the same position.
            l = ComponentList.SelectedIndex
            Part.Text = Project.Die(l).Part
            PinList.Text = Project.Die(l).PinList
            ID.Text = Format(Project.Die(l).ID)
            DieHeight.Text = L2S(Project.Die(l).H)
            DieWidth.Text = L2S(Project.Die(l).W)
            DieThick.Text = L2S(Project.Die(l).T)
            DieX.Text = L2S(Project.Die(l).X)
            DieY.Text = L2S(Project.Die(l).Y)
            DieZ.Text = L2S(Project.Die(l).Z)
            ' The stored value is divided by 1000 and rounded to a whole number, so a stored 90000
            ' shows as 90.
            Rotation.Text = Format(Project.Die(l).Rot / 1000, "0")
            BackBias.Text = Project.Die(l).BB
        End If

        LogCmd = False
        Zall()
        LogCmd = Lock
    End Sub

    Sub ApplyApply()
        Dim i As Integer

        ' Writes the fields back into the die at the selected index, relying on a component being
        ' selected whenever the list is not empty, as Load and DeleteComponent arrange. CInt
        ' raises an exception if ID does not hold a number.
        If ComponentList.Items.Count > 0 Then
            i = ComponentList.SelectedIndex
            Project.Die(i).Part = Part.Text
            Project.Die(i).PinList = PinList.Text
            Project.Die(i).ID = CInt(ID.Text)
            Project.Die(i).H = CVL(DieHeight.Text)
            Project.Die(i).W = CVL(DieWidth.Text)
            Project.Die(i).T = CVL(DieThick.Text)
            Project.Die(i).X = CVL(DieX.Text)
            Project.Die(i).Y = CVL(DieY.Text)
            Project.Die(i).Z = CVL(DieZ.Text)
            Project.Die(i).Rot = CVL(Rotation.Text)
            Project.Die(i).BB = BackBias.Text
        End If

        Zall()
    End Sub

    Private Sub ApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        ' Logging is switched on so that Apply's ProjectApply entry is recorded; Apply itself
        ' leaves the flag as it finds it.
        CCP.LogCmd = True
        Apply()
    End Sub

    Sub Apply()
        SaveToLog("ProjectApply")
        ApplyApply()
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        CCP.LogCmd = True
        OK()
    End Sub

    Sub OK()
        SaveToLog("ProjectOK")

        ApplyApply()
        ' Marked before Close, so the Disposed handler does not add ProjectCancel after ProjectOK.
        ProjectCloseLogged = True
        Close()
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        CCP.LogCmd = True
        Cancel()
    End Sub

    Sub Cancel()
        ' Nothing is written back, so the field edits are discarded; the ProjectCancel entry comes
        ' from the Disposed handler.
        Close()
    End Sub

    Private Sub DieWidth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieWidth.GotFocus
        ' Each GotFocus handler copies its field into InValue for the matching LostFocus check.
        InValue = DieWidth.Text
    End Sub

    Private Sub DieHeight_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieHeight.GotFocus
        InValue = DieHeight.Text
    End Sub

    Private Sub DieThick_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieThick.GotFocus
        InValue = DieThick.Text
    End Sub

    Private Sub DieX_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieX.GotFocus
        InValue = DieX.Text
    End Sub

    Private Sub DieY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieY.GotFocus
        InValue = DieY.Text
    End Sub

    Private Sub DieZ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieZ.GotFocus
        InValue = DieZ.Text
    End Sub

    Private Sub Rotation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rotation.GotFocus
        InValue = Rotation.Text
    End Sub

    Private Sub DeleteComponentBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteComponentBton.Click
        Dim Msg As String = "This will delete the selected component from the project. Do you want to proceed?"
        Dim Style As Long
        Dim Response As Integer = 0

        ' The component is deleted only if the user answers Yes.
        Style = MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation
        Response = MsgBox(Msg, Style, "DeleteComponent Component")

        If Response = vbYes Then
            CCP.LogCmd = True
            DeleteComponent()
        End If
    End Sub

    Function DeleteComponent() As Boolean
        Dim i As Integer
        Dim j As Integer = 0
        Dim CCid As Integer

        ' LogCmd is saved so it can be restored just before the DeleteComponent entry is logged,
        ' after the list updates and Zall have run.
        Dim Lock As Boolean = LogCmd
        CCid = ComponentList.SelectedIndex
        ' The name is taken before the list changes, since ComponentList.Text no longer shows it
        ' after removal.
        Dim CC As String = ComponentList.Text

        j = 0
        i = 0

        ' clean up lists and arrays
        If ComponentList.Items.Count = 0 Then
            ' An empty list means there is no die to delete; nothing changes and False is
            ' returned.
            Return False

        ElseIf ComponentList.Items.Count = 1 Then
            ' ChkStitch must run before Project.Die changes, because it finds each stitch's
            ' component through its die indexes.
            ChkStitch(CC)
            ComponentList.Items.Clear()
            ' With the last die removed, ReDim Project.Die(0) leaves only the spare slot, that is,
            ' zero dies.
            ReDim Project.Die(0)
            UpdateDieProperties()

        Else
            ChkStitch(CC)

            ComponentList.Items.RemoveAt(CCid)
            ' Later dies move down one slot and the array shrinks by one. For example, deleting
            ' index 1 with UBound 3 moves die 2 to slot 1 and the spare slot to slot 2, then
            ' UBound becomes 2.
            For j = CCid To UBound(Project.Die) - 1
                Project.Die(j) = Project.Die(j + 1)
            Next j
            ReDim Preserve Project.Die(UBound(Project.Die) - 1)

            ' Selecting index 0 from code is not logged; UpdateDieProperties is also called
            ' directly, so the fields refresh even if no change event fires.
            ComponentList.SelectedIndex = 0
            UpdateDieProperties()
        End If

        ' Cleanup the Pads
        TmpPad = Pad
        ' TmpPad still refers to the old array, while ReDim gives Pad a new array holding only the
        ' spare slot; each kept pad is written into the spare slot, and the array then grows by
        ' one to make a new spare.
        ReDim Pad(0)
        For i = 0 To UBound(TmpPad) - 1
            If TmpPad(i).cbp.dieID <> CCid Then
                Pad(UBound(Pad)) = TmpPad(i)
                ReDim Preserve Pad(UBound(Pad) + 1)
            End If
        Next i

        ' Each pad on a die after the deleted one has its dieID lowered by one, so it follows its
        ' die in Project.Die. For example, if die 1 is deleted, pads on die 2 become die 1.
        For i = 0 To UBound(Pad) - 1
            If Pad(i).cbp.dieID > CCid Then
                Pad(i).cbp.dieID -= 1
            End If
        Next i
        ' The stitches' die indexes move down with the dies after the deleted one.
        For i = 0 To UBound(Stitch) - 1
            If Stitch(i).cbp1Die > CCid Then Stitch(i).cbp1Die -= 1
            If Stitch(i).cbp2Die > CCid Then Stitch(i).cbp2Die -= 1
        Next i

        Zall()
        LogCmd = Lock
        SaveToLog("DeleteComponent=" & CC)

        ' The Assign and Stitch Manager windows are reloaded only when they are open, so they stop
        ' showing the deleted die's pads, and the Stitch Manager's copy stops holding its stitches.
        If Assign.Visible = True Then
            Assign.LoadAll()
        End If
        If Stitches.Visible = True Then Stitches.SyncList()
        Return True
    End Function

    ''' <summary>
    ''' Removes every stitch that has either end on a die whose Component equals TS, so dies sharing
    ''' that name also lose their stitches. After each removal the scan restarts from the first
    ''' stitch, and the loop ends when a full pass removes nothing or no stitches remain. For
    ''' example, with stitches 0 to 2 (UBound 3) and stitch 1 matching, stitch 2 and the spare slot
    ''' move down and UBound becomes 2.
    ''' </summary>
    Private Function ChkStitch(ByVal TS As String) As Boolean
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim dC1 As String = ""
        Dim dC2 As String = ""

        Do While UBound(Stitch) > 0
            For i = 0 To UBound(Stitch) - 1
                dC1 = Project.Die(Stitch(i).cbp1Die).Component
                dC2 = Project.Die(Stitch(i).cbp2Die).Component
                If dC1 = TS Or dC2 = TS Then
                    For j = i To UBound(Stitch) - 1
                        Stitch(j) = Stitch(j + 1)
                    Next j
                    ReDim Preserve Stitch(UBound(Stitch) - 1)
                    Continue Do
                End If
            Next i
            Exit Do
        Loop

    End Function

    Private Sub BackBias_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackBias.GotFocus
        InValue = BackBias.Text
    End Sub

    Private Sub DieHeight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieHeight.LostFocus
        ' Changed text is normalised with FormatString and logged as DieHeight=<component>
        ' <value>, but Project.Die is not updated until Apply or OK. The thickness, width,
        ' position and rotation handlers below follow the same pattern.
        If DieHeight.Text <> InValue Then
            DieHeight.Text = FormatString(DieHeight.Text)
            CCP.LogCmd = True
            SaveToLog("DieHeight=" & ComponentList.Text & " " & DieHeight.Text)
        End If
    End Sub

    Private Sub DieThick_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieThick.LostFocus
        If DieThick.Text <> InValue Then
            DieThick.Text = FormatString(DieThick.Text)
            CCP.LogCmd = True
            SaveToLog("DieThick=" & ComponentList.Text & " " & DieThick.Text)
        End If

    End Sub

    Private Sub DieWidth_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieWidth.LostFocus
        If DieWidth.Text <> InValue Then
            DieWidth.Text = FormatString(DieWidth.Text)
            CCP.LogCmd = True
            SaveToLog("DieWidth=" & ComponentList.Text & " " & DieWidth.Text)
        End If

    End Sub


    Private Sub DieX_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieX.LostFocus
        If DieX.Text <> InValue Then
            DieX.Text = FormatString(DieX.Text)
            CCP.LogCmd = True
            SaveToLog("DieX=" & ComponentList.Text & " " & DieX.Text)
        End If

    End Sub


    Private Sub DieY_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieY.LostFocus
        If DieY.Text <> InValue Then
            DieY.Text = FormatString(DieY.Text)
            CCP.LogCmd = True
            SaveToLog("DieY=" & ComponentList.Text & " " & DieY.Text)
        End If

    End Sub

    Private Sub DieZ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DieZ.LostFocus
        If DieZ.Text <> InValue Then
            DieZ.Text = FormatString(DieZ.Text)
            CCP.LogCmd = True
            SaveToLog("DieZ=" & ComponentList.Text & " " & DieZ.Text)
        End If

    End Sub


    Private Sub Rotation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rotation.LostFocus
        If Rotation.Text <> InValue Then
            Rotation.Text = FormatString(Rotation.Text)
            CCP.LogCmd = True
            SaveToLog("DieRotation=" & ComponentList.Text & " " & Rotation.Text)
        End If

    End Sub

    Private Sub BackBias_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles BackBias.LostFocus
        ' Back-bias text is logged as typed, without FormatString.
        If BackBias.Text <> InValue Then
            CCP.LogCmd = True
            SaveToLog("DieBackBias=" & ComponentList.Text & " " & BackBias.Text)
        End If
    End Sub

    Private Sub ProjectName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ProjectName.KeyDown
        ' Keystrokes are dropped so this field cannot be edited from the keyboard, as in the
        ' WorkPath, NetList, PinList and Part handlers below.
        e.SuppressKeyPress = True
    End Sub

    Private Sub WorkPath_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles WorkPath.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub NetList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles NetList.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub PinList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles PinList.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub Part_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Part.KeyDown
        e.SuppressKeyPress = True
    End Sub

    Private Sub RoateBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RotateBton.Click
        Dim curRot As String

        curRot = Rotation.Text

        ' Steps the rotation a quarter turn, 0 to 90 to 180 to 270 and back to 0, turning the
        ' selected die's pads to match. Any other text, such as 45 or empty, is reset to 0 and
        ' GetSides is called for the selected die instead of turning the pads. The pads change at
        ' once, while the new rotation reaches Project.Die only through Apply or OK.
        Select Case curRot
            Case "0"
                Rotation.Text = "90"
                RotateEdges()

            Case "90"
                Rotation.Text = "180"
                RotateEdges()

            Case "180"
                Rotation.Text = "270"
                RotateEdges()

            Case "270"
                Rotation.Text = "0"
                RotateEdges()

            Case Else
                Rotation.Text = "0"
                GetSides(ComponentList.SelectedIndex)
        End Select

    End Sub

    ''' <summary>
    ''' Turns every pad of the selected die a quarter turn. The edge letter moves L to T, T to R, R
    ''' to B and B to L, and any other letter is left as it is; each point (x, y) becomes (y, -x),
    ''' and height and width swap. For example, a pad at X=100, Y=20 ends at X=20, Y=-100, and four
    ''' calls bring it back.
    ''' </summary>
    Private Sub RotateEdges()
        Dim t As Single
        Dim i As Integer = 0
        Dim s As Single = 0
        Dim tmp As Single = 0

        For i = 0 To UBound(Pad) - 1
            With Pad(i)
                If .cbp.dieID = ComponentList.SelectedIndex Then
                    ' update Edge
                    Dim Cedge As String = .cbp.Edge
                    Select Case Cedge
                        Case "L"
                            Pad(i).cbp.Edge = "T"

                        Case "B"
                            Pad(i).cbp.Edge = "L"

                        Case "R"
                            Pad(i).cbp.Edge = "B"

                        Case "T"
                            Pad(i).cbp.Edge = "R"

                    End Select
                    t = -Pad(i).cbp.CX
                    Pad(i).cbp.CX = Pad(i).cbp.CY
                    Pad(i).cbp.CY = t

                    tmp = -Pad(i).cbp.X
                    Pad(i).cbp.X = Pad(i).cbp.Y
                    Pad(i).cbp.Y = tmp

                    s = Pad(i).cbp.H
                    Pad(i).cbp.H = Pad(i).cbp.W
                    Pad(i).cbp.W = s
                End If

            End With
        Next i
    End Sub

End Class
