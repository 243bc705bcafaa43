Partial Module Functions
    ''' <summary>
    ''' Rebuilds TTip from a name=tip file, where blank lines and lines starting with "*" are
    ''' skipped. The name is upper-cased and the tip taken from the text after "=". TTip always
    ''' keeps one empty slot at the end, so readers stop at UBound - 1. A missing file leaves only
    ''' that empty slot and exits before LoadToolTipToControls runs.
    ''' </summary>
    Sub LoadTTips(ByVal Filn As String)
        ReDim TTip(0)
        FILE_NAME = Filn : Dim TextStreamReader As System.IO.StreamReader : Dim Line As String
        If Not System.IO.File.Exists(FILE_NAME) Then Exit Sub
        TextStreamReader = New System.IO.StreamReader(FILE_NAME)
        With Main
            While TextStreamReader.Peek() <> -1
                Line = TextStreamReader.ReadLine()
                If Line = "" Then Continue While
                If LeftStr(Line, 1) = "*" Then Continue While '*Comment
                SplitStr(Line, "=")
                TTip(UBound(TTip)).Name = UCase(Tmps(0)) : TTip(UBound(TTip)).Tip = Tmps(1)
                ReDim Preserve TTip(UBound(TTip) + 1)
            End While
            TextStreamReader.Close() : TextStreamReader.Dispose()
        End With
        LoadToolTipToControls()
    End Sub
    ''' <summary>
    ''' Finds the longest Pin plus PPin text over all pads, stores it in SBPtxtLen and returns it
    ''' plus 3. For example, Pin "A12" and PPin "VDD" give 6, so the result is 9. With no pads the
    ''' result is 3.
    ''' </summary>
    Function GetSBPtxtLen() As Integer
        Dim n As Integer, Tmp As Integer : SBPtxtLen = 0
        ' Pad keeps a spare last slot, so the loop stops one short of UBound.
        For n = 0 To UBound(Pad) - 1
            Tmp = Len(Pad(n).cbp.Pin) + Len(Pad(n).cbp.PPin)
            If Tmp > SBPtxtLen Then SBPtxtLen = Tmp
        Next
        Return SBPtxtLen + 3
    End Function
    ''' <summary>
    ''' Zooms so the dragged box fills the drawing panel. The limiting axis is picked by comparing
    ''' aspect ratios, and the offsets are shifted by the box centre before the new scale applies.
    ''' </summary>
    Sub ZoomWindow()
        If UBound(Project.Die) = 0 Then Exit Sub ''''''''''was 2 with old die system
        Dim ax, ay, aw, ah As Single, dx, dy, ya, xa, yb, xb As Single, ar, dr As Single
        dx = Math.Abs(StartX - EndX) : dy = Math.Abs(StartY - EndY)
        ' aw and ah are the panel size in drawing units at the current zoom. xa and ya are the
        ' scale factors that would fit the box height or the box width.
        aw = Main.DP.Width / ZF : ah = Main.DP.Height / ZF
        xa = ah / dy : ya = aw / dx : xb = (PStartX + PEndX) / 2 : yb = (PStartY + PEndY) / 2 'save center need to move after zoom
        ' The centre offset is divided by the old ZF, so it must be taken before ZF changes.
        ax = (xb - DPCX) / ZF : ay = (yb - DPCY) / ZF
        ' If the panel is relatively wider than the box, height limits the zoom. Example: panel
        ' 800x600 at ZF 1 and a box 200x100 give ar 1.33 and dr 2, so the width rules and ZF
        ' becomes 800/200 = 4.
        ar = aw / ah : dr = dx / dy : If ar >= dr Then ZF *= xa : Xoff -= ax : Yoff -= ay Else ZF *= ya : Xoff -= ax : Yoff -= ay
        ' ZS 3 or 4 marks a zoom entered from another mode. It is handed back to ZoomState and the
        ' saved start points are restored.
        If ZS = 3 Or ZS = 4 Then : ZoomState = ZS : ZS = 0 : StartX = ZStartX : StartY = ZStartY : PStartX = ZPStartX : PStartY = ZPStartY
            Main.NavWindow.Image = Main.IL1.Images.Item("Zwindow") : End If '///////close google maps zoom in if in it
        ' The redraw comes before the log entry, and the cursor returns to the crosshair for the
        ' next box.
        TakeSnapshot(True) : Main.DP.Cursor = Cursors.Cross : CCP.SaveToLog("ZoomWindow=(" & S2S(StartX) & ":" & S2S(StartY) & ")-(" & S2S(EndX) & ":" & S2S(EndY) & ")")
    End Sub
    ''' <summary>
    ''' Cancels whatever is in progress. It resets key, edit and zoom state, restores toolbar
    ''' images, clears every selection flag and SelectList, redraws, ends any "With" prefix and
    ''' resets the command line.
    ''' </summary>
    Sub Escape()
        CCP.SaveToLog("Cancel") : CCP.LogCmd = False : ZoomState = 0 : Key = ChrW(0) : EscKey = False : EditMode = "" : Main.DP.Cursor = Cursors.Default : Main.NavPan.Image = Main.IL1.Images.Item("Pan")
        Main.NavWindow.Image = Main.IL1.Images.Item("Zwindow") : Main.MTbRuler.CheckState = CheckState.Unchecked : Main.MTbRuler.Image = Main.IL1.Images.Item("RULER")
        LastDieSelected = -1 : CurrentDieSelected = -1 : MouseOverCBP = -1 : MouseOverSBP = -1
        ' Pad, Stitch and Project.Die each keep a spare last slot, so each loop stops at UBound -
        ' 1.
        For n = 0 To UBound(Pad) - 1 : Pad(n).wire.S = False : Pad(n).sbp.S = False : Pad(n).cbp.S = False : Next
        For n = 0 To UBound(Stitch) - 1 : Stitch(n).S = False : Next
        For n = 0 To UBound(Project.Die) - 1 : Project.Die(n).S = False : Next
        SBPSelectMode = False : CBPSelectMode = False : WireSelectMode = False : DieSelectMode = False : StitchSelectMode = False : ReDim SelectList(0) : ClearEditMode()
        ' The tool windows keep Main as their owner, so they stay above it. Under Mono a window
        ' whose Owner is cleared is taken off the screen for good.
        If PadProp.Visible Then PadProp.UpdateNoSelect()
        ' TakeSnapshot(True) draws nothing selected here, because SelectList was just emptied.
        Main.BringToFront() : TakeSnapshot(True)
        ' A pending "With" prefix is closed by logging EndWith, then cleared so ClearCmdLine
        ' leaves the box empty.
        If Not UseWith = "" Then
            LogCmd = True : CCP.SaveToLog("EndWith") : UseWith = ""
        End If
        ' CmdPtr is set just past the last log entry, so history browsing starts from the newest
        ' command.
        ClearCmdLine() : CmdPtr = Main.Log.Items.Count : UpdateTools()
    End Sub
    Sub ClearCmdLine()
        ' In "With" mode the command box is refilled with the prefix and the caret is placed after
        ' it, so the user only types the rest.
        If Not UseWith = "" Then Main.Cmd.Text = UseWith : Main.Cmd.Focus() : Main.Cmd.SelectionStart = Len(UseWith) Else Main.Cmd.Text = "" : Main.Cmd.Focus()
    End Sub
    ''' <summary>
    ''' Maps world points to the screen with x*ZF+ZXoff and -y*ZF+ZYoff, so Y grows upward in the
    ''' world. The top-left corner uses the smaller X and the larger Y. Example: Y1 10, Y2 20, ZF 2
    ''' and ZYoff 100 give top 60 and height 20.
    ''' </summary>
    Sub DrawXorBox(ByVal P As Pen, ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        Dim X, Y, A1, A2 As Single
        A1 = Math.Abs(X2 - X1) * ZF : A2 = Math.Abs(Y1 - Y2) * ZF : If X2 > X1 Then X = X1 * ZF + ZXoff Else X = X2 * ZF + ZXoff
        If Y2 < Y1 Then Y = -Y1 * ZF + ZYoff Else Y = -Y2 * ZF + ZYoff
        myGraphics.DrawRectangle(P, X, Y, A1, A2)
    End Sub
    Sub DrawXorLine(ByVal P As Pen, ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single)
        ' Both ends use the same Y-flipped mapping as DrawXorBox.
        Dim SX1, SY1, SX2, SY2 As Single : SX1 = X1 * ZF + ZXoff : SY1 = -Y1 * ZF + ZYoff : SX2 = X2 * ZF + ZXoff : SY2 = -Y2 * ZF + ZYoff
        myGraphics.DrawLine(P, SX1, SY1, SX2, SY2)
    End Sub
    ''' <summary>
    ''' Renders the whole layout into a new panel-sized bitmap and shows it as the panel image,
    ''' disposing the previous one. If All is True, the selection is drawn into that bitmap as well.
    ''' myGraphics is then pointed at the panel window, so later drawing appears only on screen
    ''' until the next snapshot.
    ''' </summary>
    Sub TakeSnapshot(ByVal All As Boolean)
        Dim oldImg As Image = Main.DP.Image
        Dim bmp As New Bitmap(Main.DP.Width, Main.DP.Height) ' create a Bitmap image
        If myGraphics IsNot Nothing Then myGraphics.Dispose()
        myGraphics = Graphics.FromImage(bmp)
        ' oldImg is disposed only after the panel holds the new bitmap, so the control never shows
        ' a disposed image.
        DrawAll() : Main.DP.Image = bmp : If oldImg IsNot Nothing Then oldImg.Dispose()
        If All Then DrawAllSelected()
        myGraphics.Dispose() : myGraphics = Graphics.FromHwnd(Main.DP.Handle) : Snap = True
    End Sub
    ''' <summary>
    ''' Draws every SelectList entry by type: "S" draws the pad side and its wire, "C" draws the die
    ''' pad plus the pad side and wire unless DDDieOnly is set, "W" draws the wire, and "T" draws a
    ''' stitch. SelectList also keeps a spare last slot.
    ''' </summary>
    Sub DrawAllSelected()
        Dim Indx As Integer, Typ As String
        If UBound(SelectList) = 0 Then Exit Sub
        For i = 0 To UBound(SelectList) - 1 : Indx = SelectList(i).Indx : Typ = SelectList(i).Type
            If Typ = "S" Then DrawSBP(Indx) : DrawWire(Indx, Pad(Indx).cbp.Edge)
            If Typ = "C" Then DrawCBP(Indx) : If Not Project.Options.DDDieOnly Then DrawSBP(Indx) : DrawWire(Indx, Pad(Indx).cbp.Edge)
            If Typ = "W" Then DrawWire(Indx, Pad(Indx).cbp.Edge)
            If Typ = "T" Then DrawStitch(Indx)
        Next
    End Sub
    Sub ClearSnapshot()
        ' Wipes the stored panel image to the background colour, then draws to the window again,
        ' with Snap set to False.
        myGraphics = Graphics.FromImage(Main.DP.Image) : myGraphics.Clear(Main.DP.BackColor) : myGraphics = Graphics.FromHwnd(Main.DP.Handle) : Snap = False
    End Sub
    ''' <summary>
    ''' Rotates a point counter-clockwise by Degrees about pOrigin. Example: (1,0) about (0,0) by 90
    ''' gives about (0,1).
    ''' </summary>
    Function RotatePoint(ByRef pPoint As APIPOINT, ByRef pOrigin As APIPOINT, ByVal Degrees As Single) As APIPOINT
        Dim x As Single, y As Single, A As Single : x = pPoint.X - pOrigin.X : y = pPoint.Y - pOrigin.Y : A = D2R(Degrees)
        RotatePoint.X = CSng(pOrigin.X + Math.Cos(A) * x - Math.Sin(A) * y) : RotatePoint.Y = CSng(pOrigin.Y + Math.Sin(A) * x + Math.Cos(A) * y)
    End Function
    ''' <summary>
    ''' Takes the angle in radians and subtracts the rotated Y from the origin, so the rotated point
    ''' is also mirrored across the origin's horizontal line. Example: (0,1) about (0,0) by 0 gives
    ''' (0,-1).
    ''' </summary>
    Function RRotatePoint(ByRef pPoint As APIPOINT, ByRef pOrigin As APIPOINT, ByVal Radians As Single) As APIPOINT
        Dim x As Single, y As Single : x = pPoint.X - pOrigin.X : y = pPoint.Y - pOrigin.Y
        RRotatePoint.X = CSng(pOrigin.X + Math.Cos(Radians) * x - Math.Sin(Radians) * y) : RRotatePoint.Y = CSng(pOrigin.Y - Math.Sin(Radians) * x - Math.Cos(Radians) * y)
    End Function
    ''' <summary>
    ''' Example: 90 gives about 1.5708. R2D reverses this.
    ''' </summary>
    Function D2R(ByVal Angle As Single) As Double
        Return Angle / 180 * Math.PI
    End Function
    Function R2D(ByVal R As Single) As Double
        Return R * (180 / Math.PI)
    End Function
    ''' <summary>
    ''' Lets the user pick a defaults file in the app folder and returns "" on cancel. After
    ''' loading, every pad with a tier other than -1 is slid back onto its tier, so positions follow
    ''' the new tier settings, and then the view is refreshed.
    ''' </summary>
    Function DoDoLoadDefaults() As String
        With Main.Fopen
            .DefaultExt = "def" : .FileName = "Default.def" : .Filter = "Defaults|*.def|All files|*.*" : .Title = "Load Defaults" : .InitialDirectory = App_Path()
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return ""
            LoadDefFile(.FileName)
            If UBound(Pad) > 0 Then
                For n = 0 To UBound(Pad) - 1 : If Not Pad(n).sbp.Tier = -1 Then Slide2Tier(n, Pad(n).sbp.Tier, Pad(n).sbp.Edge)
                Next
            End If
            Zall() : Return .FileName
        End With
    End Function
    ''' <summary>
    ''' Sets built-in values for the four tiers, display options, die attach and fanout. LoadDefFile
    ''' then reads Default.def from the app folder, and the tools are refreshed.
    ''' </summary>
    Sub LoadDefaults()
        Project.Tiers(0).Active = False : Project.Tiers(1).Active = False : Project.Tiers(2).Active = False : Project.Tiers(3).Active = False
        Project.Tiers(0).Dist = 500000 : Project.Tiers(1).Dist = 800000 : Project.Tiers(2).Dist = 1100000 : Project.Tiers(3).Dist = 1500000
        Project.Tiers(0).Style = False : Project.Tiers(1).Style = False : Project.Tiers(2).Style = True : Project.Tiers(3).Style = True
        Project.Tiers(0).Shape = True : Project.Tiers(1).Shape = True : Project.Tiers(2).Shape = False : Project.Tiers(3).Shape = False
        Project.Tiers(0).Bulge = 100000 : Project.Tiers(1).Bulge = 100000 : Project.Tiers(2).Bulge = 100000 : Project.Tiers(3).Bulge = 100000
        Project.Tiers(0).Type = "G" : Project.Tiers(1).Type = "P" : Project.Tiers(2).Type = "S" : Project.Tiers(3).Type = "S"
        Project.Tiers(0).PadOrtho = False : Project.Tiers(1).PadOrtho = False : Project.Tiers(2).PadOrtho = False : Project.Tiers(3).PadOrtho = False
        Project.Tiers(0).EndCap = False : Project.Tiers(1).EndCap = False : Project.Tiers(2).EndCap = False : Project.Tiers(3).EndCap = False
        Project.Tiers(0).PadH = 100000 : Project.Tiers(1).PadH = 100000 : Project.Tiers(2).PadH = 200000 : Project.Tiers(3).PadH = 200000
        Project.Tiers(0).PadW = 100000 : Project.Tiers(1).PadW = 100000 : Project.Tiers(2).PadW = 100000 : Project.Tiers(3).PadW = 100000
        Project.Tiers(0).WW = 25400 : Project.Tiers(1).WW = 25400 : Project.Tiers(2).WW = 25400 : Project.Tiers(3).WW = 25400
        Project.Tiers(0).W2W = 50000 : Project.Tiers(1).W2W = 50000 : Project.Tiers(2).W2W = 50000 : Project.Tiers(3).W2W = 50000
        Project.Tiers(0).W2P = 50000 : Project.Tiers(1).W2P = 50000 : Project.Tiers(2).W2P = 50000 : Project.Tiers(3).W2P = 50000
        Project.Tiers(0).P2P = 100000 : Project.Tiers(1).P2P = 100000 : Project.Tiers(2).P2P = 100000 : Project.Tiers(3).P2P = 100000
        Project.Tiers(0).MaxLen = 6350000 : Project.Tiers(1).MaxLen = 6350000 : Project.Tiers(2).MaxLen = 6350000 : Project.Tiers(3).MaxLen = 6350000
        Project.Tiers(0).MaxAngle = 45000 : Project.Tiers(1).MaxAngle = 45000 : Project.Tiers(2).MaxAngle = 45000 : Project.Tiers(3).MaxAngle = 45000

        Project.Options.DDFill = True : Project.Options.DDPadTxt = True : Project.Options.DDWires = True : Project.Options.DDDieAttach = True : Project.Options.DDDieOnly = False
        Project.Options.DDDieOrigin = True : Project.Options.DDToolTips = True : Project.Options.DDMouseWheel = False : Project.Options.DDSound = True

        Project.Attach.Styl = "None" : Project.Attach.RingAttach = "None" : Project.Attach.Ortho = False : Project.Attach.Magin = 0
        Project.Attach.RingCount = 3 : Project.Attach.StylCols = 4 : Project.Attach.StylRows = 4 : Project.Attach.StylWidth = 100000 : Project.Attach.RingWidth = 100000

        Project.Fanout.PushPull = False : Project.Fanout.Center = True : Project.Fanout.Clear = True : Project.Fanout.Effort = 5 : Project.Fanout.KeepEdge = True
        Project.Fanout.KeepOrder = False : Project.Fanout.Left = True : Project.Fanout.Bottom = True : Project.Fanout.Right = True : Project.Fanout.Top = True
        Project.Fanout.OverRun = 15 : Project.Fanout.Precision = 3 : Project.Fanout.All = True : Project.Fanout.KeepGroups = False : Project.Fanout.CKDRC = False : Project.Fanout.Untangle = False
        LoadDefFile(App_Path() & "Default.def")
        UpdateTools()
    End Sub
    ''' <summary>
    ''' Asks for a target file in the app folder and returns "" on cancel, otherwise the saved path.
    ''' </summary>
    Function DoDoSaveDefaults() As String
        With Main.Fsave
            .DefaultExt = "def" : .FileName = "Default.def" : .Filter = "Defaults|*.def|All files|*.*" : .Title = "Save Project" : .InitialDirectory = App_Path()
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then Return ""
            SaveDefaults(.FileName) : Return .FileName
        End With
    End Function
    ''' <summary>
    ''' Writes "*" comment lines, the ExcelPath and WordPath lines, one "Tier|" line for each of the
    ''' four tiers, then one line each for Options, Attach and Fanout. The field order inside each
    ''' Get...Line function defines the file layout.
    ''' </summary>
    Sub SaveDefaults(ByVal filn As String)
        Dim OutFile As New System.IO.StreamWriter(filn)
        OutFile.WriteLine("*AsPackerDefaults.def") : OutFile.WriteLine("*") : OutFile.WriteLine("ExcelPath|" & XPath.ExcelPath)
        OutFile.WriteLine("WordPath|" & XPath.WordPath) : OutFile.WriteLine("*") : OutFile.WriteLine("*Tiers") : Dim s As String = "Tiers|", n As Integer
        For n = 0 To 3 : OutFile.WriteLine("*") : OutFile.WriteLine("*Tier" & n) : OutFile.WriteLine(GetTiersLine(n)) : Next
        OutFile.WriteLine("*") : OutFile.WriteLine("*Options") : OutFile.WriteLine(GetOptionsLine())
        OutFile.WriteLine("*") : OutFile.WriteLine("*Attach") : OutFile.WriteLine(GetAttachLine())
        OutFile.WriteLine("*") : OutFile.WriteLine("*FanOut") : OutFile.WriteLine(GetFanoutLine()) : OutFile.Close() : OutFile.Dispose()
    End Sub
    Private Function GetTiersLine(ByVal x As Integer) As String
        ' Every piece joins with & first, so booleans are written as True or False and numbers as
        ' text. With the built-in defaults, tier 0 begins
        ' "Tier|0|False|500000|False|True|100000|G|False|100000|100000|".
        Dim i As Integer = x, s As String = "Tier|" : s += x & "|" : s += Project.Tiers(i).Active & "|" : s += Project.Tiers(i).Dist & "|" : s += Project.Tiers(i).Style & "|" : s += Project.Tiers(i).Shape & "|"
        s += Project.Tiers(i).Bulge & "|" : s += Project.Tiers(i).Type & "|" : s += Project.Tiers(i).PadOrtho & "|" : s += Project.Tiers(i).PadW & "|" : s += Project.Tiers(i).PadH & "|"
        s += Project.Tiers(i).EndCap & "|" : s += Project.Tiers(i).WW & "|" : s += Project.Tiers(i).W2W & "|" : s += Project.Tiers(i).W2P & "|" : s += Project.Tiers(i).P2P & "|" : s += Project.Tiers(i).MaxLen & "|"
        s += Project.Tiers(i).MaxAngle & "|" : s += Project.Tiers(i).RadLR & "|" : s += Project.Tiers(i).RadTB & "|" : s += Project.Tiers(i).DTB & "|" : s += Project.Tiers(i).DLR & "|" : s += Project.Tiers(i).PadOrtho & "|" : s += Project.Tiers(i).Mils
        Return s
    End Function
    Private Function GetOptionsLine() As String
        Dim s As String = "Options|" : s += Project.Options.DDFill & "|" : s += Project.Options.DDPadTxt & "|" : s += Project.Options.DDWires & "|" : s += Project.Options.DDDieAttach & "|" : s += Project.Options.DDDieOnly & "|" : s += Project.Options.DDDieOrigin & "|"
        s += Project.Options.DDToolTips & "|" : s += Project.Options.DDMouseWheel & "|" : s &= Project.Options.DDSound
        Return s
    End Function
    Private Function GetAttachLine() As String
        Dim s As String = "Attach|" : s += Project.Attach.Styl & "|" : s += Project.Attach.StylRows & "|" : s += Project.Attach.StylCols & "|" : s += Project.Attach.StylWidth & "|" : s += Project.Attach.Magin & "|"
        s += Project.Attach.RingAttach & "|" : s += Project.Attach.RingWidth & "|" : s += Project.Attach.RingCount & "|" : s &= Project.Attach.Ortho
        Return s
    End Function
    Private Function GetFanoutLine() As String
        ' Fields are written in the order Clear, Center, the four sides, All, and so on. This is
        ' not the order in which LoadDefaults assigns them.
        Dim s As String = "Fanout|" : s += Project.Fanout.Clear & "|" : s += Project.Fanout.Center & "|" : s += Project.Fanout.Left & "|" : s += Project.Fanout.Bottom & "|" : s += Project.Fanout.Right & "|" : s += Project.Fanout.Top & "|"
        s += Project.Fanout.All & "|" : s += Project.Fanout.KeepOrder & "|" : s += Project.Fanout.KeepEdge & "|" : s += Project.Fanout.OverRun & "|" : s += Project.Fanout.Effort & "|" : s += Project.Fanout.PushPull & "|" : s += Project.Fanout.Precision & "|"
        s += Project.Fanout.KeepGroups & "|" : s += Project.Fanout.CKDRC & "|" : s &= Project.Fanout.Untangle
        Return s
    End Function

    ''' <summary>
    ''' Resets only the attach style and ring-attach choices to "None". The rows, columns, widths,
    ''' margin and ring count keep their values.
    ''' </summary>
    Sub ClearDAP()
        Project.Attach.Styl = "None" : Project.Attach.RingAttach = "None"
    End Sub
End Module
