' Sets the hover help text on the controls of the Assign and ProjectProp forms, in two passes per
' form. Each method first writes fixed English tips through the form's own TTip component. Then,
' when Project.Options.DDToolTips is True, it walks the shared TTip array of Name and Tip pairs
' and replaces the text of each control whose key matches. Keys carry a per-form prefix, ASSIGN or
' PROJECTPROP, so one array can feed both methods while each ignores the other's entries. The
' array must be filled before either method runs, or only the fixed tips are shown.
Imports LIQDRAW

Partial Module Functions
    ''' <summary>
    ''' Fixed tips are written before the overrides, so any control with no matching key in the
    ''' array keeps a usable default instead of having no tip at all.
    ''' </summary>
    Public Sub LoadAssignToolTips()
        ' Inside this block .TTip is the form's ToolTip component, while the bare TTip used
        ' further down is the shared array; only the leading dot tells them apart.
        With Assign

            .TTip.SetToolTip(.Pin, "Select Pads by Pin Number")
            .TTip.SetToolTip(.Net, "Select Pads by Net Name")
            .TTip.SetToolTip(.PkgPin, "Select Pads by Package Pin")
            .TTip.SetToolTip(.SelAll, "Select All Unassigned Pads")
            .TTip.SetToolTip(.Nets, "Select All Pads by Net Name")
            .TTip.SetToolTip(.DieList, "Select the Die for Pad Assignment")
            .TTip.SetToolTip(.AutoApply, "Auto Apply Assignments to the Design")
            .TTip.SetToolTip(.T1_Split, "Use Tier 1 when Assigning Selected Pads to Multiple Tiers")
            .TTip.SetToolTip(.T2_Split, "Use Tier 2 when Assigning Selected Pads to Multiple Tiers")
            .TTip.SetToolTip(.T3_Split, "Use Tier 3 when Assigning Selected Pads to Multiple Tiers")
            .TTip.SetToolTip(.T4_Split, "Use Tier 4 when Assigning Selected Pads to Multiple Tiers")

            .TTip.SetToolTip(.List0, "List of Pads that are Unassigned")
            .TTip.SetToolTip(.List1, "List of Pads Assigned to Tier 1")
            .TTip.SetToolTip(.List2, "List of Pads Assigned to Tier 2")
            .TTip.SetToolTip(.List3, "List of Pads Assigned to Tier 3")
            .TTip.SetToolTip(.List4, "List of Pads Assigned to Tier 4")

            ' The tip text depends only on the digit after the underscore, so T1_2, T2_2, T3_2 and
            ' T4_2 all read the same, and each T<n>_Back button gets the return-to-unassigned
            ' text.
            .TTip.SetToolTip(.T1_1, "Move Selected Pads to Tier 1")
            .TTip.SetToolTip(.T1_2, "Move Selected Pads to Tier 2")
            .TTip.SetToolTip(.T1_3, "Move Selected Pads to Tier 3")
            .TTip.SetToolTip(.T1_4, "Move Selected Pads to Tier 4")
            .TTip.SetToolTip(.T1_Back, "Move Selected Pads Back to Unassigned")

            .TTip.SetToolTip(.T2_1, "Move Selected Pads to Tier 1")
            .TTip.SetToolTip(.T2_2, "Move Selected Pads to Tier 2")
            .TTip.SetToolTip(.T2_3, "Move Selected Pads to Tier 3")
            .TTip.SetToolTip(.T2_4, "Move Selected Pads to Tier 4")
            .TTip.SetToolTip(.T2_Back, "Move Selected Pads Back to Unassigned")

            .TTip.SetToolTip(.T3_1, "Move Selected Pads to Tier 1")
            .TTip.SetToolTip(.T3_2, "Move Selected Pads to Tier 2")
            .TTip.SetToolTip(.T3_3, "Move Selected Pads to Tier 3")
            .TTip.SetToolTip(.T3_4, "Move Selected Pads to Tier 4")
            .TTip.SetToolTip(.T3_Back, "Move Selected Pads Back to Unassigned")

            .TTip.SetToolTip(.T4_1, "Move Selected Pads to Tier 1")
            .TTip.SetToolTip(.T4_2, "Move Selected Pads to Tier 2")
            .TTip.SetToolTip(.T4_3, "Move Selected Pads to Tier 3")
            .TTip.SetToolTip(.T4_4, "Move Selected Pads to Tier 4")
            .TTip.SetToolTip(.T4_Back, "Move Selected Pads Back to Unassigned")

            .TTip.SetToolTip(.ResetBton, "Clear Current Tier Assignment and Move Pads Back to Unassigned")

            ' Apply and OK differ only in that OK also closes the tool, and Cancel is described as
            ' discarding the current assignment.
            .TTip.SetToolTip(.ApplyBton, "Applies Current Assignments to the Design")
            .TTip.SetToolTip(.OKBton, "Applies Current Assignments to the Design and Closes the Tool")
            .TTip.SetToolTip(.CancelBton, "Cancels Current Assignment and Closes the Tool")
        End With

        Dim i As Integer

        'Pull information from the xml file
        If (UBound(TTip) > 0) Then
            ' The upper bound check and the loop give indices 0 through UBound(TTip) - 1, so the
            ' element at the upper bound is never read. With UBound 3, entries 0, 1 and 2 are
            ' examined. With UBound 0 or less the loop is skipped and only the fixed tips remain.
            ' UBound raises an exception if the array is Nothing, so the array must be allocated
            ' before this call.
            For i = 0 To UBound(TTip) - 1

                With Assign
                    ' The option is tested once per element rather than once before the loop, with
                    ' the same outcome: when it is not True, no override is applied and every
                    ' control keeps the fixed text set above.
                    If (Project.Options.DDToolTips = True) Then

                        ' Keys are matched as whole strings. A key with no Case here, including
                        ' every PROJECTPROP entry, falls through the Select and changes nothing.
                        ' If the same key appears twice, the later entry wins, because SetToolTip
                        ' replaces the text already stored for that control.
                        Select Case TTip(i).Name

                            Case "ASSIGNPIN"
                                .TTip.SetToolTip(.Pin, TTip(i).Tip)

                            Case "ASSIGNNET"
                                .TTip.SetToolTip(.Net, TTip(i).Tip)

                            Case "ASSIGNPKGPIN"
                                .TTip.SetToolTip(.PkgPin, TTip(i).Tip)

                            Case "ASSIGNSELALL"
                                .TTip.SetToolTip(.SelAll, TTip(i).Tip)

                            Case "ASSIGNNETS"
                                .TTip.SetToolTip(.Nets, TTip(i).Tip)

                            Case "ASSIGNDIELIST"
                                .TTip.SetToolTip(.DieList, TTip(i).Tip)

                            Case "ASSIGNAUTOAPPLY"
                                .TTip.SetToolTip(.AutoApply, TTip(i).Tip)

                            Case "ASSIGNT1_SPLIT"
                                .TTip.SetToolTip(.T1_Split, TTip(i).Tip)

                            Case "ASSIGNT2_SPLIT"
                                .TTip.SetToolTip(.T2_Split, TTip(i).Tip)

                            Case "ASSIGNT3_SPLIT"
                                .TTip.SetToolTip(.T3_Split, TTip(i).Tip)

                            Case "ASSIGNT4_SPLIT"
                                .TTip.SetToolTip(.T4_Split, TTip(i).Tip)

                            Case "ASSIGNLIST0"
                                .TTip.SetToolTip(.List0, TTip(i).Tip)

                            Case "ASSIGNLIST1"
                                .TTip.SetToolTip(.List1, TTip(i).Tip)

                            Case "ASSIGNLIST2"
                                .TTip.SetToolTip(.List2, TTip(i).Tip)

                            Case "ASSIGNLIST3"
                                .TTip.SetToolTip(.List3, TTip(i).Tip)

                            Case "ASSIGNLIST4"
                                .TTip.SetToolTip(.List4, TTip(i).Tip)

                            ' Override keys for the move buttons are the control names in capitals
                            ' after the ASSIGN prefix; for example, ASSIGNT2_BACK targets T2_Back.
                            Case "ASSIGNT1_1"
                                .TTip.SetToolTip(.T1_1, TTip(i).Tip)

                            Case "ASSIGNT1_2"
                                .TTip.SetToolTip(.T1_2, TTip(i).Tip)

                            Case "ASSIGNT1_3"
                                .TTip.SetToolTip(.T1_3, TTip(i).Tip)

                            Case "ASSIGNT1_4"
                                .TTip.SetToolTip(.T1_4, TTip(i).Tip)

                            Case "ASSIGNT1_BACK"
                                .TTip.SetToolTip(.T1_Back, TTip(i).Tip)

                            Case "ASSIGNT2_1"
                                .TTip.SetToolTip(.T2_1, TTip(i).Tip)

                            Case "ASSIGNT2_2"
                                .TTip.SetToolTip(.T2_2, TTip(i).Tip)

                            Case "ASSIGNT2_3"
                                .TTip.SetToolTip(.T2_3, TTip(i).Tip)

                            Case "ASSIGNT2_4"
                                .TTip.SetToolTip(.T2_4, TTip(i).Tip)

                            Case "ASSIGNT2_BACK"
                                .TTip.SetToolTip(.T2_Back, TTip(i).Tip)

                            Case "ASSIGNT3_1"
                                .TTip.SetToolTip(.T3_1, TTip(i).Tip)

                            Case "ASSIGNT3_2"
                                .TTip.SetToolTip(.T3_2, TTip(i).Tip)

                            Case "ASSIGNT3_3"
                                .TTip.SetToolTip(.T3_3, TTip(i).Tip)

                            Case "ASSIGNT3_4"
                                .TTip.SetToolTip(.T3_4, TTip(i).Tip)

                            Case "ASSIGNT3_BACK"
                                .TTip.SetToolTip(.T3_Back, TTip(i).Tip)

                            Case "ASSIGNT4_1"
                                .TTip.SetToolTip(.T4_1, TTip(i).Tip)

                            Case "ASSIGNT4_2"
                                .TTip.SetToolTip(.T4_2, TTip(i).Tip)

                            Case "ASSIGNT4_3"
                                .TTip.SetToolTip(.T4_3, TTip(i).Tip)

                            Case "ASSIGNT4_4"
                                .TTip.SetToolTip(.T4_4, TTip(i).Tip)

                            Case "ASSIGNT4_BACK"
                                .TTip.SetToolTip(.T4_Back, TTip(i).Tip)

                            ' The reset key is ASSIGNRESET, not ASSIGNRESETBTON; the Bton suffix
                            ' is dropped from the keys of the reset, apply, OK and cancel buttons.
                            Case "ASSIGNRESET"
                                .TTip.SetToolTip(.ResetBton, TTip(i).Tip)

                            Case "ASSIGNAPPLY"
                                .TTip.SetToolTip(.ApplyBton, TTip(i).Tip)

                            Case "ASSIGNOK"
                                .TTip.SetToolTip(.OKBton, TTip(i).Tip)

                            Case "ASSIGNCANCEL"
                                .TTip.SetToolTip(.CancelBton, TTip(i).Tip)

                        End Select
                    End If
                End With
            Next
        End If
    End Sub

    ''' <summary>
    ''' Uses the same two-pass pattern as LoadAssignToolTips, applied to the ProjectProp form's
    ''' controls and keyed by the PROJECTPROP prefix, with the same loop bounds, option check and
    ''' array precondition.
    ''' </summary>
    Public Sub LoadProjectPropToolTips()

        With ProjectProp

            .TTip.SetToolTip(.ProjectName, "Project Name used the Pinlist Name as a Default")
            .TTip.SetToolTip(.WorkPath, "The Path to the Project Directory by default comes from the Pinlist Directory")
            .TTip.SetToolTip(.NetList, "Netlist Containing the Parts in the Project")
            .TTip.SetToolTip(.PinList, "Pinlist for Each Die in the Project (Die and Pad Information)")
            .TTip.SetToolTip(.ComponentList, "List of all the Components in the Project")
            .TTip.SetToolTip(.DieWidth, "The Width of the Currently Selected Die (X)")
            ' The offset, rotation and elevation tips describe the base die as fixed at zero;
            ' these strings are only descriptive text.
            .TTip.SetToolTip(.DieX, "The X Offset applied to a Stacked Die (The base Die is always [0:0])")
            .TTip.SetToolTip(.BackBias, "The Net Associaed with the Back Bias of the Die")
            .TTip.SetToolTip(.Part, "The Part Name if the Component")
            .TTip.SetToolTip(.DieHeight, "The Height of the Currently Selected Die (Y)")
            .TTip.SetToolTip(.DieY, "The Y Offset Applied to a Stacked Die (The Base Die is Always [0:0])")
            .TTip.SetToolTip(.Rotation, "The Rotation Applied to a Stacked Die (The Base Die is Always 0)")
            .TTip.SetToolTip(.DieThick, "The Thickness of the Selected Die")
            .TTip.SetToolTip(.DieZ, "The Elevation of a Stacked Die (The Base Die is Always 0)")
            .TTip.SetToolTip(.DeleteComponentBton, "Used to Remove a Die from the Project")
            .TTip.SetToolTip(.ApplyBton, "Apply Changes to the Design")
            .TTip.SetToolTip(.OKBton, "Apply Changes to the Design and Close the Tool")
            .TTip.SetToolTip(.CancelBton, "Cancel Current Operation and Close the Tool")
        End With

        Dim i As Integer

        'Pull information from the xml file
        If (UBound(TTip) > 0) Then
            ' Reads indices 0 through UBound(TTip) - 1 of the shared array, exactly as the Assign
            ' loop does, so the last element is skipped here too.
            For i = 0 To UBound(TTip) - 1

                With ProjectProp
                    If (Project.Options.DDToolTips = True) Then

                        ' ASSIGN keys fall through without a match, so each method touches only
                        ' its own form's controls and the two can run in either order over the
                        ' same array.
                        Select Case TTip(i).Name

                            Case "PROJECTPROPPROJECTNAME"
                                .TTip.SetToolTip(.ProjectName, TTip(i).Tip)

                            Case "PROJECTPROPWORKPATH"
                                .TTip.SetToolTip(.WorkPath, TTip(i).Tip)

                            Case "PROJECTPROPNETLIST"
                                .TTip.SetToolTip(.NetList, TTip(i).Tip)

                            Case "PROJECTPROPPINLIST"
                                .TTip.SetToolTip(.PinList, TTip(i).Tip)

                            Case "PROJECTPROPCOMPONENTLIST"
                                .TTip.SetToolTip(.ComponentList, TTip(i).Tip)

                            Case "PROJECTPROPDIEWIDTH"
                                .TTip.SetToolTip(.DieWidth, TTip(i).Tip)

                            Case "PROJECTPROPDIEX"
                                .TTip.SetToolTip(.DieX, TTip(i).Tip)

                            Case "PROJECTPROPBACKBIAS"
                                .TTip.SetToolTip(.BackBias, TTip(i).Tip)

                            Case "PROJECTPROPPART"
                                .TTip.SetToolTip(.Part, TTip(i).Tip)

                            Case "PROJECTPROPDIEHEIGHT"
                                .TTip.SetToolTip(.DieHeight, TTip(i).Tip)

                            Case "PROJECTPROPDIEY"
                                .TTip.SetToolTip(.DieY, TTip(i).Tip)

                            Case "PROJECTPROPROTATION"
                                .TTip.SetToolTip(.Rotation, TTip(i).Tip)

                            Case "PROJECTPROPDIETHICK"
                                .TTip.SetToolTip(.DieThick, TTip(i).Tip)

                            Case "PROJECTPROPDIEZ"
                                .TTip.SetToolTip(.DieZ, TTip(i).Tip)

                            ' As with the Assign buttons, these keys drop the Bton suffix:
                            ' PROJECTPROPDELETECOMPONENT maps to DeleteComponentBton, and the
                            ' APPLY, OK and CANCEL keys map to the three action buttons.
                            Case "PROJECTPROPDELETECOMPONENT"
                                .TTip.SetToolTip(.DeleteComponentBton, TTip(i).Tip)

                            Case "PROJECTPROPAPPLY"
                                .TTip.SetToolTip(.ApplyBton, TTip(i).Tip)

                            Case "PROJECTPROPOK"
                                .TTip.SetToolTip(.OKBton, TTip(i).Tip)

                            Case "PROJECTPROPCANCEL"
                                .TTip.SetToolTip(.CancelBton, TTip(i).Tip)

                        End Select
                    End If
                End With
            Next
        End If

    End Sub

End Module
