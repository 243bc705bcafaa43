' Copies settings between the Defaults form's controls and the shared Project data. The Write
' routines read check boxes, radio buttons and text boxes into Project.Tiers, Project.Options,
' Project.Attach and Project.Fanout, and the Read routines push the same values back into the
' controls. ReadDefaults is the load path: it fills the external tool paths, then tiers one to
' four in order, then options, die attach and fanout, and finally shows AutoFindBton when a tool
' path does not name an existing file. The tier 1 unit selector WWmu1 and Tiers(0).Mils decide the
' wire width conversion for every tier. Radio groups are stored as letter or word codes, and
' unknown codes fall back to a fixed button on read.
Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the tier 2 controls into Project.Tiers(1). Numeric text goes through CVL and flags
    ''' come straight from Checked, so Style is True for Guide and Shape is True for Flat.
    ''' </summary>
    Private Sub WriteT2()
        Project.Tiers(1).Active = T2Active.Checked
        Project.Tiers(1).Dist = CVL(T2Distance.Text)
        Project.Tiers(1).Style = T2Guide.Checked
        Project.Tiers(1).Shape = T2Flat.Checked
        Project.Tiers(1).Bulge = CVL(T2Bulge.Text)

        ' The type radios are tested in turn and the last checked one wins; with none checked,
        ' Type keeps whatever value it already had.
        If T2Power.Checked Then Project.Tiers(1).Type = "P"
        If T2Ground.Checked Then Project.Tiers(1).Type = "G"
        If T2Signal.Checked Then Project.Tiers(1).Type = "S"

        Project.Tiers(1).PadOrtho = T2Ortho.Checked
        Project.Tiers(1).PadW = CVL(T2Width.Text)
        Project.Tiers(1).PadH = CVL(T2Height.Text)
        Project.Tiers(1).EndCap = T2EndCapFlat.Checked
        Project.Tiers(1).W2W = CVL(T2W2W.Text)
        Project.Tiers(1).W2P = CVL(T2W2P.Text)
        Project.Tiers(1).P2P = CVL(T2P2P.Text)
        Project.Tiers(1).MaxLen = CVL(T2MaxLength.Text)
        Project.Tiers(1).MaxAngle = CVL(T2MaxAngle.Text)
        ' Tiers(1).Mils takes the text of the tier 1 selector WWmu1, not WWmu2.
        Project.Tiers(1).Mils = WWmu1.Text
        ' Only the code "M" scales the width: entering 2 stores WW = 2 * 25.4 = 50.8, while any
        ' other unit stores the typed value unchanged.
        If WWmu1.Text = "M" Then
            Project.Tiers(1).WW = CVL(T2WW.Text) * 25.4
        Else
            Project.Tiers(1).WW = CVL(T2WW.Text)
        End If

    End Sub

    ''' <summary>
    ''' Same mapping as WriteT2, for the tier 3 controls into Project.Tiers(2).
    ''' </summary>
    Private Sub WriteT3()
        Project.Tiers(2).Active = T3Active.Checked
        Project.Tiers(2).Dist = CVL(T3Distance.Text)
        Project.Tiers(2).Style = T3Guide.Checked
        Project.Tiers(2).Shape = T3Flat.Checked
        Project.Tiers(2).Bulge = CVL(T3Bulge.Text)

        If T3Power.Checked Then Project.Tiers(2).Type = "P"
        If T3Ground.Checked Then Project.Tiers(2).Type = "G"
        If T3Signal.Checked Then Project.Tiers(2).Type = "S"

        Project.Tiers(2).PadOrtho = T3Ortho.Checked
        Project.Tiers(2).PadW = CVL(T3Width.Text)
        Project.Tiers(2).PadH = CVL(T3Height.Text)
        Project.Tiers(2).EndCap = T3EndCapFlat.Checked
        Project.Tiers(2).W2W = CVL(T3W2W.Text)
        Project.Tiers(2).W2P = CVL(T3W2P.Text)
        Project.Tiers(2).P2P = CVL(T3P2P.Text)
        Project.Tiers(2).MaxLen = CVL(T3MaxLength.Text)
        Project.Tiers(2).MaxAngle = CVL(T3MaxAngle.Text)
        ' The WWmu1 text is stored into Tiers(0).Mils here, so Tiers(2).Mils is not changed by
        ' this routine.
        Project.Tiers(0).Mils = WWmu1.Text
        ' The 25.4 scaling is decided by WWmu1, the tier 1 selector, not by a tier 3 unit control.
        If WWmu1.Text = "M" Then
            Project.Tiers(2).WW = CVL(T3WW.Text) * 25.4
        Else
            Project.Tiers(2).WW = CVL(T3WW.Text)
        End If
    End Sub


    ''' <summary>
    ''' Tier 4 counterpart of WriteT2, writing Project.Tiers(3).
    ''' </summary>
    Private Sub WriteT4()
        Project.Tiers(3).Active = T4Active.Checked
        Project.Tiers(3).Dist = CVL(T4Distance.Text)
        Project.Tiers(3).Style = T4Guide.Checked
        Project.Tiers(3).Shape = T4Flat.Checked
        Project.Tiers(3).Bulge = CVL(T4Bulge.Text)

        If T4Power.Checked Then Project.Tiers(3).Type = "P"
        If T4Ground.Checked Then Project.Tiers(3).Type = "G"
        If T4Signal.Checked Then Project.Tiers(3).Type = "S"

        Project.Tiers(3).PadOrtho = T4Ortho.Checked
        Project.Tiers(3).PadW = CVL(T4Width.Text)
        Project.Tiers(3).PadH = CVL(T4Height.Text)
        Project.Tiers(3).EndCap = T4EndCapFlat.Checked
        Project.Tiers(3).W2W = CVL(T4W2W.Text)
        Project.Tiers(3).W2P = CVL(T4W2P.Text)
        Project.Tiers(3).P2P = CVL(T4P2P.Text)
        Project.Tiers(3).MaxLen = CVL(T4MaxLength.Text)
        Project.Tiers(3).MaxAngle = CVL(T4MaxAngle.Text)

        ' As in WriteT3, the unit text lands in Tiers(0).Mils and WWmu1 decides whether the width
        ' is scaled by 25.4.
        Project.Tiers(0).Mils = WWmu1.Text
        If WWmu1.Text = "M" Then
            Project.Tiers(3).WW = CVL(T4WW.Text) * 25.4
        Else
            Project.Tiers(3).WW = CVL(T4WW.Text)
        End If
    End Sub


    ''' <summary>
    ''' Stores the nine display option check boxes in Project.Options.
    ''' </summary>
    Private Sub WriteOptions()
        Project.Options.DDFill = OptFill.Checked
        Project.Options.DDPadTxt = OptPadText.Checked
        Project.Options.DDWires = OptWires.Checked
        Project.Options.DDDieAttach = OptAttach.Checked
        Project.Options.DDDieOrigin = OptDieOrigin.Checked
        Project.Options.DDToolTips = OptToolTips.Checked
        Project.Options.DDDieOnly = OptDieOnly.Checked
        Project.Options.DDMouseWheel = OptMouseWheel.Checked
        Project.Options.DDSound = OptSound.Checked
        ' UpdateTools runs only after every flag is stored, so it sees the new option values.
        UpdateTools()
    End Sub


    Private Sub WriteAttach()
        ' Style codes are Solid, Hatch and None; the last checked radio wins, and ReadAttach maps
        ' any other code to None.
        If AttachSolid.Checked Then Project.Attach.Styl = "Solid"
        If AttachHatch.Checked Then Project.Attach.Styl = "Hatch"
        If AttachNone.Checked Then Project.Attach.Styl = "None"

        ' Rows, columns and ring count go through CVI, while the widths and the margin go through
        ' CVL.
        Project.Attach.StylRows = CVI(AttachRows.Text)
        Project.Attach.StylCols = CVI(AttachColumns.Text)
        Project.Attach.StylWidth = CVL(AttachWidth.Text)
        Project.Attach.Magin = CVL(AttachMargin.Text)

        Project.Attach.Ortho = RingOrtho.Checked
        ' As with the style, the last checked ring radio wins, and with none checked RingAttach
        ' keeps its previous value.
        If RingCorner.Checked Then Project.Attach.RingAttach = "Corner"
        If RingSide.Checked Then Project.Attach.RingAttach = "Side"
        If RingBoth.Checked Then Project.Attach.RingAttach = "Both"
        If RingNone.Checked Then Project.Attach.RingAttach = "None"

        Project.Attach.RingCount = CVI(RingCount.Text)
        Project.Attach.RingWidth = CVL(RingWidth.Text)
    End Sub

    ''' <summary>
    ''' Stores the fanout check boxes and numeric fields in Project.Fanout.
    ''' </summary>
    Private Sub WriteFO()
        Project.Fanout.Clear = FOClear.Checked
        Project.Fanout.Center = FOCenter.Checked
        Project.Fanout.Left = FOLeft.Checked
        Project.Fanout.Bottom = FOBottom.Checked
        Project.Fanout.Right = FORight.Checked
        Project.Fanout.Top = FOTop.Checked
        Project.Fanout.All = FOAll.Checked
        Project.Fanout.KeepOrder = FOKeepOrder.Checked
        Project.Fanout.KeepEdge = FOKeepEdges.Checked
        Project.Fanout.PushPull = FOPushPull.Checked
        Project.Fanout.OverRun = CVI(FOOverrun.Text)
        Project.Fanout.Effort = CVI(FOEffort.Text)

        ' Precision radios 0, 1 and 2 are stored as 1, 2 and 3; with none checked, Precision keeps
        ' its previous value.
        If FOPrecision0.Checked Then
            Project.Fanout.Precision = 1
        Else
            If FOPrecision1.Checked Then
                Project.Fanout.Precision = 2
            Else
                If FOPrecision2.Checked Then Project.Fanout.Precision = 3
            End If
        End If

        Project.Fanout.KeepGroups = FOKeepGroups.Checked
        Project.Fanout.CKDRC = FOCKDRC.Checked
        Project.Fanout.Untangle = FOUntangle.Checked
    End Sub

    ''' <summary>
    ''' Loads every Defaults control from XPath and Project. ReadT1 must come before ReadT2 to
    ''' ReadT4 because it sets WWmu2 to WWmu4 from each tier's own Mils, and the later routines
    ''' overwrite those labels with Tiers(0).Mils.
    ''' </summary>
    Sub ReadDefaults()

        ReadExternalTools()
        ReadT1()
        ReadT2()
        ReadT3()
        ReadT4()
        ReadOptions()
        ReadAttach()
        ReadFO()

        ' Not applies only to the Word test. The button therefore shows when either the Word or
        ' the Excel path is not an existing file, and it hides only when both files exist.
        If Not (IO.File.Exists(WordPath.Text) = True) Or (IO.File.Exists(ExcelPath.Text) = False) Then
            AutoFindBton.Visible = True
        Else
            AutoFindBton.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the Excel and Word paths held in XPath.
    ''' </summary>
    Private Sub ReadExternalTools()
        ExcelPath.Text = XPath.ExcelPath
        WordPath.Text = XPath.WordPath

    End Sub

    ''' <summary>
    ''' Fills the tier 1 controls from Project.Tiers(0). Each two-button pair is set by checking one
    ''' button: True picks Guide, Flat, Ortho or the flat end cap, and False picks Ring, Arc, Angle
    ''' or the round end cap.
    ''' </summary>
    Private Sub ReadT1()


        T1Active.Checked = Project.Tiers(0).Active
        T1Distance.Text = L2S(Project.Tiers(0).Dist)

        If Project.Tiers(0).Style Then
            T1Guide.Checked = True
        Else
            T1Ring.Checked = True
        End If

        If Project.Tiers(0).Shape Then
            T1Flat.Checked = True
        Else
            T1Arc.Checked = True
        End If


        T1Bulge.Text = L2S(Project.Tiers(0).Bulge)

        ' Empty or unknown type codes fall back to Signal, the same as "S".
        Select Case Project.Tiers(0).Type
            Case "P"
                T1Power.Checked = True
            Case "G"
                T1Ground.Checked = True
            Case "S"
                T1Signal.Checked = True
            Case Else
                T1Signal.Checked = True
        End Select

        If Project.Tiers(0).PadOrtho Then
            T1Ortho.Checked = True
        Else
            T1Angle.Checked = True
        End If

        T1Width.Text = L2S(Project.Tiers(0).PadW)
        T1Height.Text = L2S(Project.Tiers(0).PadH)

        If Project.Tiers(0).EndCap Then

            T1EndCapFlat.Checked = True
        Else

            T1EndCapRound.Checked = True
        End If

        T1W2W.Text = L2S(Project.Tiers(0).W2W)
        T1W2P.Text = L2S(Project.Tiers(0).W2P)
        T1P2P.Text = L2S(Project.Tiers(0).P2P)

        T1MaxLength.Text = L2S(Project.Tiers(0).MaxLen)
        T1MaxAngle.Text = L2S(Project.Tiers(0).MaxAngle)
        ' WWmu1 to WWmu4 get each tier's own Mils here, but ReadT2 to ReadT4 later replace WWmu2
        ' to WWmu4 with Tiers(0).Mils.
        WWmu1.Text = Project.Tiers(0).Mils
        WWmu2.Text = Project.Tiers(1).Mils
        WWmu3.Text = Project.Tiers(2).Mils
        WWmu4.Text = Project.Tiers(3).Mils

        ' With Mils "M", WW is divided by 25.4 and then by 1000, so 25400 shows as 1.0000 with
        ' four decimals. Otherwise WW is only divided by 1000, so 25400 shows as 25.400.
        If Project.Tiers(0).Mils = "M" Then
            T1WW.Text = Format(Project.Tiers(0).WW / 25.4 / 1000, "0.0000")
        Else
            T1WW.Text = Format(Project.Tiers(0).WW / 1000, "0.000")
        End If
        WWmu1.Text = Project.Tiers(0).Mils


    End Sub


    ''' <summary>
    ''' Tier 2 counterpart of ReadT1, reading Project.Tiers(1).
    ''' </summary>
    Private Sub ReadT2()
        T2Active.Checked = Project.Tiers(1).Active
        T2Distance.Text = L2S(Project.Tiers(1).Dist)

        If Project.Tiers(1).Style Then
            T2Guide.Checked = True
        Else
            T2Ring.Checked = True
        End If

        If Project.Tiers(1).Shape Then
            T2Flat.Checked = True
        Else
            T2Arc.Checked = True
        End If

        T2Bulge.Text = L2S(Project.Tiers(1).Bulge)

        Select Case Project.Tiers(1).Type
            Case "P"
                T2Power.Checked = True
            Case "G"
                T2Ground.Checked = True
            Case "S"
                T2Signal.Checked = True
            Case Else
                T2Signal.Checked = True
        End Select

        If Project.Tiers(1).PadOrtho Then
            T2Ortho.Checked = True
        Else
            T2Angle.Checked = True
        End If

        T2Width.Text = L2S(Project.Tiers(1).PadW)
        T2Height.Text = L2S(Project.Tiers(1).PadH)

        If Project.Tiers(1).EndCap Then
            T2EndCapFlat.Checked = True
        Else

            T2EndCapRound.Checked = True
        End If

        T2W2W.Text = L2S(Project.Tiers(1).W2W)
        T2W2P.Text = L2S(Project.Tiers(1).W2P)
        T2P2P.Text = L2S(Project.Tiers(1).P2P)

        T2MaxLength.Text = L2S(Project.Tiers(1).MaxLen)
        T2MaxAngle.Text = L2S(Project.Tiers(1).MaxAngle)

        ' The unit test uses Tiers(0).Mils, not Tiers(1).Mils, and both branches format to three
        ' decimals, so 25400 under "M" shows as 1.000.
        If Project.Tiers(0).Mils = "M" Then
            T2WW.Text = Format(Project.Tiers(1).WW / 25.4 / 1000, "0.000")
        Else
            T2WW.Text = Format(Project.Tiers(1).WW / 1000, "0.000")
        End If

        ' The tier 2 unit label is set to the tier 1 unit code.
        WWmu2.Text = Project.Tiers(0).Mils


    End Sub


    ''' <summary>
    ''' Tier 3 counterpart of ReadT1, reading Project.Tiers(2); the width unit again comes from
    ''' Tiers(0).Mils.
    ''' </summary>
    Private Sub ReadT3()
        T3Active.Checked = Project.Tiers(2).Active
        T3Distance.Text = L2S(Project.Tiers(2).Dist)

        If Project.Tiers(2).Style Then
            T3Guide.Checked = True
        Else
            T3Ring.Checked = True
        End If

        If Project.Tiers(2).Shape Then
            T3Flat.Checked = True
        Else
            T3Arc.Checked = True
        End If

        T3Bulge.Text = L2S(Project.Tiers(2).Bulge)

        Select Case Project.Tiers(2).Type
            Case "P"
                T3Power.Checked = True
            Case "G"
                T3Ground.Checked = True
            Case "S"
                T3Signal.Checked = True
            Case Else
                T3Signal.Checked = True
        End Select

        If Project.Tiers(2).PadOrtho Then
            T3Ortho.Checked = True
        Else
            T3Angle.Checked = True
        End If

        T3Width.Text = L2S(Project.Tiers(2).PadW)
        T3Height.Text = L2S(Project.Tiers(2).PadH)

        If Project.Tiers(2).EndCap Then
            T3EndCapFlat.Checked = True
        Else

            T3EndCapRound.Checked = True
        End If

        T3W2W.Text = L2S(Project.Tiers(2).W2W)
        T3W2P.Text = L2S(Project.Tiers(2).W2P)
        T3P2P.Text = L2S(Project.Tiers(2).P2P)

        T3MaxLength.Text = L2S(Project.Tiers(2).MaxLen)
        T3MaxAngle.Text = L2S(Project.Tiers(2).MaxAngle)

        If Project.Tiers(0).Mils = "M" Then
            T3WW.Text = Format(Project.Tiers(2).WW / 25.4 / 1000, "0.000")
        Else
            T3WW.Text = Format(Project.Tiers(2).WW / 1000, "0.000")
        End If

        WWmu3.Text = Project.Tiers(0).Mils


    End Sub


    ''' <summary>
    ''' Tier 4 counterpart of ReadT1, reading Project.Tiers(3), with the same tier 1 unit rule as
    ''' ReadT2.
    ''' </summary>
    Private Sub ReadT4()
        T4Active.Checked = Project.Tiers(3).Active
        T4Distance.Text = L2S(Project.Tiers(3).Dist)

        If Project.Tiers(3).Style Then
            T4Guide.Checked = True
        Else
            T4Ring.Checked = True
        End If

        If Project.Tiers(3).Shape Then
            T4Flat.Checked = True
        Else
            T4Arc.Checked = True
        End If

        T4Bulge.Text = L2S(Project.Tiers(3).Bulge)

        Select Case Project.Tiers(3).Type
            Case "P"
                T4Power.Checked = True
            Case "G"
                T4Ground.Checked = True
            Case "S"
                T4Signal.Checked = True
            Case Else
                T4Signal.Checked = True
        End Select

        If Project.Tiers(3).PadOrtho Then
            T4Ortho.Checked = True
        Else
            T4Angle.Checked = True
        End If

        T4Width.Text = L2S(Project.Tiers(3).PadW)
        T4Height.Text = L2S(Project.Tiers(3).PadH)

        If Project.Tiers(3).EndCap Then
            T4EndCapFlat.Checked = True
        Else

            T4EndCapRound.Checked = True
        End If

        T4W2W.Text = L2S(Project.Tiers(3).W2W)
        T4W2P.Text = L2S(Project.Tiers(3).W2P)
        T4P2P.Text = L2S(Project.Tiers(3).P2P)

        T4MaxLength.Text = L2S(Project.Tiers(3).MaxLen)
        T4MaxAngle.Text = L2S(Project.Tiers(3).MaxAngle)

        If Project.Tiers(0).Mils = "M" Then
            T4WW.Text = Format(Project.Tiers(3).WW / 25.4 / 1000, "0.000")
        Else
            T4WW.Text = Format(Project.Tiers(3).WW / 1000, "0.000")
        End If

        WWmu4.Text = Project.Tiers(0).Mils

    End Sub

    ''' <summary>
    ''' Mirrors WriteOptions flag for flag, but does not call UpdateTools.
    ''' </summary>
    Private Sub ReadOptions()
        OptFill.Checked = Project.Options.DDFill
        OptPadText.Checked = Project.Options.DDPadTxt
        OptWires.Checked = Project.Options.DDWires
        OptAttach.Checked = Project.Options.DDDieAttach
        OptDieOrigin.Checked = Project.Options.DDDieOrigin
        OptToolTips.Checked = Project.Options.DDToolTips
        OptDieOnly.Checked = Project.Options.DDDieOnly
        OptMouseWheel.Checked = Project.Options.DDMouseWheel
        OptSound.Checked = Project.Options.DDSound

    End Sub

    Private Sub ReadAttach()

        ' Unrecognised style codes select None.
        Select Case Project.Attach.Styl
            Case "Solid"
                AttachSolid.Checked = True
            Case "Hatch"
                AttachHatch.Checked = True
            Case "None"
                AttachNone.Checked = True
            Case Else
                AttachNone.Checked = True
        End Select

        ' Format with an empty pattern gives the plain general form of the integer, so 4 becomes
        ' "4".
        AttachRows.Text = Format(Project.Attach.StylRows, "")
        AttachColumns.Text = Format(Project.Attach.StylCols, "")
        AttachWidth.Text = L2S(Project.Attach.StylWidth)
        AttachMargin.Text = L2S(Project.Attach.Magin)

        If Project.Attach.Ortho Then
            RingOrtho.Checked = True
        Else

            RingRadial.Checked = True
        End If

        ' Unrecognised ring attach codes select None.
        Select Case Project.Attach.RingAttach
            Case "Corner"
                RingCorner.Checked = True
            Case "Side"
                RingSide.Checked = True
            Case "Both"
                RingBoth.Checked = True
            Case "None"
                RingNone.Checked = True
            Case Else
                RingNone.Checked = True
        End Select

        RingCount.Text = Format(Project.Attach.RingCount, "")
        RingWidth.Text = L2S(Project.Attach.RingWidth)
    End Sub

    Private Sub ReadFO()
        FOClear.Checked = Project.Fanout.Clear
        FOCenter.Checked = Project.Fanout.Center
        FOLeft.Checked = Project.Fanout.Left
        FOBottom.Checked = Project.Fanout.Bottom
        FORight.Checked = Project.Fanout.Right
        FOTop.Checked = Project.Fanout.Top
        ' A True All checks FOAll; otherwise its partner FOSelected is checked, and WriteFO stores
        ' this choice only through FOAll.Checked.
        If Project.Fanout.All Then
            FOAll.Checked = True
        Else
            FOSelected.Checked = True
        End If

        FOKeepOrder.Checked = Project.Fanout.KeepOrder
        FOKeepEdges.Checked = Project.Fanout.KeepEdge
        FOPushPull.Checked = Project.Fanout.PushPull

        FOOverrun.Text = Format(Project.Fanout.OverRun, "")
        FOEffort.Text = Format(Project.Fanout.Effort, "")

        ' Reverse of the precision mapping in WriteFO: 1, 2 and 3 select radios 0, 1 and 2, and
        ' any other value, such as 0, selects radio 0.
        If Project.Fanout.Precision = 1 Then
            FOPrecision0.Checked = True

        Else
            If Project.Fanout.Precision = 2 Then
                FOPrecision1.Checked = True
            Else
                If Project.Fanout.Precision = 3 Then
                    FOPrecision2.Checked = True
                Else
                    FOPrecision0.Checked = True
                End If
            End If
        End If


        FOKeepGroups.Checked = Project.Fanout.KeepGroups
        FOCKDRC.Checked = Project.Fanout.CKDRC
        FOUntangle.Checked = Project.Fanout.Untangle
    End Sub


    ''' <summary>
    ''' Runs DefaultActivated each time the form becomes active, unless Skip is set; in that case
    ''' the handler returns at once and leaves Skip set.
    ''' </summary>
    Private Sub Defaults_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        If Skip Then Exit Sub

        DefaultActivated()
        ' Clearing Skip after the call undoes any True value set while DefaultActivated ran, so
        ' the next activation runs it again.
        Skip = False

    End Sub
End Class
