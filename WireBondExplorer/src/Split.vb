''' <summary>
''' Edits the shared Pad array so that one pad entry gains numbered split copies or loses them
''' again, picked from a list of unsplit pads. Picking a list item sets Pin and the segment count,
''' and Split and Join rebuild Pad for that Pin, log the command and reload the list. TmpPad is
''' taken at each activation and put back on deactivation unless OK was pressed. RevertPad is taken
''' when the form opens and on Apply or OK, and Cancel, or any close unless MainClose is set,
''' restores it. SplitClosedLogged tells Disposed whether Cancel or OK already logged the close.
''' </summary>
Public Class Split

    Dim LastState As Boolean = False
    ''' <summary>
    ''' Index of the first Pad entry matching the selected item; if nothing matches it keeps its
    ''' last value.
    ''' </summary>
    Dim Indx As Integer = 0
    Dim Pin As String = ""
    ''' <summary>
    ''' Number of split copies the next Split builds: the copies of Pin already present plus one.
    ''' </summary>
    Dim pcnt As Integer = 0
    ''' <summary>
    ''' Set by OK so the Deactivate that follows Close leaves Pad as edited.
    ''' </summary>
    Dim OK As Boolean = False
    Dim Snapshot As Boolean = False
    ' The state that Cancel returns to: taken when the form opens and on Apply or OK, not on each
    ' activation, since the Split and Join buttons leave the form before they change Pad.
    Dim RevertPad() As padData

    Private Sub Split_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SplitSetUp()
    End Sub

    Private Sub Split_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' Split and Join move focus to Main first, so this runs before each of their edits; unless
        ' OK closed the form, Pad goes back to the array taken at the last activation.
        If OK = False Then
            Pad = TmpPad
        End If
        ' ReDim Preserve to the same bound gives Pad its own array, so later resizing or slot
        ' assignment in Pad leaves TmpPad as it was.
        ReDim Preserve Pad(UBound(TmpPad))
    End Sub

    Private Sub Split_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If MainClose = True Then Exit Sub
        ' Still False means the form closed without Cancel or OK, so this does what Cancel does.
        If SplitClosedLogged = False Then
            LogCmd = True
            SaveToLog("SplitCancel")
            SplitClosedLogged = False
            Pad = RevertPad
            ReDim Preserve Pad(UBound(RevertPad))
            ClearCmdLine()
        End If
    End Sub

    Private Sub Split_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Restoring a minimized window first makes the saved bounds the normal ones, which
        ' SplitSetUp reuses for Top and Left.
        If WindowState = FormWindowState.Minimized Then
            WindowState = FormWindowState.Normal
        End If
        SplitLoc.Height = Height
        SplitLoc.Width = Width
        SplitLoc.Top = Top
        SplitLoc.Left = Left
    End Sub

    Private Sub Split_Load(sender As Object, e As EventArgs) Handles Me.Load
        SplitSetUp()
    End Sub

    Private Sub SplitSetUp()
        TmpPad = Pad
        ReDim Preserve TmpPad(UBound(Pad))
        If Snapshot = False Then
            RevertPad = Pad
            ReDim Preserve RevertPad(UBound(Pad))
            Snapshot = True
        End If
        ' Reset each time, so a later Disposed logs a cancel unless Cancel or OK sets it.
        SplitClosedLogged = False
        Top = SplitLoc.Top
        Left = SplitLoc.Left
        Net.Text = ""
        PkgPin.Text = ""
        Segments.Text = ""
        Call LoadList()
        SplitList.Text = ""
        Call UpdateBtons()
    End Sub

    ''' <summary>
    ''' Lists the Pin of each unsplit entry. For a split entry, the listed item with the same GetPad
    ''' key is renamed key &amp; " - Split". Split copies sit after their base entry, so the base is
    ''' already listed when they are met. Every Pad scan here stops one short of UBound(Pad), except
    ''' the lookup in SplitList_SelectedIndexChanged.
    ''' </summary>
    Public Sub LoadList()
        Dim i As Integer = 0
        Dim Cnt As Integer = 0
        Dim Jnk As Integer = 0
        Dim jk As String = ""
        Dim jk2 As String = ""
        SplitList.Items.Clear()
        For i = 0 To UBound(Pad) - 1
            jk2 = GetPad(Pad(i).cbp.Pin)
            If Pad(i).cbp.Split = True Then
                For Cnt = 0 To SplitList.Items.Count - 1
                    jk = GetPad(SplitList.Items(Cnt).ToString)
                    If jk = jk2 Then
                        SplitList.Items(Cnt) = jk2 & " - Split"
                    End If
                Next
            Else
                SplitList.Items.Add(Pad(i).cbp.Pin)
            End If
        Next i
        Call UpdateBtons()
    End Sub

    Private Sub CancelBton_Click(sender As Object, e As EventArgs) Handles CancelBton.Click
        Call CancelClick()
    End Sub

    Public Sub CancelClick()
        LogCmd = True
        SaveToLog("SplitCancel")
        ' Marks the close as logged, so Disposed neither logs a second cancel nor reverts again.
        SplitClosedLogged = True
        Pad = RevertPad
        ReDim Preserve Pad(UBound(RevertPad))
        Close()
    End Sub

    Private Sub SplitList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles SplitList.SelectedIndexChanged
        Dim ipin As String = ""
        Dim DotLoc As Integer = 0
        Dim SgCnt As Integer = 0
        Dim i As Integer = 0
        For i = 0 To UBound(Pad)
            If GetPad(Pad(i).cbp.Pin) = GetPad(SplitList.Text) Then
                Indx = i
                Exit For
            End If
        Next i
        Net.Text = Pad(Indx).cbp.Net
        PkgPin.Text = Pad(Indx).cbp.PPin
        DotLoc = InStr(Pad(Indx).cbp.Pin, ".")
        Pin = GetPad(Pad(Indx).cbp.Pin)
        ' Counts the base entry plus its split copies; a pad split twice shows 3.
        For i = 0 To UBound(Pad) - 1
            If GetPad(Pad(i).cbp.Pin) = Pin Then
                SgCnt += 1
            End If
        Next i
        Segments.Text = Format(SgCnt)
        Call UpdateBtons()
    End Sub

    Private Sub SplitBton_Click(sender As Object, e As EventArgs) Handles SplitBton.Click

        Main.Cmd.Focus()
        Call SplitBtonClick()

    End Sub

    Public Sub SplitBtonClick()

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim Key As String = ""
        Dim Number As Integer = 0
        pcnt = 0

        ' With copies A.1 and A.2 present, pcnt ends as 3.
        For i = 0 To UBound(Pad) - 1
            Key = GetPad(Pad(i).cbp.Pin)
            If Pin = Key And Pad(i).cbp.Split = True Then
                pcnt += 1
            End If
        Next i
        pcnt += 1
CountOK:
        ' Removes each split copy of Pin by shifting the tail down and shrinking Pad, then rescans
        ' from the start because the later indices have moved.
        For i = 0 To UBound(Pad) - 1
            If GetPad(Pad(i).cbp.Pin) = Pin And Pad(i).cbp.Split = True Then
                For j = i To UBound(Pad) - 1
                    Pad(j) = Pad(j + 1)
                Next j
                ReDim Preserve Pad(UBound(Pad) - 1)
                GoTo CountOK
            End If
        Next i
        ReDim Preserve Pad(UBound(Pad) + pcnt)

        ' The first entry with Pin's key is now the unsplit base, since all its copies are gone.
        For i = 0 To UBound(Pad) - 1
            Key = GetPad(Pad(i).cbp.Pin)
            If Pin = Key Then
                ' Walks downward so each entry is moved before its slot is overwritten.
                For j = UBound(Pad) - 1 To i + pcnt Step -1
                    Pad(j) = Pad(j - pcnt)
                Next j
                ' Fills slots i+1 to i+pcnt from the slot before each, suffixing Pin and PPin with
                ' .1 to .pcnt. Base A with pcnt 3 gives A, A.1, A.2, A.3, and Segments shows 4.
                For j = i + 1 To i + pcnt
                    Pad(j) = Pad(j - 1)
                    Pad(j).cbp.Pin = GetPad(Pad(j).cbp.Pin) + "." + Format(j - i)
                    Pad(j).cbp.PPin = GetPad(Pad(j).cbp.PPin) + "." + Format(j - i)
                    If Pad(j).sbp.Tier <> -1 Then
                        Pad(j).wire.cbpIndex = Pad(j).cbp.Pin
                        Pad(j).wire.sbpIndex = Pad(j).cbp.PPin
                    End If
                    Pad(j).cbp.Split = True
                Next j
                Exit For
            End If
        Next i
        Segments.Text = Format(pcnt + 1)

        LogCmd = True
        SaveToLog("SplitCBP=" + Pin)

        ' LoadList clears the list, so the selection index is saved and put back.
        Number = SplitList.SelectedIndex
        Call LoadList()
        SplitList.SelectedIndex = Number

    End Sub

    Private Sub UpdateBtons()
        If SplitList.Text = "" Then
            SplitBton.Enabled = False
        Else
            SplitBton.Enabled = True
        End If
        ' Join needs at least two segments; Val of an empty box gives 0, so Join stays off.
        If Val(Segments.Text) > 1 Then
            JoinBton.Enabled = True
        Else
            JoinBton.Enabled = False
        End If
    End Sub

    Private Sub JoinBton_Click(sender As Object, e As EventArgs) Handles JoinBton.Click

        Main.Cmd.Focus()
        Call JoinBtonClick()

    End Sub

    Public Sub JoinBtonClick()

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim LastLine As Integer = 0

JoinAgane:
        ' Same removal as in Split, leaving the base entry as the only segment.
        For i = 0 To UBound(Pad) - 1
            If GetPad(Pad(i).cbp.Pin) = Pin And Pad(i).cbp.Split = True Then
                For j = i To UBound(Pad) - 1
                    Pad(j) = Pad(j + 1)
                Next j
                ReDim Preserve Pad(UBound(Pad) - 1)
                GoTo JoinAgane
            End If
        Next i

        LogCmd = True
        SaveToLog("JoinCBP=" + Pin)

        Segments.Text = "1"
        LastLine = SplitList.SelectedIndex
        Call LoadList()
        SplitList.SelectedIndex = LastLine

    End Sub

    Private Sub OKBton_Click(sender As Object, e As EventArgs) Handles OKBton.Click

        Call OKBtonClick()

    End Sub

    Public Sub OKBtonClick()

        ' Both snapshots now hold the edited Pad, so neither Deactivate nor Disposed undoes it.
        TmpPad = Pad
        ReDim Preserve TmpPad(UBound(Pad))
        RevertPad = Pad
        ReDim Preserve RevertPad(UBound(Pad))
        LogCmd = True
        SaveToLog("SplitOK")
        SplitClosedLogged = True
        OK = True
        Close()

    End Sub

    Private Sub ApplyBton_Click(sender As Object, e As EventArgs) Handles ApplyBton.Click

        Call ApplyBtonClick()

    End Sub

    Public Sub ApplyBtonClick()

        ' Like OK, but the form stays open and a later Cancel returns to this state.
        TmpPad = Pad
        ReDim Preserve TmpPad(UBound(Pad))
        RevertPad = Pad
        ReDim Preserve RevertPad(UBound(Pad))
        LogCmd = True
        SaveToLog("SplitApply")

    End Sub

End Class
