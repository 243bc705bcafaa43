' Holds helpers for checking an e-mail address, probing whether a file is locked, and writing two
' text listings of bond pad and stitch coordinates. Both listing writers read the shared Pad,
' Stitch and Project data, open one StreamWriter, and pass it to SaveHeader for a preamble of
' lines starting with "!". They then write pads grouped under edge headings and stitches as
' From/To line pairs, and close the writer. The centre listing writes stored coordinates as they
' are; the lower-left listing adds half the width and height of die 0 to every coordinate.
Imports System.IO

Partial Module Functions
    Public Function ValidEmail(ByVal strCheck As String) As Boolean

        Try

            'Check to make sure the string has no quotes.
            If InStr(1, strCheck, Chr(34)) > 0 Then ValidEmail = False : Exit Function
            'Check to make sure the string does not contain consecutive periods.
            If InStr(1, strCheck, "..") > 0 Then ValidEmail = False : Exit Function
            Dim strUnacceptables As String
            ' This list has 26 characters, including the space.
            strUnacceptables = "!#$%^&*()=+{}[]|\;:'/?>,< "
            Dim i As Integer
            Dim strC As String
            'If the string is longer than the list of unacceptable characters, iterate through the list.
            If Len(strCheck) > Len(strUnacceptables) Then
                For i = 1 To Len(strUnacceptables)
                    If InStr(strCheck, Mid(strUnacceptables, i, 1)) > 0 Then
                        ValidEmail = False
                        Exit Function
                    End If
                Next 'i
            Else
                'Otherwise iterate through the string.
                For i = 1 To Len(strCheck)
                    If InStr(strUnacceptables, Mid(strCheck, i, 1)) > 0 Then
                        ValidEmail = False
                        Exit Function
                    End If
                Next 'i
            End If
            ' '@' cannot be the first char in the string.
            If InStr(1, strCheck, "@") > 1 Then
                ' A position greater than 1 means at least one character comes before "@", so this
                ' assigns True.
                ValidEmail = Len(Left(strCheck, InStr(1, strCheck, "@") - 1)) > 0
            Else
                'First char is @, therefore argument is invalid.
                ValidEmail = False
            End If
            If Not ValidEmail Then Exit Function
            'Remove all characters to the left of the @ symbol.
            strCheck = Right(strCheck, Len(strCheck) - InStr(1, strCheck, "@"))
            'If there are @ symbols left, return false.
            ValidEmail = InStr(1, strCheck, "@") <= 0
            If Not ValidEmail Then Exit Function
            Dim strTest As String
            'Get the top level domain info.
            strTest = Right(strCheck, Len(strCheck) - InStr(1, strCheck, "."))
            'Assume it is valid if there is any top level domain info.
            ValidEmail = (Len(strTest) > 0) And (InStr(1, strCheck, ".") < Len(strCheck))
            If Not ValidEmail Then Exit Function
            'Get the length of the top level and remove it from the argument.
            'strCheck is now the domain portion of the string.
            strCheck = Left(strCheck, Len(strCheck) - Len(strTest) - 1)
            While InStr(1, strCheck, ".") > 1
                If Len(strCheck) >= InStr(1, strCheck, ".") Then
                    strCheck = Left(strCheck, Len(strCheck) - (InStr(1, strCheck, ".") - 1))
                Else
                    ValidEmail = False
                    Exit Function
                End If
            End While
            ' An empty first label, as in "a@.com", fails here.
            If strCheck = "." Or Len(strCheck) = 0 Then ValidEmail = False
            ValidEmail = ValidEmail
        Catch ex As ArgumentException
            ValidEmail = False
        End Try
    End Function

    ''' <summary>
    ''' Reports whether another process holds the file, by trying to open it for read and write with
    ''' an exclusive lock and closing it at once.
    ''' </summary>
    Function FileInUse(ByVal filn As String) As Boolean
        Dim fileNumber As Short
        If IO.File.Exists(filn) Then
            Try
                fileNumber = CShort(FreeFile())
                ' Any failure of this open counts as in use, including a denied access. A path
                ' that does not exist returns False.
                FileOpen(fileNumber, filn, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(fileNumber)
            Catch
                FileInUse = True
                Exit Function
            End Try
        End If
        FileInUse = False
    End Function

    Public Sub SaveAstroWBCNTR(filn As String)

        Dim dx = CSng(Project.Die(0).W / 2000)
        Dim dy = CSng(Project.Die(0).H / 2000)

        Dim lastHeading = 0
        Dim Edge As String = ""
        Dim Tier = "'"
        Dim Top As String = ""
        Dim Caption As String = ""
        Dim ChrsFromLeft As Integer = 0

        Dim myStreamWriter As StreamWriter
        myStreamWriter = New StreamWriter(filn)

        ' The net column is as wide as the longest net name plus 2. This loop covers indices 0 to
        ' UBound(Pad) - 1, as do the writing loops below.
        For j As Integer = 0 To UBound(Pad) - 1
            If Len(Pad(j).cbp.Net) > ChrsFromLeft Then ChrsFromLeft = Len(Pad(j).cbp.Net)
        Next

        ChrsFromLeft += 2

        Dim Txt As String
        Txt = "Bond Pad Centers w/r/t center:"
        'save preamble.
        SaveHeader(filn, Txt, "", "!", myStreamWriter)

        Dim i As Integer
        For j As Integer = 0 To UBound(Pad) - 1
            i = j
            ' Pads with sbp.Tier = -1 are skipped entirely, so they also never trigger an edge
            ' heading in this listing.
            If Pad(i).sbp.Tier = -1 Then Continue For
            ' The first character of cbp.Edge selects the side (L, B, R or T). The second
            ' character is the tier, and "F" marks a flipped pad.
            Edge = UCase(LeftStr(Pad(i).cbp.Edge, 1))
            Tier = UCase(Mid(Pad(i).cbp.Edge, 2, 1))
            ' A heading is written whenever the side letter differs from the previous one. The
            ' pads therefore get one heading per side only if Pad keeps each side's pads next to
            ' each other.
            If Edge <> Caption Then
                Caption = Edge
                ' Headings and preamble lines end with a bare carriage return, while each pad row
                ' ends with CR LF.
                myStreamWriter.Write(vbCr)
                myStreamWriter.Write(vbCr)
                Select Case Edge
                    Case "L" : myStreamWriter.Write("! Left Side Pads:" + vbCr)
                    Case "B" : myStreamWriter.Write("! Bottom Side Pads:" + vbCr)
                    Case "R" : myStreamWriter.Write("! Right Side Pads:" + vbCr)
                    Case "T" : myStreamWriter.Write("! Top Side Pads:" + vbCr)
                End Select
            End If
            If Pad(j).sbp.Tier <> -1 Then
                ' Row layout: the pin is padded or cut to 6 characters, then x and y are
                ' right-aligned in 12 characters each with three decimals. For example, pin "12"
                ' at x = 1.5 becomes "12    " followed by "       1.500".
                myStreamWriter.Write(LeftStr(Pad(i).cbp.Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format((Pad(i).wire.CBPx), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format((Pad(i).wire.CBPy), "0.000"), 12))
                myStreamWriter.Write("  " + LeftStr(Pad(i).cbp.Net + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.Write("-- " + Project.Die(Pad(i).cbp.dieID).Component + " -- ")
                ' For a flipped pad the row ends "-- comp --  -- Flipped  --".
                If Tier = "F" Then
                    Top = " -- "
                    If Tier = "F" Then Top += "Flipped "
                    Top += " --"
                    myStreamWriter.Write(Top)
                End If
                myStreamWriter.Write(vbCrLf)
            End If
        Next 'i


        ' The stitch section is written only when UBound(Stitch) is above 0. It covers indices 0
        ' to UBound(Stitch) - 1.
        If UBound(Stitch) > 0 Then
            myStreamWriter.WriteLine(vbCrLf + "! Stitches")
            For j As Integer = 0 To UBound(Stitch) - 1
                i = j
                myStreamWriter.Write(LeftStr(Stitch(i).cbp1Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format(((Stitch(i).cbp1x)), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format(((Stitch(i).cbp1Y)), "0.000"), 12))
                ' The net is looked up from the die and pin, because stitch entries carry no net
                ' name of their own.
                myStreamWriter.Write("  " + LeftStr(GetNet(Stitch(i).cbp1Die, Stitch(i).cbp1Pin) + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.WriteLine("-- From " + [Project].Die(Stitch(i).cbp1Die).Component)
                myStreamWriter.Write(LeftStr(Stitch(i).cbp2Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format(((Stitch(i).cbp2x)), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format(((Stitch(i).cbp2Y)), "0.000"), 12))
                myStreamWriter.Write("  " + LeftStr(GetNet(Stitch(i).cbp2Die, Stitch(i).cbp2Pin) + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.WriteLine("-- To " + [Project].Die(Stitch(i).cbp2Die).Component + " --")
                ' This overload treats its first argument as a composite format string. Since it
                ' has no placeholders, one CR LF is written.
                myStreamWriter.Write(vbCrLf, vbCrLf)

            Next
        End If
        myStreamWriter.Close()
        myStreamWriter.Dispose()
    End Sub

    ''' <summary>
    ''' Linear search that returns the net of the first pad matching both die index and pin. An
    ''' empty string comes back when nothing matches, which leaves the net column blank but still
    ''' padded.
    ''' </summary>
    Private Function GetNet(ByVal Die As Integer, ByVal Pin As String) As String
        For j As Integer = 0 To UBound(Pad) - 1
            Dim i As Integer = j
            If Pad(i).cbp.dieID = Die And Pad(i).cbp.Pin = Pin Then Return Pad(i).cbp.Net
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Writes the same listing as SaveAstroWBCNTR, but with coordinates shifted to the lower-left
    ''' corner of die 0.
    ''' </summary>
    Public Sub SaveAstroWBLLC(filn As String)

        ' Half of die 0's width divided by 1000. For example, W = 5000 gives dx = 2.5, so a pad at
        ' x = -1.0 is written as 1.500.
        Dim dx = CSng(Project.Die(0).W / 2000)
        Dim dy = CSng(Project.Die(0).H / 2000)

        Dim lastHeading = 0
        Dim Edge As String = ""
        Dim Tier = "'"
        Dim Top As String = ""
        Dim Caption As String = ""

        Dim ChrsFromLeft As Integer = 0
        For j As Integer = 0 To UBound(Pad) - 1
            If Len(Pad(j).cbp.Net) > ChrsFromLeft Then ChrsFromLeft = Len(Pad(j).cbp.Net)
        Next

        ChrsFromLeft += 2

        Dim myStreamWriter As StreamWriter
        myStreamWriter = New StreamWriter(filn)

        Dim Txt As String
        Txt = "Bond Pad Centers w/r/t lower left corner:"
        'save preamble.
        SaveHeader(filn, Txt, "", "!", myStreamWriter)

        Dim i As Integer
        For j As Integer = 0 To UBound(Pad) - 1
            i = j
            ' Unlike the centre listing, pads with tier -1 are not skipped before this point. They
            ' can still produce a side heading even though their own row is not written.
            Edge = UCase(LeftStr(Pad(i).cbp.Edge, 1))
            Tier = UCase(Mid(Pad(i).cbp.Edge, 2, 1))
            If Edge <> Caption Then
                Caption = Edge
                myStreamWriter.Write(vbCr)
                myStreamWriter.Write(vbCr)
                Select Case Edge
                    Case "L" : myStreamWriter.Write("! Left Side Pads:" + vbCr)
                    Case "B" : myStreamWriter.Write("! Bottom Side Pads:" + vbCr)
                    Case "R" : myStreamWriter.Write("! Right Side Pads:" + vbCr)
                    Case "T" : myStreamWriter.Write("! Top Side Pads:" + vbCr)
                End Select
            End If
            If Pad(j).sbp.Tier <> -1 Then
                myStreamWriter.Write(LeftStr(Pad(i).cbp.Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format((Pad(i).wire.CBPx + dx), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format((Pad(i).wire.CBPy + dy), "0.000"), 12))
                myStreamWriter.Write("  " + LeftStr(Pad(i).cbp.Net + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.Write("-- " + Project.Die(Pad(i).cbp.dieID).Component + " -- ")
                If Tier = "F" Then
                    Top = " -- "
                    If Tier = "F" Then Top += "Flipped "
                    Top += " --"
                    myStreamWriter.Write(Top)
                End If
                myStreamWriter.Write(vbCrLf)
            End If
        Next 'i


        If UBound(Stitch) > 0 Then
            myStreamWriter.WriteLine(vbCrLf + "! Stitches")
            For j As Integer = 0 To UBound(Stitch) - 1
                i = j
                myStreamWriter.Write(LeftStr(Stitch(i).cbp1Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format((Stitch(i).cbp1x + dx), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format((Stitch(i).cbp1Y + dy), "0.000"), 12))
                myStreamWriter.Write("  " + LeftStr(GetNet(Stitch(i).cbp1Die, Stitch(i).cbp1Pin) + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.WriteLine("-- From " + [Project].Die(Stitch(i).cbp1Die).Component)
                myStreamWriter.Write(LeftStr(Stitch(i).cbp2Pin + "      ", 6))
                myStreamWriter.Write(RightStr(Space(12) + Format((Stitch(i).cbp2x + dx), "0.000"), 12))
                myStreamWriter.Write(RightStr(Space(12) + Format((Stitch(i).cbp2Y + dy), "0.000"), 12))
                myStreamWriter.Write("  " + LeftStr(GetNet(Stitch(i).cbp2Die, Stitch(i).cbp2Pin) + Space(ChrsFromLeft), ChrsFromLeft))
                myStreamWriter.WriteLine("-- To " + [Project].Die(Stitch(i).cbp2Die).Component + " --")
                myStreamWriter.Write(vbCrLf, vbCrLf)

            Next
        End If
        myStreamWriter.Close()
        myStreamWriter.Dispose()

    End Sub

    ''' <summary>
    ''' Writes the preamble lines, each beginning with Marker. Output is used only for its file
    ''' name.
    ''' </summary>
    Private Sub SaveHeader(ByVal Output As String, ByVal Statement1 As String, ByVal Statement2 As String, ByVal Marker As String, ByVal obw As StreamWriter)
        Dim sInputpath As String
        Dim sInputFiln As String
        Dim sInputDate As String
        Dim sInputLength As String
        Dim Filn As System.IO.FileInfo
        ' The input path, name, timestamp and size all come from the file named by
        ' Vars.CurrentProject, so that file must exist and be readable when a listing is saved.
        sInputpath = GetPath(Vars.CurrentProject)
        sInputFiln = GetFiln(Vars.CurrentProject)
        sInputDate = CStr(FileDateTime(Vars.CurrentProject))
        Filn = My.Computer.FileSystem.GetFileInfo(Vars.CurrentProject)
        ' The size uses thousands separators, for example 1234567 becomes "1,234,567 Bytes".
        sInputLength = Format(Filn.Length, "###,###,###") + " Bytes"

        Dim sOutputFiln As String
        Dim sOutputDate As String
        sOutputFiln = GetFiln(Output)
        sOutputDate = CStr(Now)

        obw.Write(Marker + " Workpath: " + sInputpath + vbCr)
        obw.Write(Marker + vbCr)
        obw.Write(Marker + "Input File: " + sInputFiln + "  Created " + sInputDate + "  " + sInputLength + vbCr)
        obw.Write(vbCr)
        obw.Write(Marker + "Output File: " + sOutputFiln + "  Created " + sOutputDate + vbCr)

        Dim verstr As String
        verstr = "Generated by " + My.Application.Info.ProductName + " - " + String.Format("Version {0}", My.Application.Info.Version)
        obw.Write(Marker + verstr + vbCr)
        obw.Write(Marker + vbCr)
        obw.Write(Marker + " " + Statement1 + vbCr)
        ' Both callers pass an empty Statement2, so this extra text is not written by them. When
        ' it is given, it follows a marker line and is written without a marker or line ending.
        If Statement2 <> "" Then
            obw.Write(Marker + vbCr)
            obw.Write(Statement2)
        End If
    End Sub

End Module
