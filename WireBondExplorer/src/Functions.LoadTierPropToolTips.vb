Option Explicit On

Imports LIQTech.UI

Partial Module Functions

	''' <summary>
	'''  Sets or clears the ToolTips of the Tier Properties dialog
	''' </summary>
	Public Sub LoadTierPropToolTips()

		' Defaults are written first and the custom list second, so a custom text always replaces
		' the default for the same control.
		Dim i As Integer

		'Check For ToolTips
		If Project.Options.DDToolTips Then
			' Each control gets its tier number in the text so that the four tiers' matching
			' controls can be told apart. Changing a default here does not change a control that
			' also has a custom entry, because that entry is applied afterwards.
			With TierProp
				' Each SetToolTip call binds one caption to one control on the dialog's TTip
				' component, and a later call for the same control replaces it. Running this
				' method again therefore rewrites all 92 captions, 22 per-tier groups of four plus
				' four shared controls, rather than adding to them.
				.TTip.SetToolTip(.T1Enabled, "Tier 1 Enabled")
				.TTip.SetToolTip(.T2Enabled, "Tier 2 Enabled")
				.TTip.SetToolTip(.T3Enabled, "Tier 3 Enabled")
				.TTip.SetToolTip(.T4Enabled, "Tier 4 Enabled")

				' A new per-tier control needs three edits to behave like its neighbours: a
				' default text in this branch, a blank in the disabled branch and, if it should be
				' customisable, a TIERPROP key in the loop below.
				.TTip.SetToolTip(.T1Distance, "Tier 1 Distance from Die Edge")
				.TTip.SetToolTip(.T2Distance, "Tier 2 Distance from Die Edge")
				.TTip.SetToolTip(.T3Distance, "Tier 3 Distance from Die Edge")
				.TTip.SetToolTip(.T4Distance, "Tier 4 Distance from Die Edge")

				' The Guide and Ring texts describe the two alternative values of one tier style.
				' Flat and Arc, Ortho and Angle, and FlatCap and RoundCap below follow the same
				' pairing for shape, pad orientation and SBP shape, so the two texts of a pair are
				' best edited together.
				.TTip.SetToolTip(.T1Guide, "Tier 1 Style is Guide")
				.TTip.SetToolTip(.T2Guide, "Tier 2 Style is Guide")
				.TTip.SetToolTip(.T3Guide, "Tier 3 Style is Guide")
				.TTip.SetToolTip(.T4Guide, "Tier 4 Style is Guide")

				.TTip.SetToolTip(.T1Ring, "Tier 1 Style is Ring")
				.TTip.SetToolTip(.T2Ring, "Tier 2 Style is Ring")
				.TTip.SetToolTip(.T3Ring, "Tier 3 Style is Ring")
				.TTip.SetToolTip(.T4Ring, "Tier 4 Style is Ring")

				.TTip.SetToolTip(.T1Flat, "Tier 1 Shape is Flat")
				.TTip.SetToolTip(.T2Flat, "Tier 2 Shape is Flat")
				.TTip.SetToolTip(.T3Flat, "Tier 3 Shape is Flat")
				.TTip.SetToolTip(.T4Flat, "Tier 4 Shape is Flat")

				.TTip.SetToolTip(.T1Arc, "Tier 1 Shape is Arc With Applied Bulge")
				.TTip.SetToolTip(.T2Arc, "Tier 2 Shape is Arc With Applied Bulge")
				.TTip.SetToolTip(.T3Arc, "Tier 3 Shape is Arc With Applied Bulge")
				.TTip.SetToolTip(.T4Arc, "Tier 4 Shape is Arc With Applied Bulge")

				' The bulge text ties this field to the Arc shape, as the Arc texts above do from
				' the other side, so the two groups' wording should stay in step.
				.TTip.SetToolTip(.T1Bulge, "Tier 1 Buldge For Shape Arc")
				.TTip.SetToolTip(.T2Bulge, "Tier 2 Buldge For Shape Arc")
				.TTip.SetToolTip(.T3Bulge, "Tier 3 Buldge For Shape Arc")
				.TTip.SetToolTip(.T4Bulge, "Tier 4 Buldge For Shape Arc")

				' Power, Ground and Signal form a three-way choice of tier type, each naming a
				' colour in brackets. Editing that colour changes only the tip text, because this
				' method sets nothing on the controls except their captions.
				.TTip.SetToolTip(.T1Power, "Tier 1 Type is Power (Red)")
				.TTip.SetToolTip(.T2Power, "Tier 2 Type is Power (Red)")
				.TTip.SetToolTip(.T3Power, "Tier 3 Type is Power (Red)")
				.TTip.SetToolTip(.T4Power, "Tier 4 Type is Power (Red)")

				.TTip.SetToolTip(.T1Ground, "Tier 1 Type is Ground (Green)")
				.TTip.SetToolTip(.T2Ground, "Tier 2 Type is Ground (Green)")
				.TTip.SetToolTip(.T3Ground, "Tier 3 Type is Ground (Green)")
				.TTip.SetToolTip(.T4Ground, "Tier 4 Type is Ground (Green)")

				.TTip.SetToolTip(.T1Signal, "Tier 1 Type is Signal (Blue)")
				.TTip.SetToolTip(.T2Signal, "Tier 2 Type is Signal (Blue)")
				.TTip.SetToolTip(.T3Signal, "Tier 3 Type is Signal (Blue)")
				.TTip.SetToolTip(.T4Signal, "Tier 4 Type is Signal (Blue)")

				.TTip.SetToolTip(.T1Ortho, "Tier 1 Pad Orientation is Ortho")
				.TTip.SetToolTip(.T2Ortho, "Tier 2 Pad Orientation is Ortho")
				.TTip.SetToolTip(.T3Ortho, "Tier 3 Pad Orientation is Ortho")
				.TTip.SetToolTip(.T4Ortho, "Tier 4 Pad Orientation is Ortho")

				.TTip.SetToolTip(.T1Angle, "Tier 1 Pad Orientation is Angled")
				.TTip.SetToolTip(.T2Angle, "Tier 2 Pad Orientation is Angled")
				.TTip.SetToolTip(.T3Angle, "Tier 3 Pad Orientation is Angled")
				.TTip.SetToolTip(.T4Angle, "Tier 4 Pad Orientation is Angled")

				.TTip.SetToolTip(.T1FlatCap, "Tier 1 SBP Shape  is Rectangle")
				.TTip.SetToolTip(.T2FlatCap, "Tier 2 SBP Shape  is Rectangle")
				.TTip.SetToolTip(.T3FlatCap, "Tier 3 SBP Shape  is Rectangle")
				.TTip.SetToolTip(.T4FlatCap, "Tier 4 SBP Shape  is Rectangle")

				.TTip.SetToolTip(.T1RoundCap, "Tier 1 SBP Shape  is Oval")
				.TTip.SetToolTip(.T2RoundCap, "Tier 2 SBP Shape  is Oval")
				.TTip.SetToolTip(.T3RoundCap, "Tier 3 SBP Shape  is Oval")
				.TTip.SetToolTip(.T4RoundCap, "Tier 4 SBP Shape  is Oval")

				' Width and Height are the SBP size fields, separate from the wire width (WW)
				' fields further down. Their custom keys end in WIDTH and HEIGHT, not WW.
				.TTip.SetToolTip(.T1Width, "Tier 1 SBP Width")
				.TTip.SetToolTip(.T2Width, "Tier 2 SBP Width")
				.TTip.SetToolTip(.T3Width, "Tier 3 SBP Width")
				.TTip.SetToolTip(.T4Width, "Tier 4 SBP Width")

				.TTip.SetToolTip(.T1Height, "Tier 1 SBP Height")
				.TTip.SetToolTip(.T2Height, "Tier 2 SBP Height")
				.TTip.SetToolTip(.T3Height, "Tier 3 SBP Height")
				.TTip.SetToolTip(.T4Height, "Tier 4 SBP Height")

				' The WW texts name no unit, because the WWMils2Microns checkbox set at the end
				' switches the displayed wire width units between mils and microns.
				.TTip.SetToolTip(.T1WW, "Tier 1 Wire Width")
				.TTip.SetToolTip(.T2WW, "Tier 2 Wire Width")
				.TTip.SetToolTip(.T3WW, "Tier 3 Wire Width")
				.TTip.SetToolTip(.T4WW, "Tier 4 Wire Width")

				' The three fanout rule groups add 12 controls across the four tiers, and each of
				' them has its own custom key in the loop below.
				.TTip.SetToolTip(.T1W2W, "Tier 1 Wire to Wire Fanout Rule")
				.TTip.SetToolTip(.T2W2W, "Tier 2 Wire to Wire Fanout Rule")
				.TTip.SetToolTip(.T3W2W, "Tier 3 Wire to Wire Fanout Rule")
				.TTip.SetToolTip(.T4W2W, "Tier 4 Wire to Wire Fanout Rule")

				.TTip.SetToolTip(.T1W2P, "Tier 1 Wire to Pad Fanout Rule")
				.TTip.SetToolTip(.T2W2P, "Tier 2 Wire to Pad Fanout Rule")
				.TTip.SetToolTip(.T3W2P, "Tier 3 Wire to Pad Fanout Rule")
				.TTip.SetToolTip(.T4W2P, "Tier 4 Wire to Pad Fanout Rule")

				.TTip.SetToolTip(.T1P2P, "Tier 1 Pad to Pad Fanout Rule")
				.TTip.SetToolTip(.T2P2P, "Tier 2 Pad to Pad Fanout Rule")
				.TTip.SetToolTip(.T3P2P, "Tier 3 Pad to Pad Fanout Rule")
				.TTip.SetToolTip(.T4P2P, "Tier 4 Pad to Pad Fanout Rule")

				' MaxLength and MaxAngle are the last per-tier groups. After them only the four
				' controls shared by every tier remain.
				.TTip.SetToolTip(.T1MaxLength, "Tier 1 Post Fanout DRC Check or Bond Wire Length")
				.TTip.SetToolTip(.T2MaxLength, "Tier 2 Post Fanout DRC Check or Bond Wire Length")
				.TTip.SetToolTip(.T3MaxLength, "Tier 3 Post Fanout DRC Check or Bond Wire Length")
				.TTip.SetToolTip(.T4MaxLength, "Tier 4 Post Fanout DRC Check or Bond Wire Length")

				.TTip.SetToolTip(.T1MaxAngle, "Tier 1 Post Fanout DRC Check or Bond Wire Angle")
				.TTip.SetToolTip(.T2MaxAngle, "Tier 2 Post Fanout DRC Check or Bond Wire Angle")
				.TTip.SetToolTip(.T3MaxAngle, "Tier 3 Post Fanout DRC Check or Bond Wire Angle")
				.TTip.SetToolTip(.T4MaxAngle, "Tier 4 Post Fanout DRC Check or Bond Wire Angle")

				' The three buttons and the units checkbox are shared by all four tiers, so their
				' texts carry no tier number.
				.TTip.SetToolTip(.Apply_Button, "Apply Changes to the Design")
				.TTip.SetToolTip(.OK_Button, "Apply Changes to the Design and Close the Tool")
				.TTip.SetToolTip(.Cancel_Button, "Cancel Current Operation and Close the Tool")
				' This checkbox is also given a blank tip in the disabled branch when tips are
				' turned off.
				.TTip.SetToolTip(.WWMils2Microns, "Change the displayed Units for Wire Width in the Dialog box between Mils and Microns")
			End With
		Else
			' An empty caption shows no tip for that control. Any control given a text in the
			' enabled branch needs a blank here as well; otherwise, text from an earlier call
			' stays visible after tips are switched off.
			With TierProp
				' The blanks mirror the enabled branch group for group and in the same order, 92
				' controls in all. Comparing the two lists side by side is the quickest way to
				' check that none was left out.
				.TTip.SetToolTip(.T1Enabled, "")
				.TTip.SetToolTip(.T2Enabled, "")
				.TTip.SetToolTip(.T3Enabled, "")
				.TTip.SetToolTip(.T4Enabled, "")

				.TTip.SetToolTip(.T1Distance, "")
				.TTip.SetToolTip(.T2Distance, "")
				.TTip.SetToolTip(.T3Distance, "")
				.TTip.SetToolTip(.T4Distance, "")

				.TTip.SetToolTip(.T1Guide, "")
				.TTip.SetToolTip(.T2Guide, "")
				.TTip.SetToolTip(.T3Guide, "")
				.TTip.SetToolTip(.T4Guide, "")

				.TTip.SetToolTip(.T1Ring, "")
				.TTip.SetToolTip(.T2Ring, "")
				.TTip.SetToolTip(.T3Ring, "")
				.TTip.SetToolTip(.T4Ring, "")

				.TTip.SetToolTip(.T1Flat, "")
				.TTip.SetToolTip(.T2Flat, "")
				.TTip.SetToolTip(.T3Flat, "")
				.TTip.SetToolTip(.T4Flat, "")

				.TTip.SetToolTip(.T1Arc, "")
				.TTip.SetToolTip(.T2Arc, "")
				.TTip.SetToolTip(.T3Arc, "")
				.TTip.SetToolTip(.T4Arc, "")

				.TTip.SetToolTip(.T1Bulge, "")
				.TTip.SetToolTip(.T2Bulge, "")
				.TTip.SetToolTip(.T3Bulge, "")
				.TTip.SetToolTip(.T4Bulge, "")

				.TTip.SetToolTip(.T1Power, "")
				.TTip.SetToolTip(.T2Power, "")
				.TTip.SetToolTip(.T3Power, "")
				.TTip.SetToolTip(.T4Power, "")

				.TTip.SetToolTip(.T1Ground, "")
				.TTip.SetToolTip(.T2Ground, "")
				.TTip.SetToolTip(.T3Ground, "")
				.TTip.SetToolTip(.T4Ground, "")

				.TTip.SetToolTip(.T1Signal, "")
				.TTip.SetToolTip(.T2Signal, "")
				.TTip.SetToolTip(.T3Signal, "")
				.TTip.SetToolTip(.T4Signal, "")

				.TTip.SetToolTip(.T1Ortho, "")
				.TTip.SetToolTip(.T2Ortho, "")
				.TTip.SetToolTip(.T3Ortho, "")
				.TTip.SetToolTip(.T4Ortho, "")

				.TTip.SetToolTip(.T1Angle, "")
				.TTip.SetToolTip(.T2Angle, "")
				.TTip.SetToolTip(.T3Angle, "")
				.TTip.SetToolTip(.T4Angle, "")

				.TTip.SetToolTip(.T1FlatCap, "")
				.TTip.SetToolTip(.T2FlatCap, "")
				.TTip.SetToolTip(.T3FlatCap, "")
				.TTip.SetToolTip(.T4FlatCap, "")

				.TTip.SetToolTip(.T1RoundCap, "")
				.TTip.SetToolTip(.T2RoundCap, "")
				.TTip.SetToolTip(.T3RoundCap, "")
				.TTip.SetToolTip(.T4RoundCap, "")

				.TTip.SetToolTip(.T1Width, "")
				.TTip.SetToolTip(.T2Width, "")
				.TTip.SetToolTip(.T3Width, "")
				.TTip.SetToolTip(.T4Width, "")

				.TTip.SetToolTip(.T1Height, "")
				.TTip.SetToolTip(.T2Height, "")
				.TTip.SetToolTip(.T3Height, "")
				.TTip.SetToolTip(.T4Height, "")

				.TTip.SetToolTip(.T1WW, "")
				.TTip.SetToolTip(.T2WW, "")
				.TTip.SetToolTip(.T3WW, "")
				.TTip.SetToolTip(.T4WW, "")

				.TTip.SetToolTip(.T1W2W, "")
				.TTip.SetToolTip(.T2W2W, "")
				.TTip.SetToolTip(.T3W2W, "")
				.TTip.SetToolTip(.T4W2W, "")

				.TTip.SetToolTip(.T1W2P, "")
				.TTip.SetToolTip(.T2W2P, "")
				.TTip.SetToolTip(.T3W2P, "")
				.TTip.SetToolTip(.T4W2P, "")

				.TTip.SetToolTip(.T1P2P, "")
				.TTip.SetToolTip(.T2P2P, "")
				.TTip.SetToolTip(.T3P2P, "")
				.TTip.SetToolTip(.T4P2P, "")

				.TTip.SetToolTip(.T1MaxLength, "")
				.TTip.SetToolTip(.T2MaxLength, "")
				.TTip.SetToolTip(.T3MaxLength, "")
				.TTip.SetToolTip(.T4MaxLength, "")

				.TTip.SetToolTip(.T1MaxAngle, "")
				.TTip.SetToolTip(.T2MaxAngle, "")
				.TTip.SetToolTip(.T3MaxAngle, "")
				.TTip.SetToolTip(.T4MaxAngle, "")

				' Because this branch runs on every call with tips off, it also clears custom
				' texts that an earlier call applied to these buttons while tips were on.
				.TTip.SetToolTip(.Apply_Button, "")
				.TTip.SetToolTip(.OK_Button, "")
				.TTip.SetToolTip(.Cancel_Button, "")
				.TTip.SetToolTip(.WWMils2Microns, "")
			End With
		End If

		'Apply the custom ToolTips from the TTip list
		If UBound(TTip) > 0 Then
			' Only slots 0 through UBound(TTip) - 1 are read, and the slot at UBound is never
			' applied. A list whose upper bound is 0 skips the loop entirely, so with one slot no
			' custom tip is set.
			For i = 0 To UBound(TTip) - 1
				' The With block is entered once per slot. Every case inside the loop refers to
				' the same dialog instance.
				With TierProp
					' Custom tips are applied only while tips are enabled. When tips are off, the
					' list is still walked but nothing is set, so the blanks set above stay in
					' place.
					If Project.Options.DDToolTips Then
						' Bare TTip(i) is the module's custom tip list, while .TTip inside the
						' With block is the dialog's ToolTip component. Renaming either one
						' changes which member these lines resolve to.
						Select Case TTip(i).Name
							' Each key is TIERPROP followed by the control's name in upper case,
							' so T1Enabled is matched by TIERPROPT1ENABLED. When two slots carry
							' the same Name, the higher slot is applied later in the loop, so its
							' Tip is the one shown.
							Case "TIERPROPT1ENABLED" : .TTip.SetToolTip(.T1Enabled, TTip(i).Tip)
							Case "TIERPROPT2ENABLED" : .TTip.SetToolTip(.T2Enabled, TTip(i).Tip)
							Case "TIERPROPT3ENABLED" : .TTip.SetToolTip(.T3Enabled, TTip(i).Tip)
							Case "TIERPROPT4ENABLED" : .TTip.SetToolTip(.T4Enabled, TTip(i).Tip)

							' The Tip is passed on as stored. An entry whose Tip is empty
							' therefore blanks that control even while tips are enabled, replacing
							' the default set above.
							Case "TIERPROPT1DISTANCE" : .TTip.SetToolTip(.T1Distance, TTip(i).Tip)
							Case "TIERPROPT2DISTANCE" : .TTip.SetToolTip(.T2Distance, TTip(i).Tip)
							Case "TIERPROPT3DISTANCE" : .TTip.SetToolTip(.T3Distance, TTip(i).Tip)
							Case "TIERPROPT4DISTANCE" : .TTip.SetToolTip(.T4Distance, TTip(i).Tip)

							Case "TIERPROPT1GUIDE" : .TTip.SetToolTip(.T1Guide, TTip(i).Tip)
							Case "TIERPROPT2GUIDE" : .TTip.SetToolTip(.T2Guide, TTip(i).Tip)
							Case "TIERPROPT3GUIDE" : .TTip.SetToolTip(.T3Guide, TTip(i).Tip)
							Case "TIERPROPT4GUIDE" : .TTip.SetToolTip(.T4Guide, TTip(i).Tip)

							Case "TIERPROPT1RING" : .TTip.SetToolTip(.T1Ring, TTip(i).Tip)
							Case "TIERPROPT2RING" : .TTip.SetToolTip(.T2Ring, TTip(i).Tip)
							Case "TIERPROPT3RING" : .TTip.SetToolTip(.T3Ring, TTip(i).Tip)
							Case "TIERPROPT4RING" : .TTip.SetToolTip(.T4Ring, TTip(i).Tip)

							Case "TIERPROPT1FLAT" : .TTip.SetToolTip(.T1Flat, TTip(i).Tip)
							Case "TIERPROPT2FLAT" : .TTip.SetToolTip(.T2Flat, TTip(i).Tip)
							Case "TIERPROPT3FLAT" : .TTip.SetToolTip(.T3Flat, TTip(i).Tip)
							Case "TIERPROPT4FLAT" : .TTip.SetToolTip(.T4Flat, TTip(i).Tip)

							Case "TIERPROPT1ARC" : .TTip.SetToolTip(.T1Arc, TTip(i).Tip)
							Case "TIERPROPT2ARC" : .TTip.SetToolTip(.T2Arc, TTip(i).Tip)
							Case "TIERPROPT3ARC" : .TTip.SetToolTip(.T3Arc, TTip(i).Tip)
							Case "TIERPROPT4ARC" : .TTip.SetToolTip(.T4Arc, TTip(i).Tip)

							Case "TIERPROPT1BULGE" : .TTip.SetToolTip(.T1Bulge, TTip(i).Tip)
							Case "TIERPROPT2BULGE" : .TTip.SetToolTip(.T2Bulge, TTip(i).Tip)
							Case "TIERPROPT3BULGE" : .TTip.SetToolTip(.T3Bulge, TTip(i).Tip)
							Case "TIERPROPT4BULGE" : .TTip.SetToolTip(.T4Bulge, TTip(i).Tip)

							Case "TIERPROPT1POWER" : .TTip.SetToolTip(.T1Power, TTip(i).Tip)
							Case "TIERPROPT2POWER" : .TTip.SetToolTip(.T2Power, TTip(i).Tip)
							Case "TIERPROPT3POWER" : .TTip.SetToolTip(.T3Power, TTip(i).Tip)
							' T4Power is the only control with two accepted keys. An entry under
							' either name sets its tip, and if both appear, the one in the higher
							' slot wins.
							Case "TIERPROPT4POWER", "TIERPROPT4POWET" : .TTip.SetToolTip(.T4Power, TTip(i).Tip)

							Case "TIERPROPT1GROUND" : .TTip.SetToolTip(.T1Ground, TTip(i).Tip)
							Case "TIERPROPT2GROUND" : .TTip.SetToolTip(.T2Ground, TTip(i).Tip)
							Case "TIERPROPT3GROUND" : .TTip.SetToolTip(.T3Ground, TTip(i).Tip)
							Case "TIERPROPT4GROUND" : .TTip.SetToolTip(.T4Ground, TTip(i).Tip)

							Case "TIERPROPT1SIGNAL" : .TTip.SetToolTip(.T1Signal, TTip(i).Tip)
							Case "TIERPROPT2SIGNAL" : .TTip.SetToolTip(.T2Signal, TTip(i).Tip)
							Case "TIERPROPT3SIGNAL" : .TTip.SetToolTip(.T3Signal, TTip(i).Tip)
							Case "TIERPROPT4SIGNAL" : .TTip.SetToolTip(.T4Signal, TTip(i).Tip)

							Case "TIERPROPT1ORTHO" : .TTip.SetToolTip(.T1Ortho, TTip(i).Tip)
							Case "TIERPROPT2ORTHO" : .TTip.SetToolTip(.T2Ortho, TTip(i).Tip)
							Case "TIERPROPT3ORTHO" : .TTip.SetToolTip(.T3Ortho, TTip(i).Tip)
							Case "TIERPROPT4ORTHO" : .TTip.SetToolTip(.T4Ortho, TTip(i).Tip)

							Case "TIERPROPT1ANGLE" : .TTip.SetToolTip(.T1Angle, TTip(i).Tip)
							Case "TIERPROPT2ANGLE" : .TTip.SetToolTip(.T2Angle, TTip(i).Tip)
							Case "TIERPROPT3ANGLE" : .TTip.SetToolTip(.T3Angle, TTip(i).Tip)
							Case "TIERPROPT4ANGLE" : .TTip.SetToolTip(.T4Angle, TTip(i).Tip)

							Case "TIERPROPT1FLATCAP" : .TTip.SetToolTip(.T1FlatCap, TTip(i).Tip)
							Case "TIERPROPT2FLATCAP" : .TTip.SetToolTip(.T2FlatCap, TTip(i).Tip)
							Case "TIERPROPT3FLATCAP" : .TTip.SetToolTip(.T3FlatCap, TTip(i).Tip)
							Case "TIERPROPT4FLATCAP" : .TTip.SetToolTip(.T4FlatCap, TTip(i).Tip)

							Case "TIERPROPT1ROUNDCAP" : .TTip.SetToolTip(.T1RoundCap, TTip(i).Tip)
							Case "TIERPROPT2ROUNDCAP" : .TTip.SetToolTip(.T2RoundCap, TTip(i).Tip)
							Case "TIERPROPT3ROUNDCAP" : .TTip.SetToolTip(.T3RoundCap, TTip(i).Tip)
							Case "TIERPROPT4ROUNDCAP" : .TTip.SetToolTip(.T4RoundCap, TTip(i).Tip)

							Case "TIERPROPT1WIDTH" : .TTip.SetToolTip(.T1Width, TTip(i).Tip)
							Case "TIERPROPT2WIDTH" : .TTip.SetToolTip(.T2Width, TTip(i).Tip)
							Case "TIERPROPT3WIDTH" : .TTip.SetToolTip(.T3Width, TTip(i).Tip)
							Case "TIERPROPT4WIDTH" : .TTip.SetToolTip(.T4Width, TTip(i).Tip)

							Case "TIERPROPT1HEIGHT" : .TTip.SetToolTip(.T1Height, TTip(i).Tip)
							Case "TIERPROPT2HEIGHT" : .TTip.SetToolTip(.T2Height, TTip(i).Tip)
							Case "TIERPROPT3HEIGHT" : .TTip.SetToolTip(.T3Height, TTip(i).Tip)
							Case "TIERPROPT4HEIGHT" : .TTip.SetToolTip(.T4Height, TTip(i).Tip)

							' Select Case runs only the first Case that matches. Since every key
							' here differs from every other, the order of these cases does not
							' change which control a Name reaches.
							Case "TIERPROPT1WW" : .TTip.SetToolTip(.T1WW, TTip(i).Tip)
							Case "TIERPROPT2WW" : .TTip.SetToolTip(.T2WW, TTip(i).Tip)
							Case "TIERPROPT3WW" : .TTip.SetToolTip(.T3WW, TTip(i).Tip)
							Case "TIERPROPT4WW" : .TTip.SetToolTip(.T4WW, TTip(i).Tip)

							' Only wire and pad fanout rule keys follow. The MaxLength and
							' MaxAngle controls have no key, so they always show the default texts
							' set in the enabled branch.
							Case "TIERPROPT1W2W" : .TTip.SetToolTip(.T1W2W, TTip(i).Tip)
							Case "TIERPROPT2W2W" : .TTip.SetToolTip(.T2W2W, TTip(i).Tip)
							Case "TIERPROPT3W2W" : .TTip.SetToolTip(.T3W2W, TTip(i).Tip)
							Case "TIERPROPT4W2W" : .TTip.SetToolTip(.T4W2W, TTip(i).Tip)

							Case "TIERPROPT1W2P" : .TTip.SetToolTip(.T1W2P, TTip(i).Tip)
							Case "TIERPROPT2W2P" : .TTip.SetToolTip(.T2W2P, TTip(i).Tip)
							Case "TIERPROPT3W2P" : .TTip.SetToolTip(.T3W2P, TTip(i).Tip)
							Case "TIERPROPT4W2P" : .TTip.SetToolTip(.T4W2P, TTip(i).Tip)

							Case "TIERPROPT1P2P" : .TTip.SetToolTip(.T1P2P, TTip(i).Tip)
							Case "TIERPROPT2P2P" : .TTip.SetToolTip(.T2P2P, TTip(i).Tip)
							Case "TIERPROPT3P2P" : .TTip.SetToolTip(.T3P2P, TTip(i).Tip)
							Case "TIERPROPT4P2P" : .TTip.SetToolTip(.T4P2P, TTip(i).Tip)

							' The Apply, OK and Cancel keys drop the tier number and keep the
							' TIERPROP prefix.
							Case "TIERPROPAPPLY" : .TTip.SetToolTip(.Apply_Button, TTip(i).Tip)
							Case "TIERPROPOK" : .TTip.SetToolTip(.OK_Button, TTip(i).Tip)
							' The Select has no Case Else, so a Name that matches none of these
							' keys is passed over without error and leaves every control's current
							' text in place.
							Case "TIERPROPCANCEL" : .TTip.SetToolTip(.Cancel_Button, TTip(i).Tip)
							' This key has no TIERPROP prefix, so a list entry for this checkbox
							' must use the bare name.
							Case "WWMILS2MICRONS" : .TTip.SetToolTip(.WWMils2Microns, TTip(i).Tip)
						End Select
					End If
				End With
			Next
		End If

	End Sub


End Module
