' Loads die and bond-pad data into the shared Project.Die and Pad arrays, either from an LIQ file
' or from a plain pin list. Both arrays keep a spare last slot: a record is written into index
' UBound and the array is then grown by one, so loops over real entries stop at UBound - 1.
' ReadLIQHeader and ReadLIQCBP share one reader and each returns True as soon as it meets a
' bracketed section header, setting EndLIQ if that header is [END LIQ]. ReadPinList fills one die
' and its pads, then calls RenumberPads to rename pins per die and sizes FontHeight from the
' summed pad widths and heights.
Imports ClipperLib, LIQViewer
Imports System.IO
Imports System.Reflection
Imports System.Math

Partial Module Functions
    ''' <summary>
    ''' Reads component bond pad rows up to the next section header, appending each CBP row to Pad
    ''' and adding its width and height into FH. The result is True when a header ends the section,
    ''' or when the stream runs out after EndLIQ was already set.
    ''' </summary>
    Private Function ReadLIQCBP(objReader As StreamReader) As Boolean
        Dim TmpStr As String = ""
        Dim i As Integer = 0
        Dim st1 As Integer = 0
        Dim en1 As Integer = 0
        Dim st2 As Integer = 0
        Dim en2 As Integer = 0
        Dim sw As Integer = 0
        Dim en As Integer = 0
        Dim FH As Single = 0.0

        While objReader.Peek <> -1
            TmpStr = objReader.ReadLine
            If TmpStr = "" Then Continue While
            If LeftStr(TmpStr, 1) = "*" Then Continue While
            TmpStr = UCase(TmpStr)
            ' The fields used below are read from Tmps, which SplitStr is relied on to fill with
            ' the space-separated tokens of the line.
            SplitStr(TmpStr, " ")
            st1 = InStr(TmpStr, "[COMPONENT BOND PADS]")
            st2 = InStr(TmpStr, "[SUBSTRATE BOND PADS]")
            en1 = InStr(TmpStr, "[WIREBONDS]")
            en2 = InStr(TmpStr, "[STITCHES]")
            sw = InStr(TmpStr, "[DIE ATTACH PAD]")
            en = InStr(TmpStr, "[END LIQ]")
            ' Any of the six headers ends this section. FontHeight is only set when Project.Die
            ' holds at least one die besides its spare slot.
            If st1 > 0 Or st2 > 0 Or en1 > 0 Or en2 > 0 Or sw > 0 Or en > 0 Then
                If en > 0 Then EndLIQ = True
                If UBound(Project.Die) > 0 Then
                    If UBound(Pad) - 1 < 1000 Then
                        ' Sums of pad widths and heights are scaled by the pad count. FH = 12000
                        ' with UBound(Pad) = 101 gives 12000 / 2000 / 200 = 0.03. With UBound(Pad)
                        ' = 1 the pad count is taken as 2, so the divisor is not zero.
                        FontHeight = FH / 2000 / (System.Math.Max(UBound(Pad) - 1, 1) * 2)
                    Else
                        ' With 1000 or more pads the divisor grows. UBound(Pad) = 1501 gives 1500
                        ' pads, so FontHeight = FH / 3000 / 3000.
                        FontHeight = FH / 3000 / ((UBound(Pad) - 1) * 2)
                    End If
                End If
                Return True
            End If
            If TmpStr = "" Then Continue While
            If TmpStr = "*" Then Continue While
            ' CBP row tokens: 1 pin, 2 component, 3-4 X and Y, 6-7 size, 8 edge, 9 shape, 10 type,
            ' 11 net.
            If Tmps(0) = "CBP" Then
                ' sw now holds the index of the spare last Pad slot, which this row fills.
                sw = UBound(Pad)
                ' The pad's die is the first die whose Component equals the row's component. With
                ' no match, dieID keeps whatever the slot already held.
                For i = 0 To UBound(Project.Die)
                    If Tmps(2) = Project.Die(i).Component Then
                        Pad(sw).cbp.dieID = i
                        Exit For
                    End If
                Next
                Pad(sw).cbp.Pin = Tmps(1)
                en1 = InStr(Pad(sw).cbp.Pin, ".")
                ' A pin name containing a dot is flagged as split.
                If en1 > 0 Then
                    Pad(sw).cbp.Split = True
                Else
                    Pad(sw).cbp.Split = False
                End If
                Pad(sw).cbp.PPin = ""
                Pad(sw).cbp.X = CVL(Tmps(3))
                Pad(sw).cbp.Y = CVL(Tmps(4))
                ' A pad sits on the top surface of its die: offset plus thickness, both already in
                ' thousandths.
                Pad(sw).cbp.Z = (Project.Die(Pad(sw).cbp.dieID).Z + Project.Die(Pad(sw).cbp.dieID).T)
                Pad(sw).cbp.Edge = Tmps(8)
                ' On top and bottom edges the two size tokens come in the order height then width.
                ' On any other edge they are width then height.
                If Pad(sw).cbp.Edge = "T" Or Pad(sw).cbp.Edge = "B" Then
                    Pad(sw).cbp.H = CVL(Tmps(6))
                    Pad(sw).cbp.W = CVL(Tmps(7))
                Else
                    Pad(sw).cbp.W = CVL(Tmps(6))
                    Pad(sw).cbp.H = CVL(Tmps(7))
                End If
                If LeftStr(Tmps(9), 1) = "R" Then
                    Pad(sw).cbp.Rect = True
                Else
                    Pad(sw).cbp.Rect = False
                End If
                Pad(sw).cbp.Type = UCase(LeftStr(Tmps(10), 1))
                Pad(sw).cbp.Net = Tmps(11)
                FH += Pad(sw).cbp.W
                FH += Pad(sw).cbp.H
                ' Growing Pad after filling its last slot creates the next spare slot.
                ReDim Preserve Pad(UBound(Pad) + 1)
                Continue While
            End If
            Continue While
        End While

        ' The stream ran out without a header, so success depends only on whether EndLIQ was set
        ' earlier.
        If EndLIQ Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reads the LIQ header up to the first section header, filling Project.Die with file names,
    ''' part data and geometry. On reaching that header it also derives each die's stacking Level.
    ''' </summary>
    Private Function ReadLIQHeader(objReader As StreamReader) As Boolean
        Dim TmpStr As String = ""
        Dim st1 As Integer = 0
        Dim en1 As Integer = 0
        Dim st2 As Integer = 0
        Dim en2 As Integer = 0
        Dim sw As Integer = 0
        Dim i As Integer = 0
        Dim en As Integer = 0
        Dim dieIndex As Integer = -1
        Dim tL As Long() = New Long(0) {}

        While objReader.Peek <> -1
            TmpStr = objReader.ReadLine
            If TmpStr = "" Then Continue While
            ' Comment lines are skipped, except "* BACK BIAS" lines, which carry data.
            If LeftStr(TmpStr, 1) = "*" And UCase(LeftStr(TmpStr, 11)) <> "* BACK BIAS" Then Continue While
            TmpStr = UCase(TmpStr)
            SplitStr(TmpStr, " ")
            st1 = InStr(TmpStr, "[COMPONENT BOND PADS]")
            st2 = InStr(TmpStr, "[SUBSTRATE BOND PADS]")
            en1 = InStr(TmpStr, "[WIREBONDS]")
            en2 = InStr(TmpStr, "[STITCHES]")
            sw = InStr(TmpStr, "[DIE ATTACH PAD]")
            en = InStr(TmpStr, "[END LIQ]")
            If st1 > 0 Or st2 > 0 Or en1 > 0 Or en2 > 0 Or sw > 0 Or en > 0 Then
                If en > 0 Then EndLIQ = True
                ' tL(i) is the summed thickness of dies 0 to i-1, and tL grows one slot per die.
                ' Dies with T = 100 and 200 give tL = 0, 100, 300 plus a spare slot.
                For i = 0 To UBound(Project.Die) - 1
                    If i = 0 Then
                        tL(i) = 0
                    Else
                        tL(i) = tL(i - 1) + Project.Die(i - 1).T
                    End If
                    ReDim Preserve tL(UBound(tL) + 1)
                Next
                ' A die's Level is the index in tL equal to its Z. In the example above, Z = 100
                ' gives Level 1. If no entry matches, Level is unchanged. If several match, the
                ' last one wins.
                For i = 0 To UBound(Project.Die) - 1
                    For sw = 0 To UBound(tL) - 1
                        If Project.Die(i).Z = tL(sw) Then Project.Die(i).Level = sw
                    Next
                Next
                Return True
            End If
            If TmpStr = "" Then Continue While
            If TmpStr = "*" Then Continue While
            If LeftStr(TmpStr, 11) = "* BACK BIAS" Then
                ' Back bias is taken only from a five-token line, and only for die 0. Lines with
                ' any other token count store "??".
                If UBound(Tmps) = 4 Then
                    Project.Die(0).BB = Tmps(3)
                Else
                    Project.Die(0).BB = "??"
                End If
                Continue While
            End If
            If LeftStr(TmpStr, 16) = "INPUT PIN FILE =" Then
                ' Each pin file line completes the current last die slot and then adds a new one.
                ' The number of such lines therefore sets how many die slots exist for the
                ' LIQ_PART_NAME blocks to fill.
                SplitLIQFilnLine(TmpStr)
                If LIQFilnFiln = "" Then
                    Project.Die(UBound(Project.Die)).PinList = ""
                    Project.Die(UBound(Project.Die)).PinListDateTime = ""
                Else
                    Project.Die(UBound(Project.Die)).PinList = LIQFilnFiln
                    Project.Die(UBound(Project.Die)).PinListDateTime = LIQFilnDate
                End If
                ReDim Preserve Project.Die(UBound(Project.Die) + 1)
                Continue While
            End If
            ' The die file name goes into the current last slot without growing the array, so it
            ' lands on the same die as the next pin file line.
            If LeftStr(TmpStr, 16) = "INPUT DIE FILE =" Then
                SplitLIQFilnLine(TmpStr)
                If LIQFilnFiln = "" Then
                    Project.Die(UBound(Project.Die)).DieFileName = ""
                    Project.Die(UBound(Project.Die)).DieDateTime = ""
                Else
                    Project.Die(UBound(Project.Die)).DieFileName = LIQFilnFiln
                    Project.Die(UBound(Project.Die)).DieDateTime = LIQFilnDate
                End If
                Continue While
            End If
            If LeftStr(TmpStr, 16) = "INPUT NET FILE =" Then
                SplitLIQFilnLine(TmpStr)
                If LIQFilnFiln = "" Then
                    Project.Files.NLFiln = ""
                    Project.Files.NLDateTime = ""
                Else
                    Project.Files.NLFiln = LIQFilnFiln
                    Project.Files.NLDateTime = LIQFilnDate
                End If
                Continue While
            End If
            Select Case Tmps(0)
                Case "LIQ_PART_NAME"
                    ' dieIndex starts at -1, so the first LIQ_PART_NAME selects die 0. Every other
                    ' key applies to the die opened by the latest LIQ_PART_NAME, so that line must
                    ' come first.
                    dieIndex += 1
                    Project.Die(dieIndex).ID = dieIndex
                    Project.Die(dieIndex).Part = Tmps(1)
                Case "LIQ_COMPONENT"
                    Project.Die(dieIndex).Component = Tmps(1)
                Case "UNITS"
                    If Tmps(1) = "MICRONS" Then Continue While
                Case "TECHNOLOGY"
                    ' Only WIRE_BOND clears Flip. Any other technology value sets it.
                    If Tmps(1) = "WIRE_BOND" Then
                        Project.Die(dieIndex).Flip = False
                    Else
                        Project.Die(dieIndex).Flip = True
                    End If
                Case "COMPL"
                    Project.Die(dieIndex).H = CVL(Tmps(1))
                Case "COMPW"
                    Project.Die(dieIndex).W = CVL(Tmps(1))
                Case "COMPZ"
                    Project.Die(dieIndex).T = CVL(Tmps(1))
                Case "ROTATION"
                    Project.Die(dieIndex).Rot = CVL(Tmps(1))
                Case "OFFSETX"
                    Project.Die(dieIndex).X = CVL(Tmps(1))
                Case "OFFSETY"
                    Project.Die(dieIndex).Y = CVL(Tmps(1))
                Case "OFFSETZ"
                    Project.Die(dieIndex).Z = CVL(Tmps(1))
            End Select

        End While

        If EndLIQ Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Reads a pin list file into the spare last die slot. Lines before the first "PIN" line are
    ''' die properties, and every non-comment line after it is one pad.
    ''' </summary>
    Sub ReadPinList(filn As String)
        Dim StrLine As String = ""
        Dim ss As Boolean = False
        Dim MaxX As Single = 0.0
        Dim MinX As Long = 0
        Dim MinY As Long = 0
        Dim dieNumb As Integer = 0
        Dim pinLine As Integer = 0
        Dim ii As Integer = 0

        If File.Exists(filn) Then
            ss = False
            Dim objReader As New StreamReader(filn)
            While objReader.Peek <> -1
                StrLine = objReader.ReadLine
                If StrLine = "" Then Continue While
                If LeftStr(StrLine, 1) = "*" Then Continue While
                SplitStr(StrLine, " ")
                ' Pin row tokens: 0 pin, 1 height, 2 width, 3-4 X and Y, 5 package pin, 6 type, 7
                ' net.
                If ss = True Then
                    pinLine = UBound(Pad)
                    Pad(pinLine).cbp.dieID = UBound(Project.Die)
                    Pad(pinLine).cbp.Pin = Tmps(0)
                    Pad(pinLine).cbp.H = CVL(Tmps(1))
                    Pad(pinLine).cbp.W = CVL(Tmps(2))
                    ' A centre origin keeps coordinates as given. Otherwise they are shifted by
                    ' half the die size, so width 2000 and X = 500 become X = -500. This needs the
                    ' DIE WIDTH and HEIGHT lines to come before the PIN line.
                    If Project.Die(UBound(Project.Die)).Origin Then
                        Pad(pinLine).cbp.X = CVL(Tmps(3))
                        Pad(pinLine).cbp.Y = CVL(Tmps(4))
                    Else
                        Pad(pinLine).cbp.X = CVL(Tmps(3)) - MinX
                        Pad(pinLine).cbp.Y = CVL(Tmps(4)) - MinY
                    End If
                    ' The substrate pad starts at the die pad's position with Tier -1. pinLine and
                    ' UBound(Pad) are the same slot here.
                    Pad(UBound(Pad)).sbp.Tier = -1
                    Pad(UBound(Pad)).sbp.X = Pad(pinLine).cbp.X
                    Pad(UBound(Pad)).sbp.Y = Pad(pinLine).cbp.Y
                    Pad(pinLine).cbp.PPin = Tmps(5)
                    Pad(pinLine).cbp.Type = UCase(LeftStr(Tmps(6), 1))
                    Pad(pinLine).cbp.Net = Tmps(7)
                    Pad(pinLine).cbp.Rect = True
                    Pad(pinLine).cbp.Z = 0
                    Pad(pinLine).cbp.Split = False
                    Pad(UBound(Pad)).sbp.Tier = -1
                    ' MaxX collects widths plus heights for the FontHeight formula below, in the
                    ' same way FH does in ReadLIQCBP.
                    MaxX += Pad(pinLine).cbp.W
                    MaxX += Pad(pinLine).cbp.H
                    ReDim Preserve Pad(UBound(Pad) + 1)
                Else
                    dieNumb = UBound(Project.Die)
                    If UCase(Tmps(0)) = "COMPONENT" Then Project.Die(dieNumb).Component = Tmps(1)
                    If UCase(Tmps(0)) = "PART" Then Project.Die(dieNumb).Part = Tmps(1)
                    If UCase(Tmps(0)) = "DIE" Then
                        If UCase(Tmps(1)) = "WIDTH" Then
                            Project.Die(dieNumb).W = CVL(Tmps(2))
                            MinX = CLng(Project.Die(dieNumb).W / 2)
                        End If
                        If UCase(Tmps(1)) = "HEIGHT" Then
                            Project.Die(dieNumb).H = CVL(Tmps(2))
                            MinY = CLng(Project.Die(dieNumb).H / 2)
                        End If
                        If UCase(Tmps(1)) = "THICKNESS" Then Project.Die(dieNumb).T = CVL(Tmps(2))
                    End If
                    If UCase(Tmps(0)) = "ORIGIN" Then
                        If UCase(LeftStr(Tmps(1), 1)) = "C" Then
                            Project.Die(dieNumb).Origin = True
                            Project.Options.DDDieOrigin = True
                        Else
                            Project.Die(dieNumb).Origin = False
                            Project.Options.DDDieOrigin = False
                        End If
                    End If
                    If UCase(Tmps(0)) = "BACK" Then
                        If UCase(Tmps(1)) = "BIAS" Then Project.Die(dieNumb).BB = Tmps(2)
                    End If
                    ' From this line on, every row is read as a pad row.
                    If UCase(Tmps(0)) = "PIN" Then ss = True
                End If
            End While
            ' Completes the die that the pins were assigned to, then adds a new spare die slot.
            GetSides(UBound(Project.Die))
            Project.Die(UBound(Project.Die)).X = 0
            Project.Die(UBound(Project.Die)).Y = 0
            ReDim Preserve Project.Die(UBound(Project.Die) + 1)
            objReader.Close()
            objReader.Dispose()
        End If
        ' RenumberPads, the FontHeight step and the restacking below all run even when the file
        ' does not exist.
        RenumberPads()

        If UBound(Project.Die) > 0 Then
            If UBound(Pad) - 1 < 1000 Then
                FontHeight = MaxX / 2000 / (System.Math.Max(UBound(Pad) - 1, 1) * 2)
            Else
                FontHeight = MaxX / 3000 / ((UBound(Pad) - 1) * 2)
            End If
        End If
        ' Dies are stacked in array order at the origin with no rotation. Each Z is the previous
        ' die's Z plus its thickness, so die 0 with T = 300 puts die 1 at Z = 300.
        Project.Die(0).X = 0
        Project.Die(0).Y = 0
        Project.Die(0).Z = 0
        Project.Die(0).Rot = 0
        For ii = 1 To UBound(Project.Die) - 1
            Project.Die(ii).X = 0
            Project.Die(ii).Y = 0
            Project.Die(ii).Z = Project.Die(ii - 1).Z + Project.Die(ii - 1).T
            Project.Die(ii).Rot = 0
        Next
    End Sub


    ''' <summary>
    ''' Reduces each pin name of a real die to its digits and dots, then adds a letter for every die
    ''' after die 0: die 1 gets "a", die 2 gets "b". "A12" on die 2 becomes "12b". Because stripping
    ''' removes an earlier suffix, running this again gives the same names.
    ''' </summary>
    Sub RenumberPads()
        'renames cbps
        Dim Tc As String = ""
        Dim S As Integer = 0, P As Integer = 0

        For S = 0 To UBound(Project.Die) - 1
            For P = 0 To UBound(Pad) - 1
                If Pad(P).cbp.dieID = S Then Pad(P).cbp.Pin = StripNumber(Pad(P).cbp.Pin)
                If S > 0 Then
                    If Pad(P).cbp.dieID = S Then
                        Tc = Chr(Asc("a") + S - 1)
                        Pad(P).cbp.Pin = Pad(P).cbp.Pin & Tc
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Keeps only the characters 0-9 and ".", in their original order, so "P1.2x" gives "1.2" and a
    ''' name with no digits gives an empty string.
    ''' </summary>
    Private Function StripNumber(S As String) As String
        Dim X As Integer = 0
        Dim tS As String = ""
        Dim test As String = ""

        For X = 0 To Len(S) - 1
            test = Mid(S, X + 1, 1)
            If (test >= "0" And test <= "9") Or test = "." Then
                tS = tS & test
            End If
        Next
        Return tS
    End Function

End Module
