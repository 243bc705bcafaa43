''' <summary>
''' Lets the user build a list of wire-bond stitches, each joining two pads, in a working copy
''' (TmpStitch) and commit it to the shared Stitch array. A commit happens on Apply or OK, or at
''' once when AutoApply is checked. Both arrays keep one spare slot at the end, so UBound equals the
''' number of stitches and UBound = 0 means none. Each commit is followed by TakeSnapshot(True),
''' each user action is written through SaveToLog with LogCmd set, and StitchClosedLogged keeps a
''' close from being logged twice.
''' </summary>
Public Class Stitches
    Dim OK As Boolean = False ' Cancel Only by Default
    Dim P1 As Integer = 0
    Dim P2 As Integer = 0

    Private Sub Stitches_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Zorder = "Stitches"
    End Sub

    Private Sub Stitches_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' When the 3D view is active, its die and stitch counts are compared with the counts here
        ' (UBound, given the spare slot). Only on a mismatch are they updated and the 3D.liq file
        ' rewritten, so plain focus changes write nothing.
        If View3D.WBSUisActive() Then
            If View3D.GetDieCount() <> UBound(Project.Die) Or View3D.GetStitchCount() <> UBound(Stitch) Then
                View3D.SetDieStitchCount(UBound(Project.Die), UBound(Stitch))
                SaveLIQ(App_Path() & "3D.liq", False)
            End If
        End If
    End Sub

    Private Sub Stitches_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Reached when the form closes by any route other than OK or Cancel, such as the window's
        ' close box, so that close is still logged as a cancel.
        If Not StitchClosedLogged Then
            LogCmd = True
            SaveToLog("StitchCancel")
            StitchClosedLogged = False
        End If
        ClearCmdLine()
    End Sub

    Private Sub Stitches_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window is restored first so that the size and position stored in StitchLoc are those
        ' of the normal window, not of the minimized one.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        StitchLoc.Height = Me.Height
        StitchLoc.Width = Me.Width
        StitchLoc.Top = Me.Top
        StitchLoc.Left = Me.Left
    End Sub

    Private Sub Stitches_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        StitchClosedLogged = False
        ' Only the position is restored on load; the stored height and width are not applied here.
        Me.Top = StitchLoc.Top
        Me.Left = StitchLoc.Left

        SyncList()
    End Sub

    ''' <summary>
    ''' On Load, and for the stitch manager left open while the stitches change outside it:
    ''' TmpStitch is set to a copy of the stitches, or left empty when there are none, and the pad
    ''' boxes are emptied, before its list is reloaded.
    ''' </summary>
    Public Sub SyncList()
        ReDim TmpStitch(0) ' Create Default TmpStitch as "Empty" Stitch Array
        If UBound(Stitch) > 0 Then
            TmpStitch = Stitch ' Sync TmpStitch to Actual Stitches
            ' ReDim Preserve gives TmpStitch its own array object, so resizing it while editing
            ' leaves the length of the committed Stitch array untouched.
            ReDim Preserve TmpStitch(UBound(Stitch)) ' Preserve TmpStitches Array up to Stitch Array limit
        End If
        Pad1.Text = ""
        Pad2.Text = ""
        LoadList()
    End Sub

    Public Sub LoadList()
        Dim i As Integer = 0
        Dim stch As String = ""
        Dim p1s As String = ""
        Dim p2s As String = ""

        Dim x As Integer = 0
        StitchList.Items.Clear()
        ' With UBound 0 the working copy holds only the spare slot, so the list stays empty;
        ' otherwise every entry but the spare slot is shown.
        If UBound(TmpStitch) = 0 Then
        Else
            For i = 0 To UBound(TmpStitch) - 1
                ' Each pin is padded or cut to 8 characters, so pins "A1" and "B2" give "A1
                ' - B2      ". AddStitchBtonClick builds the same text to find duplicates, so the
                ' two formats must stay alike.
                p1s = LeftStr(TmpStitch(i).cbp1Pin & StrDup(8, " "), 8)
                p2s = LeftStr(TmpStitch(i).cbp2Pin & StrDup(8, " "), 8)
                stch = p1s & " - " & p2s
                StitchList.Items.Add(stch)
            Next
        End If
        Pad1.Items.Clear()
        Pad2.Items.Clear()
        If UBound(Pad) = 0 Then
        Else
            For i = 0 To UBound(Pad) - 1
                ' Pads whose pin name contains a "." are left out of both boxes; otherwise both
                ' boxes list the same pins in Pad order.
                x = InStr((Pad(i).cbp.Pin), ".")
                If x = 0 Then
                    Pad1.Items.Add(Pad(i).cbp.Pin)
                    Pad2.Items.Add(Pad(i).cbp.Pin)
                End If
            Next
            ' No pad is preselected, so the Add button stays disabled until the user picks two
            ' pads.
            Pad1.SelectedIndex = -1
            Pad2.SelectedIndex = -1
        End If
        UpdateBtons()
    End Sub

    Private Sub ApplyBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplyBton.Click
        ApplyBtonClick()
    End Sub

    Public Sub ApplyBtonClick()
        ' Commits the working copy. ReDim Preserve then gives Stitch its own array of the same
        ' length, so later edits that resize TmpStitch do not resize the committed list; the
        ' AutoApply branches below commit the same way.
        Stitch = TmpStitch
        ReDim Preserve Stitch(UBound(TmpStitch))
        TakeSnapshot(True)
        UpdateBtons()
        LogCmd = True
        SaveToLog("StitchApply")
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        OKBtonClick()
    End Sub

    Public Sub OKBtonClick()
        Stitch = TmpStitch
        ReDim Preserve Stitch(UBound(TmpStitch))
        TakeSnapshot(True)
        LogCmd = True
        SaveToLog("StitchOK")
        ' Marks the close as logged so Stitches_Disposed does not add a "StitchCancel" entry after
        ' "StitchOK".
        StitchClosedLogged = True

        OK = True
        Me.Close()
    End Sub

    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        CancelBtonClick()
    End Sub

    ''' <summary>
    ''' Leaves Stitch untouched, so edits made in TmpStitch since the last commit are dropped; when
    ''' the form is next loaded, SyncList rebuilds the working copy from Stitch.
    ''' </summary>
    Public Sub CancelBtonClick()
        LogCmd = True
        SaveToLog("StitchCancel")
        StitchClosedLogged = True

        Me.Close()
    End Sub

    Private Sub UpdateBtons()
        ' Every button is disabled first and then re-enabled by its own test, so each state is
        ' derived afresh from the lists and pad boxes.
        DeleteAllBton.Enabled = False
        DeleteSelectBton.Enabled = False
        SaveStitchBton.Enabled = False
        AddStitchBton.Enabled = False

        If StitchList.Items.Count > 0 Then
            DeleteAllBton.Enabled = True
        End If
        ' Saving depends on the committed Stitch array rather than the working list, because
        ' SaveStitch writes Stitch; unapplied additions do not enable it.
        If UBound(Stitch) > 0 Then
            SaveStitchBton.Enabled = True
        End If
        If StitchList.SelectedItems.Count > 0 Then
            DeleteSelectBton.Enabled = True
        End If
        ' Adding needs two different pads; picking the same pad in both boxes keeps the button
        ' disabled.
        If Pad1.Text <> "" And Pad2.Text <> "" And Pad1.Text <> Pad2.Text Then
            AddStitchBton.Enabled = True
        End If
    End Sub

    Private Sub Pad1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pad1.SelectedIndexChanged
        UpdateBtons()
    End Sub

    Private Sub Pad2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Pad2.SelectedIndexChanged
        UpdateBtons()
    End Sub

    Private Sub AddStitchBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddStitchBton.Click
        AddStitchBtonClick()
    End Sub

    Public Sub AddStitchBtonClick()
        Dim p1s As String = ""
        Dim p2s As String = ""
        Dim tst As String = ""
        Dim x As Integer = 0
        Dim msg As String = "Do you want to add Multiple Stitches for this set of pads?"
        Dim style As Long = vbYesNo + vbQuestion
        Dim title As String = "Duplicfate Stitch Found"
        Dim response As Long = 0

        p1s = LeftStr(Pad1.Text & StrDup(8, " "), 8)
        p2s = LeftStr(Pad2.Text & StrDup(8, " "), 8)
        tst = p1s & " - " & p2s

        ' Only the first matching line matters. Yes stops the search and adds another stitch for
        ' the same pair, while No leaves the list unchanged.
        For x = 0 To StitchList.Items.Count - 1
            If StitchList.Items(x).ToString = tst Then
                response = MsgBox(msg, CType(style, MsgBoxStyle), title)
                If response = vbNo Then Exit Sub
                Exit For
            End If
        Next

        ' i is the spare slot at the end: it is filled here and the array is then grown by one, so
        ' a spare slot exists again. Offsets start at zero, and position, edge and die come from
        ' the pad lookups by pin name.
        Dim i As Integer = UBound(TmpStitch)
        TmpStitch(i).cbp1Pin = Pad1.Text
        TmpStitch(i).cbp1x = GetPadX(Pad1.Text)
        TmpStitch(i).cbp1Y = GetPadY(Pad1.Text)
        TmpStitch(i).cbp1Xoff = 0
        TmpStitch(i).cbp1Yoff = 0
        TmpStitch(i).cbp1Edg = GetPadEdge(Pad1.Text)
        TmpStitch(i).cbp1Die = GetPadDie(Pad1.Text)

        TmpStitch(i).cbp2Pin = Pad2.Text
        TmpStitch(i).cbp2x = GetPadX(Pad2.Text)
        TmpStitch(i).cbp2Y = GetPadY(Pad2.Text)
        TmpStitch(i).cbp2Xoff = 0
        TmpStitch(i).cbp2Yoff = 0
        TmpStitch(i).cbp2Edg = GetPadEdge(Pad2.Text)
        TmpStitch(i).cbp2Die = GetPadDie(Pad2.Text)
        ReDim Preserve TmpStitch(UBound(TmpStitch) + 1)
        LoadList()
        LogCmd = True
        SaveToLog("AddStitch=" & Pad1.Text & " " & Pad2.Text)
        ' With AutoApply the new stitch is committed right away, the same way as in
        ' ApplyBtonClick.
        If AutoApply.Checked Then
            Stitch = TmpStitch
            ReDim Preserve Stitch(UBound(TmpStitch))
            TakeSnapshot(True)
            UpdateBtons()
            Main.Cmd.Focus()
            AddStitchBton.Focus()
        End If
    End Sub

    Private Sub DeleteAllBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllBton.Click
        DeleteAllBtonClick()
    End Sub

    Public Sub DeleteAllBtonClick()
        ' Leaves only the spare slot, so the working list becomes empty; the committed list is
        ' cleared only through AutoApply or a later Apply or OK.
        ReDim TmpStitch(0)
        LoadList()
        LogCmd = True
        SaveToLog("RemoveStitch=*")
        If AutoApply.Checked Then
            Stitch = TmpStitch
            ReDim Preserve Stitch(UBound(TmpStitch))
            TakeSnapshot(True)
            Main.Cmd.Focus()
            DeleteAllBton.Focus()
        End If
    End Sub

    Private Sub DeleteSelectBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectBton.Click
        DeleteSelectionBtonClick()
    End Sub

    Public Sub DeleteSelectionBtonClick()
        Dim i As Integer = 0
        Dim temp As String = ""
        Dim temp2 As String = ""
        Dim del(0) As Integer

        If StitchList.SelectedItems.Count > 0 Then
            ' Selected entries are marked by blanking cbp1Pin, walking the indices from last to
            ' first; the compaction below drops every entry whose cbp1Pin is empty.
            For i = StitchList.SelectedIndices.Count - 1 To 0 Step -1
                TmpStitch(StitchList.SelectedIndices(i)).cbp1Pin = ""
            Next
        Else
            Exit Sub
        End If
        ' Survivors are copied in order into TTmpStitch, which keeps its own spare slot, while del
        ' collects the 1-based positions of dropped entries for the log. For example, with three
        ' stitches and the second selected, del holds 2 and the log lists position 2.
        ReDim TTmpStitch(0)
        For i = 0 To UBound(TmpStitch) - 1
            If TmpStitch(i).cbp1Pin <> "" Then
                TTmpStitch(UBound(TTmpStitch)) = TmpStitch(i)
                ReDim Preserve TTmpStitch(UBound(TTmpStitch) + 1)
            Else
                del(UBound(del)) = i + 1
                ReDim Preserve del(UBound(del) + 1)
            End If
        Next
        TmpStitch = TTmpStitch
        ReDim Preserve TmpStitch(UBound(TTmpStitch))

        temp2 = ""
        For i = 0 To UBound(del) - 1
            temp2 = temp2 & Format(del(i), "") & " "
        Next
        LogCmd = True
        SaveToLog("RemoveStitch=" & temp2)
        If AutoApply.Checked Then
            Stitch = TmpStitch
            ReDim Preserve Stitch(UBound(TmpStitch))
            TakeSnapshot(True)
            Main.Cmd.Focus()
            DeleteSelectBton.Focus()
        End If
        ' The list is rebuilt after any commit, so the shown entries and the button states match
        ' the compacted working copy.
        LoadList()
    End Sub

    Private Sub StitchList_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles StitchList.MouseClick
        UpdateBtons()
    End Sub

    Private Sub SaveStitchBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveStitchBton.Click
        Dim i As Integer = 0
        Dim path As String = ""
        Dim sf As SaveFileDialog

        ' Nothing is offered for saving when no stitch has been committed.
        If UBound(Stitch) = 0 Then Exit Sub
        sf = Main.Fsave
        sf.DefaultExt = "stch" ' Default file name extension
        ' The default name swaps the last three characters of the project name for "stch", so
        ' "board.abc" becomes "board.stch".
        sf.FileName = LeftStr(CurrentProject, Len(CurrentProject) - 3) & "stch"
        sf.Filter = "Stitch File|*.stch" ' Filter files by extension
        sf.InitialDirectory = GetPath(CurrentProject)
        sf.Title = "Save Stitch List"
        If sf.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        SaveStitch(sf.FileName)
        sf = Nothing
    End Sub

    ''' <summary>
    ''' Writes a "*" header line and then one line per committed stitch. Each line holds a leading
    ''' space, both pins padded to 8 characters, and the four offsets divided by 1000 with three
    ''' decimals, right-aligned in 16 characters; an X offset of 1500 is written as "1.500".
    ''' Unapplied edits are not written.
    ''' </summary>
    Public Sub SaveStitch(ByVal filn As String)
        Dim i As Integer = 0
        Dim sw As New IO.StreamWriter(filn)
        Dim line As String

        line = "*PAD1    PAD2           P1offsetX       P1offsetY       P2offsetX       P2offsetY"
        sw.WriteLine(line)

        For i = 0 To UBound(Stitch) - 1
            line = " "
            line = line & LeftStr(Stitch(i).cbp1Pin & "        ", 8)
            line = line & LeftStr(Stitch(i).cbp2Pin & "        ", 8)
            line = line & RightStr("                " & Format((Stitch(i).cbp1Xoff / 1000), "0.000"), 16)
            line = line & RightStr("                " & Format((Stitch(i).cbp1Yoff / 1000), "0.000"), 16)
            line = line & RightStr("                " & Format((Stitch(i).cbp2Xoff / 1000), "0.000"), 16)
            line = line & RightStr("                " & Format((Stitch(i).cbp2Yoff / 1000), "0.000"), 16)
            sw.WriteLine(line)
        Next
        sw.Close()
        sw.Dispose()

        LogCmd = True
        SaveToLog("SaveStitch=" & filn)
    End Sub

    Private Sub LoadStitchBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadStitchBton.Click
        Dim i As Integer = 0
        Dim path As String = ""
        Dim Of1 As OpenFileDialog

        Of1 = Main.Fopen
        Of1.DefaultExt = "stch" ' Default file name extension
        Of1.FileName = LeftStr(CurrentProject, Len(CurrentProject) - 3) & "stch"
        Of1.Filter = "Stitch File|*.stch" ' Filter files by extension
        Of1.InitialDirectory = GetPath(CurrentProject)
        Of1.Title = "Load Stitch List"
        If Of1.ShowDialog = Windows.Forms.DialogResult.Cancel Then
        Else
            LoadStitch(Of1.FileName)
        End If
        Of1 = Nothing
    End Sub

    Public Sub LoadStitch(ByVal filn As String)
        Dim tx, ty As Single

        Dim i2 As Integer = 0
        Dim ln As String = ""
        Dim sr As IO.StreamReader

        ' The committed list is cleared before the file is checked, so a missing file leaves
        ' Stitch empty and returns without logging or reloading the list.
        ReDim Stitch(0)
        tx = 0
        ty = 0
        ln = ""
        ' A name with no slash or backslash is taken as relative to WorkPath.
        i2 = InStr(Replace(filn, "/", "\"), "\")
        If i2 = 0 Then filn = WorkPath & filn
        If Not IO.File.Exists(filn) Then Exit Sub
        sr = New IO.StreamReader(filn)
        Do While sr.Peek() <> -1
            ln = sr.ReadLine()
            ' Empty lines are skipped, as are lines starting with "*", such as the header
            ' SaveStitch writes.
            If ln = "" Then Continue Do
            If LeftStr(ln, 1) = "*" Then
            Else
                SplitStr(ln, " ")
                ' Growing Tmps to index 6 makes sure indices 0 to 5 exist even when a line has
                ' fewer fields.
                ReDim Preserve Tmps(6)
                Dim i As Integer = UBound(Stitch)
                Stitch(i).cbp1Pin = Tmps(0)
                Stitch(i).cbp2Pin = Tmps(1)
                ' Offsets are read back through CVL. Pad positions, die and edge are not read from
                ' the file but looked up from the pin names in the current project.
                Stitch(i).cbp1Xoff = CVL((Tmps(2)))
                Stitch(i).cbp1Yoff = CVL((Tmps(3)))
                Stitch(i).cbp2Xoff = CVL((Tmps(4)))
                Stitch(i).cbp2Yoff = CVL((Tmps(5)))
                Stitch(i).cbp1x = GetPadX((Tmps(0)))
                Stitch(i).cbp1Y = GetPadY((Tmps(0)))
                Stitch(i).cbp2x = GetPadX((Tmps(1)))
                Stitch(i).cbp2Y = GetPadY((Tmps(1)))
                Stitch(i).cbp1Die = GetPadDie((Tmps(0)))
                Stitch(i).cbp2Die = GetPadDie((Tmps(1)))
                Stitch(i).cbp1Edg = GetPadEdge((Tmps(0)))
                Stitch(i).cbp2Edg = GetPadEdge((Tmps(1)))
                ReDim Preserve Stitch(UBound(Stitch) + 1)
            End If
        Loop
        sr.Close()
        sr.Dispose()

        LogCmd = True
        SaveToLog("LoadStitch=" & filn)
        ' The working copy is rebuilt from the loaded list, the same way as in SyncList, before
        ' the list and the views are refreshed.
        ReDim TmpStitch(0)
        If UBound(Stitch) > 0 Then ' Sync TmpStitch to Actual Stitches (if any)
            TmpStitch = Stitch
            ReDim Preserve TmpStitch(UBound(Stitch))
        End If
        LoadList()
        RefreshAll()
        ' Stitch already holds the loaded stitches. This commit gives Stitch its own array again,
        ' and TakeSnapshot is called here only when AutoApply is checked.
        If AutoApply.Checked Then
            Stitch = TmpStitch
            ReDim Preserve Stitch(UBound(TmpStitch))
            TakeSnapshot(True)
        End If
    End Sub

    Private Sub AutoApply_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles AutoApply.MouseUp
        ' The new checkbox state is logged on every mouse release over the checkbox.
        LogCmd = True
        If AutoApply.Checked Then
            SaveToLog("StitchAutoApply=True")
        Else
            SaveToLog("StitchAutoApply=False")
        End If
    End Sub
End Class
