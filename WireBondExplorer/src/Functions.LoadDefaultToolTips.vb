Option Explicit On


Imports LIQViewer.CORE
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Diagnostics
Imports System.IO

Partial Module Functions

    ''' <summary>
    ''' Gives every control on the Defaults dialog a hover text. Built-in texts are set for all
    ''' controls first. Then, only when Project.Options.DDToolTips is on, entries from the TTip help
    ''' table overwrite them by key. SetToolTip replaces any text already attached to a control, so
    ''' calling this again resets every control to its built-in text before the table is reapplied.
    ''' </summary>
    Public Sub LoadDefaultToolTips()

        ' Inside this block and the one below, .TTip is the dialog's ToolTip component, while a
        ' bare TTip is the help table array. The two share a name, so the leading dot decides
        ' which one is meant.
        With Defaults

            ' These calls must run before the override pass. A control whose key is absent from
            ' the table keeps exactly the text set here, as does every control when help texts are
            ' switched off.
            .TTip.SetToolTip(.ExcelBton, "Browse for Excel Path if Autofind could not locate it")
            ' Each built-in text goes to one control. Every control in this block except the
            ' MaxLength and MaxAngle rows also has a key in the Select Case below, and no key
            ' there targets a control missing from this block. A new control needs a line here and
            ' a Case below to behave the same way.
            .TTip.SetToolTip(.WordBton, "Browse for Word Path if Autofind could not locate it")
            ' The path boxes are matched by keys spelled like their names in upper case, EXCELPATH
            ' and WORDPATH, while the two browse buttons use EXCELBROWSE and WORDBROWSE.
            .TTip.SetToolTip(.ExcelPath, "The Path to Excel")
            .TTip.SetToolTip(.WordPath, "The Path to Word")
            ' The tier controls come in rows of four, T1 to T4, and the number in each control
            ' name matches the Tier number in its text. The table keys for these checkboxes end in
            ' ENABLED, not ACTIVE.
            .TTip.SetToolTip(.T1Active, "Tier 1 Enabled")
            .TTip.SetToolTip(.T2Active, "Tier 2 Enabled")
            .TTip.SetToolTip(.T3Active, "Tier 3 Enabled")
            .TTip.SetToolTip(.T4Active, "Tier 4 Enabled")
            ' The Distance boxes are matched by the TIERPROPTnDISTANCE keys below, n being the
            ' tier number.
            .TTip.SetToolTip(.T1Distance, "Tier 1 Distance from Die Edge")
            .TTip.SetToolTip(.T2Distance, "Tier 2 Distance from Die Edge")
            .TTip.SetToolTip(.T3Distance, "Tier 3 Distance from Die Edge")
            .TTip.SetToolTip(.T4Distance, "Tier 4 Distance from Die Edge")
            ' Guide and Ring describe the two tier styles; each control has its own key, so a help
            ' table can word them separately.
            .TTip.SetToolTip(.T1Guide, "Tier 1 Style is Guide")
            .TTip.SetToolTip(.T2Guide, "Tier 2 Style is Guide")
            .TTip.SetToolTip(.T3Guide, "Tier 3 Style is Guide")
            .TTip.SetToolTip(.T4Guide, "Tier 4 Style is Guide")
            .TTip.SetToolTip(.T1Ring, "Tier 1 Style is Ring")
            .TTip.SetToolTip(.T2Ring, "Tier 2 Style is Ring")
            .TTip.SetToolTip(.T3Ring, "Tier 3 Style is Ring")
            .TTip.SetToolTip(.T4Ring, "Tier 4 Style is Ring")
            ' Flat and Arc describe the two tier shapes and are matched by the TIERPROPTnFLAT and
            ' TIERPROPTnARC keys.
            .TTip.SetToolTip(.T1Flat, "Tier 1 Shape is Flat")
            .TTip.SetToolTip(.T2Flat, "Tier 2 Shape is Flat")
            .TTip.SetToolTip(.T3Flat, "Tier 3 Shape is Flat")
            .TTip.SetToolTip(.T4Flat, "Tier 4 Shape is Flat")
            .TTip.SetToolTip(.T1Arc, "Tier 1 Shape is Arc With Applied Bulge")
            .TTip.SetToolTip(.T2Arc, "Tier 2 Shape is Arc With Applied Bulge")
            .TTip.SetToolTip(.T3Arc, "Tier 3 Shape is Arc With Applied Bulge")
            .TTip.SetToolTip(.T4Arc, "Tier 4 Shape is Arc With Applied Bulge")
            ' The Bulge texts tie that value to the Arc shape above; this sets wording only and
            ' links no controls together.
            .TTip.SetToolTip(.T1Bulge, "Tier 1 Buldge For Shape Arc")
            .TTip.SetToolTip(.T2Bulge, "Tier 2 Buldge For Shape Arc")
            .TTip.SetToolTip(.T3Bulge, "Tier 3 Buldge For Shape Arc")
            .TTip.SetToolTip(.T4Bulge, "Tier 4 Buldge For Shape Arc")
            ' The colour names in brackets are part of the hover text only; nothing in this method
            ' sets a colour.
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
            ' Ortho and Angle are matched by the TIERPROPTnORTHO and TIERPROPTnANGLE keys.
            .TTip.SetToolTip(.T1Ortho, "Tier 1 Pad Orientation is Ortho")
            .TTip.SetToolTip(.T2Ortho, "Tier 2 Pad Orientation is Ortho")
            .TTip.SetToolTip(.T3Ortho, "Tier 3 Pad Orientation is Ortho")
            .TTip.SetToolTip(.T4Ortho, "Tier 4 Pad Orientation is Ortho")
            .TTip.SetToolTip(.T1Angle, "Tier 1 Pad Orientation is Angled")
            .TTip.SetToolTip(.T2Angle, "Tier 2 Pad Orientation is Angled")
            .TTip.SetToolTip(.T3Angle, "Tier 3 Pad Orientation is Angled")
            .TTip.SetToolTip(.T4Angle, "Tier 4 Pad Orientation is Angled")
            ' These controls are described as Rectangle and Oval, but their table keys are
            ' TIERPROPTnFLATCAP and TIERPROPTnROUNDCAP, so search by those names when tracing a
            ' help text back to a control.
            .TTip.SetToolTip(.T1EndCapFlat, "Tier 1 SBP Shape  is Rectangle")
            .TTip.SetToolTip(.T2EndCapFlat, "Tier 2 SBP Shape  is Rectangle")
            .TTip.SetToolTip(.T3EndCapFlat, "Tier 3 SBP Shape  is Rectangle")
            .TTip.SetToolTip(.T4EndCapFlat, "Tier 4 SBP Shape  is Rectangle")
            .TTip.SetToolTip(.T1EndCapRound, "Tier 1 SBP Shape  is Oval")
            .TTip.SetToolTip(.T2EndCapRound, "Tier 2 SBP Shape  is Oval")
            .TTip.SetToolTip(.T3EndCapRound, "Tier 3 SBP Shape  is Oval")
            .TTip.SetToolTip(.T4EndCapRound, "Tier 4 SBP Shape  is Oval")
            ' Width and Height map to the TIERPROPTnWIDTH and TIERPROPTnHEIGHT keys.
            .TTip.SetToolTip(.T1Width, "Tier 1 SBP Width")
            .TTip.SetToolTip(.T2Width, "Tier 2 SBP Width")
            .TTip.SetToolTip(.T3Width, "Tier 3 SBP Width")
            .TTip.SetToolTip(.T4Width, "Tier 4 SBP Width")
            .TTip.SetToolTip(.T1Height, "Tier 1 SBP Height")
            .TTip.SetToolTip(.T2Height, "Tier 2 SBP Height")
            .TTip.SetToolTip(.T3Height, "Tier 3 SBP Height")
            .TTip.SetToolTip(.T4Height, "Tier 4 SBP Height")
            ' WW, W2W, W2P and P2P keep their control suffix in the table key, for example
            ' TIERPROPT2W2P for T2W2P.
            .TTip.SetToolTip(.T1WW, "Tier 1 Wire Width")
            .TTip.SetToolTip(.T2WW, "Tier 2 Wire Width")
            .TTip.SetToolTip(.T3WW, "Tier 3 Wire Width")
            .TTip.SetToolTip(.T4WW, "Tier 4 Wire Width")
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
            ' No key in the Select Case below targets the MaxLength or MaxAngle controls, so these
            ' eight texts are never replaced by the help table, whatever the option switch says.
            .TTip.SetToolTip(.T1MaxLength, "Tier 1 Post Fanout DRC Check or Bond Wire Length")
            .TTip.SetToolTip(.T2MaxLength, "Tier 2 Post Fanout DRC Check or Bond Wire Length")
            .TTip.SetToolTip(.T3MaxLength, "Tier 3 Post Fanout DRC Check or Bond Wire Length")
            .TTip.SetToolTip(.T4MaxLength, "Tier 4 Post Fanout DRC Check or Bond Wire Length")
            .TTip.SetToolTip(.T1MaxAngle, "Tier 1 Post Fanout DRC Check or Bond Wire Angle")
            .TTip.SetToolTip(.T2MaxAngle, "Tier 2 Post Fanout DRC Check or Bond Wire Angle")
            .TTip.SetToolTip(.T3MaxAngle, "Tier 3 Post Fanout DRC Check or Bond Wire Angle")
            .TTip.SetToolTip(.T4MaxAngle, "Tier 4 Post Fanout DRC Check or Bond Wire Angle")
            ' The Opt checkboxes are matched by TB-prefixed keys, such as TBFILLPADS for OptFill
            ' and TBDIEORIGINCENTER for OptDieOrigin.
            .TTip.SetToolTip(.OptFill, "Fill CBP Pads")
            .TTip.SetToolTip(.OptPadText, "Display Pad Text")
            .TTip.SetToolTip(.OptWires, "Display Wires as SBPs")
            .TTip.SetToolTip(.OptAttach, "Display Die Atach Pad")
            .TTip.SetToolTip(.OptDieOrigin, "Die Origin Center")
            .TTip.SetToolTip(.OptToolTips, "Display All Tool Tips")
            .TTip.SetToolTip(.OptDieOnly, "Display Die Only")
            ' The three attach styles use DIEATTACHSTYLE keys ending in SOLID, HATCH and NONE.
            .TTip.SetToolTip(.AttachSolid, "Die Attach Pad is Solid")
            .TTip.SetToolTip(.AttachHatch, "Die Attach Pad is Hatch Pattern")
            .TTip.SetToolTip(.AttachNone, "No Die Attach Pad Used")
            ' The Ring attachment options use INNERRINGATTACH keys, except RingOrtho and
            ' RingRadial, whose keys are ORTHOATTACHPOINT and ANGLEATTACHPOINT.
            .TTip.SetToolTip(.RingCorner, "Attach to Inner Ring at Corners")
            .TTip.SetToolTip(.RingSide, "Attach to Inner Ring at Sides")
            .TTip.SetToolTip(.RingBoth, "Attach to Inner Ring at Both Corners and Sides")
            .TTip.SetToolTip(.RingNone, "No Inner Ring Attachment")
            .TTip.SetToolTip(.RingOrtho, "Attach to Inner Ring Orthogonal")
            .TTip.SetToolTip(.RingRadial, "Attach to Inner Ring Radial")
            ' AttachRows, AttachColumns and AttachWidth also take DIEATTACHSTYLE keys, ending in
            ' ROWS, COLUMNS and WIDTH.
            .TTip.SetToolTip(.AttachRows, "Hatch Pattern Row Count")
            .TTip.SetToolTip(.AttachColumns, "Hatch Pattern Column Count")
            .TTip.SetToolTip(.AttachWidth, "Inner Ring Attach Width")
            .TTip.SetToolTip(.AttachMargin, "Die Attach Pad Margin")
            ' RingWidth shares its built-in text with AttachWidth above, but the two read separate
            ' keys, DIEATTACHSTYLEWIDTH and INNERRINGATTACHWIDTH, so a help table can give them
            ' different texts.
            .TTip.SetToolTip(.RingWidth, "Inner Ring Attach Width")
            .TTip.SetToolTip(.RingCount, "Inner Ring Attach Count")
            ' The FO controls take FANOUT-prefixed keys that spell the option out, so FOClear is
            ' FANOUTCLEARBEFOREFANOUT.
            .TTip.SetToolTip(.FOClear, "Clear Fanout Before Executing a Fanout")
            ' This is the Center Groups option that the FOPrecision texts below refer to.
            .TTip.SetToolTip(.FOCenter, "Center Groups during the Fanout Process")
            .TTip.SetToolTip(.FOKeepGroups, "Keep Group Assignments from Previous Fanout")
            .TTip.SetToolTip(.FOPushPull, "Push and Pull the SBP Location During the Fanout Process")
            ' FOLeft through FOSelected choose which pads a fanout runs on; their keys end in
            ' LEFTEDGE, BOTTOMEDGE, RIGHTEDGE, TOPEDGE, ALL and SELECTED.
            .TTip.SetToolTip(.FOLeft, "Execute the Fanout on the Left Edge Pads")
            .TTip.SetToolTip(.FOBottom, "Execute the Fanout on the Bottom Edge Pads")
            .TTip.SetToolTip(.FORight, "Execute the Fanout on the Right Edge Pads")
            .TTip.SetToolTip(.FOTop, "Execute the Fanout on the Top Edge Pads")
            .TTip.SetToolTip(.FOAll, "Execute the Fanout on All Pads")
            .TTip.SetToolTip(.FOSelected, "Execute the Fanout on Sekected Pads")
            .TTip.SetToolTip(.FOKeepOrder, "Keep Pad Order from Previous Fanout")
            .TTip.SetToolTip(.FOKeepEdges, "Keep Pad Edge Assignmemt from Previous Fanout")
            ' FOEffort and FOPrecision0 can each be set by either of two keys listed in the Select
            ' Case below.
            .TTip.SetToolTip(.FOEffort, "Execute n Number of Iterations During the Fanout Process")
            .TTip.SetToolTip(.FOOverrun, "Maximum Tier Overrun Allowed Before an Error is Declared")
            ' The control suffix is one less than the number of decimal places, so FOPrecision0
            ' centres to 1 place and FOPrecision2 to 3.
            .TTip.SetToolTip(.FOPrecision0, "If Center Groups is Active then the Precision of the Centering is 1 Decimal Place")
            .TTip.SetToolTip(.FOPrecision1, "If Center Groups is Active then the Precision of the Centering is 2 Decimal Places")
            .TTip.SetToolTip(.FOPrecision2, "If Center Groups is Active then the Precision of the Centering is 3 Decimal Places")
            .TTip.SetToolTip(.FOCKDRC, "Post Fanout DRC Checking will be Done and Errors Reported")
            .TTip.SetToolTip(.FOUntangle, "Untangle overlaping Wire Bonds created during a Stacked Die Fanout")
            ' The six dialog buttons take DEF-prefixed keys, such as DEFREFRESH for RefreshBton
            ' and DEFOK for OKBton.
            .TTip.SetToolTip(.RefreshBton, "Refresh Default Settings")
            .TTip.SetToolTip(.LoadBton, "Load Default Settings from a File")
            .TTip.SetToolTip(.SaveBton, "Save Default Settongs to a File")
            .TTip.SetToolTip(.ApplyBton, "Apply Changes to the Design")
            .TTip.SetToolTip(.OKBton, "Apply Changes to the Design and Close the Tool")
            .TTip.SetToolTip(.CancelBton, "Cancel Current Operation and Close the Tool")
            ' The four unit toggles share one text here, and a single table key below sets all
            ' four at once, so edit them together to keep them matching.
            .TTip.SetToolTip(.WWMils2Microns1, "Change the displayed Units for Wire Width in the Dialog box between Mils and Microns")
            .TTip.SetToolTip(.WWMils2Microns2, "Change the displayed Units for Wire Width in the Dialog box between Mils and Microns")
            .TTip.SetToolTip(.WWMils2Microns3, "Change the displayed Units for Wire Width in the Dialog box between Mils and Microns")
            .TTip.SetToolTip(.WWMils2Microns4, "Change the displayed Units for Wire Width in the Dialog box between Mils and Microns")


        End With


        ' TTip must be dimensioned before this runs, because UBound raises an error on an array
        ' that was never allocated. Only entries 0 through UBound - 1 are read. A table whose
        ' upper bound is 0 applies nothing, and the top slot is never looked at.
        If UBound(TTip) > 0 Then

            ' UBound is evaluated once when the loop starts, so the range stays fixed for the
            ' whole pass; with UBound(TTip) = 5, entries 0 to 4 are applied.
            For t As Integer = 0 To UBound(TTip) - 1

                ' The With block is reopened inside the loop so that .TTip and the control names
                ' refer to the dialog again, while TTip(t) without a dot still reads the table
                ' entry.
                With Defaults

                    ' The switch is tested for each entry. When it is off, the loop still walks
                    ' the table but changes nothing, and the built-in texts stay in place.
                    If Project.Options.DDToolTips Then

                        ' A name must equal one of these keys exactly as spelled. Any other name
                        ' is skipped without notice, and its control keeps the built-in text. If a
                        ' key appears more than once, the later entry wins, because each
                        ' SetToolTip call replaces the previous text.
                        Select Case TTip(t).Name
                            ' Each entry supplies its key in Name and its text in Tip. The Tip
                            ' text is passed on unchanged, so whatever the table holds for an
                            ' entry is what the control shows on hover.
                            Case "EXCELBROWSE" : .TTip.SetToolTip(.ExcelBton, TTip(t).Tip)
                            Case "WORDBROWSE" : .TTip.SetToolTip(.WordBton, TTip(t).Tip)
                            Case "EXCELPATH" : .TTip.SetToolTip(.ExcelPath, TTip(t).Tip)
                            Case "WORDPATH" : .TTip.SetToolTip(.WordPath, TTip(t).Tip)
                            ' Tier keys put the tier number after TIERPROPT, so TIERPROPT3WIDTH
                            ' targets T3Width. Match each key by the string written here, not by
                            ' the pattern.
                            Case "TIERPROPT1ENABLED" : .TTip.SetToolTip(.T1Active, TTip(t).Tip)
                            Case "TIERPROPT2ENABLED" : .TTip.SetToolTip(.T2Active, TTip(t).Tip)
                            Case "TIERPROPT3ENABLED" : .TTip.SetToolTip(.T3Active, TTip(t).Tip)
                            Case "TIERPROPT4ENABLED" : .TTip.SetToolTip(.T4Active, TTip(t).Tip)
                            Case "TIERPROPT1DISTANCE" : .TTip.SetToolTip(.T1Distance, TTip(t).Tip)
                            Case "TIERPROPT2DISTANCE" : .TTip.SetToolTip(.T2Distance, TTip(t).Tip)
                            Case "TIERPROPT3DISTANCE" : .TTip.SetToolTip(.T3Distance, TTip(t).Tip)
                            Case "TIERPROPT4DISTANCE" : .TTip.SetToolTip(.T4Distance, TTip(t).Tip)
                            Case "TIERPROPT1GUIDE" : .TTip.SetToolTip(.T1Guide, TTip(t).Tip)
                            Case "TIERPROPT2GUIDE" : .TTip.SetToolTip(.T2Guide, TTip(t).Tip)
                            Case "TIERPROPT3GUIDE" : .TTip.SetToolTip(.T3Guide, TTip(t).Tip)
                            Case "TIERPROPT4GUIDE" : .TTip.SetToolTip(.T4Guide, TTip(t).Tip)
                            Case "TIERPROPT1RING" : .TTip.SetToolTip(.T1Ring, TTip(t).Tip)
                            Case "TIERPROPT2RING" : .TTip.SetToolTip(.T2Ring, TTip(t).Tip)
                            Case "TIERPROPT3RING" : .TTip.SetToolTip(.T3Ring, TTip(t).Tip)
                            Case "TIERPROPT4RING" : .TTip.SetToolTip(.T4Ring, TTip(t).Tip)
                            Case "TIERPROPT1FLAT" : .TTip.SetToolTip(.T1Flat, TTip(t).Tip)
                            Case "TIERPROPT2FLAT" : .TTip.SetToolTip(.T2Flat, TTip(t).Tip)
                            Case "TIERPROPT3FLAT" : .TTip.SetToolTip(.T3Flat, TTip(t).Tip)
                            Case "TIERPROPT4FLAT" : .TTip.SetToolTip(.T4Flat, TTip(t).Tip)
                            Case "TIERPROPT1ARC" : .TTip.SetToolTip(.T1Arc, TTip(t).Tip)
                            Case "TIERPROPT2ARC" : .TTip.SetToolTip(.T2Arc, TTip(t).Tip)
                            Case "TIERPROPT3ARC" : .TTip.SetToolTip(.T3Arc, TTip(t).Tip)
                            Case "TIERPROPT4ARC" : .TTip.SetToolTip(.T4Arc, TTip(t).Tip)
                            Case "TIERPROPT1BULGE" : .TTip.SetToolTip(.T1Bulge, TTip(t).Tip)
                            Case "TIERPROPT2BULGE" : .TTip.SetToolTip(.T2Bulge, TTip(t).Tip)
                            Case "TIERPROPT3BULGE" : .TTip.SetToolTip(.T3Bulge, TTip(t).Tip)
                            Case "TIERPROPT4BULGE" : .TTip.SetToolTip(.T4Bulge, TTip(t).Tip)
                            Case "TIERPROPT1POWER" : .TTip.SetToolTip(.T1Power, TTip(t).Tip)
                            Case "TIERPROPT2POWER" : .TTip.SetToolTip(.T2Power, TTip(t).Tip)
                            Case "TIERPROPT3POWER" : .TTip.SetToolTip(.T3Power, TTip(t).Tip)
                            Case "TIERPROPT4POWET" : .TTip.SetToolTip(.T4Power, TTip(t).Tip)
                            Case "TIERPROPT1GROUND" : .TTip.SetToolTip(.T1Ground, TTip(t).Tip)
                            Case "TIERPROPT2GROUND" : .TTip.SetToolTip(.T2Ground, TTip(t).Tip)
                            Case "TIERPROPT3GROUND" : .TTip.SetToolTip(.T3Ground, TTip(t).Tip)
                            Case "TIERPROPT4GROUND" : .TTip.SetToolTip(.T4Ground, TTip(t).Tip)
                            Case "TIERPROPT1SIGNAL" : .TTip.SetToolTip(.T1Signal, TTip(t).Tip)
                            Case "TIERPROPT2SIGNAL" : .TTip.SetToolTip(.T2Signal, TTip(t).Tip)
                            Case "TIERPROPT3SIGNAL" : .TTip.SetToolTip(.T3Signal, TTip(t).Tip)
                            Case "TIERPROPT4SIGNAL" : .TTip.SetToolTip(.T4Signal, TTip(t).Tip)
                            Case "TIERPROPT1ORTHO" : .TTip.SetToolTip(.T1Ortho, TTip(t).Tip)
                            Case "TIERPROPT2ORTHO" : .TTip.SetToolTip(.T2Ortho, TTip(t).Tip)
                            Case "TIERPROPT3ORTHO" : .TTip.SetToolTip(.T3Ortho, TTip(t).Tip)
                            Case "TIERPROPT4ORTHO" : .TTip.SetToolTip(.T4Ortho, TTip(t).Tip)
                            Case "TIERPROPT1ANGLE" : .TTip.SetToolTip(.T1Angle, TTip(t).Tip)
                            Case "TIERPROPT2ANGLE" : .TTip.SetToolTip(.T2Angle, TTip(t).Tip)
                            Case "TIERPROPT3ANGLE" : .TTip.SetToolTip(.T3Angle, TTip(t).Tip)
                            Case "TIERPROPT4ANGLE" : .TTip.SetToolTip(.T4Angle, TTip(t).Tip)
                            ' FLATCAP and ROUNDCAP keys reach the EndCapFlat and EndCapRound
                            ' controls.
                            Case "TIERPROPT1FLATCAP" : .TTip.SetToolTip(.T1EndCapFlat, TTip(t).Tip)
                            Case "TIERPROPT2FLATCAP" : .TTip.SetToolTip(.T2EndCapFlat, TTip(t).Tip)
                            Case "TIERPROPT3FLATCAP" : .TTip.SetToolTip(.T3EndCapFlat, TTip(t).Tip)
                            Case "TIERPROPT4FLATCAP" : .TTip.SetToolTip(.T4EndCapFlat, TTip(t).Tip)
                            Case "TIERPROPT1ROUNDCAP" : .TTip.SetToolTip(.T1EndCapRound, TTip(t).Tip)
                            Case "TIERPROPT2ROUNDCAP" : .TTip.SetToolTip(.T2EndCapRound, TTip(t).Tip)
                            Case "TIERPROPT3ROUNDCAP" : .TTip.SetToolTip(.T3EndCapRound, TTip(t).Tip)
                            Case "TIERPROPT4ROUNDCAP" : .TTip.SetToolTip(.T4EndCapRound, TTip(t).Tip)
                            Case "TIERPROPT1WIDTH" : .TTip.SetToolTip(.T1Width, TTip(t).Tip)
                            Case "TIERPROPT2WIDTH" : .TTip.SetToolTip(.T2Width, TTip(t).Tip)
                            Case "TIERPROPT3WIDTH" : .TTip.SetToolTip(.T3Width, TTip(t).Tip)
                            Case "TIERPROPT4WIDTH" : .TTip.SetToolTip(.T4Width, TTip(t).Tip)
                            Case "TIERPROPT1HEIGHT" : .TTip.SetToolTip(.T1Height, TTip(t).Tip)
                            Case "TIERPROPT2HEIGHT" : .TTip.SetToolTip(.T2Height, TTip(t).Tip)
                            Case "TIERPROPT3HEIGHT" : .TTip.SetToolTip(.T3Height, TTip(t).Tip)
                            Case "TIERPROPT4HEIGHT" : .TTip.SetToolTip(.T4Height, TTip(t).Tip)
                            ' The WW, W2W, W2P and P2P keys reuse the control suffix unchanged
                            ' after the tier number.
                            Case "TIERPROPT1WW" : .TTip.SetToolTip(.T1WW, TTip(t).Tip)
                            Case "TIERPROPT2WW" : .TTip.SetToolTip(.T2WW, TTip(t).Tip)
                            Case "TIERPROPT3WW" : .TTip.SetToolTip(.T3WW, TTip(t).Tip)
                            Case "TIERPROPT4WW" : .TTip.SetToolTip(.T4WW, TTip(t).Tip)
                            Case "TIERPROPT1W2W" : .TTip.SetToolTip(.T1W2W, TTip(t).Tip)
                            Case "TIERPROPT2W2W" : .TTip.SetToolTip(.T2W2W, TTip(t).Tip)
                            Case "TIERPROPT3W2W" : .TTip.SetToolTip(.T3W2W, TTip(t).Tip)
                            Case "TIERPROPT4W2W" : .TTip.SetToolTip(.T4W2W, TTip(t).Tip)
                            Case "TIERPROPT1W2P" : .TTip.SetToolTip(.T1W2P, TTip(t).Tip)
                            Case "TIERPROPT2W2P" : .TTip.SetToolTip(.T2W2P, TTip(t).Tip)
                            Case "TIERPROPT3W2P" : .TTip.SetToolTip(.T3W2P, TTip(t).Tip)
                            Case "TIERPROPT4W2P" : .TTip.SetToolTip(.T4W2P, TTip(t).Tip)
                            Case "TIERPROPT1P2P" : .TTip.SetToolTip(.T1P2P, TTip(t).Tip)
                            Case "TIERPROPT2P2P" : .TTip.SetToolTip(.T2P2P, TTip(t).Tip)
                            Case "TIERPROPT3P2P" : .TTip.SetToolTip(.T3P2P, TTip(t).Tip)
                            Case "TIERPROPT4P2P" : .TTip.SetToolTip(.T4P2P, TTip(t).Tip)

                            ' Every statement after the colon, up to the next Case, belongs to
                            ' this branch, so one key updates all four unit toggles together.
                            Case "WWMILS2MICRONS" : .TTip.SetToolTip(.WWMils2Microns1, TTip(t).Tip)
                                .TTip.SetToolTip(.WWMils2Microns2, TTip(t).Tip)
                                .TTip.SetToolTip(.WWMils2Microns3, TTip(t).Tip)
                                .TTip.SetToolTip(.WWMils2Microns4, TTip(t).Tip)
                            ' TB keys reach the Opt checkboxes; the rest of the key names the
                            ' option, such as PADTEXT for OptPadText.
                            Case "TBFILLPADS" : .TTip.SetToolTip(.OptFill, TTip(t).Tip)
                            Case "TBPADTEXT" : .TTip.SetToolTip(.OptPadText, TTip(t).Tip)
                            Case "TBWIRES" : .TTip.SetToolTip(.OptWires, TTip(t).Tip)
                            Case "TBDIEATTACHPAD" : .TTip.SetToolTip(.OptAttach, TTip(t).Tip)
                            Case "TBDIEORIGINCENTER" : .TTip.SetToolTip(.OptDieOrigin, TTip(t).Tip)
                            Case "TBTOOLTIPS" : .TTip.SetToolTip(.OptToolTips, TTip(t).Tip)
                            Case "TBDIEONLY" : .TTip.SetToolTip(.OptDieOnly, TTip(t).Tip)
                            ' The attach and ring keys do not mirror the control names, so use
                            ' this block as the lookup when writing the help table.
                            Case "DIEATTACHSTYLESOLID" : .TTip.SetToolTip(.AttachSolid, TTip(t).Tip)
                            Case "DIEATTACHSTYLEHATCH" : .TTip.SetToolTip(.AttachHatch, TTip(t).Tip)
                            Case "DIEATTACHSTYLENONE" : .TTip.SetToolTip(.AttachNone, TTip(t).Tip)
                            Case "INNERRINGATTACHCORNER" : .TTip.SetToolTip(.RingCorner, TTip(t).Tip)
                            Case "INNERRINGATTACHSIDE" : .TTip.SetToolTip(.RingSide, TTip(t).Tip)
                            Case "INNERRINGATTACHBOTH" : .TTip.SetToolTip(.RingBoth, TTip(t).Tip)
                            Case "INNERRINGATTACHNONE" : .TTip.SetToolTip(.RingNone, TTip(t).Tip)
                            ' Both attach-point keys land on Ring controls, and ANGLEATTACHPOINT
                            ' sets RingRadial rather than any Angle control.
                            Case "ORTHOATTACHPOINT" : .TTip.SetToolTip(.RingOrtho, TTip(t).Tip)
                            Case "ANGLEATTACHPOINT" : .TTip.SetToolTip(.RingRadial, TTip(t).Tip)
                            Case "DIEATTACHSTYLEROWS" : .TTip.SetToolTip(.AttachRows, TTip(t).Tip)
                            Case "DIEATTACHSTYLECOLUMNS" : .TTip.SetToolTip(.AttachColumns, TTip(t).Tip)
                            ' This key reaches AttachWidth, while INNERRINGATTACHWIDTH two lines
                            ' down reaches RingWidth.
                            Case "DIEATTACHSTYLEWIDTH" : .TTip.SetToolTip(.AttachWidth, TTip(t).Tip)
                            Case "DIEATTACHMATGIN" : .TTip.SetToolTip(.AttachMargin, TTip(t).Tip)
                            Case "INNERRINGATTACHWIDTH" : .TTip.SetToolTip(.RingWidth, TTip(t).Tip)
                            Case "INNERRINGATTACHCOUNT" : .TTip.SetToolTip(.RingCount, TTip(t).Tip)
                            Case "FANOUTCLEARBEFOREFANOUT" : .TTip.SetToolTip(.FOClear, TTip(t).Tip)
                            Case "FANOUTCENTERGROUPS" : .TTip.SetToolTip(.FOCenter, TTip(t).Tip)
                            Case "FANOUTKEEPGROUPS" : .TTip.SetToolTip(.FOKeepGroups, TTip(t).Tip)
                            Case "FANOUTPUSHPULL" : .TTip.SetToolTip(.FOPushPull, TTip(t).Tip)
                            Case "FANOUTLEFTEDGE" : .TTip.SetToolTip(.FOLeft, TTip(t).Tip)
                            Case "FANOUTBOTTOMEDGE" : .TTip.SetToolTip(.FOBottom, TTip(t).Tip)
                            Case "FANOUTRIGHTEDGE" : .TTip.SetToolTip(.FORight, TTip(t).Tip)
                            Case "FANOUTTOPEDGE" : .TTip.SetToolTip(.FOTop, TTip(t).Tip)
                            Case "FANOUTALL" : .TTip.SetToolTip(.FOAll, TTip(t).Tip)
                            Case "FANOUTSELECTED" : .TTip.SetToolTip(.FOSelected, TTip(t).Tip)
                            Case "FANOUTKEEPORDER" : .TTip.SetToolTip(.FOKeepOrder, TTip(t).Tip)
                            Case "FANOUTKEEPEDGES" : .TTip.SetToolTip(.FOKeepEdges, TTip(t).Tip)
                            ' A Case clause can list several strings; a Name equal to either one
                            ' sets FOEffort.
                            Case "FANOUTEFFORT", "FANOUOTEFFORT" : .TTip.SetToolTip(.FOEffort, TTip(t).Tip)
                            Case "FANOUTOVERRUN" : .TTip.SetToolTip(.FOOverrun, TTip(t).Tip)
                            ' These keys count decimal places by zeros rather than by the control
                            ' suffix. For example, FANOUTPRECISION00 has two zeros and targets
                            ' FOPrecision1, which centres to 2 places.
                            Case "FANOUTPRECISION0", "FANOUTRECISION0" : .TTip.SetToolTip(.FOPrecision0, TTip(t).Tip)
                            Case "FANOUTPRECISION00" : .TTip.SetToolTip(.FOPrecision1, TTip(t).Tip)
                            Case "FANOUTPRECISION000" : .TTip.SetToolTip(.FOPrecision2, TTip(t).Tip)
                            Case "FANOUTCKDRC" : .TTip.SetToolTip(.FOCKDRC, TTip(t).Tip)
                            Case "FANOUTUNTANGLE" : .TTip.SetToolTip(.FOUntangle, TTip(t).Tip)
                            ' The DEF keys reach the six buttons and close the list; after a
                            ' match, control returns to the loop for the next entry.
                            Case "DEFREFRESH" : .TTip.SetToolTip(.RefreshBton, TTip(t).Tip)
                            Case "DEFLOAD" : .TTip.SetToolTip(.LoadBton, TTip(t).Tip)
                            Case "DEFSAVE" : .TTip.SetToolTip(.SaveBton, TTip(t).Tip)
                            Case "DEFAPPLY" : .TTip.SetToolTip(.ApplyBton, TTip(t).Tip)
                            Case "DEFOK" : .TTip.SetToolTip(.OKBton, TTip(t).Tip)
                            Case "DEFCANCEL" : .TTip.SetToolTip(.CancelBton, TTip(t).Tip)


                        End Select

                    End If

                End With

            Next

        End If


    End Sub


End Module
