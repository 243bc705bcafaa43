' Prints and exports a one-page summary of the current project, and handles the main form's
' deactivation, closing and key events. The PrintPage handler draws the DP image scaled to fit,
' the project file name, a table of die values and footprint figures taken from the last active
' tier. When PrintMode is above zero it passes the scale, the image's bottom edge and the
' footprint values to SaveToFile, then cancels the printer job. SaveToFile builds the same report
' in FileView's rich text box and saves it as an .rtf file in the project's folder. KeyDown and
' KeyUp keep Shift, Ctrl and Alt in shared flags, so the pan and zoom keys act only while a
' modifier is held.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer Variables "

#End Region

    Private Sub PDoc1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PDoc1.PrintPage
        On Error GoTo PrintErr
        Dim i As Integer = 0
        ' The margins are saved here and restored after drawing, because the page is drawn with
        ' all four set to zero.
        Dim PSL As Integer = PDoc1.DefaultPageSettings.Margins.Left
        Dim PSR As Integer = PDoc1.DefaultPageSettings.Margins.Right
        Dim PST As Integer = PDoc1.DefaultPageSettings.Margins.Top
        Dim PSB As Integer = PDoc1.DefaultPageSettings.Margins.Bottom
        Dim s As String = ""
        Dim Fnt As New Font("Arial", 18, FontStyle.Bold)
        Dim Fnt10 As New Font("Arial", 10, FontStyle.Bold)
        Dim ITL As Integer = 0
        Dim cswp As Integer
        Dim PH As Integer = 0
        Dim PW As Integer = 0
        Dim SH As Integer = 0
        Dim SW As Integer = 0
        Dim SW2 As Integer
        Dim Wt As Integer = 0
        Dim Ht As Integer = 0
        Dim rat As Double = 0
        Dim menh As Single = 0
        Dim menw As Single = 0
        Dim mena As Single = 0
        PDoc1.DefaultPageSettings.Margins.Left = 0
        PDoc1.DefaultPageSettings.Margins.Right = 0
        PDoc1.DefaultPageSettings.Margins.Top = 0
        PDoc1.DefaultPageSettings.Margins.Bottom = 0

        ' PH takes the image width and PW its height. SH and SW are the paper width and height, in
        ' hundredths of an inch, less 200.
        PH = DP.Image.Width
        PW = DP.Image.Height
        SH = PDoc1.DefaultPageSettings.PaperSize.Width - 200
        SW = PDoc1.DefaultPageSettings.PaperSize.Height - 200
        ' The available height is fixed at 600 whatever the paper size, so an image drawn from
        ' y=100 ends by 700, above the text block that starts at 750.
        SW = 600
        Dim rat1 As Double
        Dim rat2 As Double
        rat1 = SH / PH
        rat2 = SW / PW
        ' The smaller ratio wins, so the image fits both limits and keeps its aspect. Example:
        ' SH=650 and a 1300x800 image give rat1=0.5 and rat2=0.75, so rat=0.5 and the image is
        ' drawn 650x400.
        If rat1 < rat2 Then rat = rat1 Else rat = rat2
        Wt = PH * rat
        Ht = PW * rat
        ' Centres the image across the full paper width. With the numbers above, (850-650)/2 =
        ' 100.
        SW2 = ((SH + 200) - Wt) / 2 'pos
        e.Graphics.DrawImage(DP.Image, SW2, 100, Wt, Ht)

        s = Functions.GetFiln(CurrentProject)
        Dim sz As Size = TextRenderer.MeasureText(s, Fnt)
        cswp = (SH + 200) / 2
        ' The title is centred by subtracting half its measured width from the page midpoint, and
        ' drawn at y=50.
        ITL = cswp - sz.Width / 2
        e.Graphics.DrawString(s, Fnt, Brushes.Black, ITL, 50)

        ' Labels sit at x=100 and values at x=250, with rows 20 units apart starting at 750.
        s = "Component Name"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 750)
        s = "= " & Project.Die(0).Component
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 750)

        s = "Part Name"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 770)
        s = "= " & Project.Die(0).Part
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 770)

        s = "Die Width (X)"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 790)
        ' Die sizes are divided by 1000 before display. Format with an empty pattern gives the
        ' general number format.
        s = "= " & Format((Project.Die(0).W / 1000), "")
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 790)

        s = "Die Height (Y)"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 810)
        s = "= " & Format((Project.Die(0).H / 1000), "")
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 810)

        s = "Die Thickness (Z)"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 830)
        s = "= " & Format((Project.Die(0).T / 1000), "")
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 830)

        s = "Back Bias"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 850)
        s = "= " & Project.Die(0).BB
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 850)

        ' Dies 1 through UBound-1 each get their own column, 125 units (1000\8) further right, so
        ' die 1 starts at x=375.
        If UBound(Project.Die) > 1 Then
            For i = 1 To UBound(Project.Die) - 1
                s = Project.Die(i).Component
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 750)
                s = Project.Die(i).Part
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 770)
                s = Format((Project.Die(i).W / 1000), "")
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 790)
                s = Format((Project.Die(i).H / 1000), "")
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 810)
                s = Format((Project.Die(i).T / 1000), "")
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 830)
                s = Project.Die(i).BB
                e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250 + (i * (1000 \ 8)), 850)
            Next
        End If

        ' cst ends as the highest-numbered active tier from 0 to 3, or stays -1 when no tier is
        ' active.
        Dim cst As Integer = -1 ' current settings tier
        For i = 0 To 3
            If Project.Tiers(i).Active Then cst = i
        Next
        ' Footprint Width = Die Width + ((2 * Tier Dist) + (2 * Bulge)) + Pad Height
        menw = Project.Die(0).W / 1000
        ' With no active tier, the footprint width is just the die width divided by 1000.
        If cst = -1 Then GoTo cst1
        ' Example: W=2000000, Dist=100000, box shape with Bulge=50000, and PadH=80000 give
        ' 2000+200+100+80 = 2380.000. When Shape is True the bulge is left out.
        menw = menw + (Project.Tiers(cst).Dist * 2) / 1000
        If (Not Project.Tiers(cst).Shape) Then
            ' Box shape: add the bulge on both sides
            menw = menw + (Project.Tiers(cst).Bulge * 2) / 1000
        End If
        menw = menw + (Project.Tiers(cst).PadH / 1000)
cst1:
        s = "Footprint Width"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 880)
        s = "= " & Format(menw, "0.000") & " microns"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 880)
        ' Footprint Height = Die Height + ((2 * Tier Dist) + (2 * Bulge)) + Pad Height
        menh = Project.Die(0).H / 1000
        If cst = -1 Then GoTo cst2
        menh = menh + (Project.Tiers(cst).Dist * 2) / 1000
        If (Not Project.Tiers(cst).Shape) Then
            menh = menh + (Project.Tiers(cst).Bulge * 2) / 1000
        End If
        menh = menh + (Project.Tiers(cst).PadH / 1000)
cst2:
        s = "Footprint Height"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 900)
        s = "= " & Format(menh, "0.000") & " microns"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 900)

        ' Area divides the product by 1000. For example, 2380 x 1500 / 1000 = 3570.000.
        mena = menh * menw / 1000
        s = "Footprint Area"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 100, 920)
        s = "= " & Format(mena, "0.000") & " mm"
        e.Graphics.DrawString(s, Fnt10, Brushes.Black, 250, 920)
        ' SaveToFile receives rat as the zoom for the pasted image and Ht+100, the printed image's
        ' bottom edge, which it uses to pad lines down towards 750.
        If PrintMode > 0 Then SaveToFile(rat, (Ht) + 100, menh, menw, mena) ' vf height width area
        PDoc1.DefaultPageSettings.Margins.Left = PSL
        PDoc1.DefaultPageSettings.Margins.Right = PSR
        PDoc1.DefaultPageSettings.Margins.Top = PST
        PDoc1.DefaultPageSettings.Margins.Bottom = PSB

        ' Modes 1 and 2 set e.Cancel after the file is written, so nothing reaches the printer;
        ' mode 0 lets the page print. Each case sets LogCmd before logging.
        Select Case PrintMode
            Case 0
                LogCmd = True : SaveToLog("Print=ToPrinter")
            Case 1
                e.Cancel = True : LogCmd = True : SaveToLog("Print=ToFile")
            Case 2
                e.Cancel = True : LogCmd = True : SaveToLog("Print=ToView")
        End Select

        Fnt.Dispose() : Fnt10.Dispose()
        ' PrintErr is cleared on success and set in the handler, so callers can tell whether the
        ' page drew without error.
        PrintErr = False : Exit Sub
PrintErr:
        PrintErr = True
        ' An error before the fonts are made leaves them Nothing.
        If Fnt IsNot Nothing Then Fnt.Dispose()
        If Fnt10 IsNot Nothing Then Fnt10.Dispose()
    End Sub

    ''' <summary>
    ''' ZF is the image zoom, IB the image's bottom edge on the printed page, and FPH, FPW and FPA
    ''' the footprint height, width and area, written as already computed.
    ''' </summary>
    Sub SaveToFile(ByVal ZF As Single, ByVal IB As Integer, _
        ByVal FPH As Single, ByVal FPW As Single, ByVal FPA As Single)
        Dim i As Integer = 0 ' working bond
        Dim s As String = ""
        Dim bh As Integer
        ' In view mode the form is shown before filling and RS is called on it after saving. Other
        ' modes fill and save the box without showing it.
        If PrintMode = 2 Then
            FileView.Show()
        End If
        With FileView.RTB
            .ReadOnly = False
            ' The box is sized to an 8.5 x 11 inch page at the screen's DPI.
            .Width = 8.5 * dpiX
            .Height = 11 * dpiY
            .Text = vbCrLf & Functions.GetFiln(CurrentProject) & vbCrLf & vbCrLf
            .SelectionStart = 1 : .SelectionLength = Len(.Text) - 2
            .SelectionFont = New Font("Arial", 18, FontStyle.Bold)
            ' ss marks the end of the title block, where the image is pasted later and where the
            ' centred part ends.
            Dim ss As Integer = .Text.Length
            ' T borrows the box's font only to read a line height; bh is two lines of it.
            T.Font = .Font ' to get the line hight of the rtf box
            bh = T.Font.Height * 2
            ' Blank lines push the table near where the printed version has it. Example: IB=500
            ' and bh=30 give 250/30 = 8.33, stored as 8 lines.
            i = (750 - IB) / bh
            .AppendText(StrDup(i, vbCrLf))
            ' note UBound(Project.Die) = # of die - 1 due to Die(0) is always the reference die
            s = vbTab & "Component Name    = " & Clip2(Project.Die(0).Component, 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Project.Die(i).Component, 12)
            Next
            .AppendText(s & vbCrLf)
            s = vbTab & "Component Part    = " & Clip2(Project.Die(0).Part, 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Project.Die(i).Part, 12)
            Next
            .AppendText(s & vbCrLf)
            s = vbTab & "Die Width (X)     = " & Clip2(Format((Project.Die(0).W / 1000), ""), 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Format((Project.Die(i).W / 1000), ""), 12)
            Next
            .AppendText(s & vbCrLf)
            s = vbTab & "Die Height (y)    = " & Clip2(Format((Project.Die(0).H / 1000), ""), 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Format((Project.Die(i).H / 1000), ""), 12)
            Next
            .AppendText(s & vbCrLf)
            s = vbTab & "Die Thickness (z) = " & Clip2(Format((Project.Die(0).T / 1000), ""), 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Format((Project.Die(i).T / 1000), ""), 12)
            Next
            .AppendText(s & vbCrLf)
            s = vbTab & "Back Bias         = " & Clip2(Project.Die(0).BB, 12)
            For i = 1 To UBound(Project.Die) - 1
                s = s & Clip2(Project.Die(i).BB, 12)
            Next
            .AppendText(s & vbCrLf & vbCrLf)
            .AppendText(vbTab & "Footprint Width   = " & Format(FPW, "0.000") & " microns" & vbCrLf)
            .AppendText(vbTab & "Footprint Height  = " & Format(FPH, "0.000") & " microns" & vbCrLf)
            .AppendText(vbTab & "Footprint Area    = " & Format(FPA, "0.000") & " mm" & vbCrLf)
            ' The caret goes back to the end of the title, and zoom is set to ZF around the paste,
            ' then reset to 1. The image travels through the clipboard, which is cleared before
            ' and after, so its earlier contents are lost.
            .SelectionStart = ss
            .SelectionLength = 0
            .ZoomFactor = ZF
            Clipboard.Clear()
            Clipboard.SetImage(DP.Image)
            .Paste()
            .ZoomFactor = 1
            ' The title and image are centred; everything after them becomes Courier New 10 bold.
            .SelectionStart = 0 : .SelectionLength = ss + 1
            .SelectionAlignment = HorizontalAlignment.Center
            .SelectionStart = ss + 2 : .SelectionLength = Len(.Text) - ss + 1
            .SelectionFont = New Font("Courier New", 10, FontStyle.Bold)
            .SelectionLength = 0
            s = Functions.GetFiln(CurrentProject)
            ' The last three characters of the project file name are replaced with "rtf", so
            ' "job.abc" becomes "job.rtf". The file is written into the project's folder from
            ' GetPath.
            s = Functions.LeftStr(s, Len(s) - 3) & "rtf"
            s = GetPath(CurrentProject) & s
            .SaveFile(s, RichTextBoxStreamType.RichText)
            Clipboard.Clear()
            .ReadOnly = True
        End With

        If PrintMode = 2 Then
            FileView.RS()
        End If
    End Sub

    Private Function Clip2(ByVal S As String, ByVal n As Integer) As String
        ' Pads with n spaces and then takes the left n characters. "Die1" with n=12 becomes "Die1"
        ' plus 8 spaces, and longer text is cut to 12.
        Clip2 = LeftStr(S & StrDup(n, " "), n)
    End Function

    Private Sub Main_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' Only while the 3D view is active: if its die or stitch count differs from the project,
        ' the new counts are pushed, the project is saved to 3D.liq in the application folder, and
        ' a forced update is requested.
        If View3D.WBSUisActive Or View3D.ViewisActive Then
            If View3D.GetDieCount <> UBound(Project.Die) Or View3D.GetStitchCount <> UBound(Stitch) Then
                View3D.SetDieStitchCount(UBound(Project.Die), UBound(Stitch))
                SaveLIQ(App_Path() & "3D.liq", False)
                View3D.SetForceUpdate(True)
            End If
        End If
    End Sub

    Private Sub Main_FormClosing(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.FormClosingEventArgs) _
            Handles MyBase.FormClosing
        Dim frm As Form
        Dim SI As Boolean
        If WindowState <> FormWindowState.Normal Then
            WindowState = FormWindowState.Normal
        End If
        SI = View3D.SetEndAP(True)
        ' From here on, errors are ignored so the log and other forms are still closed if an
        ' earlier step fails.
        On Error Resume Next
        Escape()
        EscKey = True
        SaveINI()
        Running = False
        Pause = False
        NextStep = False
        ' LogNumber is incremented. On a new ddMMyyyy date it resets to "0", except when LogDate
        ' was still "0", where the incremented value is kept. Example: "4" with yesterday's date
        ' becomes "0".
        LogNumber = Format(Val(LogNumber) + 1, "")
        Dim LD As String = Format(Now, "ddMMyyyy")
        If LD <> LogDate Then
            If LogDate <> "0" Then LogNumber = "0"
            LogDate = LD
        End If
        ' Counters are stored through SaveSetting, which uses the registry's VB program settings
        ' area.
        SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogNumber", LogNumber)
        SaveSetting("DalvoLia\WireBondExplorer", "Log", "LogDate", LogDate)
        LogWriter.WriteLine("ProgramExit") : LogWriter.Close() : LogWriter.Dispose()
        MainClose = True
        frm = Nothing
        ' Loops backwards because closing a form removes it from OpenForms and shifts the later
        ' indices.
        For i As Integer = My.Application.OpenForms.Count - 1 To 0 Step -1
            frm = My.Application.OpenForms.Item(i)
            If Not frm Is Me Then frm.Close() : frm.Dispose() : frm = Nothing
        Next
    End Sub

    Private Sub Main_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim MsgText As String = "Delete selected items?"
        Dim MsgStyle As Long = vbYesNo + vbQuestion
        Dim MsgTitle As String = "Delete"
        Dim MsgResponse As Long = 0

        ' Any key press first clears a pending edit mode.
        If EditMode <> "" Then Functions.ClearEditMode()
        ' These flags are set here and cleared only in KeyUp, so they stay on while the key is
        ' held. The Alt press itself is suppressed.
        If e.Shift Then Shift = True
        If e.Control Then Ctrl = True
        If e.KeyCode = Keys.Menu Then Alt = True : e.SuppressKeyPress = True
        If e.KeyCode = Keys.Escape Then LogCmd = True : Escape() : EscKey = True
        If e.KeyCode = Keys.Delete Then
            ' UBound 0 means nothing is selected, so no prompt appears. Leaving here also skips
            ' the key handling below.
            If UBound(SelectList) = 0 Then Exit Sub
            MsgResponse = MsgBox(MsgText, MsgStyle, MsgTitle)
            If MsgResponse = vbNo Then Exit Sub
            DeleteSelected()
        End If

        Select Case e.KeyCode
            ' F1 to F12 run the commands stored in FKeys(0) to FKeys(11).
            Case Keys.F1 : LogCmd = True : RunCCP(FKeys(0)) : e.SuppressKeyPress = True
            Case Keys.F2 : LogCmd = True : RunCCP(FKeys(1)) : e.SuppressKeyPress = True
            Case Keys.F3 : LogCmd = True : RunCCP(FKeys(2)) : e.SuppressKeyPress = True
            Case Keys.F4 : LogCmd = True : RunCCP(FKeys(3)) : e.SuppressKeyPress = True
            Case Keys.F5 : LogCmd = True : RunCCP(FKeys(4)) : e.SuppressKeyPress = True
            Case Keys.F6 : LogCmd = True : RunCCP(FKeys(5)) : e.SuppressKeyPress = True
            Case Keys.F7 : LogCmd = True : RunCCP(FKeys(6)) : e.SuppressKeyPress = True
            Case Keys.F8 : LogCmd = True : RunCCP(FKeys(7)) : e.SuppressKeyPress = True
            Case Keys.F9 : LogCmd = True : RunCCP(FKeys(8)) : e.SuppressKeyPress = True
            Case Keys.F10 : LogCmd = True : RunCCP(FKeys(9)) : e.SuppressKeyPress = True
            Case Keys.F11 : LogCmd = True : RunCCP(FKeys(10)) : e.SuppressKeyPress = True
            Case Keys.F12 : LogCmd = True : RunCCP(FKeys(11)) : e.SuppressKeyPress = True
        End Select

        ' Home, the arrows and the page keys act only while a modifier flag is set, whether from
        ' this press or an earlier one still held.
        If Not Alt And Not Ctrl And Not Shift Then Exit Sub

        Select Case e.KeyCode
            Case Keys.Home : LogCmd = True : Zall() : e.SuppressKeyPress = True
            Case Keys.Up : LogCmd = True : PanUp() : e.SuppressKeyPress = True
            Case Keys.Down : LogCmd = True : PanDown() : e.SuppressKeyPress = True
            Case Keys.Right : LogCmd = True : PanRight() : e.SuppressKeyPress = True
            Case Keys.Left : LogCmd = True : PanLeft() : e.SuppressKeyPress = True
            Case Keys.PageUp : LogCmd = True : Zin() : e.SuppressKeyPress = True
            Case Keys.PageDown : LogCmd = True : Zout() : e.SuppressKeyPress = True
        End Select
    End Sub

    Private Sub Main_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        ' Each release clears Key and drops only the flag of the modifier that was released.
        Key = Nothing
        If e.KeyCode = Keys.ShiftKey Then Shift = False
        If e.KeyCode = Keys.ControlKey Then Ctrl = False
        If e.KeyCode = Keys.Menu Then Alt = False
    End Sub

End Class
