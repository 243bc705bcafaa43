Partial Module CCP

#Region "Wire Bond Properties"

    '    WW Command
    '    This command selects the window width used when WW is used with a value or mouse position. When using
    '    this command, follow WW with a tier number, a number and then unit option.
    '    Example: WW 1 200 U

    Private Function CCPWW() As Boolean
        ' Sets the current-tier wire width. The order is fixed: pick the tier, read and check the
        ' number, write the control, then log. Any False before the write leaves the form as it
        ' was.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim WW As String

        ' SelTiersTab targets the current-tier form, TierProp. The Default commands use
        ' SelDefTiersTab and the Defaults form instead. Only -1 counts as no selection here.
        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        ' The value stays as text. IsNumber checks it before it reaches a control, so a
        ' non-numeric entry fails without touching the form.
        WW = GetLstNumber(False)
        If Not IsNumber(WW) Then Return False
        Select Case Tier
            Case 1
                ' FormatString is applied again in the log line, so the control text and the
                ' logged value go through the same formatting.
                TierProp.T1WW.Text = FormatString(WW)
            Case 2
                TierProp.T2WW.Text = FormatString(WW)
            Case 3
                TierProp.T3WW.Text = FormatString(WW)
            Case 4
                TierProp.T4WW.Text = FormatString(WW)
            Case Else
                Return False
        End Select

        ' The log line is the command name, "=", the tier, a space and the value. For example, "WW
        ' 1 200 U" logs "WW=1 " followed by the formatted 200. The unit letter is not logged here.
        SaveToLog("WW=" & Tier & " " & FormatString(WW))

        Return True

ErrorHandler:

        Return False

    End Function

    '    WWUnits Command
    '    This command selects the units used for all wire width data. Possible unit options are:
    '      M - Milli-inches (1000ths of an inch)
    '      U - Micro-inches (1000000ths of an inch)
    '    Example: WWUnits M

    Private Function CCPWWUnits() As Boolean
        ' Sets the unit label for every tier's wire width. Only "M" or "U", in either case, is
        ' accepted. Anything else returns False without logging.
        On Error GoTo ErrorHandler

        Dim WWUnits As String


        ' The form is shown before the unit is checked, so it appears even when the option is
        ' rejected and False is returned.
        If Not ShowTierProp() Then GoTo ErrorHandler

        ' No tier number is read here. The unit comes from Params.Tail alone and is applied to all
        ' four tiers at once. UCase lets "m" and "u" match as well.
        WWUnits = UCase(Params.Tail)
        If WWUnits = "M" Then
            TierProp.WWmu1.Text = "M"
            TierProp.WWmu2.Text = "M"
            TierProp.WWmu3.Text = "M"
            TierProp.WWmu4.Text = "M"
            ' Tail is overwritten with the normalized letter so the log below records the stored
            ' form whatever case was typed. For example, "WWUnits u" logs "WWUnits=u".
            Params.Tail = "M"
        ElseIf WWUnits = "U" Then
            ' The micro-inch label is stored in lowercase, even though the typed letter is
            ' compared in uppercase.
            TierProp.WWmu1.Text = "u"
            TierProp.WWmu2.Text = "u"
            TierProp.WWmu3.Text = "u"
            TierProp.WWmu4.Text = "u"
            Params.Tail = "u"
        Else
            Return False
        End If

        SaveToLog("WWUnits=" & Params.Tail)

        Return True

ErrorHandler:
        Return False
    End Function

    '   DefaultSBPEndCap Command
    '   This command builds default (value for subsequently imported areas) stud bump and proprietary
    '   (SBP) end cap options for the table. Linear stud bump and SBP end cap options can be specified at the tier
    '   level. The following commands can be used to set SBP options:
    '   DefaultSBPEndCap
    '   DefaultSBPHeight
    '   DefaultSBPWidth
    '   DefaultSBPOrient
    '   DefaultStrip (Ribbon Options)
    '   When using this command, follow it with a tier number and the type of end cap option to be specified.
    '   The possible options are:
    '    F - Flat
    '    R - Round
    '   Example: DefaultSBPEndCap 1 F

    Private Function CCPDefSBPEndCap() As Boolean
        ' Writes the Defaults form, not TierProp. "F" selects Flat and "R" selects Round. Here R
        ' means Round, while in the Style commands R means Ring.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        ' Only the first character of the option is compared, after upper-casing. "F", "f" and
        ' "Flatten" all select Flat. An empty option matches no letter and fails.
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "F" Then
            ' UCaseChar is reused to hold the full option name, and that name is what gets logged.
            ' For example, "DefaultSBPEndCap 1 f" logs "DefaultSBPEndCap=1 Flat".
            UCaseChar = "Flat"
            Select Case Tier
                Case 1
                    ' Only the control for the chosen option is set. The control for the other
                    ' option is not touched here.
                    Defaults.T1EndCapFlat.Checked = True
                Case 2
                    Defaults.T2EndCapFlat.Checked = True
                Case 3
                    Defaults.T3EndCapFlat.Checked = True
                Case 4
                    Defaults.T4EndCapFlat.Checked = True
                ' Reached when the tier selector returns a value other than -1 that is outside 1
                ' to 4. Nothing is changed or logged.
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "R" Then
            UCaseChar = "Round"
            Select Case Tier
                Case 1
                    Defaults.T1EndCapRound.Checked = True
                Case 2
                    Defaults.T2EndCapRound.Checked = True
                Case 3
                    Defaults.T3EndCapRound.Checked = True
                Case 4
                    Defaults.T4EndCapRound.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        ' The log is written only after a control has been set, so every path that returns False
        ' early leaves the log unchanged.
        SaveToLog("DefaultSBPEndCap=" & Tier & " " & UCaseChar)

        Return True

' Any run-time error raised above ends here as a plain False, with no message and no log entry. If
' the error comes from SaveToLog, the control has already been changed.
ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '   SBPEndCap Command
    '   This command selects the end cap option. The options are:
    '      F - Flat
    '      R - Round
    '   Example: SBPEndCap 1 F

    Private Function CCPSBPEndCap() As Boolean
        ' Current-tier twin of CCPDefSBPEndCap. It uses the same letters and log format but
        ' different control names.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "F" Then
            UCaseChar = "Flat"
            Select Case Tier
                Case 1
                    ' The current-tier end cap controls are T#FlatCap and T#RoundCap. The Defaults
                    ' form uses T#EndCapFlat and T#EndCapRound, and TierShape uses T#Flat. An edit
                    ' to one command does not carry over to its twin.
                    TierProp.T1FlatCap.Checked = True
                Case 2
                    TierProp.T2FlatCap.Checked = True
                Case 3
                    TierProp.T3FlatCap.Checked = True
                Case 4
                    TierProp.T4FlatCap.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "R" Then
            UCaseChar = "Round"
            Select Case Tier
                Case 1
                    TierProp.T1RoundCap.Checked = True
                Case 2
                    TierProp.T2RoundCap.Checked = True
                Case 3
                    TierProp.T3RoundCap.Checked = True
                Case 4
                    TierProp.T4RoundCap.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("SBPEndCap=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:

        Return False

    End Function

    '    DefaultSBPHeight Command
    '    This command specifies the default (value for subsequently imported areas) height used when stud
    '    bump options are enabled for the table or if a tier height is needed. When using this command, follow it with
    '    a tier number and a number for the height. Linear stud bump and SBP end cap options can be specified at the
    '    tier level. The following commands can be used to set SBP options:
    '    DefaultSBPEndCap
    '    DefaultSBPHeight
    '    DefaultSBPWidth
    '    DefaultSBPOrient
    '    DefaultStrip (Ribbon Options)
    '       Example: DefaultSBPHeight 1 10

    Private Function CCPDefSBPHeight() As Boolean
        ' Writes the default height for the selected tier. It follows the same tier, number,
        ' write, log order as CCPWW.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim SBP As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        ' GetLstNumber is called with the same False argument in every numeric command here, so
        ' all of them read their value the same way.
        SBP = GetLstNumber(False)
        If Not IsNumber(SBP) Then Return False
        Select Case Tier
            Case 1
                Defaults.T1Height.Text = FormatString(SBP)
            Case 2
                Defaults.T2Height.Text = FormatString(SBP)
            Case 3
                Defaults.T3Height.Text = FormatString(SBP)
            Case 4
                Defaults.T4Height.Text = FormatString(SBP)
            Case Else
                Return False
        End Select

        SaveToLog("DefaultSBPHeight=" & Tier & " " & FormatString(SBP))

        Return True

ErrorHandler:

        Return False

    End Function

    '       SBPHeight Command
    '       This command selects the height used when stud bump options are enabled for the selected tier.
    '       Example: SBPHeight 1 10

    Private Function CCPSBPHeight() As Boolean
        ' Current-tier twin of CCPDefSBPHeight. It writes TierProp.T#Height and logs "SBPHeight=".
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim SBP As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        SBP = GetLstNumber(False)
        If Not IsNumber(SBP) Then Return False
        Select Case Tier
            Case 1
                TierProp.T1Height.Text = FormatString(SBP)
            Case 2
                TierProp.T2Height.Text = FormatString(SBP)
            Case 3
                TierProp.T3Height.Text = FormatString(SBP)
            Case 4
                TierProp.T4Height.Text = FormatString(SBP)
            Case Else
                Return False
        End Select

        SaveToLog("SBPHeight=" & Tier & " " & FormatString(SBP))

        Return True

ErrorHandler:
        ' Return failure.
        Return False

    End Function

    '    DefaultSBPWidth Command
    '    This command sets the width used when stud bump options are enabled. When using this command,
    '    follow it with a tier number and a number for width. Linear stud bump and SBP end cap
    '    options can be specified at the tier level. The following commands can be used to set SBP options:
    '       DefaultSBPEndCap
    '       DefaultSBPHeight
    '       DefaultSBPWidth
    '       DefaultSBPOrient
    '       DefaultStrip (see Ribbon Commands page 54)
    '    Example: DefaultSBPWidth 1 25

    Private Function CCPDefSBPWidth() As Boolean
        ' Writes the default width on the Defaults form. Like the other numeric commands, it
        ' performs no range check beyond IsNumber.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim SBP As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        SBP = GetLstNumber(False)
        If Not IsNumber(SBP) Then Return False
        Select Case Tier
            Case 1
                Defaults.T1Width.Text = FormatString(SBP)
            Case 2
                Defaults.T2Width.Text = FormatString(SBP)
            Case 3
                Defaults.T3Width.Text = FormatString(SBP)
            Case 4
                Defaults.T4Width.Text = FormatString(SBP)
            Case Else
                Return False
        End Select

        SaveToLog("DefaultSBPWidth=" & Tier & " " & FormatString(SBP))

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    SBPWidth Command
    '    This command selects the width used when stud bump options are enabled.
    '    Example: SBPWidth 1 25

    Private Function CCPSBPWidth() As Boolean
        ' Current-tier twin of CCPDefSBPWidth. It logs "SBPWidth=" with the tier and formatted
        ' value.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim SBP As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        SBP = GetLstNumber(False)
        If Not IsNumber(SBP) Then Return False
        Select Case Tier
            Case 1
                TierProp.T1Width.Text = FormatString(SBP)
            Case 2
                TierProp.T2Width.Text = FormatString(SBP)
            Case 3
                TierProp.T3Width.Text = FormatString(SBP)
            Case 4
                TierProp.T4Width.Text = FormatString(SBP)
            Case Else
                Return False
        End Select

        SaveToLog("SBPWidth=" & Tier & " " & FormatString(SBP))

        Return True

ErrorHandler:
        ' Return failure.
        Return False

    End Function

    '    DefaultSBPOrient Command
    '    This command selects the default (value for subsequently imported areas) orientation used for stud
    '    bump options. When using this command, follow it with a tier number and the type of orientation option to be
    '    specified. The possible options are:
    '      O – Ortho
    '      A – Angle
    '    Stud bump and SBP end cap control options can be specified at the tier level. The following commands can be
    '    used to set SBP end cap options:
    '        DefaultSBPEndCap
    '        DefaultSBPHeight
    '        DefaultSBPWidth
    '        DefaultSBPOrient
    '        DefaultStrip (see Ribbon Commands page 54)
    '    Example: DefaultSBPOrient 1 O

    Private Function CCPDefSBPOrient() As Boolean
        ' "O" selects Ortho and "A" selects Angle on the Defaults form. Here A means Angle, while
        ' in the Shape commands A means Arc.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        ' As with the other option commands, only the first letter counts, so "Ortho", "o" and
        ' "Other" all select Ortho.
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "O" Then
            UCaseChar = "Ortho"
            Select Case Tier
                Case 1
                    Defaults.T1Ortho.Checked = True
                Case 2
                    Defaults.T2Ortho.Checked = True
                Case 3
                    Defaults.T3Ortho.Checked = True
                Case 4
                    Defaults.T4Ortho.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "A" Then
            UCaseChar = "Angle"
            Select Case Tier
                Case 1
                    Defaults.T1Angle.Checked = True
                Case 2
                    Defaults.T2Angle.Checked = True
                Case 3
                    Defaults.T3Angle.Checked = True
                Case 4
                    Defaults.T4Angle.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("DefaultSBPOrient=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        ' Return failure.
        Return False

    End Function

    '    SBPOrient Command
    '    This command selects the orientation used with stud bump options. The options are:
    '      O – Ortho
    '      A – Angle
    '    Example: SBPOrient 1 O

    Private Function CCPSBPOrient() As Boolean
        ' Current-tier twin of CCPDefSBPOrient. It writes TierProp.T#Ortho or T#Angle.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "O" Then
            UCaseChar = "Ortho"
            Select Case Tier
                Case 1
                    TierProp.T1Ortho.Checked = True
                Case 2
                    TierProp.T2Ortho.Checked = True
                Case 3
                    TierProp.T3Ortho.Checked = True
                Case 4
                    TierProp.T4Ortho.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "A" Then
            UCaseChar = "Angle"
            Select Case Tier
                Case 1
                    TierProp.T1Angle.Checked = True
                Case 2
                    TierProp.T2Angle.Checked = True
                Case 3
                    TierProp.T3Angle.Checked = True
                Case 4
                    TierProp.T4Angle.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("SBPOrient=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        Return False

    End Function

    '    DefaultTierType Command
    '    This command selects the type (mapping value) that subsequently mapped areas will be assigned by
    '    default. A tier type is used to assign a value for a tier. A tier value(s) represent a power (linked or isolated
    '    planes), linked ground plane or a description of the I/O signals in the tier area. This command is used in a
    '    design file to track what type of function a specific area is used for or is. The X and Y limits of the designated
    '    tier(s) may be defined when specifying the tier type.
    '    For example, a tier may be designated and a region of X/Y coordinate values tied to it and the name of this tier
    '    is ANALOG SIGNALS. This type of correlation can then be used to program assembly
    '    and function test machines. When using this command, follow it with a tier number and the type of end cap
    '    option to be specified. The possible options are:
    '    Power
    '    Ground
    '    Signal
    '    Example: DefaultTierType 1 Power

    Private Function CCPDefTierType() As Boolean
        ' Three options are accepted: "P" for Power, "G" for Ground and "S" for Signal. Any other
        ' first letter returns False without logging.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        ' For example, "DefaultTierType 2 signal" sets Defaults.T2Signal and logs
        ' "DefaultTierType=2 Signal".
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "P" Then
            UCaseChar = "Power"
            Select Case Tier
                Case 1
                    Defaults.T1Power.Checked = True
                Case 2
                    Defaults.T2Power.Checked = True
                Case 3
                    Defaults.T3Power.Checked = True
                Case 4
                    Defaults.T4Power.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "G" Then
            ' Here G means Ground, while in the Style commands G means Guide.
            UCaseChar = "Ground"
            Select Case Tier
                Case 1
                    Defaults.T1Ground.Checked = True
                Case 2
                    Defaults.T2Ground.Checked = True
                Case 3
                    Defaults.T3Ground.Checked = True
                Case 4
                    Defaults.T4Ground.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "S" Then
            UCaseChar = "Signal"
            Select Case Tier
                Case 1
                    Defaults.T1Signal.Checked = True
                Case 2
                    Defaults.T2Signal.Checked = True
                Case 3
                    Defaults.T3Signal.Checked = True
                Case 4
                    Defaults.T4Signal.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("DefaultTierType=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    TierType Command
    '    This command selects the type (mapping value) that mapped areas will be assigned. A tier type is used to
    '    assign a value for a tier. A tier value(s) represent a power (linked or isolated planes), linked ground plane or
    '    a description of the I/O signals in the tier area. This command is used in a design file to track what type of
    '    function a specific area is used for or is. The X and Y limits of the designated tier(s) may be defined when
    '    specifying the tier type.
    '    For example, a tier may be designated and a region of X/Y coordinate values tied to it and the name of this tier
    '    is ANALOG SIGNALS. This type of correlation can then be used to program assembly
    '    and function test machines. When using this command, follow it with a tier number and the type of end cap
    '    option to be specified.
    '    The possible options are:
    '    Power
    '    Ground
    '    Signal
    '    Example: TierType 1 Power

    Private Function CCPTierType() As Boolean
        ' Current-tier twin of CCPDefTierType. It uses the same three letters and writes TierProp.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "P" Then
            UCaseChar = "Power"
            Select Case Tier
                Case 1
                    TierProp.T1Power.Checked = True
                Case 2
                    TierProp.T2Power.Checked = True
                Case 3
                    TierProp.T3Power.Checked = True
                Case 4
                    TierProp.T4Power.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "G" Then
            UCaseChar = "Ground"
            Select Case Tier
                Case 1
                    TierProp.T1Ground.Checked = True
                Case 2
                    TierProp.T2Ground.Checked = True
                Case 3
                    TierProp.T3Ground.Checked = True
                Case 4
                    TierProp.T4Ground.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "S" Then
            UCaseChar = "Signal"
            Select Case Tier
                Case 1
                    TierProp.T1Signal.Checked = True
                Case 2
                    TierProp.T2Signal.Checked = True
                Case 3
                    TierProp.T3Signal.Checked = True
                Case 4
                    TierProp.T4Signal.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("TierType=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:

        Return False
    End Function

    '    DefaultTierBulge Command
    '    This command specifies the foot width of area that will be built for this tier as a new area is defined on a tier.
    '    When using this command, follow it with a tier number and a XX.xx number for the tier foot width.
    '    Example: DefaultTierBulge 1 1.2

    Private Function CCPDefTierBulge() As Boolean
        ' Writes the default bulge value as formatted text. The number is not converted or
        ' range-checked beyond IsNumber.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim Bulge As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        Bulge = GetLstNumber(False)
        If Not IsNumber(Bulge) Then Return False
        Select Case Tier
            Case 1
                Defaults.T1Bulge.Text = FormatString(Bulge)
            Case 2
                Defaults.T2Bulge.Text = FormatString(Bulge)
            Case 3
                Defaults.T3Bulge.Text = FormatString(Bulge)
            Case 4
                Defaults.T4Bulge.Text = FormatString(Bulge)
            Case Else
                Return False
        End Select

        SaveToLog("DefaultTierBulge=" & Tier & " " & FormatString(Bulge))

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    TierBulge Command
    '    This command specifies the foot width of area that will be built for this tier as a new area is defined on a tier.
    '    When using this command, follow it with a tier number and a XX.xx number for the tier foot width.
    '    Example: TierBulge 1 1.2

    Private Function CCPTierBulge() As Boolean
        ' Current-tier twin of CCPDefTierBulge. It logs "TierBulge=" with the tier and formatted
        ' value.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim Bulge As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        Bulge = GetLstNumber(False)
        If Not IsNumber(Bulge) Then Return False
        Select Case Tier
            Case 1
                TierProp.T1Bulge.Text = FormatString(Bulge)
            Case 2
                TierProp.T2Bulge.Text = FormatString(Bulge)
            Case 3
                TierProp.T3Bulge.Text = FormatString(Bulge)
            Case 4
                TierProp.T4Bulge.Text = FormatString(Bulge)
            Case Else
                Return False
        End Select

        SaveToLog("TierBulge=" & Tier & " " & FormatString(Bulge))

        Return True

ErrorHandler:

        Return False
    End Function

    '    DefaultTierStyle Command
    '    This command selects the style used to the subsequently imported image bond fingers.
    '    Tiered wire bond proximity and height control may incorporate either a ring type finger configuration or a
    '    guide type finger configuration. The difference between these finger types is in how they control
    '    proximity/height and how the image appears. When using a ring config the tier distance is expanded over two
    '    dimensions: vertical and horizontal proximity. When using a guide config the tier distance is expanded over
    '    three dimensions: vertical, horizontal, and angular proximity.
    '    When using this command, follow it with a tier number and the type of style to be specified. The possible
    '    options are:
    '    Ring
    '    Guide
    '    Example: DefaultTierStyle 1 Ring

    Private Function CCPDefTierStyle() As Boolean
        ' "R" selects Ring and "G" selects Guide on the Defaults form.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "R" Then
            UCaseChar = "Ring"
            Select Case Tier
                Case 1
                    Defaults.T1Ring.Checked = True
                Case 2
                    Defaults.T2Ring.Checked = True
                Case 3
                    Defaults.T3Ring.Checked = True
                Case 4
                    Defaults.T4Ring.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "G" Then
            UCaseChar = "Guide"
            Select Case Tier
                Case 1
                    Defaults.T1Guide.Checked = True
                Case 2
                    Defaults.T2Guide.Checked = True
                Case 3
                    Defaults.T3Guide.Checked = True
                Case 4
                    Defaults.T4Guide.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("DefaultTierStyle=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    TierStyle Command
    '    This command selects the style used to image bond fingers.
    '    Tiered wire bond proximity and height control may incorporate either a ring type finger configuration or a
    '    guide type finger configuration. The difference between these finger types is in how they control
    '    proximity/height and how the image appears. When using a ring config the tier distance is expanded over two
    '    dimensions: vertical and horizontal proximity. When using a guide config the tier distance is expanded over
    '    three dimensions: vertical, horizontal, and angular proximity.
    '    When using this command, follow it with a tier number and the type of style to be specified. The possible
    '    options are:
    '    Ring
    '    Guide
    '    Example: TierStyle 1 Ring

    Private Function CCPTierStyle() As Boolean
        ' Current-tier twin of CCPDefTierStyle. It writes TierProp.T#Ring or T#Guide.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "R" Then
            UCaseChar = "Ring"
            Select Case Tier
                Case 1
                    TierProp.T1Ring.Checked = True
                Case 2
                    TierProp.T2Ring.Checked = True
                Case 3
                    TierProp.T3Ring.Checked = True
                Case 4
                    TierProp.T4Ring.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "G" Then
            UCaseChar = "Guide"
            Select Case Tier
                Case 1
                    TierProp.T1Guide.Checked = True
                Case 2
                    TierProp.T2Guide.Checked = True
                Case 3
                    TierProp.T3Guide.Checked = True
                Case 4
                    TierProp.T4Guide.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("TierStyle=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        Return False
    End Function

    '    DefaultTierShape Command
    '    This command selects the shape of the wire bond area to be imaged subsequently. When using this
    '    command, follow it with a tier number and the type of shape to be specified.
    '    The possible options are:
    '    Arc
    '    Flat
    '    Example: DefaultTierShape 1 F

    Private Function CCPDefTierShape() As Boolean
        ' "F" selects Flat and "A" selects Arc. These shape controls, T#Flat and T#Arc, are
        ' separate from the end cap controls even though both commands accept "F".
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "F" Then
            UCaseChar = "Flat"
            Select Case Tier
                Case 1
                    Defaults.T1Flat.Checked = True
                Case 2
                    Defaults.T2Flat.Checked = True
                Case 3
                    Defaults.T3Flat.Checked = True
                Case 4
                    Defaults.T4Flat.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "A" Then
            UCaseChar = "Arc"
            Select Case Tier
                Case 1
                    Defaults.T1Arc.Checked = True
                Case 2
                    Defaults.T2Arc.Checked = True
                Case 3
                    Defaults.T3Arc.Checked = True
                Case 4
                    Defaults.T4Arc.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("DefaultTierShape=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:

        Return False
    End Function

    '    TierShape Command
    '    This command selects the shape of the wire bond area to be imaged. When using this command,
    '    follow it with a tier number and the type of shape to be specified.
    '    The possible options are:
    '    Arc
    '    Flat
    '    Example: TierShape 1 F

    Private Function CCPTierShape() As Boolean
        ' Current-tier twin of CCPDefTierShape. It writes TierProp.T#Flat or T#Arc.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim UCaseChar As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        UCaseChar = UCase(LeftStr(Params.Lst(1), 1))
        If UCaseChar = "F" Then
            UCaseChar = "Flat"
            Select Case Tier
                Case 1
                    TierProp.T1Flat.Checked = True
                Case 2
                    TierProp.T2Flat.Checked = True
                Case 3
                    TierProp.T3Flat.Checked = True
                Case 4
                    TierProp.T4Flat.Checked = True
                Case Else
                    Return False
            End Select
        ElseIf UCaseChar = "A" Then
            UCaseChar = "Arc"
            Select Case Tier
                Case 1
                    TierProp.T1Arc.Checked = True
                Case 2
                    TierProp.T2Arc.Checked = True
                Case 3
                    TierProp.T3Arc.Checked = True
                Case 4
                    TierProp.T4Arc.Checked = True
                Case Else
                    Return False
            End Select
        Else
            Return False
        End If

        SaveToLog("TierShape=" & Tier & " " & UCaseChar)

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    DefaultTierDistance Command
    '    This command specifies the subsequently imported bondable area should have a default proximity to (or
    '    default separation from) the tier linear stud bump/SBP with the same tier number that is within the same
    '    region of proximity. When using this command, follow it with a tier number and a number that specifies the
    '    proximity value. When this value is XX.xx or less, the wire bond area that has a height higher than the selected
    '    tier stud bump/SBP will be highlighted (violation warning). A positive value for the proximity number
    '    specifies the desired clearance/separation from the tier stud bump/SBP. It should be noted that tier
    '    distances are shown as a positive value and higher objects are shown in red until the
    '    distance between it and the tier object is such that the tier object is touching the
    '    bondable element. A Negative distance value implies the bondable object can be a
    '    certain distance from the tier object and the bondable object can actually touch
    '    the tier object after it is attached on the substrate.
    '    Example: DefaultTierDistance 1 2.0

    Private Function CCPDefTierDistance() As Boolean
        ' Writes the default distance as formatted text. Whether a negative value gets through
        ' depends only on IsNumber.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim Distance As String

        Tier = SelDefTiersTab()
        If Tier = -1 Then Return False
        Distance = GetLstNumber(False)
        If Not IsNumber(Distance) Then Return False
        Select Case Tier
            Case 1
                Defaults.T1Distance.Text = FormatString(Distance)
            Case 2
                Defaults.T2Distance.Text = FormatString(Distance)
            Case 3
                Defaults.T3Distance.Text = FormatString(Distance)
            Case 4
                Defaults.T4Distance.Text = FormatString(Distance)
            Case Else
                Return False
        End Select

        SaveToLog("DefaultTierDistance=" & Tier & " " & FormatString(Distance))

        Return True

ErrorHandler:
        ' Return failure.
        Return False
    End Function

    '    TierDistance Command
    '    This command specifies images defined on this Tier should have a proximity to (or separation from) the tier
    '    stud bump/SBP of the same tier. When using this command, follow it with a tier number and a number that
    '    specifies the proximity value. When this value is XX.xx or less, the wire bond area that has a height higher
    '    than the selected tier stud bump/SBP will be highlighted (violation warning). A positive value for the
    '    proximity number specifies the desired clearance/separation from the objects imaged on this tier to tier stud
    '    bump/SBP of the same tier. It should be noted that tier distances are shown as a
    '    positive value and higher objects are shown in red until the distance between it and
    '    the tier object is such that the tier object is touching the bondable element. A
    '    Negative distance value implies the bondable object can be a certain distance
    '    from the tier object and the bondable object can actually touch the tier object
    '    after it is attached on the substrate.
    '    Example: TierDistance 1 2.0

    Private Function CCPTierDistance() As Boolean
        ' Current-tier twin of CCPDefTierDistance. It logs "TierDistance=" with the tier and
        ' formatted value.
        On Error GoTo ErrorHandler

        Dim Tier As Integer
        Dim Distance As String

        Tier = SelTiersTab()
        If Tier = -1 Then Return False
        Distance = GetLstNumber(False)
        If Not IsNumber(Distance) Then Return False
        Select Case Tier
            Case 1
                TierProp.T1Distance.Text = FormatString(Distance)
            Case 2
                TierProp.T2Distance.Text = FormatString(Distance)
            Case 3
                TierProp.T3Distance.Text = FormatString(Distance)
            Case 4
                TierProp.T4Distance.Text = FormatString(Distance)
            Case Else
                Return False
        End Select

        SaveToLog("TierDistance=" & Tier & " " & FormatString(Distance))

        Return True

' Same error path as the other commands: any run-time error returns False with no log entry.
ErrorHandler:
        Return False
    End Function

#End Region


End Module
