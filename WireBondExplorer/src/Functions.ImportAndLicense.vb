' Loads pad data from text exports into the shared Pad array. It also reversibly scrambles
' strings, checks licensing from registry settings and a key tied to the drive serial number, and
' supplies small helpers for viewing files, looking up pads and refreshing forms. All three
' importers follow the same path: read line by line, skip blank and "*" lines, split the line into
' the shared Tmps buffer with SplitStr, index Pad by the first token, fill fields, and call
' TakeSnapshot once at the end. CheckLicense decodes a stored value with ECDC, then passes the key
' through IsKeyValid, GetKeyFeat and DoCheckBoxes to set the FeatureList flags.
Partial Module Functions

#Region "Import From Word"
    ''' <summary>
    ''' Reads a space-separated die pad list into Pad(n).cbp, where n is token 0. It returns False
    ''' only when the file is missing, so the log entry and snapshot happen only after that check.
    ''' </summary>
    Public Function ImportWordDie(filn As String) As Boolean
        '    [2]      [PINNO]   [PINNAME]  [CNTRX]   [CNTRY]	  [H]     [W]     [SIDE]  [RECT]  [TYPE]  [NET] 
        '      131	"I/O<1>"	"BGA55"      "889.2"	"693"	"65"	"65"	"L"	     "R"    "S"	"C1_BGA55L"	 
        Const NumToks As Integer = 11 - 1 ' Word
        Dim str As String = ""

        If Not IO.File.Exists(filn) Then Return False
        LogCmd = True : SaveToLog("ImportDieFromWord=" & filn)

        Dim SR As New IO.StreamReader(filn)

        While SR.Peek <> -1
            str = SR.ReadLine
            Dim num As Integer
            ' Empty lines and lines starting with "*" are skipped without effect.
            If str = "" Then : ElseIf LeftStr(str, 1) = "*" Then : Else
                SplitStr(str, " ")
                ' Resizes the tokens SplitStr left in Tmps to exactly NumToks+1 entries. Missing
                ' trailing tokens come out as Nothing, which VB compares equal to "", and tokens
                ' past the last index are dropped.
                ReDim Preserve Tmps(0 To NumToks)
                ' Token 0 is used directly as the Pad index; tokens 1 and 2 are never read.
                num = CVI(Tmps(0))
                With Pad(num)
                    .cbp.X = CVL(Tmps(3))
                    .cbp.Y = CVL(Tmps(4))
                    .cbp.H = CVL(Tmps(5))
                    .cbp.W = CVL(Tmps(6))
                    ' Keeps only the uppercased first letter, so "left" is stored as "L".
                    .cbp.Edge = UCase(LeftStr(Tmps(7), 1))
                    ' Rect is True only when the shape column starts with "R" or "r".
                    If UCase(LeftStr(Tmps(8), 1)) = "R" Then
                        .cbp.Rect = True
                    Else
                        .cbp.Rect = False
                    End If
                    ' Type is restricted to P, G or S; anything else, including an empty column,
                    ' becomes "S".
                    Select Case UCase(LeftStr(Tmps(9), 1))
                        Case "P", "G", "S"
                            .cbp.Type = UCase(LeftStr(Tmps(9), 1))
                        Case Else : .cbp.Type = "S"
                    End Select
                    ' An empty net column is stored as "??".
                    If Tmps(10) <> "" Then
                        .cbp.Net = Tmps(10)
                    Else
                        .cbp.Net = "??"
                    End If
                End With
            End If
        End While

        SR.Close() : SR.Dispose()
        Call TakeSnapshot(True)
        Return True
    End Function

    ''' <summary>
    ''' Tab-separated substrate pad import. It sets sbp position, tier and edge, stores the net on
    ''' cbp, then moves each pad onto its tier.
    ''' </summary>
    Public Function ImportExcelSBP(filn As String) As Boolean
        '	[2]		[PINNO]		[PINNAME]	[CNTRX]	   	[CNTRY]			[DIE]	[NET]	    [TIER]		[SIDE]	[PTYPE] [PCOL]
        '	6556	"BGA44"	    "BGA44"		"318.500"	"403.249991"	"50"	"1"			"2.87"		"2"		"CM"	""		 
        Const NumToks As Integer = 12 - 1 ' Excel
        Dim str As String = ""
        Dim num As Integer

        If Not IO.File.Exists(filn) Then Return False
        LogCmd = True : SaveToLog("ImportSBPFromExcel=" & filn)
        Dim SR As New IO.StreamReader(filn)

        While SR.Peek <> -1
            str = SR.ReadLine
            If str = "" Then : ElseIf LeftStr(str, 1) = "*" Then : Else
                SplitStr(str, vbTab)
                ReDim Preserve Tmps(0 To NumToks)
                num = CVI(Tmps(0))
                With Pad(num)
                    .sbp.X = CVL(Tmps(3))
                    .sbp.Y = CVL(Tmps(4))
                    ' The file tier is 1-based and the stored tier is 0-based, so "2" becomes Tier
                    ' 1. Values outside 1 to 4 leave the existing Tier unchanged; Val gives 0 for
                    ' non-numeric text.
                    If Val(Tmps(9)) >= 1 And Val(Tmps(9)) <= 4 Then .sbp.Tier = CInt(Val(Tmps(9)) - 1)
                    Select Case UCase(LeftStr(Tmps(10), 1))
                        ' Edge changes only for L, B, R or T; any other value keeps the pad's
                        ' current edge.
                        Case "L", "B", "R", "T" : .sbp.Edge = UCase(LeftStr(Tmps(10), 1))
                        Case Else :
                    End Select
                    If Tmps(11) <> "" Then
                        ' The net goes to cbp, not sbp, so this overwrites a net set by
                        ' ImportWordDie for the same pad index.
                        Pad(num).cbp.Net = Tmps(11)
                    Else
                        Pad(num).cbp.Net = "??"
                    End If
                    ' Runs per line after tier and edge are set, so it uses whatever values the
                    ' pad holds when those columns were rejected.
                    Call Slide2Tier(num, Pad(num).sbp.Tier, Pad(num).sbp.Edge)
                End With
            End If
        End While
        SR.Close() : SR.Dispose()

        Call TakeSnapshot(True)
        Return True
    End Function

    ''' <summary>
    ''' Same handling as ImportExcelSBP, except lines are split on spaces instead of tabs.
    ''' </summary>
    Public Function ImportWordSBP(filn As String) As Boolean
        '	[2]	  [PINNO]	[PINNAME]     [CNTRX]	      [CNTRY]			[DIE]   [NET]      [TIER]	 [SIDE]	 [PTYPE] [PCOL]
        '	6556	"BGA44"	"BGA44"    "318.500009"	"403.249991"	"50"	"1"	        "2"	        "CM"	""		 

        Const NumToks As Integer = 12 - 1 ' Word
        Dim str As String = ""
        Dim num As Integer

        If Not IO.File.Exists(filn) Then Return False
        LogCmd = True : SaveToLog("ImportSBPFromWord=" & filn)
        Dim SR As New IO.StreamReader(filn)

        While SR.Peek <> -1
            str = SR.ReadLine
            If str = "" Then : ElseIf LeftStr(str, 1) = "*" Then : Else
                SplitStr(str, " ")
                ReDim Preserve Tmps(0 To NumToks)
                num = CVI(Tmps(0))
                With Pad(num)
                    .sbp.X = CVL(Tmps(3))
                    .sbp.Y = CVL(Tmps(4))
                    If Val(Tmps(9)) >= 1 And Val(Tmps(9)) <= 4 Then .sbp.Tier = CInt(Val(Tmps(9)) - 1)
                    Select Case UCase(LeftStr(Tmps(10), 1))
                        Case "L", "B", "R", "T" : .sbp.Edge = UCase(LeftStr(Tmps(10), 1))
                        Case Else :
                    End Select
                    If Tmps(11) <> "" Then
                        Pad(num).cbp.Net = Tmps(11)
                    Else
                        Pad(num).cbp.Net = "??"
                    End If
                    Call Slide2Tier(num, Pad(num).sbp.Tier, Pad(num).sbp.Edge)
                End With
            End If
        End While
        SR.Close() : SR.Dispose()

        Call TakeSnapshot(True)
        Return True
    End Function

#End Region

#Region "Encrypt/Decrypt Strings"
    ''' <summary>
    ''' Reversible character scrambler. Encrypt uppercases the text, prepends a random key
    ''' character, and shifts each character by an offset picked from state that changes at every
    ''' position. Decrypt reads the key character and replays the same state changes. Input shorter
    ''' than two characters returns "" in both modes, and encrypted output is one character longer
    ''' than the input.
    ''' </summary>
    Public Function ECDC(ByVal Encrypt As Boolean, ByVal S As String) As String
        Dim Key As String, AscKey As Short, Res As String, T As String, Combx As Short, Comby As Short
        Dim EncKey As Short, AscT As Short, AscComb As Short, K As Integer
        If Len(S) < 2 Then Return ""
        Res = ""
        EncKey = 0
        AscKey = 0
        Key = ""
        T = ""
        Combx = 0
        Comby = 0
        AscComb = 0
        AscT = 0
        EncKey = 0
        K = 0
        T = S

        If Encrypt Then
            T = UCase(T)
            Randomize()
            ' Rnd is in [0,1), so after rounding the key character code lies between 32 and 127.
            AscKey = CShort(95 * Rnd() + 32)
            Key = Chr(AscKey)
            ' Combx is the key's low four bits. Comby starts between 2 and 8 (for example, AscKey
            ' 65 gives Combx 1 and Comby 4), but after the first character it takes AscComb and
            ' ranges 0 to 15.
            Combx = AscKey And 15 ' mod 16 Or AND 15
            Comby = AscKey \ 15
            For K = 1 To Len(T)
                AscT = Asc(Mid(T, K, 1))
                ' Each case here has a mirror case in the decrypt branch that subtracts the same
                ' offset. With Combx 1 and Comby 4, "A" (65) falls in case 4 and becomes 65+1+4-8
                ' = 62.
                Select Case Comby
                    Case 0 : EncKey = AscT + Combx
                    Case 1 : EncKey = AscT - Combx + 32
                    Case 2 : EncKey = AscT + Comby - 8
                    Case 3 : EncKey = AscT - Comby + 32
                    Case 4 : EncKey = AscT + Combx + Comby - 8
                    Case 5 : EncKey = AscT - Combx - Comby + 32
                    Case 6 : EncKey = AscT - Combx + Comby + 8
                    Case 7 : EncKey = AscT + Combx - Comby + 16
                    Case 8 : EncKey = AscT + AscKey \ 16
                    Case 9 : EncKey = AscT - AscKey \ 16 + 16
                    Case 10 : EncKey = AscT + Combx * 2
                    Case 11 : EncKey = AscT + AscKey \ 8
                    Case 12 : EncKey = AscT + Combx * 2 - 8
                    Case 13 : EncKey = AscT - Combx * 2 + 24
                    Case 14 : EncKey = AscT + Comby * 2
                    Case 15 : EncKey = AscT - Comby * 2 + 24
                    Case Else : EncKey = AscT
                End Select
                ' The order matters and decrypt repeats it exactly: AscComb uses the old Combx,
                ' Combx uses the old Comby, and only then is Comby replaced. In the example,
                ' AscComb = 67 And 15 = 3 and Combx = 6 And 15 = 6.
                AscComb = (Combx + K + AscKey) And 15
                Combx = (Comby + K + Combx) And 15
                ' The next AscKey is the output character XOR the previous AscKey (62 Xor 65 =
                ' 127). Decrypt derives it from the same ciphertext character, so both sides stay
                ' in step.
                AscT = EncKey Xor AscKey
                Comby = AscComb
                AscKey = AscT
                Key = Key & Chr(EncKey)
            Next K
            ECDC = Key
        Else ' decrypt
            ' The first character is the key, and the loop walks the remaining Len-1 characters.
            ' Reading 62 in case 4 gives 62-1-4+8 = 65, the original "A".
            AscKey = Asc(LeftStr(T, 1))
            Combx = AscKey And 15 ' & 16 Or AND 15
            Comby = AscKey \ 15
            Res = ""
            For K = 1 To Len(T) - 1
                EncKey = Asc(Mid(T, K + 1, 1))
                Select Case Comby
                    Case 0 : AscT = EncKey - Combx
                    Case 1 : AscT = EncKey + Combx - 32
                    Case 2 : AscT = EncKey - Comby + 8
                    Case 3 : AscT = EncKey + Comby - 32
                    Case 4 : AscT = EncKey - Combx - Comby + 8
                    Case 5 : AscT = EncKey + Combx + Comby - 32
                    Case 6 : AscT = EncKey + Combx - Comby - 8
                    Case 7 : AscT = EncKey - Combx + Comby - 16
                    Case 8 : AscT = EncKey - AscKey \ 16
                    Case 9 : AscT = EncKey + AscKey \ 16 - 16
                    Case 10 : AscT = EncKey - Combx * 2
                    Case 11 : AscT = EncKey - AscKey \ 8
                    Case 12 : AscT = EncKey - Combx * 2 + 8
                    Case 13 : AscT = EncKey + Combx * 2 - 24
                    Case 14 : AscT = EncKey - Comby * 2
                    Case 15 : AscT = EncKey + Comby * 2 - 24
                    Case Else : AscT = EncKey
                End Select
                AscComb = (Combx + K + AscKey) And 15
                Combx = (Comby + K + Combx) And 15
                ' Uses the ciphertext character, matching the chaining in the encrypt branch.
                AscKey = EncKey Xor AscKey
                Comby = AscComb
                Res = Res & Chr(AscT)
            Next
            ECDC = Res
        End If
    End Function
#End Region


#Region "System Check"

    ''' <summary>
    ''' First tries a registration stored by another application: it decodes the value, splits it at
    ''' the first space into a setting name and a number, and compares the number case-insensitively
    ''' with that setting. A match records Key2 and returns True without touching KeyValid or
    ''' FeatureList. Otherwise it validates Key3 against the drive serial number.
    ''' </summary>
    Public Function CheckLicense() As Boolean
        ' Any runtime error sets KeyValid to False and returns False.
        On Error GoTo Fail
        'Get Program's Registry
        Dim Tak As Integer
        Dim RegKey As String = "", Serial As String = "", RegNum As String = "", REG_KEY As String = ""
        Tak = 0
        Dim ProductKey As String = ""
        REG_KEY = Trim(GetSetting("EDWinXP", "Setup", "CS_AP", ""))
        ' Two setup sections are tried in order, and the first non-empty value decides which
        ' section the serial is read from.
        If REG_KEY <> "" Then : ProductKey = "XP"
        Else
            REG_KEY = Trim(GetSetting("EDWinNET", "Setup", "CS_AP", "")) : REG_KEY = Trim(REG_KEY)
            If REG_KEY <> "" Then ProductKey = "NET"
        End If
        If REG_KEY <> "" Then
            REG_KEY = ECDC(False, REG_KEY)
            ' The decoded value is expected to be "<name> <number>".
            Tak = InStr(REG_KEY, " ")
            RegKey = LeftStr(REG_KEY, Tak - 1)
            RegNum = RightStr(REG_KEY, Len(REG_KEY) - Tak)
            If ProductKey = "XP" Then
                Serial = Trim(GetSetting("EDWinXP", "Setup", RegKey, ""))
            Else
                Serial = Trim(GetSetting("EDWinNET", "Setup", RegKey, ""))
            End If
            If UCase(RegNum) = UCase(Serial) Then
                If Trim(GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key2")) <> "EDWin Enabled" Then SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "EDWin Enabled")
                Return True
            Else
                ' A mismatch clears Key2 and falls through to the Key3 check.
                SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "")
            End If
        End If
        Dim x As Integer = 0
        Dim serialno As String = "", Udate As String = ""
        Dim Key3 As String
        ' The dash-free drive serial is passed as the ProdName argument of the key checks, tying
        ' the key to this drive.
        serialno = Trim(GetDriveSerialNumber())
        serialno = RemoveDashes(serialno)

        Key3 = Trim(GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key3"))
        ' A missing Key3 leaves FeatureList untouched, while an invalid key resets every flag to
        ' 0.
        If Key3 = "" Then
            KeyValid = False
        Else
            If IsKeyValid(Key3, "", serialno) Then
                x = GetKeyFeat(Key3, "", serialno)
                KeyValid = True
                DoCheckBoxes(x)
            Else
                KeyValid = False
                DoCheckBoxes(0)
            End If
        End If
        Return KeyValid
Fail:
        KeyValid = False
        Return KeyValid
    End Function

    ''' <summary>
    ''' Strips dashes, Base32-decodes the key to a binary string, converts it to hex, and hands the
    ''' result to KeyCode.ValidateKeyCode.
    ''' </summary>
    Private Function IsKeyValid(ByVal KeyCode As String, ByRef UserName As String, ByRef ProdName As String) As Boolean
        Dim Tmpx As String = "", K2x As String
        Dim Result As Boolean = False
        K2x = ""

        Tmpx = Base32Dec(RemoveDashes(KeyCode))
        K2x = BinStrToHexStr(Tmpx)
        Result = Global.WireBondExplorer.KeyCode.ValidateKeyCode(K2x, UserName, ProdName)

        Return Result
    End Function

    ''' <summary>
    ''' Decodes the same way but extracts feature bits only when the decoded binary string is
    ''' exactly 16 characters; any other length yields 0.
    ''' </summary>
    Private Function GetKeyFeat(ByVal KeyCode As String, ByRef UserName As String, ByRef ProdName As String) As Integer
        Dim Tmpx As String
        Dim Result As Boolean = False
        Dim Feat As Integer = 0
        Tmpx = ""
        Dim K2x As String = ""

        Tmpx = Base32Dec(RemoveDashes(KeyCode))
        If Len(Tmpx) = 16 Then
            K2x = BinStrToHexStr(Tmpx)
            Feat = Global.WireBondExplorer.KeyCode.ExtractKeyFBits(K2x, UserName, ProdName)
        Else
            Feat = 0
        End If

        Return Feat
    End Function

    ''' <summary>
    ''' Splits the feature mask into sixteen 0/1 flags. For example, 20 (16+4) sets FeatureList(2)
    ''' and FeatureList(4) to 1. Each division yields exactly 1 or 0.
    ''' </summary>
    Private Sub DoCheckBoxes(ByVal ChkVal As Integer)
        FeatureList(0) = ChkVal And CInt(1)
        FeatureList(1) = (ChkVal And 2) / 2 'ImportWordDie
        FeatureList(2) = (ChkVal And 4) / 4 'ImportWordSBP
        FeatureList(3) = (ChkVal And 8) / 8 'NA
        FeatureList(4) = (ChkVal And 16) / 16 'Animation
        FeatureList(5) = (ChkVal And 32) / 32 'NA 
        FeatureList(6) = (ChkVal And 64) / 64 'NA 
        FeatureList(7) = (ChkVal And 128) / 128 'NA 
        FeatureList(8) = (ChkVal And 256) / 256 'NA 
        FeatureList(9) = (ChkVal And 512) / 512 'NA 
        FeatureList(10) = (ChkVal And 1024) / 1024
        FeatureList(11) = (ChkVal And 2048) / 2048
        FeatureList(12) = (ChkVal And 4096) / 4096 'NA 
        FeatureList(13) = (ChkVal And 8192) / 8192 'NA 
        FeatureList(14) = (ChkVal And 16384) / 16384 'NA 
        FeatureList(15) = (ChkVal And 32768) / 32768
    End Sub

    ''' <summary>
    ''' Returns False for directory entries to skip: names starting with "$", "SYSTEM" or "DRIVER",
    ''' the name "WINDOWS", or entries with the system or hidden attribute. The name tests compare
    ''' against uppercase literals.
    ''' </summary>
    Public Function CkDir(ByVal s As String, ByVal Att As Integer) As Boolean
        If LeftStr(s, 1) = "$" Or s = "WINDOWS" Or (Att And vbSystem) = vbSystem Or _
            (Att And vbHidden) = vbHidden Or LeftStr(s, 6) = "SYSTEM" Or LeftStr(s, 6) = "DRIVER" Then Return False
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Returns False on cancel; otherwise hands the chosen PDF to xdg-open, with the path quoted so
    ''' that spaces survive.
    ''' </summary>
    Public Function ViewPDFFile() As Boolean
        With Main.Fopen
            .DefaultExt = "pdf"
            .FileName = "*.pdf"
            .Filter = "PDF|*.pdf"
            .Title = "View PDF File"
            .InitialDirectory = App_Path() & "PDF/"
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return False
            Process.Start("xdg-open", """" & .FileName & """")
            LogCmd = True : SaveToLog("ViewPDF=" & GetFiln(.FileName))
            Return True
        End With
    End Function

    ''' <summary>
    ''' If the configured WordPath exists, it is launched with only the file name, resolved under
    ''' ./KMD relative to the working directory. Otherwise the selected file is opened by the shell.
    ''' </summary>
    Public Function ViewKMDFile() As Boolean
        Dim kmd As String, PSI As ProcessStartInfo
        With Main.Fopen
            .DefaultExt = "kmd"
            .FileName = "*.kmd"
            .Filter = "KMD|*.kmd"
            .Title = "View KMD File"
            .InitialDirectory = App_Path() & "KMD\"
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return False
            If IO.File.Exists(Xpath.WordPath) Then
                kmd = """./KMD/" & GetFiln(.FileName) & """"
                PSI = New ProcessStartInfo
                PSI.FileName = Xpath.WordPath
                PSI.Arguments = kmd
                Process.Start(PSI)
            Else
                Process.Start(.FileName)
            End If
            LogCmd = True : SaveToLog("ViewKMD=" & GetFiln(.FileName))
            Return True
        End With
    End Function

    ''' <summary>
    ''' Stores the form's screen resolution in dpiX and dpiY for later scaling.
    ''' </summary>
    Public Sub PixelsPerInch()
        Using MyGraph As Graphics = Main.CreateGraphics()
            dpiX = CInt(MyGraph.DpiX) : dpiY = CInt(MyGraph.DpiY)
            MyGraph.Dispose()
        End Using
    End Sub

    ''' <summary>
    ''' Cuts the text at the first "." and then at the first space, so "P7 top.1" becomes "P7 top"
    ''' and then "P7".
    ''' </summary>
    Public Function GetPad(ByVal T As String) As String
        Dim A As Integer
        A = InStr(T, ".")
        If A > 0 Then
            T = LeftStr(T, A - 1)
        End If
        A = InStr(T, " ")
        If A > 0 Then
            T = LeftStr(T, A - 1)
        End If
        Return T
    End Function

    ''' <summary>
    ''' Scans indices 0 to UBound(Pad)-1 and returns the first matching pin's CX, or 0 when none
    ''' matches.
    ''' </summary>
    Public Function GetPadX(ByVal P As String) As Single
        Dim I As Integer = 0
        For I = 0 To UBound(Pad) - 1
            If Pad(I).cbp.Pin = P Then Return Pad(I).cbp.CX
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Same scan as GetPadX, returning CY.
    ''' </summary>
    Public Function GetPadY(ByVal P As String) As Single
        Dim I As Integer = 0
        For I = 0 To UBound(Pad) - 1
            If Pad(I).cbp.Pin = P Then Return Pad(I).cbp.CY
        Next
        Return 0
    End Function


    ''' <summary>
    ''' Same scan, returning the edge letter, or "" when no pin matches.
    ''' </summary>
    Public Function GetPadEdge(ByVal P As String) As String
        Dim I As Integer = 0
        For I = 0 To UBound(Pad) - 1
            If Pad(I).cbp.Pin = P Then Return Pad(I).cbp.Edge
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Same scan, returning dieID, or 0 when no pin matches.
    ''' </summary>
    Public Function GetPadDie(ByVal P As String) As Integer
        Dim I As Integer = 0
        For I = 0 To UBound(Pad) - 1
            If Pad(I).cbp.Pin = P Then Return Pad(I).cbp.dieID
        Next
        Return 0
    End Function

    ''' <summary>
    ''' True when any of the four tiers (0 to 3) is active.
    ''' </summary>
    Public Function ThereAreTiers() As Boolean
        Dim a As Integer = 0
        For a = 0 To 3
            If Project.Tiers(a).Active Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Closes and reopens each visible tool window owned by Main so it reloads current data; hidden
    ''' windows are left alone.
    ''' </summary>
    Public Sub UpdateVisible()
        If Assign.Visible Then Assign.Close() : Assign.Show(Main)
        If Attach.Visible Then Attach.Close() : Attach.Show(Main)
        If ExportLIQShort.Visible Then ExportLIQShort.Close() : ExportLIQShort.Show(Main)
        If ProjectProp.Visible Then ProjectProp.Close() : ProjectProp.Show(Main)
        If Sel.Visible Then Sel.Close() : Sel.Show(Main)
        If Split.Visible Then Split.Close() : Split.Show(Main)
        If Stitches.Visible Then Stitches.Close() : Stitches.Show(Main)
        If TierProp.Visible Then TierProp.Close() : TierProp.Show(Main)
    End Sub

    ''' <summary>
    ''' Pack replaces every space with "=" and unpack reverses it, after trimming the input, so "1 2
    ''' 3" packs to "1=2=3".
    ''' </summary>
    Public Function PackDate(ByVal Pack As Boolean, ByVal S As String) As String
        Dim N As Integer = 0, Tok As String, Rep As String, Res As String, I As Short
        Res = Trim(S)
        Tok = " " : Rep = "="
        ' Overrides the defaults set on the line above according to the direction.
        If Pack Then Tok = " " : Rep = "=" Else Tok = "=" : Rep = " "
tn:     N = InStr(Res, Tok)
        ' The Mid statement replaces one character in place, keeping the length; the jump repeats
        ' the search until no Tok remains.
        If N > 0 Then : Mid(Res, N, 1) = Rep : GoTo tn
        Else : Return Res : End If


    End Function

End Module
