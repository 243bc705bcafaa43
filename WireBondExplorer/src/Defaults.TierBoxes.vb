' Holds the Defaults form code that finds the external tool paths, keeps the window's position,
' applies the saved defaults to the drawing, and logs every edit to the per-tier settings.
' DefaultActivated runs the auto-find flow. It checks fixed install folders, asks the user, and
' searches from C:\ through SearchForFile, reading each result from the shared FindFiln. It then
' passes control to DefaultApply or DefaultOK according to AutoFindApply. Load and FormClosing
' share DefaultPropLoc, so the bounds saved on close become the position used on the next load,
' unless auto-find centres the form. Every tier text box pairs a GotFocus handler, which copies
' its text into the shared InValue, with a LostFocus handler that reformats and logs the text only
' when it differs from InValue.
Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works only when AutoFind is set, and clears AutoFind on every exit path, so one request runs
    ''' at most one search. With AFClk False it first tries fixed folders and asks before searching.
    ''' With AFClk True it skips straight to the disk search, and any box that is still empty is
    ''' searched.
    ''' </summary>
    Public Sub DefaultActivated()
        ' bring up the defaults page
        Zorder = "Defaults"
        If AutoFind Then
            If AFClk = False Then
                Dim msg As String, msg1 As String, Title As String

                msg = ""
                msg1 = ""
                Dim msgtext As String = ""
                Dim style As Long, response As Integer


                ' Each tool is tried in the (x86) Program Files folder first and then in the plain
                ' one. The first hit sets both the shared XPath value and the text box. If neither
                ' folder has the file, XPath keeps whatever value it already had.
                If System.IO.File.Exists("C:\Program Files (x86)\Microsoft Office\Office\EXCEL.EXE") Then
                    XPath.ExcelPath = "C:\Program Files (x86)\Microsoft Office\Office\EXCEL.EXE"
                    ExcelPath.Text = XPath.ExcelPath

                ElseIf System.IO.File.Exists("C:\Program Files\Microsoft Office\Office\EXCEL.EXE") Then
                    XPath.ExcelPath = "C:\Program Files\Microsoft Office\Office\EXCEL.EXE"
                    ExcelPath.Text = XPath.ExcelPath
                Else
                End If
                If System.IO.File.Exists("C:\Program Files (x86)\Microsoft Office\Office\WINWORD.EXE") Then
                    XPath.WordPath = "C:\Program Files (x86)\Microsoft Office\Office\WINWORD.EXE"
                    WordPath.Text = XPath.WordPath
                ElseIf System.IO.File.Exists("C:\Program Files\Microsoft Office\Office\WINWORD.EXE") Then
                    XPath.WordPath = "C:\Program Files\Microsoft Office\Office\WINWORD.EXE"
                    WordPath.Text = XPath.WordPath
                ElseIf System.IO.File.Exists("C:\Windows\notepad.exe") Then
                    XPath.WordPath = "C:\Windows\notepad.exe"
                    WordPath.Text = XPath.WordPath
                Else
                End If
                ' msg1 and msg act as missing-tool flags. They are tested again after a No answer
                ' to decide which boxes get No Path. For example, if Excel is found but Word and
                ' Notepad are not, then msg1 = "Word " and msg = "", and the prompt reads "Word
                ' Path not specified. Do you want to run Auto Find?".
                If XPath.WordPath = "" Then msg1 = "Word "
                If XPath.ExcelPath = "" Then msg = "Excel "
                If msg1 = "Word " And msg = "Excel " Then
                    msgtext = "Excel and Word Paths "
                ElseIf msg1 = "Word " Then
                    msgtext = "Word Path "
                ElseIf msg = "Excel " Then
                    msgtext = "Excel Path "
                Else
                    ' Both paths are already known, so there is nothing to search for. Control
                    ' jumps to cont, which restores the controls and then applies or confirms the
                    ' defaults.
                    GoTo cont

                End If
                msgtext = msgtext & "not specified. Do you want to run Auto Find?"
                ' Adding YesNo and Question combines the button set and the question icon into a
                ' single MsgBox style value.
                style = MsgBoxStyle.YesNo + MsgBoxStyle.Question
                Title = "Auto Find"
                Skip = True
                response = MsgBox(msgtext, style, Title)
                ' On No, only the missing tools are marked No Path, AutoFind is cleared, and the
                ' method leaves early. The progress controls were never shown on this path, so
                ' they need no restoring.
                If response = MsgBoxResult.No Then

                    If msg1 <> "" Then WordPath.Text = "No Path"
                    If msg <> "" Then ExcelPath.Text = "No Path"

                    AutoFind = False
                    Exit Sub
                Else
                End If
            End If
            ' A search will run from here on. The first tab is brought forward, and the path boxes
            ' and their buttons are locked so they cannot be edited mid-search. The progress bar,
            ' label, Abort and AutoFindBton are shown.
            Def.SelectTab(0)
            ExcelBton.Enabled = False
            WordBton.Enabled = False
            ExcelPath.Enabled = False
            WordPath.Enabled = False
            Label74.Visible = True
            Prog.Visible = True
            Prog.Value = 0
            Abort.Visible = True
            AutoFindBton.Visible = True
            ' Only an empty Excel box triggers a search; a box already filled by the fixed-folder
            ' check or by ReadDefaults is kept. The wait cursor brackets the blocking
            ' SearchForFile call, which starts at C:\. The result is then read from FindFiln.
            If ExcelPath.Text = "" Then
                Label74.Text = "Auto Find Excel"
                Me.Cursor = Cursors.WaitCursor
                SearchForFile("C:\", "Excel.exe")
                Me.Cursor = Cursors.Default
                If FindFiln <> "" Then
                    ExcelPath.Text = FindFiln
                    ' LogCmd is raised just before SaveToLog so that the found path is recorded as
                    ' a command of the form DefaultExternalTools=Excel,<path>.
                    LogCmd = True
                    SaveToLog("DefaultExternalTools=Excel," & ExcelPath.Text)
                Else
                    ExcelPath.Text = "No Path"
                End If
                ' DoEvents lets the updated box repaint before the completion sound from the
                ' application folder is played.
                Application.DoEvents()
                Dim fname As String = App_Path() & "complete.wav"
                PlaySound(fname, 0, 0)
            End If
            Application.DoEvents()
            ' Resetting the bar makes the Word search start from an empty bar, not from where the
            ' Excel search left it.
            Prog.Value = 0
            If WordPath.Text = "" Then
                Label74.Text = "Auto Find WinWord"
                Me.Cursor = Cursors.WaitCursor
                SearchForFile("C:\", "WinWord.exe")
                Me.Cursor = Cursors.Default
                ' If the first search returns nothing, a second search for WordPad runs. It writes
                ' its result into the same FindFiln that is tested just below. DoEvents repaints
                ' the new label text before that search blocks the UI.
                If FindFiln = "" Then
                    Label74.Text = "Auto Find WordPad"
                    Application.DoEvents()
                    Me.Cursor = Cursors.WaitCursor
                    SearchForFile("C:\", "WordPad.exe")
                    Me.Cursor = Cursors.Default
                End If
                ' The log key is Word whichever of the two searches supplied the path.
                If FindFiln <> "" Then
                    WordPath.Text = FindFiln
                    LogCmd = True
                    SaveToLog("DefaultExternalTools=Word," & WordPath.Text)
                Else
                    ' When neither search matches, the box gets No Path rather than staying empty.
                    ' No Path counts as filled in the check after cont.
                    WordPath.Text = "No Path"
                End If
                Application.DoEvents()
                Dim fname As String = App_Path() & "complete.wav"
                PlaySound(fname, 0, 0)
            End If
            Application.DoEvents()
' cont is reached after a search and also directly from the both-paths-known jump. In both cases
' these lines hide the progress controls and unlock the path boxes and buttons.
cont:       Abort.Visible = False
            AutoFindBton.Visible = False
            Prog.Visible = False
            Label74.Visible = False
            WordPath.Enabled = True
            ExcelPath.Enabled = True
            ExcelBton.Enabled = True
            WordBton.Enabled = True
            ' Both boxes must be non-empty, and the literal No Path counts as filled, so defaults
            ' are still applied after a failed search. AutoFindApply chooses between DefaultApply
            ' and DefaultOK.
            If ExcelPath.Text <> "" And WordPath.Text <> "" Then
                If AutoFindApply Then
                    ' apply the default
                    DefaultApply()
                Else
                    DefaultOK()
                End If
            End If
        End If
        ' Cleared here and in the early No exit, so a later activation does nothing unless
        ' AutoFind is set again.
        AutoFind = False
    End Sub

    ''' <summary>
    ''' A disposal that happens while DefaultCloseLogged is False is treated as a cancel. It writes
    ''' DefaultCancel to the log and clears the command line. Load resets the flag on every opening.
    ''' </summary>
    Private Sub Defaults_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If DefaultCloseLogged = False Then
            LogCmd = True
            SaveToLog("DefaultCancel")
            ClearCmdLine()
            DefaultCloseLogged = False
        End If
    End Sub

    ''' <summary>
    ''' The window is restored from minimized first, because a minimized window reports off-screen
    ''' coordinates. Saving after the restore means the bounds stored in DefaultPropLoc are the
    ''' normal ones. Load reads Left and Top back from it.
    ''' </summary>
    Private Sub Defaults_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        DefaultPropLoc.Top = Me.Top
        DefaultPropLoc.Left = Me.Left
        DefaultPropLoc.Height = Me.Height
        DefaultPropLoc.Width = Me.Width
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab. It moves focus forward through tab stops, into nested containers,
    ''' and wraps past the last control. Suppressing the key press stops the Enter from also
    ''' reaching the focused control. Because the focus moves, the LostFocus handlers below fire, so
    ''' Enter also commits and logs an edited value.
    ''' </summary>
    Private Sub Defaults_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        End If
    End Sub

    Private Sub Defaults_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' when default window is loaded
        Dim screenWidth, screenHeight As Integer
        ' Starts each opening with the close unlogged, so the Disposed handler logs a cancel
        ' unless some other path sets the flag first.
        DefaultCloseLogged = False
        ' reload defaults

        Me.Left = DefaultPropLoc.Left
        Me.Top = DefaultPropLoc.Top

        ' ReadDefaults runs after the saved position is applied. Auto-find may then override that
        ' position with the screen centre.
        ReadDefaults()
        ' If Auto Find is ON then center form 
        If AutoFind Then
            screenWidth = My.Computer.Screen.Bounds.Width
            screenHeight = My.Computer.Screen.Bounds.Height
            ' The centre is half the screen minus half the form. For example, a 1920 by 1080
            ' screen with a 600 by 400 form gives Left 660 and Top 340. The division yields a
            ' Double, which is rounded when stored.
            Me.Left = screenWidth / 2 - Me.Width / 2
            Me.Top = screenHeight / 2 - Me.Height / 2
        End If
        ' OK and Apply are enabled only when Project.Die has an upper bound above 0, and they are
        ' re-evaluated on each load.
        If UBound(Project.Die) = 0 Then   ' If no die then disable OK and Apply
            ApplyBton.Enabled = False
            OKBton.Enabled = False
        Else
            ApplyBton.Enabled = True
            OKBton.Enabled = True
        End If
    End Sub
    Private Sub ApplyBton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        ' LogCmd is set before the call so that the DefaultApply entry written inside DefaultApply
        ' is recorded for a button click.
        LogCmd = True
        DefaultApply()
    End Sub

    ''' <summary>
    ''' Writes the defaults with WriteDefaults, then updates the drawing. The redraw steps come
    ''' after the write, so they run against the values just written.
    ''' </summary>
    Public Sub DefaultApply()
        Dim ctr As Integer
        ctr = 0

        SaveToLog("DefaultApply")
        WriteDefaults()
        ' Tiers are indexed 0 to 3 here, and only tiers flagged Active are redrawn.
        For ctr = 0 To 3
            If Project.Tiers(ctr).Active Then
                DrawTier(ctr)
            End If
        Next
        ' Pads are visited from index 0 to UBound - 1, so the element at the upper bound is not
        ' visited, and nothing runs when the upper bound is 0. A Tier of -1 marks a pad with no
        ' tier. Every other pad is slid onto its tier at its stored edge.
        If UBound(Pad) > 0 Then
            For ctr = 0 To UBound(Pad) - 1
                If Pad(ctr).sbp.Tier <> -1 Then
                    Slide2Tier(ctr, Pad(ctr).sbp.Tier, Pad(ctr).sbp.Edge)
                End If
            Next

        End If
        ' Tooltips, menus and the Zall call run last, after all tier and pad geometry has been
        ' updated.
        LoadToolTips()
        Main.UpdateMenus()
        Zall()
    End Sub


    ''' <summary>
    ''' Stores the text on entry in InValue. One field can serve every box because WinForms raises
    ''' LostFocus on the box being left before GotFocus on the next one.
    ''' </summary>
    Private Sub T1Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Distance.GotFocus
        InValue = T1Distance.Text
    End Sub
    ''' <summary>
    ''' Only a changed value is reformatted and logged. Leaving without an edit, or typing the
    ''' original text back, writes nothing. For example, with InValue "5" and text "5.5", the box
    ''' becomes FormatString("5.5") and the log gets DefaultTierDistance=1 followed by that
    ''' formatted text.
    ''' </summary>
    Private Sub T1Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Distance.LostFocus
        If T1Distance.Text <> InValue Then
            T1Distance.Text = FormatString(T1Distance.Text)
            LogCmd = True
            SaveToLog("DefaultTierDistance=1 " & Me.T1Distance.Text)
        End If
    End Sub
    Private Sub T1Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Bulge.GotFocus
        InValue = T1Bulge.Text
    End Sub
    ''' <summary>
    ''' Bulge follows the same compare, format and log steps, under the key DefaultTierBulge.
    ''' </summary>
    Private Sub T1Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Bulge.LostFocus
        If T1Bulge.Text <> InValue Then
            T1Bulge.Text = FormatString(T1Bulge.Text)
            LogCmd = True
            SaveToLog("DefaultTierBulge=1 " & Me.T1Bulge.Text)
        End If
    End Sub
    Private Sub T1Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Width.GotFocus
        InValue = T1Width.Text
    End Sub
    ''' <summary>
    ''' Width and Height log under DefaultSBPWidth and DefaultSBPHeight. As in every handler here,
    ''' the tier number comes right after the equals sign, followed by a space and the value.
    ''' </summary>
    Private Sub T1Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Width.LostFocus
        If T1Width.Text <> InValue Then
            T1Width.Text = FormatString(T1Width.Text)
            LogCmd = True
            SaveToLog("DefaultSBPWidth=1 " & Me.T1Width.Text)
        End If
    End Sub
    Private Sub T1Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Height.GotFocus
        InValue = T1Height.Text
    End Sub
    Private Sub T1Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1Height.LostFocus
        If T1Height.Text <> InValue Then
            T1Height.Text = FormatString(T1Height.Text)
            LogCmd = True
            SaveToLog("DefaultSBPHeight=1 " & Me.T1Height.Text)
        End If
    End Sub
    Private Sub T1WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1WW.GotFocus
        InValue = T1WW.Text
    End Sub
    ''' <summary>
    ''' WW, W2W, W2P and P2P use keys built from Default plus the box name without its tier prefix,
    ''' such as DefaultW2P=1.
    ''' </summary>
    Private Sub T1WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1WW.LostFocus
        If T1WW.Text <> InValue Then
            T1WW.Text = FormatString(T1WW.Text)
            LogCmd = True
            SaveToLog("DefaultWW=1 " & Me.T1WW.Text)
        End If
    End Sub
    Private Sub T1W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2W.GotFocus
        InValue = T1W2W.Text
    End Sub
    Private Sub T1W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2W.LostFocus
        If T1W2W.Text <> InValue Then
            T1W2W.Text = FormatString(T1W2W.Text)
            LogCmd = True
            SaveToLog("DefaultW2W=1 " & Me.T1W2W.Text)
        End If
    End Sub
    Private Sub T1W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2P.GotFocus
        InValue = T1W2P.Text
    End Sub
    Private Sub T1W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1W2P.LostFocus
        If T1W2P.Text <> InValue Then
            T1W2P.Text = FormatString(T1W2P.Text)
            LogCmd = True
            SaveToLog("DefaultW2P=1 " & Me.T1W2P.Text)
        End If
    End Sub
    Private Sub T1P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1P2P.GotFocus
        InValue = T1P2P.Text
    End Sub
    Private Sub T1P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1P2P.LostFocus
        If T1P2P.Text <> InValue Then
            T1P2P.Text = FormatString(T1P2P.Text)
            LogCmd = True
            SaveToLog("DefaultP2P=1 " & Me.T1P2P.Text)
        End If
    End Sub
    Private Sub T1MaxLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxLength.GotFocus
        InValue = T1MaxLength.Text
    End Sub
    ''' <summary>
    ''' MaxLength and MaxAngle log as DefaultMaxWireLength and DefaultMaxWireAngle, not under their
    ''' box names.
    ''' </summary>
    Private Sub T1MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxLength.LostFocus
        If T1MaxLength.Text <> InValue Then
            T1MaxLength.Text = FormatString(T1MaxLength.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireLength=1 " & Me.T1MaxLength.Text)
        End If
    End Sub
    Private Sub T1MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxAngle.GotFocus
        InValue = T1MaxAngle.Text
    End Sub
    Private Sub T1MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T1MaxAngle.LostFocus
        If T1MaxAngle.Text <> InValue Then
            T1MaxAngle.Text = FormatString(T1MaxAngle.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireAngle=1 " & Me.T1MaxAngle.Text)
        End If
    End Sub

    ''' <summary>
    ''' Tier 2 repeats the tier 1 handlers. The keys are identical; only the number after the equals
    ''' sign changes to 2.
    ''' </summary>
    Private Sub T2Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Distance.GotFocus
        InValue = T2Distance.Text

    End Sub
    Private Sub T2Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Distance.LostFocus
        If T2Distance.Text <> InValue Then
            T2Distance.Text = FormatString(T2Distance.Text)
            LogCmd = True
            SaveToLog("DefaultTierDistance=2 " & Me.T2Distance.Text)
        End If

    End Sub
    Private Sub T2Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Bulge.GotFocus
        InValue = T2Bulge.Text
    End Sub
    Private Sub T2Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Bulge.LostFocus
        If T2Bulge.Text <> InValue Then
            T2Bulge.Text = FormatString(T2Bulge.Text)
            LogCmd = True
            SaveToLog("DefaultTierBulge=2 " & Me.T2Bulge.Text)
        End If
    End Sub
    Private Sub T2Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Width.GotFocus
        InValue = T2Width.Text
    End Sub
    Private Sub T2Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Width.LostFocus
        If T2Width.Text <> InValue Then
            T2Width.Text = FormatString(T2Width.Text)
            LogCmd = True
            SaveToLog("DefaultSBPWidth=2 " & Me.T2Width.Text)
        End If
    End Sub
    Private Sub T2Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Height.GotFocus
        InValue = T2Height.Text
    End Sub
    Private Sub T2Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2Height.LostFocus
        If T2Height.Text <> InValue Then
            T2Height.Text = FormatString(T2Height.Text)
            LogCmd = True
            SaveToLog("DefaultSBPHeight=2 " & Me.T2Height.Text)
        End If
    End Sub
    Private Sub T2WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2WW.GotFocus
        InValue = T2WW.Text
    End Sub
    Private Sub T2WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2WW.LostFocus
        If T2WW.Text <> InValue Then
            T2WW.Text = FormatString(T2WW.Text)
            LogCmd = True
            SaveToLog("DefaultWW=2 " & Me.T2WW.Text)
        End If
    End Sub
    Private Sub T2W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2W.GotFocus
        InValue = T2W2W.Text
    End Sub
    Private Sub T2W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2W.LostFocus
        If T2W2W.Text <> InValue Then
            T2W2W.Text = FormatString(T2W2W.Text)
            LogCmd = True
            SaveToLog("DefaultW2W=2 " & Me.T2W2W.Text)
        End If
    End Sub
    Private Sub T2W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2P.GotFocus
        InValue = T2W2P.Text
    End Sub
    Private Sub T2W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2W2P.LostFocus
        If T2W2P.Text <> InValue Then
            T2W2P.Text = FormatString(T2W2P.Text)
            LogCmd = True
            SaveToLog("DefaultW2P=2 " & Me.T2W2P.Text)
        End If
    End Sub
    Private Sub T2P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2P2P.GotFocus
        InValue = T2P2P.Text
    End Sub
    Private Sub T2P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2P2P.LostFocus
        If T2P2P.Text <> InValue Then
            T2P2P.Text = FormatString(T2P2P.Text)
            LogCmd = True
            SaveToLog("DefaultP2P=2 " & Me.T2P2P.Text)
        End If
    End Sub
    Private Sub T2MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxAngle.GotFocus
        InValue = T2MaxAngle.Text
    End Sub
    ''' <summary>
    ''' From tier 2 on, the angle handlers are declared before the length handlers. Declaration
    ''' order does not change which event each one handles.
    ''' </summary>
    Private Sub T2MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxAngle.LostFocus
        If T2MaxAngle.Text <> InValue Then
            T2MaxAngle.Text = FormatString(T2MaxAngle.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireAngle=2 " & Me.T2MaxAngle.Text)
        End If
    End Sub
    Private Sub T2MaxLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxLength.GotFocus
        InValue = T2MaxLength.Text
    End Sub
    Private Sub T2MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T2MaxLength.LostFocus
        If T2MaxLength.Text <> InValue Then
            T2MaxLength.Text = FormatString(T2MaxLength.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireLength=2 " & Me.T2MaxLength.Text)
        End If
    End Sub
    ''' <summary>
    ''' The tier 3 handlers write 3 after the equals sign and otherwise match tier 1.
    ''' </summary>
    Private Sub T3Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Distance.GotFocus
        InValue = T3Distance.Text
    End Sub
    Private Sub T3Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Distance.LostFocus
        If T3Distance.Text <> InValue Then
            T3Distance.Text = FormatString(T3Distance.Text)
            LogCmd = True
            SaveToLog("DefaultTierDistance=3 " & Me.T3Distance.Text)
        End If
    End Sub
    Private Sub T3Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Bulge.GotFocus
        InValue = T3Bulge.Text
    End Sub
    Private Sub T3Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Bulge.LostFocus
        If T3Bulge.Text <> InValue Then
            T3Bulge.Text = FormatString(T3Bulge.Text)
            LogCmd = True
            SaveToLog("DefaultTierBulge=3 " & Me.T3Bulge.Text)
        End If
    End Sub
    ''' <summary>
    ''' In tiers 3 and 4, Height is declared before Width, but the log keys still match tiers 1 and
    ''' 2.
    ''' </summary>
    Private Sub T3Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Height.GotFocus
        InValue = T3Height.Text
    End Sub
    Private Sub T3Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Height.LostFocus
        If T3Height.Text <> InValue Then
            T3Height.Text = FormatString(T3Height.Text)
            LogCmd = True
            SaveToLog("DefaultSBPHeight=3 " & Me.T3Height.Text)
        End If
    End Sub
    Private Sub T3Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Width.GotFocus
        InValue = T3Width.Text
    End Sub
    Private Sub T3Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3Width.LostFocus
        If T3Width.Text <> InValue Then
            T3Width.Text = FormatString(T3Width.Text)
            LogCmd = True
            SaveToLog("DefaultSBPWidth=3 " & Me.T3Width.Text)
        End If
    End Sub
    Private Sub T3WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3WW.GotFocus
        InValue = T3WW.Text
    End Sub
    Private Sub T3WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3WW.LostFocus
        If T3WW.Text <> InValue Then
            T3WW.Text = FormatString(T3WW.Text)
            LogCmd = True
            SaveToLog("DefaultWW=3 " & Me.T3WW.Text)
        End If
    End Sub
    Private Sub T3W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2W.GotFocus
        InValue = T3W2W.Text
    End Sub
    Private Sub T3W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2W.LostFocus
        If T3W2W.Text <> InValue Then
            T3W2W.Text = FormatString(T3W2W.Text)
            LogCmd = True
            SaveToLog("DefaultW2W=3 " & Me.T3W2W.Text)
        End If
    End Sub
    Private Sub T3W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2P.GotFocus
        InValue = T3W2P.Text
    End Sub
    Private Sub T3W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3W2P.LostFocus
        If T3W2P.Text <> InValue Then
            T3W2P.Text = FormatString(T3W2P.Text)
            LogCmd = True
            SaveToLog("DefaultW2P=3 " & Me.T3W2P.Text)
        End If
    End Sub
    Private Sub T3P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3P2P.GotFocus
        InValue = T3P2P.Text
    End Sub
    Private Sub T3P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3P2P.LostFocus
        If T3P2P.Text <> InValue Then
            T3P2P.Text = FormatString(T3P2P.Text)
            LogCmd = True
            SaveToLog("DefaultP2P=3 " & Me.T3P2P.Text)
        End If
    End Sub
    ''' <summary>
    ''' As in the other tiers, an unchanged angle writes nothing, and a changed one is rewritten in
    ''' the box before it is logged.
    ''' </summary>
    Private Sub T3MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxAngle.GotFocus
        InValue = T3MaxAngle.Text
    End Sub
    Private Sub T3MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxAngle.LostFocus
        If T3MaxAngle.Text <> InValue Then
            T3MaxAngle.Text = FormatString(T3MaxAngle.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireAngle=3 " & Me.T3MaxAngle.Text)

        End If
    End Sub
    Private Sub T3MaxLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxLength.GotFocus
        InValue = T3MaxLength.Text
    End Sub
    Private Sub T3MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T3MaxLength.LostFocus
        If T3MaxLength.Text <> InValue Then
            T3MaxLength.Text = FormatString(T3MaxLength.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireLength=3 " & Me.T3MaxLength.Text)
        End If
    End Sub
    ''' <summary>
    ''' The tier 4 handlers write 4 after the equals sign. This is the last of the four tier groups.
    ''' </summary>
    Private Sub T4Distance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Distance.GotFocus
        InValue = T4Distance.Text
    End Sub
    Private Sub T4Distance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Distance.LostFocus
        If T4Distance.Text <> InValue Then
            T4Distance.Text = FormatString(T4Distance.Text)
            LogCmd = True
            SaveToLog("DefaultTierDistance=4 " & Me.T4Distance.Text)
        End If
    End Sub
    Private Sub T4Bulge_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Bulge.GotFocus
        InValue = T4Bulge.Text
    End Sub
    Private Sub T4Bulge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Bulge.LostFocus
        If T4Bulge.Text <> InValue Then
            T4Bulge.Text = FormatString(T4Bulge.Text)
            LogCmd = True
            SaveToLog("DefaultTierBulge=4 " & Me.T4Bulge.Text)
        End If
    End Sub
    Private Sub T4Height_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Height.GotFocus
        InValue = T4Height.Text
    End Sub
    Private Sub T4Height_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Height.LostFocus
        If T4Height.Text <> InValue Then
            T4Height.Text = FormatString(T4Height.Text)
            LogCmd = True
            SaveToLog("DefaultSBPHeight=4 " & Me.T4Height.Text)
        End If
    End Sub
    Private Sub T4Width_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Width.GotFocus
        InValue = T4Width.Text
    End Sub
    Private Sub T4Width_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4Width.LostFocus
        If T4Width.Text <> InValue Then
            T4Width.Text = FormatString(T4Width.Text)
            LogCmd = True
            SaveToLog("DefaultSBPWidth=4 " & Me.T4Width.Text)
        End If
    End Sub
    Private Sub T4WW_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4WW.GotFocus
        InValue = T4WW.Text
    End Sub
    Private Sub T4WW_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4WW.LostFocus
        If T4WW.Text <> InValue Then
            T4WW.Text = FormatString(T4WW.Text)
            LogCmd = True
            SaveToLog("DefaultWW=4 " & Me.T4WW.Text)
        End If
    End Sub
    Private Sub T4W2W_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2W.GotFocus
        InValue = T4W2W.Text
    End Sub
    Private Sub T4W2W_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2W.LostFocus
        If T4W2W.Text <> InValue Then
            T4W2W.Text = FormatString(T4W2W.Text)
            LogCmd = True
            SaveToLog("DefaultW2W=4 " & Me.T4W2W.Text)
        End If
    End Sub
    Private Sub T4W2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2P.GotFocus
        InValue = T4W2P.Text
    End Sub
    Private Sub T4W2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4W2P.LostFocus
        If T4W2P.Text <> InValue Then
            ' The box is reformatted before logging, so the log holds the FormatString form and
            ' not the raw typed text.
            T4W2P.Text = FormatString(T4W2P.Text)

            LogCmd = True
            SaveToLog("DefaultW2P=4 " & Me.T4W2P.Text)
        End If
    End Sub
    Private Sub T4P2P_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4P2P.GotFocus
        InValue = T4P2P.Text
    End Sub
    Private Sub T4P2P_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4P2P.LostFocus
        If T4P2P.Text <> InValue Then
            T4P2P.Text = FormatString(T4P2P.Text)

            LogCmd = True
            SaveToLog("DefaultP2P=4 " & Me.T4P2P.Text)
        End If
    End Sub
    Private Sub T4MaxAngle_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxAngle.GotFocus
        InValue = T4MaxAngle.Text
    End Sub
    Private Sub T4MaxAngle_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxAngle.LostFocus
        If T4MaxAngle.Text <> InValue Then
            T4MaxAngle.Text = FormatString(T4MaxAngle.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireAngle=4 " & Me.T4MaxAngle.Text)

        End If
    End Sub
    Private Sub T4MaxLength_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxLength.GotFocus
        InValue = T4MaxLength.Text
    End Sub
    ''' <summary>
    ''' The same rule applies as everywhere above: an unchanged text writes nothing.
    ''' </summary>
    Private Sub T4MaxLength_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles T4MaxLength.LostFocus
        If T4MaxLength.Text <> InValue Then
            T4MaxLength.Text = FormatString(T4MaxLength.Text)
            LogCmd = True
            SaveToLog("DefaultMaxWireLength=4 " & Me.T4MaxLength.Text)
        End If
    End Sub
    ''' <summary>
    ''' Stores the text on entry in InValue, replacing whatever the previously entered box left
    ''' there.
    ''' </summary>
    Private Sub AttachRows_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles AttachRows.GotFocus
        InValue = AttachRows.Text
    End Sub

    ''' <summary>
    ''' Same capture for FOOverrun. InValue always holds the entry text of the box that most
    ''' recently raised one of these GotFocus handlers.
    ''' </summary>
    Private Sub FOOverrun_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles FOOverrun.GotFocus
        InValue = FOOverrun.Text
    End Sub

End Class
