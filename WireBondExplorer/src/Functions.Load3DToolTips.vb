Imports Microsoft.VisualBasic.FileIO
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Security.Permissions
Imports System.IO.MemoryMappedFiles
Imports System.Runtime.InteropServices
Imports System.IO

Partial Module Functions

    'Sets the ToolTips in the 3D viewer
    Public Sub Load3DToolTips()
        ' Loop index over Vars.TTip. Vars.TTip must already be assigned an array when this runs,
        ' because UBound fails on an array that was never assigned.
        Dim a As Integer

        ' Every key gets its default text here first. Any customised text for the same key is
        ' loaded after these lines, so it is the text that remains.
        View3D.LoadTT("WBMAT", "Bond Wire material. Used in LR calculations")
        ' WBDIA and WBDIACUSTOM are separate keys, so customised text for WBDIA leaves the
        ' WBDIACUSTOM tip unchanged. Each key needs its own default line here and its own case in
        ' the loop below.
        View3D.LoadTT("WBDIA", "Bond Wire diameter. Used in LR calculations")
        View3D.LoadTT("WBDIACUSTOM", "Bond Wire custom diameter. Used in LR Calculations")
        View3D.LoadTT("WBFREQ", "Project frequency. Used in LR Calculations")
        ' Most value settings come in DEF and CUSTOM pairs: base die loop height, base die loop
        ' extension and wire gap. The stacked die and die to die groups further down follow the
        ' same pattern.
        View3D.LoadTT("WBBLHDEF", "Base die loop height default value")
        View3D.LoadTT("WBBLHCUSTOM", "Base die loop height custom value")
        View3D.LoadTT("WBBLEDEF", "Base die loop extension default value")
        View3D.LoadTT("WBBLECUSTOM", "Base die loop extension custom value")
        View3D.LoadTT("WBGAPDEF", "Bond Wire to Bond Wire default spacing. Used in LR Calculations")
        View3D.LoadTT("WBGAPCUSTOM", "Bond Wire to Bond Wire custom spacing. Used in LR Calculations")
        View3D.LoadTT("WBSLHDEF", "Stacked die loop height default value")
        View3D.LoadTT("WBSLHCUSTOM", "Stacked die loop height custom value")
        View3D.LoadTT("WBSLEDEF", "Stacked die loop extension default value")
        ' WBSLEEDG is a third key in the stacked die loop extension group, between its default and
        ' custom keys. It is loaded and overridden the same way as the others.
        View3D.LoadTT("WBSLEEDG", "Stacked die loop extension to base die edge")
        View3D.LoadTT("WBSLECUSTOM", "Stacked die loop extension custom value")
        View3D.LoadTT("WBSTLEDEF", "Die to die stitch loop extension default value")
        View3D.LoadTT("WBSTLECUSTOM", "Die to die loop extension custom value")
        ' From here to WBDEFTO the keys describe dialog buttons rather than values. They are still
        ' set through the same View3D.LoadTT call, with no separate handling.
        View3D.LoadTT("WBAPPLY", "Apply the settings to the project")
        View3D.LoadTT("WBOK", "Apply the settings to the project and close the dialog box")
        View3D.LoadTT("WBCANCEL", "Closes the dialog box without applying the settings")
        View3D.LoadTT("WBLOAD", "Load a previously saved WB setup file")
        View3D.LoadTT("WBSAVE", "Save the settings to a WB setup file - Right Mouse Click to toggle Auto/Save")
        View3D.LoadTT("WBRESET", "Resets teh settings to a default state")
        View3D.LoadTT("WBLRE", "Initiates the LR estimator")
        View3D.LoadTT("WBDEFTO", "Cycles through default settings based on the height of the base die")
        ' WBSTD, WBSIMPLE and WBCOMPLEX are the three wire bond shape keys. The segment counts of
        ' 5, 3 and 4 appear only in the tip text; nothing here checks or uses them.
        View3D.LoadTT("WBSTD", "Default Wire Bond shape (5 segments)")
        View3D.LoadTT("WBSIMPLE", "EIA/JESD59 Standard Simple Wire Bond shape (3 segments)")
        View3D.LoadTT("WBCOMPLEX", "EIW/JESD59 Standard Complex or Preferred Wire Bond shape (4 segments)")
        View3D.LoadTT("WBALPHA", "The angle of the Wire Bond as it leaves the Die")
        View3D.LoadTT("WBBETA", "The angle of the Wire Bond as it approaches the SBP")
        View3D.LoadTT("WBDELTA", "The placement of the decending segments bend point in % of total length from CBP to SBP")
        ' The EXPDXF keys belong to the DXF export dialog but go through the same View3D.LoadTT
        ' call as the wire bond keys. A key reused across the two groups would have its text
        ' replaced by whichever call runs later.
        View3D.LoadTT("EXPDXFBROWSE", "Browse for the directory where the dxf file is to be saved and exports it")
        View3D.LoadTT("EXPDXFWBSU", "Open the Wire Bond Setup dialog box")
        View3D.LoadTT("EXPDXF3DVIEW", "Open the 3D Viewer to verify the design")
        View3D.LoadTT("EXPDXFEXPORT", "If a file has already been saved it can be overwritten by using this button")
        ' This is the last default. After it, the defaults and the cases below list the same 36
        ' keys in the same order, which makes a missing pair easy to spot when adding a key.
        View3D.LoadTT("EXPDXFCANCEL", "Closes the DXF Export dialog box")

        ' Customised tips are read from Vars.TTip by name. With an empty array the upper bound is
        ' -1, so the loop runs zero times and only the defaults apply. If a name appears more than
        ' once, the entry with the higher index is loaded last.
        For a = 0 To UBound(Vars.TTip) - 1
            ' Names not listed here are ignored. Each case passes its own key rather than
            ' Vars.TTip(a).Name, so the key in the case must match the one used in the defaults
            ' above. A new tip needs both a default line and a case here, or its customised text
            ' is never applied.
            Select Case Vars.TTip(a).Name
                ' Example: an entry with Name "WBMAT" and Tip "Wire alloy" is matched here. The
                ' default set above is then replaced, so "Wire alloy" is the text left for WBMAT.
                Case "WBMAT" : View3D.LoadTT("WBMAT", Vars.TTip(a).Tip)
                Case "WBDIA" : View3D.LoadTT("WBDIA", Vars.TTip(a).Tip)
                Case "WBDIACUSTOM" : View3D.LoadTT("WBDIACUSTOM", Vars.TTip(a).Tip)
                Case "WBFREQ" : View3D.LoadTT("WBFREQ", Vars.TTip(a).Tip)
                Case "WBBLHDEF" : View3D.LoadTT("WBBLHDEF", Vars.TTip(a).Tip)
                Case "WBBLHCUSTOM" : View3D.LoadTT("WBBLHCUSTOM", Vars.TTip(a).Tip)
                Case "WBBLEDEF" : View3D.LoadTT("WBBLEDEF", Vars.TTip(a).Tip)
                Case "WBBLECUSTOM" : View3D.LoadTT("WBBLECUSTOM", Vars.TTip(a).Tip)
                Case "WBGAPDEF" : View3D.LoadTT("WBGAPDEF", Vars.TTip(a).Tip)
                Case "WBGAPCUSTOM" : View3D.LoadTT("WBGAPCUSTOM", Vars.TTip(a).Tip)
                Case "WBSLHDEF" : View3D.LoadTT("WBSLHDEF", Vars.TTip(a).Tip)
                Case "WBSLHCUSTOM" : View3D.LoadTT("WBSLHCUSTOM", Vars.TTip(a).Tip)
                Case "WBSLEDEF" : View3D.LoadTT("WBSLEDEF", Vars.TTip(a).Tip)
                Case "WBSLEEDG" : View3D.LoadTT("WBSLEEDG", Vars.TTip(a).Tip)
                Case "WBSLECUSTOM" : View3D.LoadTT("WBSLECUSTOM", Vars.TTip(a).Tip)
                Case "WBSTLEDEF" : View3D.LoadTT("WBSTLEDEF", Vars.TTip(a).Tip)
                Case "WBSTLECUSTOM" : View3D.LoadTT("WBSTLECUSTOM", Vars.TTip(a).Tip)
                ' Button keys are matched exactly like value keys. A customised Tip for WBAPPLY,
                ' WBOK or WBCANCEL replaces only that button's default text.
                Case "WBAPPLY" : View3D.LoadTT("WBAPPLY", Vars.TTip(a).Tip)
                Case "WBOK" : View3D.LoadTT("WBOK", Vars.TTip(a).Tip)
                Case "WBCANCEL" : View3D.LoadTT("WBCANCEL", Vars.TTip(a).Tip)
                Case "WBLOAD" : View3D.LoadTT("WBLOAD", Vars.TTip(a).Tip)
                Case "WBSAVE" : View3D.LoadTT("WBSAVE", Vars.TTip(a).Tip)
                Case "WBRESET" : View3D.LoadTT("WBRESET", Vars.TTip(a).Tip)
                Case "WBLRE" : View3D.LoadTT("WBLRE", Vars.TTip(a).Tip)
                Case "WBDEFTO" : View3D.LoadTT("WBDEFTO", Vars.TTip(a).Tip)
                Case "WBSTD" : View3D.LoadTT("WBSTD", Vars.TTip(a).Tip)
                Case "WBSIMPLE" : View3D.LoadTT("WBSIMPLE", Vars.TTip(a).Tip)
                Case "WBCOMPLEX" : View3D.LoadTT("WBCOMPLEX", Vars.TTip(a).Tip)
                ' WBALPHA, WBBETA and WBDELTA can each be customised on their own. Changing one
                ' leaves the other two at their defaults unless they also have entries in
                ' Vars.TTip.
                Case "WBALPHA" : View3D.LoadTT("WBALPHA", Vars.TTip(a).Tip)
                Case "WBBETA" : View3D.LoadTT("WBBETA", Vars.TTip(a).Tip)
                Case "WBDELTA" : View3D.LoadTT("WBDELTA", Vars.TTip(a).Tip)
                Case "EXPDXFBROWSE" : View3D.LoadTT("EXPDXFBROWSE", Vars.TTip(a).Tip)
                Case "EXPDXFWBSU" : View3D.LoadTT("EXPDXFWBSU", Vars.TTip(a).Tip)
                Case "EXPDXF3DVIEW" : View3D.LoadTT("EXPDXF3DVIEW", Vars.TTip(a).Tip)
                Case "EXPDXFEXPORT" : View3D.LoadTT("EXPDXFEXPORT", Vars.TTip(a).Tip)
                ' This is the last matched name. There is no Case Else, so an entry that reaches
                ' End Select unmatched makes no call, and the loop moves on to the next index.
                Case "EXPDXFCANCEL" : View3D.LoadTT("EXPDXFCANCEL", Vars.TTip(a).Tip)
            End Select
        Next
    End Sub

End Module
