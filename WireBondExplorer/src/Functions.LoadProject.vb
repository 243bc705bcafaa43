' Reads a project file into the shared Project, Pad and Stitch arrays and writes the header of a
' LIQ output file from that same data. LoadProject reads one pipe-separated record per line and
' appends or fills array entries by record type. Each appended array keeps one trailing empty
' slot, which SaveLIQHeader skips when it walks the dies. If the project file is missing, the user
' is told and its entry is dropped from the four-slot recent-projects list.
Imports System.IO
Imports System.IO.StreamReader
Imports System.Text.StringBuilder
Imports System.Xml.XPath
Imports System.Text.RegularExpressions

Partial Module Functions


#Region "  ********  Save LIQ File  *********"

    Private Sub SaveLIQHeader(ByVal OW1 As StreamWriter, ByVal OW2 As StreamWriter, ByVal filn As String)
        'Write LIQ files
        OW1.WriteLine("AsPacker IQ File Version 4.0 Generated with AsPacker Version " & GetVersion())
        OW1.WriteLine("*")
        OW1.WriteLine("Output LIQ file = " & filn & "  " & Format(Now, "Short Date") & " " & Format(Now, "Long Time"))
        OW1.WriteLine("*")
        ' The upper bound is one less than UBound because LoadProject always leaves a trailing
        ' unfilled die slot after the last DIE line.
        For n As Integer = 0 To UBound(Project.Die) - 1
            ' "0" counts as no file as well as "", because LoadProject replaces every empty field
            ' with "0".
            If Project.Die(n).PinList = "" Or Project.Die(n).PinList = "0" Then
                OW1.WriteLine("Input Pin file = ")
            Else
                OW1.WriteLine("Input Pin file = " & Project.Die(n).PinList & "  " & Project.Die(n).PinListDateTime)
            End If
            If Project.Die(n).DieFileName = "" Or Project.Die(n).DieFileName = "0" Then
                OW1.WriteLine("Input Die file = ")
            Else
                OW1.WriteLine("Input Die file = " & Project.Die(n).DieFileName & "  " & Project.Die(n).DieDateTime)
            End If

        Next
        OW1.WriteLine("Input Net file = " & Project.Files.NLFiln & "  " & Project.Files.NLDateTime)
        OW1.WriteLine("*")
        If Project.Options.DDDieOrigin = True Then
            OW1.WriteLine("* Origin (0,0) at Center of the Die")
        Else
            OW1.WriteLine("* Origin (0,0) at LLC of the Die")
        End If

        ' Only the first die's back bias is written, even when several dies are loaded.
        OW1.WriteLine("* Back Bias " & Project.Die(0).BB)
        OW1.WriteLine("*")
        ' OW2 is written only when EDWinNos is True, so with the flag off the caller's second
        ' writer gets nothing from here.
        If EDWinNos = True Then
            OW2.WriteLine(GetFiln(filn) & "Xrf File for " & GetFiln(filn))
            OW2.WriteLine("")
            OW2.WriteLine("APRef#  Die     CBP     PkgPin  NetName")
        End If
    End Sub

#End Region

#Region "   *******  LOAD PROJECT FILE   ******"

    Public Sub LoadProject(ByVal filn As String)


        Dim y As Single = 0
        ' Command logging stays off for the whole load and is turned back on near the end, after
        ' the log-suppression check.
        CCP.LogCmd = False
        Escape()
        If System.IO.File.Exists(filn) = True Then
            Dim MyReader As New System.IO.StreamReader(filn)
            Try
            ' Each array is cut back to one element, so the first DIE, CBP or STITCH line fills
            ' index 0.
            ReDim Project.Die(0)
            ReDim Pad(0)
            ReDim Stitch(0)
            Dim mline As String
            Dim p As Integer
            While MyReader.Peek() <> -1
                mline = MyReader.ReadLine()
                If mline = "" Then
                ElseIf LeftStr(mline, 1) = "*" Then
                Else
                    'Net|Pin  |Group |Name        |Cbp1                   |Cbp2                ||Edge|t1 |t2 |b1 |b2 |pw |h1 |h2 |G|Cbp1xo|Cbp1H|Cbp2xoff|Cbp2h
                    SplitStr(mline, "|")
                    ' Forces exactly 26 fields: short lines get empty slots, and fields past index
                    ' 25 are dropped.
                    ReDim Preserve Tmps(25)
                    For n As Integer = 0 To 25
                        ' Empty fields become "0" so the numeric and Boolean conversions below
                        ' always receive a number.
                        If Tmps(n) = vbNullString Then Tmps(n) = "0"
                    Next
                    ' The record type in field 0 is matched case-insensitively; lines with an
                    ' unknown type are read and ignored.
                    Select Case UCase(Tmps(0))
                        Case "FILES"
                            If Tmps(1) <> "0" Then
                                Project.Files.NLFiln = Tmps(1)
                                Project.Files.NLDateTime = Tmps(2)
                            End If
                        Case "OPTIONS"
                            ReadOptionsLine()
                        Case "DIE"
                            ' UBound is the trailing free slot, so dies are numbered by the order
                            ' of DIE lines and field 1 is not read.
                            Dim sn As Integer = UBound(Project.Die)
                            Project.Die(sn).Component = Tmps(2)
                            Project.Die(sn).Part = Tmps(3)
                            Project.Die(sn).Origin = CBool(Tmps(4))
                            Project.Die(sn).ID = CVI(Tmps(5))
                            Project.Die(sn).H = CVI(Tmps(6))
                            Project.Die(sn).W = CVI(Tmps(7))
                            Project.Die(sn).T = CVI(Tmps(8))
                            Project.Die(sn).Level = CVI(Tmps(9))
                            Project.Die(sn).X = CVI(Tmps(10))
                            Project.Die(sn).Y = CVI(Tmps(11))
                            Project.Die(sn).Z = CVI(Tmps(12))
                            Project.Die(sn).Rot = CVI(Tmps(13))
                            Project.Die(sn).Flip = CBool(Tmps(14))
                            Project.Die(sn).BB = Tmps(15)
                            If Tmps(16) <> "" Then
                                Project.Die(sn).PinList = Tmps(16)
                                Project.Die(sn).PinListDateTime = Tmps(17)
                            Else
                                Project.Die(sn).PinList = ""
                                Project.Die(sn).PinListDateTime = ""
                            End If
                            If Tmps(18) <> "" Then
                                Project.Die(sn).DieFileName = Tmps(18)
                                Project.Die(sn).DieDateTime = Tmps(19)
                            Else
                                Project.Die(sn).DieFileName = ""
                                Project.Die(sn).DieDateTime = ""
                            End If
                            ' Grows the array after filling, which keeps one empty slot ready for
                            ' the next DIE line.
                            ReDim Preserve Project.Die(UBound(Project.Die) + 1)
                        Case "ATTACH"
                            ReadAttachLine()
                        Case "TIER"
                            ReadTiersLine()

                        Case "CBP"
                            ' As with dies, the pad index comes from the order of CBP lines, and
                            ' SBP and WIRE lines refer back to it through field 1.
                            Dim sn As Integer = UBound(Pad)
                            p = sn
                            Pad(p).cbp.dieID = CVI(Tmps(2))
                            Pad(p).cbp.Pin = Tmps(3)
                            Pad(p).cbp.PPin = Tmps(4)
                            Pad(p).cbp.Net = Tmps(5)
                            Pad(p).cbp.Type = Tmps(6)
                            Pad(p).cbp.Edge = Tmps(7)
                            Pad(p).cbp.Rect = CBool(Tmps(8))
                            Pad(p).cbp.W = CVI(Tmps(9))
                            Pad(p).cbp.H = CVI(Tmps(10))
                            Pad(p).cbp.X = CVI(Tmps(11))
                            Pad(p).cbp.Y = CVI(Tmps(12))
                            Pad(p).cbp.Z = CVI(Tmps(13))
                            Pad(p).cbp.Split = CBool(Tmps(14))
                            Pad(p).cbp.CX = CVS(Tmps(15))
                            Pad(p).cbp.CY = CVS(Tmps(16))
                            ' y sums width plus height over every pad; the total sets FontHeight
                            ' after the file is read.
                            y += Pad(p).cbp.W
                            y += Pad(p).cbp.H
                            ReDim Preserve Pad(UBound(Pad) + 1)
                        Case "SBP"
                            ' Field 1 must be the index of a pad already created by an earlier CBP
                            ' line, or indexing Pad fails, so SBP lines must follow their CBP
                            ' line.
                            p = CVI(Tmps(1))
                            Pad(p).sbp.X = CVI(Tmps(2))
                            Pad(p).sbp.Y = CVI(Tmps(3))
                            Pad(p).sbp.Z = CVI(Tmps(4))
                            Pad(p).sbp.Rot = CVI(Tmps(5))
                            Pad(p).sbp.SX = CVI(Tmps(6))
                            Pad(p).sbp.SY = CVI(Tmps(7))
                            Pad(p).sbp.EX = CVI(Tmps(8))
                            Pad(p).sbp.EY = CVI(Tmps(9))
                            Pad(p).sbp.Vx1 = CVS(Tmps(10))
                            Pad(p).sbp.Vy1 = CVS(Tmps(11))
                            Pad(p).sbp.Vx2 = CVS(Tmps(12))
                            Pad(p).sbp.Vy2 = CVS(Tmps(13))
                            Pad(p).sbp.Vx3 = CVS(Tmps(14))
                            Pad(p).sbp.Vy3 = CVS(Tmps(15))
                            Pad(p).sbp.Vx4 = CVS(Tmps(16))
                            Pad(p).sbp.Vy4 = CVS(Tmps(17))
                            Pad(p).sbp.Edge = Tmps(18)
                            Pad(p).sbp.Tier = CVI(Tmps(19))
                            Pad(p).sbp.Group = CVI(Tmps(20))
                        Case "WIRE"
                            ' Same rule as SBP: the WIRE line addresses an existing pad by the
                            ' index in field 1.
                            p = CVI(Tmps(1))
                            Pad(p).wire.cbpIndex = Tmps(2)
                            Pad(p).wire.cbpXoff = CVI(Tmps(3))
                            Pad(p).wire.cbpYoff = CVI(Tmps(4))
                            Pad(p).wire.CBPx = CVS(Tmps(5))
                            Pad(p).wire.CBPy = CVS(Tmps(6))
                            Pad(p).wire.sbpIndex = Tmps(7)
                            Pad(p).wire.sbpXoff = CVI(Tmps(8))
                            Pad(p).wire.sbpYoff = CVI(Tmps(9))
                            Pad(p).wire.SBPx = CVS(Tmps(10))
                            Pad(p).wire.SBPy = CVS(Tmps(11))
                        Case "STITCH"
                            ' Stitches use the same fill-then-grow pattern as dies and pads.
                            Dim v As Integer = UBound(Stitch)
                            Stitch(v).cbp1Pin = Tmps(2)
                            Stitch(v).cbp1Xoff = CVI(Tmps(3))
                            Stitch(v).cbp1Yoff = CVI(Tmps(4))
                            Stitch(v).cbp1x = CVS(Tmps(5))
                            Stitch(v).cbp1Y = CVS(Tmps(6))
                            Stitch(v).cbp2Pin = Tmps(7)
                            Stitch(v).cbp2Xoff = CVI(Tmps(8))
                            Stitch(v).cbp2Yoff = CVI(Tmps(9))
                            Stitch(v).cbp2x = CVS(Tmps(10))
                            Stitch(v).cbp2Y = CVS(Tmps(11))
                            Stitch(v).cbp1Edg = Tmps(12)
                            Stitch(v).cbp2Edg = Tmps(13)
                            Stitch(v).cbp1Die = CInt(Tmps(14))
                            Stitch(v).cbp2Die = CInt(Tmps(15))
                            ReDim Preserve Stitch(UBound(Stitch) + 1)
                        Case "FANOUT"
                            ReadFanOutLine()
                    End Select

                End If
            End While
            Finally
                ' If a line fails to parse, the Finally still closes the file, and the exception
                ' leaves this sub before any of the steps below run.
                MyReader.Close()
            End Try

            ' Font size is set only when at least one DIE line and one CBP line were read. With one
            ' pad, the count minus one is taken as 1, so the divisor is not zero.
            If UBound(Project.Die) > 0 And UBound(Pad) > 0 Then
                ' UBound(Pad) equals the pad count because of the trailing slot. For example, 10
                ' pads of W 100 and H 60 give y = 1600, and 1600 / 2000 / 18 gives a FontHeight of
                ' about 0.044. From 1001 pads on, the divisor 3000 is used instead.
                If UBound(Pad) - 1 < 1000 Then
                    FontHeight = y / 2000 / (System.Math.Max(UBound(Pad) - 1, 1) * 2)
                Else
                    FontHeight = y / 3000 / ((UBound(Pad) - 1) * 2)
                End If
            End If

            ' These steps run only after a successful read: the file goes into the recent list and
            ' becomes the current project, and its folder becomes the working path.
            UpdateLastProjects(filn)
            CurrentProject = filn
            WorkPath = GetPath(CurrentProject)
            UpdateTools()
            Zall()
            ' The reader was already closed in the Finally block; Dispose releases it.
            MyReader.Close()
            MyReader.Dispose()
            CCP.LogCmd = True
            ' SuppressLog is a one-shot flag: it keeps logging off after this load only, and is
            ' cleared for the next call.
            If Vars.SuppressLog = True Then CCP.LogCmd = False
            Vars.SuppressLog = False
            CCP.SaveToLog("LoadProject=" & filn)
            ' The Assign form reloads only when it is on screen.
            If Assign.Visible Then Assign.LoadAll()
        Else
            Dim Msg As String = "File " & GetFiln(filn) & " Does not exist."
            Dim Style As Long = MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation
            Dim Title As String = "File Access Error"
            Dim Response As Long = MsgBox(Msg, Style, Title)
            ' The recent list has four slots. A matching entry is removed by shifting later
            ' entries up and blanking slot 3. For example, a match at slot 1 moves slots 2 and 3
            ' to 1 and 2.
            For n As Integer = 0 To 3
                ' Stored names have no extension, so ".PRJ" is added before the case-insensitive
                ' comparison with the file name.
                If UCase(Project.Projects(n).Name) & ".PRJ" = UCase(GetFiln(filn)) Then
                    Select Case n
                        Case 0
                            Project.Projects(0) = Project.Projects(1)
                            Project.Projects(1) = Project.Projects(2)
                            Project.Projects(2) = Project.Projects(3)
                            Project.Projects(3).Name = ""
                            Project.Projects(3).Path = ""
                        Case 1
                            Project.Projects(1) = Project.Projects(2)
                            Project.Projects(2) = Project.Projects(3)
                            Project.Projects(3).Name = ""
                            Project.Projects(3).Path = ""
                        Case 2
                            Project.Projects(2) = Project.Projects(3)
                            Project.Projects(3).Name = ""
                            Project.Projects(3).Path = ""
                        Case 3
                            Project.Projects(3).Name = ""
                            Project.Projects(3).Path = ""
                    End Select
                End If
            Next
            UpdateFL()
        End If
        ' Menus and the 3D view are refreshed whether or not the file existed.
        Main.UpdateMenus()
        View3D.SetLoading(True)
    End Sub
#End Region

End Module
