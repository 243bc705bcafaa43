' Gives the main window's toolbar buttons and navigation controls their hover help text. Fixed
' default wording is applied first, and then any matching entries in the module-level TTip array
' replace those defaults one control at a time. Toolbar items take their text through their own
' ToolTipText property. Plain controls take theirs through the form's shared ToolTip component,
' Main.TTip. Because the array pass runs second, its text wins wherever a name matches.
Partial Module Functions



#Region "Load and Save Application Data"


    ''' <summary>
    ''' Runs in two passes over the same set of controls, and their order matters. The hard-coded
    ''' pass guarantees every control has some text. The array pass overwrites only the controls it
    ''' names. If the passes were swapped, the defaults would overwrite any text loaded into the
    ''' array.
    ''' </summary>
    Public Sub LoadMainToolTips()

        ' Inside these With Main blocks, .TTip means the form's ToolTip component, while bare TTip
        ' further down means the module-level array of name and tip pairs. The two share a name
        ' but are different objects.
        With Main
            .TbDieAttachPad.ToolTipText = "Display Die Atach Pad"
            .TbDieOnly.ToolTipText = "Display Die Only"
            .TbDieOriginCenter.ToolTipText = "Die Origin Center"
            .TbFillPads.ToolTipText = "Fill CBP Pads"
            .TbPadText.ToolTipText = "Display Pad Text"
            .TbToolTips.ToolTipText = "Display All Tool Tips"
            .TbWires.ToolTipText = "Display Wires as SBPs"
            .TbMouseWheel.ToolTipText = "Reverse Mouse Wheel Zoom Direction"
            .TbSound.ToolTipText = "Plays a sound when the FanOut Process has finished"
            .TbEscape.ToolTipText = "Cancel Current Operation"
            .MTbNew.ToolTipText = "New Project"
            .MTbOpen.ToolTipText = "Open Project"
            .MTbPrint.ToolTipText = "Print ..."
            .MTbRuler.ToolTipText = "Measure"
            .MTbSave.ToolTipText = "Save Project"
            .MTbCBPProp.ToolTipText = "CBP/SBP/Wire Properties"
            .MTbDefaultProp.ToolTipText = "Default Settings"
            .MTbDieProp.ToolTipText = "Die/Project Properties"
            .MTbTierProp.ToolTipText = "Tier Properties"
            .MTbFanout.ToolTipText = "Fanout Tool"
            .MTbSelect.ToolTipText = "Select Tool"
            .MTbSplit.ToolTipText = "Split CBP Mangaer"
            .MTbStitch.ToolTipText = "Stitch Mangaer"
            .MTbDieAttach.ToolTipText = "Die Attach Tool"
            .MTbTierAssignment.ToolTipText = "Tier Assignment Tool"
            .MTbRun.ToolTipText = "Run KMD Script"
            .MTbPause.ToolTipText = "Pause a curent running KMD Script"
            .MTbStep.ToolTipText = "Run the next command in a running KMD script"
            .MTbStop.ToolTipText = "Terminate KMD Script"
            .TbMove.ToolTipText = "Move Selected Objects"
            .TbMove2Tier.ToolTipText = "Move Selected SBP to Tier"
            .TbDie2Excel.ToolTipText = "Export the Die and CBPs to Excel"
            .TbTier1.ToolTipText = "Use Tier 1"
            .TbTier2.ToolTipText = "Use Tier 2"
            .TbTier3.ToolTipText = "Use Tier 3"
            .TbTier4.ToolTipText = "Use Tier 4"
            .TbAll.ToolTipText = "Act on All CBPs or SBPs"
            .TbSelected.ToolTipText = "Act Only on Selected"
            .TbDelete.ToolTipText = "Delete Selected"

            ' These navigation buttons, the world view, the command box and the log are ordinary
            ' controls, not toolbar items. They have no ToolTipText property of their own, so
            ' their text is registered on the form's ToolTip component. Calling SetToolTip again
            ' for the same control replaces the earlier text, which is what lets the second pass
            ' override these lines.
            .TTip.SetToolTip(.NavZin, "Zoom In 25%")
            .TTip.SetToolTip(.NavZout, "Zoom Out 25%")
            .TTip.SetToolTip(.NavZall, "Zoom to Extents of the Design")
            .TTip.SetToolTip(.NavUp, "Move up 25% Screen Height")
            .TTip.SetToolTip(.NavRight, "Move Right 25% Screen Width")
            .TTip.SetToolTip(.NavDown, "Move Down 25% Screen Height")
            .TTip.SetToolTip(.NavLeft, "Move Left 25% Screen Width")
            .TTip.SetToolTip(.NavWindow, "Zoom to Defined Window using the Mouse")
            .TTip.SetToolTip(.NavPan, "Pan to a Point in the Design by Mouse Click")
            .TTip.SetToolTip(.World, "World View - Mouse Click to Pan to a Point in the Design")
            .TTip.SetToolTip(.Cmd, "Command Line for Executing Commands - !n to Execute a Command in the Log")
            .TTip.SetToolTip(.Log, "The Log Contains all the Commands Executed During the Project Sesssion")

        End With 'Main


        ' Indices run from 0 up to one less than UBound, so the top slot is never read. For
        ' example, with UBound equal to 5, elements 0 through 4 are applied. With UBound equal to
        ' 0, the loop body does not run at all.
        For I As Integer = 0 To UBound(TTip, 1) - 1

            With Main
                ' Each entry's Name is compared with upper-case literal strings, one per control.
                ' A name with no matching Case falls through and changes nothing. If two entries
                ' carry the same name, the later index is applied last, so its Tip is the one that
                ' stays.
                Select Case TTip(I).Name

                    ' The toolbar items from here down mirror, in the same order, the items given
                    ' default text in the first pass. Keeping the two lists in step means any
                    ' control given a default can also be overridden.
                    Case "TBDIEATTACHPAD" : .TbDieAttachPad.ToolTipText = TTip(I).Tip
                    Case "TBDIEONLY" : .TbDieOnly.ToolTipText = TTip(I).Tip
                    Case "TBDIEORIGINCENTER" : .TbDieOriginCenter.ToolTipText = TTip(I).Tip
                    Case "TBFILLPADS" : .TbFillPads.ToolTipText = TTip(I).Tip
                    Case "TBPADTEXT" : .TbPadText.ToolTipText = TTip(I).Tip
                    Case "TBTOOLTIPS" : .TbToolTips.ToolTipText = TTip(I).Tip
                    Case "TBWIRES" : .TbWires.ToolTipText = TTip(I).Tip
                    Case "TBMOUSEWHEEL" : .TbMouseWheel.ToolTipText = TTip(I).Tip
                    Case "TBSOUND" : .TbSound.ToolTipText = TTip(I).Tip
                    Case "TBESCAPE" : .TbEscape.ToolTipText = TTip(I).Tip

                    Case "MTBNEW" : .MTbNew.ToolTipText = TTip(I).Tip
                    Case "MTBOPEN" : .MTbOpen.ToolTipText = TTip(I).Tip
                    Case "MTBPRINT" : .MTbPrint.ToolTipText = TTip(I).Tip
                    Case "MTBRULER" : .MTbRuler.ToolTipText = TTip(I).Tip
                    Case "MTBSAVE" : .MTbSave.ToolTipText = TTip(I).Tip
                    Case "MTBCBPPROP" : .MTbCBPProp.ToolTipText = TTip(I).Tip
                    Case "MTBDEFAULTPROP" : .MTbDefaultProp.ToolTipText = TTip(I).Tip
                    Case "MTBDIEPROP" : .MTbDieProp.ToolTipText = TTip(I).Tip
                    Case "MTBTIERPROP" : .MTbTierProp.ToolTipText = TTip(I).Tip
                    Case "MTBFANOUT" : .MTbFanout.ToolTipText = TTip(I).Tip
                    Case "MTBSELECT" : .MTbSelect.ToolTipText = TTip(I).Tip
                    Case "MTBSPLIT" : .MTbSplit.ToolTipText = TTip(I).Tip
                    Case "MTBSTITCH" : .MTbStitch.ToolTipText = TTip(I).Tip
                    Case "MTBDIEATTACH" : .MTbDieAttach.ToolTipText = TTip(I).Tip
                    Case "MTBTIERASSIGNMENT" : .MTbTierAssignment.ToolTipText = TTip(I).Tip
                    Case "MTBRUN" : .MTbRun.ToolTipText = TTip(I).Tip
                    Case "MTBPAUSE" : .MTbPause.ToolTipText = TTip(I).Tip
                    Case "MTBSTEP" : .MTbStep.ToolTipText = TTip(I).Tip
                    Case "MTBSTOP" : .MTbStop.ToolTipText = TTip(I).Tip
                    Case "TBMOVE" : .TbMove.ToolTipText = TTip(I).Tip
                    Case "TBMOVE2TIER" : .TbMove2Tier.ToolTipText = TTip(I).Tip
                    Case "TBDIE2EXCEL" : .TbDie2Excel.ToolTipText = TTip(I).Tip
                    Case "TBTIER1" : .TbTier1.ToolTipText = TTip(I).Tip
                    Case "TBTIER2" : .TbTier2.ToolTipText = TTip(I).Tip
                    Case "TBTIER3" : .TbTier3.ToolTipText = TTip(I).Tip
                    Case "TBTIER4" : .TbTier4.ToolTipText = TTip(I).Tip
                    Case "TBALL" : .TbAll.ToolTipText = TTip(I).Tip
                    Case "TBSELECTED" : .TbSelected.ToolTipText = TTip(I).Tip
                    Case "TBDELETE" : .TbDelete.ToolTipText = TTip(I).Tip

                    ' These Cases route text through SetToolTip on the form's ToolTip component,
                    ' matching how the first pass handled these non-toolbar controls. Assigning a
                    ' ToolTipText property would not work for them.
                    Case "NAVZIN" : .TTip.SetToolTip(.NavZin, TTip(I).Tip)
                    Case "NAVZOUT" : .TTip.SetToolTip(.NavZout, TTip(I).Tip)
                    Case "NAVZALL" : .TTip.SetToolTip(.NavZall, TTip(I).Tip)
                    Case "NAVUP" : .TTip.SetToolTip(.NavUp, TTip(I).Tip)
                    Case "NAVRIGHT" : .TTip.SetToolTip(.NavRight, TTip(I).Tip)
                    Case "NAVDOWN" : .TTip.SetToolTip(.NavDown, TTip(I).Tip)
                    Case "NAVLEFT" : .TTip.SetToolTip(.NavLeft, TTip(I).Tip)
                    Case "NAVWINDOW" : .TTip.SetToolTip(.NavWindow, TTip(I).Tip)
                    Case "NAVPAN" : .TTip.SetToolTip(.NavPan, TTip(I).Tip)
                    Case "WORLD" : .TTip.SetToolTip(.World, TTip(I).Tip)
                    Case "CMD" : .TTip.SetToolTip(.Cmd, TTip(I).Tip)
                    ' This is the last control the second pass can override. Adding a new control
                    ' with a loadable tip needs a default line in the first pass and a Case here.
                    Case "LOG" : .TTip.SetToolTip(.Log, TTip(I).Tip)


                End Select 'TTip(I).Name
            End With 'Main

        Next 'I

    End Sub 'LoadMainToolTips() 


#End Region

End Module 'Functions
