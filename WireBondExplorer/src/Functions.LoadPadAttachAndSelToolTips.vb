' Sets the hover text for the controls on the pad properties, attach and selection forms. Each sub
' first writes fixed default tips onto its form's ToolTip component. Then, when the shared array
' TTip has more than one element and Project.Options.DDToolTips is set, it walks that array and
' replaces the tip of any control whose entry name matches one of its keys. The three subs share
' only TTip and the option flag, so they can be called in any order once their forms and the array
' exist.
Partial Module Functions

	''' <summary>
	''' Fills the PadProp form's tooltips: the built-in defaults come first, then any matching table
	''' entries override them.
	''' </summary>
	Public Sub LoadPadPropToolTips()
		Dim I As Integer

		' Inside each With block, .TTip is the form's ToolTip component, while a bare TTip is the
		' module-level array of name and text pairs. The defaults are written unconditionally, so
		' every listed control has a tip even when the option is off or the table is empty.
		With PadProp
			.TTip.SetToolTip(.CBPpad, "CBP Pad Number")
			.TTip.SetToolTip(.CBPtype, "CBP Type (Power/Ground/Signal")
			.TTip.SetToolTip(.CBPx, "CBP X Coordinate")
			.TTip.SetToolTip(.CBPy, "CBP Y Coordinate")
			.TTip.SetToolTip(.CBPheight, "CBP Height")
			.TTip.SetToolTip(.CBPwidth, "CBP Width")
			.TTip.SetToolTip(.CBPedge, "CBP Edge Assignment")
			.TTip.SetToolTip(.CBPnet, "CBP Net Assignment")
			.TTip.SetToolTip(.SBPpin, "SBP Package Pin Number")
			.TTip.SetToolTip(.SBPtier, "SBP Tier Assignment")
			.TTip.SetToolTip(.SBPx, "SBP X Coordinate")
			.TTip.SetToolTip(.SBPy, "SBP Y Coordinate")
			.TTip.SetToolTip(.SBPheight, "SBP Height (Set by the Tier Properties)")
			.TTip.SetToolTip(.SBPwidth, "SBP Width (Set by the Tier Properties)")
			.TTip.SetToolTip(.SBPedge, "SBP Edge Assignment")
			.TTip.SetToolTip(.SBProt, "SBP Rotation Relative to the Edge")
			.TTip.SetToolTip(.CBPoffx, "CBP Attach Point X Offset")
			.TTip.SetToolTip(.CBPoffy, "CBP Attach Point Y Offset")
			.TTip.SetToolTip(.SBPoffx, "SBP Attach Point X Offset")
			.TTip.SetToolTip(.SBPoffy, "SBP Attach Point Y Offset")
			.TTip.SetToolTip(.WireLength, "Bond Wire Length")
			.TTip.SetToolTip(.WireWidth, "Bond Wire Width (Set by the Tier Properties)")
			.TTip.SetToolTip(.WireAngle, "Bond Wire Angle Relative to the Edge")
			.TTip.SetToolTip(.ApplyBton, "Apply Changes to the Design")
			.TTip.SetToolTip(.OKBton, "Apply Changes to the Design and Close the Tool")
			.TTip.SetToolTip(.CancelBton, "Cancel Current Operation and Close the Tool")
		End With

		' UBound(TTip) > 0 needs at least two elements; an array whose upper bound is 0 applies no
		' overrides.
		If UBound(TTip) > 0 Then
			' Indices run from 0 to UBound - 1, so the element at the top index is never read.
			' With an upper bound of 3, for example, elements 0, 1 and 2 are checked.
			For I = 0 To UBound(TTip) - 1
				With PadProp
					' The option flag is tested on every pass. Turning it off leaves the defaults
					' above in place.
					If Project.Options.DDToolTips Then
						' There is no Case Else, so a name meant for another form is skipped. This
						' is what lets one table serve all three forms. If a name appears more
						' than once, SetToolTip replaces the text each time, so the last matching
						' entry in the scanned range wins.
						Select Case TTip(I).Name
							Case "PADPROPCBPPAD" : .TTip.SetToolTip(.CBPpad, TTip(I).Tip)
							Case "PADPROPCBPTYPE" : .TTip.SetToolTip(.CBPtype, TTip(I).Tip)
							Case "PADPROPCBPX" : .TTip.SetToolTip(.CBPx, TTip(I).Tip)
							Case "PADPROPCBPY" : .TTip.SetToolTip(.CBPy, TTip(I).Tip)
							Case "PADPROPCBPHEIGHT" : .TTip.SetToolTip(.CBPheight, TTip(I).Tip)
							Case "PADPROPCBPWIDTH" : .TTip.SetToolTip(.CBPwidth, TTip(I).Tip)
							Case "PADPROPCBPEDGE" : .TTip.SetToolTip(.CBPedge, TTip(I).Tip)
							Case "PADPROPCBPNET" : .TTip.SetToolTip(.CBPnet, TTip(I).Tip)
							Case "PADPROPSBPPIN" : .TTip.SetToolTip(.SBPpin, TTip(I).Tip)
							Case "PADPROPSBPTIER" : .TTip.SetToolTip(.SBPtier, TTip(I).Tip)
							Case "PADPROPSBPX" : .TTip.SetToolTip(.SBPx, TTip(I).Tip)
							Case "PADPROPSBPY" : .TTip.SetToolTip(.SBPy, TTip(I).Tip)
							Case "PADPROPSBPHEIGHT" : .TTip.SetToolTip(.SBPheight, TTip(I).Tip)
							Case "PADPROPSBPWIDTH" : .TTip.SetToolTip(.SBPwidth, TTip(I).Tip)
							Case "PADPROPSBPEDGE" : .TTip.SetToolTip(.SBPedge, TTip(I).Tip)
							Case "PADPROPSBPROT" : .TTip.SetToolTip(.SBProt, TTip(I).Tip)
							Case "PADPROPCBPOFFX" : .TTip.SetToolTip(.CBPoffx, TTip(I).Tip)
							Case "PADPROPCBPOFFY" : .TTip.SetToolTip(.CBPoffy, TTip(I).Tip)
							Case "PADPROPSBPOFFX" : .TTip.SetToolTip(.SBPoffx, TTip(I).Tip)
							Case "PADPROPSBPOFFY" : .TTip.SetToolTip(.SBPoffy, TTip(I).Tip)
							Case "PADPROPWIRELENGTH" : .TTip.SetToolTip(.WireLength, TTip(I).Tip)
							Case "PADPROPWIREWIDTH" : .TTip.SetToolTip(.WireWidth, TTip(I).Tip)
							Case "PADPROPWIREANGLE" : .TTip.SetToolTip(.WireAngle, TTip(I).Tip)
							Case "PADPROPAPPLY" : .TTip.SetToolTip(.ApplyBton, TTip(I).Tip)
							Case "PADPROPOK" : .TTip.SetToolTip(.OKBton, TTip(I).Tip)
							Case "PADPROPCANCEL" : .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
						End Select
					End If
				End With
			Next I
		End If

	End Sub
	''' <summary>
	''' Does the same two passes for the Attach form, using keys without a common form prefix.
	''' </summary>
	Public Sub LoadAttachToolTips()
		Dim I As Integer

		With Attach
			.TTip.SetToolTip(.DieAttachStyleSolid, "Die Attach Pad is Solid")
			.TTip.SetToolTip(.DieAttachStyleHatch, "Die Attach Pad is Hatch Pattern")
			.TTip.SetToolTip(.DieAttachStyleNone, "No Die Attach Pad Used")
			.TTip.SetToolTip(.InnerRingAttachCorner, "Attach to Inner Ring at Corners")
			.TTip.SetToolTip(.InnerRingAttachSide, "Attach to Inner Ring at Sides")
			.TTip.SetToolTip(.InnerRingAttachBoth, "Attach to Inner Ring at Both Corners and Sides")
			.TTip.SetToolTip(.InnerRingAttachNone, "No Inner Ring Attachment")
			.TTip.SetToolTip(.OrthoAttachPoint, "Attach to Inner Ring Orthogonal")
			.TTip.SetToolTip(.AngleAttachPoint, "Attach to Inner Ring Radial")
			.TTip.SetToolTip(.StyleRows, "Hatch Pattern Row Count")
			.TTip.SetToolTip(.StyleColumns, "Hatch Pattern Column Count")
			.TTip.SetToolTip(.StyleWidth, "Inner Ring Attach Width")
			.TTip.SetToolTip(.DieAttachMargin, "Die Attach Pad Margin")
			.TTip.SetToolTip(.InnerRingAttachWidth, "Inner Ring Attach Width")
			.TTip.SetToolTip(.InnerRingAttachCount, "Inner Ring Attach Count")
			.TTip.SetToolTip(.ApplyBton, "Apply Attach Parameters to the Design")
			.TTip.SetToolTip(.OKBton, "Apply Attach Parameters to the Design and Closes the Tool")
			.TTip.SetToolTip(.CancelBton, "Cancel Current Operation and Closes the Tool")
		End With

		' This uses the same bounds rule as the pad properties pass: at least two elements are
		' needed, and the last one is not scanned.
		If UBound(TTip) > 0 Then
			For I = 0 To UBound(TTip) - 1
				With Attach
					If Project.Options.DDToolTips Then
						' Keys are compared exactly as written here, so table names must use these
						' spellings. For example, the margin control answers only to
						' DIEATTACHMATGIN.
						Select Case TTip(I).Name
							Case "DIEATTACHSTYLESOLID" : .TTip.SetToolTip(.DieAttachStyleSolid, TTip(I).Tip)
							Case "DIEATTACHSTYLEHATCH" : .TTip.SetToolTip(.DieAttachStyleHatch, TTip(I).Tip)
							Case "DIEATTACHSTYLENONE" : .TTip.SetToolTip(.DieAttachStyleNone, TTip(I).Tip)
							Case "INNERRINGATTACHCORNER" : .TTip.SetToolTip(.InnerRingAttachCorner, TTip(I).Tip)
							Case "INNERRINGATTACHSIDE" : .TTip.SetToolTip(.InnerRingAttachSide, TTip(I).Tip)
							Case "INNERRINGATTACHBOTH" : .TTip.SetToolTip(.InnerRingAttachBoth, TTip(I).Tip)
							Case "INNERRINGATTACHNONE" : .TTip.SetToolTip(.InnerRingAttachNone, TTip(I).Tip)
							Case "ORTHOATTACHPOINT" : .TTip.SetToolTip(.OrthoAttachPoint, TTip(I).Tip)
							Case "ANGLEATTACHPOINT" : .TTip.SetToolTip(.AngleAttachPoint, TTip(I).Tip)
							' These three keys carry a DIEATTACH prefix that the control names
							' StyleRows, StyleColumns and StyleWidth lack, so renaming a control
							' does not change its key.
							Case "DIEATTACHSTYLEROWS" : .TTip.SetToolTip(.StyleRows, TTip(I).Tip)
							Case "DIEATTACHSTYLECOLUMNS" : .TTip.SetToolTip(.StyleColumns, TTip(I).Tip)
							Case "DIEATTACHSTYLEWIDTH" : .TTip.SetToolTip(.StyleWidth, TTip(I).Tip)
							Case "DIEATTACHMATGIN" : .TTip.SetToolTip(.DieAttachMargin, TTip(I).Tip)
							Case "INNERRINGATTACHWIDTH" : .TTip.SetToolTip(.InnerRingAttachWidth, TTip(I).Tip)
							Case "INNERRINGATTACHCOUNT" : .TTip.SetToolTip(.InnerRingAttachCount, TTip(I).Tip)
							Case "ATTACHAPPLY" : .TTip.SetToolTip(.ApplyBton, TTip(I).Tip)
							' The OK and Cancel buttons each accept two alternative key spellings.
							' Whichever of them appears later in the table sets the final text.
							Case "ATTACHOK", "ATTACKOK" : .TTip.SetToolTip(.OKBton, TTip(I).Tip)
							Case "ATTACHCANCEL", "ATTACKCANCEL" : .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
						End Select
					End If
				End With
			Next I
		End If

	End Sub
	''' <summary>
	''' Does the same two passes for the Sel form, whose keys are the control names in upper case
	''' behind a SEL prefix.
	''' </summary>
	Public Sub LoadSelToolTips()
		Dim I As Integer

		' These defaults cover tier and edge filters, net, pad-kind selection and the action
		' buttons. The Apply and OK defaults reuse the attach wording.
		With Sel
			.TTip.SetToolTip(.SelT1, "Select Pads on Tier 1")
			.TTip.SetToolTip(.SelT2, "Select Pads on Tier 2")
			.TTip.SetToolTip(.SelT3, "Select Pads on Tier 3")
			.TTip.SetToolTip(.SelT4, "Select Pads on Tier 4")
			.TTip.SetToolTip(.SelL, "Select Pads on Left Edge")
			.TTip.SetToolTip(.SelB, "Select Pads on Bottom Edge")
			.TTip.SetToolTip(.SelR, "Select Pads on Right Edge")
			.TTip.SetToolTip(.SelT, "Select Pads on Top Edge")
			.TTip.SetToolTip(.SelNet, "Select Pads by Net Name")
			.TTip.SetToolTip(.SelCBP, "Select CBPs")
			.TTip.SetToolTip(.SelSBP, "Select SBPs")
			.TTip.SetToolTip(.ClearBton, "Clear All Selected Pads")
			.TTip.SetToolTip(.ApplyBton, "Apply Attach Parameters to the Design")
			.TTip.SetToolTip(.OKBton, "Apply Attach Parameters to the Design and Closes the Tool")
			.TTip.SetToolTip(.CancelBton, "Cancel Current Operation and Closes the Tool")
		End With

		' An empty table, or one with a single element, leaves only the defaults above.
		If UBound(TTip) > 0 Then
			For I = 0 To UBound(TTip) - 1
				With Sel
					If Project.Options.DDToolTips Then
						Select Case TTip(I).Name
							Case "SELSELT1" : .TTip.SetToolTip(.SelT1, TTip(I).Tip)
							Case "SELSELT2" : .TTip.SetToolTip(.SelT2, TTip(I).Tip)
							Case "SELSELT3" : .TTip.SetToolTip(.SelT3, TTip(I).Tip)
							Case "SELSELT4" : .TTip.SetToolTip(.SelT4, TTip(I).Tip)
							Case "SELSELL" : .TTip.SetToolTip(.SelL, TTip(I).Tip)
							Case "SELSELB" : .TTip.SetToolTip(.SelB, TTip(I).Tip)
							Case "SELSELR" : .TTip.SetToolTip(.SelR, TTip(I).Tip)
							' SELSELT (the top edge) differs from SELSELT1 to SELSELT4 (the
							' tiers). Each Case needs the exact whole string, so these keys do not
							' collide.
							Case "SELSELT" : .TTip.SetToolTip(.SelT, TTip(I).Tip)
							Case "SELSELNET" : .TTip.SetToolTip(.SelNet, TTip(I).Tip)
							Case "SELSELCBP" : .TTip.SetToolTip(.SelCBP, TTip(I).Tip)
							Case "SELSELSBP" : .TTip.SetToolTip(.SelSBP, TTip(I).Tip)
							Case "SELCLEAR" : .TTip.SetToolTip(.ClearBton, TTip(I).Tip)
							Case "SELAPPLY" : .TTip.SetToolTip(.ApplyBton, TTip(I).Tip)
							Case "SELOK" : .TTip.SetToolTip(.OKBton, TTip(I).Tip)
							' Adding a control to any of these forms needs both a default line in
							' the With block and a Case here; otherwise it has no default text or
							' cannot be overridden from the table.
							Case "SELCANCEL" : .TTip.SetToolTip(.CancelBton, TTip(I).Tip)
						End Select
					End If
				End With
			Next I
		End If

	End Sub

End Module
