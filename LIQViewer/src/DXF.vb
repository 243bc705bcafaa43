' Exports the loaded model as an ASCII DXF drawing, from a form that picks the file name,
' remembers its own screen position and can open the viewer or the setup window. SaveDXF loads
' data and rebuilds the viewer's cube, then DoSaveDXF switches the thread to invariant culture and
' writes the entities to a side file ending in _ENT: die boxes, CBP pads, attach strips, rings,
' SBP outlines and wire polylines, all as 3DFACE or POLYLINE records passed through Write2DXF.
' Only after that does it write the header, tables and blocks to the real file and append the
' entity text, because $HANDSEED in the header needs the value the entity handle counter reached.
' Geometry comes from shared arrays such as PadDat, DieDat, RingDat, DXFDapDat and StitchDat, and
' the loops over them stop one short of UBound. Form state is reported to the viewer by assigning
' KEY=value strings to VLIQ.KMD.Text.
Imports System.IO
Imports System.Text
Imports System.Globalization
Imports System.Windows.Forms.Application
Public Class DXF
    ''' <summary>
    ''' These values are written as group 62 colour numbers on the entities below; layers in the
    ''' header table carry their own separate group 62 numbers.
    ''' </summary>
    Dim cBlack As Integer = 0
    Dim cYellow As Integer = 2
    Dim cGreen As Integer = 3
    Dim cCyan As Integer = 4
    Dim cBlue As Integer = 5
    Dim cWhite As Integer = 7
    Dim cGray As Integer = 9
    Dim cRed As Integer = 12
    Dim cDarkCyan As Integer = 132
    Dim cDarkBlue As Integer = 174
    ''' <summary>
    ''' Cleared on each Load and set only by the Cancel button.
    ''' </summary>
    Dim DXFCancel As Boolean = False


    ''' <summary>
    ''' Asks for a target name, starting from WorkPath joined with ProName, and exports straight
    ''' away unless the dialog is cancelled.
    ''' </summary>
    Private Sub FilnBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FilnBton.Click
        With SaveFile
            .CheckPathExists = True
            .DefaultExt = "dxf"
            .FileName = WorkPath & ProName
            .Filter = "DXF files|*.dxf"
            .InitialDirectory = WorkPath
            .Title = "Export DXF"
            .AddExtension = True
            ' Any result other than Cancel counts as accepted, so the chosen name is shown in Filn
            ' and written at once.
            If Not .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                Filn.Text = .FileName
                SaveDXF(.FileName)
            End If
        End With
        ' Runs whether or not the dialog was cancelled, so a name kept from an earlier pick leaves
        ' Export enabled.
        If SaveFile.FileName = "" Then
            ExportBton.Enabled = False
        Else
            ExportBton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Turns a close into a hide unless EndAP is set, so the same form instance survives to be
    ''' shown again.
    ''' </summary>
    Private Sub DXF_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Top and Left are read next, so the window is first put back to Normal to report its
        ' normal position.
        If Not WindowState = Windows.Forms.FormWindowState.Normal Then
            WindowState = Windows.Forms.FormWindowState.Normal
        End If
        ' Two separate assignments send the position as KEY=value strings; the second replaces the
        ' first in the text box.
        VLIQ.KMD.Text = "DXFTOP=" & Format(Top, "")
        VLIQ.KMD.Text = "DXFLEFT=" & Format(Left, "")
        DXFActive = False
        ' When EndAP is false the close is cancelled and logged as a cancelled export, the same as
        ' the Cancel button.
        If Not EndAP Then
            e.Cancel = True
            Me.Hide()
            VLIQ.KMD.Text = "LOG=ExportDXFCancel" & vbCrLf
        End If
    End Sub

    ''' <summary>
    ''' Restores the saved position, marks the form active, sets the Export button and loads the
    ''' setup values before any export can run.
    ''' </summary>
    Private Sub DXF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The saved position is applied only when both Top and Left are non-zero; a zero in either
        ' keeps the default start position.
        If Not DXFLoc.Top = 0 And Not DXFLoc.Left = 0 Then
            StartPosition = FormStartPosition.Manual
            Top = DXFLoc.Top
            Left = DXFLoc.Left
        End If
        DXFActive = True
        ' Export needs a name already held by SaveFile, because ExportBton_Click passes it without
        ' asking.
        If SaveFile.FileName = "" Then
            ExportBton.Enabled = False
        Else
            ExportBton.Enabled = True
        End If
        ' WBSU.dat is looked up in WorkPath first, then in AppPath, and ResetVals is used only
        ' when neither file exists.
        If File.Exists(WorkPath & "WBSU.dat") Then
            LoadWBSU(WorkPath & "WBSU.dat")
        Else
            If File.Exists(AppPath & "WBSU.dat") Then
                LoadWBSU(AppPath & "WBSU.dat")
            Else
                ResetVals()
            End If
        End If
        DXFCancel = False
    End Sub

    ''' <summary>
    ''' DXFActive is set in Load only after the saved position has been applied, so that move is not
    ''' reported back.
    ''' </summary>
    Private Sub DXF_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        If DXFActive Then
            VLIQ.KMD.Text = "DXFTOP=" & Top
            VLIQ.KMD.Text = "DXFLEFT=" & Left
        End If
    End Sub

    ''' <summary>
    ''' Keeps the four buttons right-aligned 71 pixels apart from Cancel, with Cancel and Filn
    ''' ending 25 pixels from the right edge.
    ''' </summary>
    Private Sub DXF_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Filn.Width = Width - Filn.Left - 25
        CancelBton.Left = Width - CancelBton.Width - 25
        ExportBton.Left = CancelBton.Left - 71
        ViewBton.Left = ExportBton.Left - 71
        WBSetupBton.Left = ViewBton.Left - 71
    End Sub

    ''' <summary>
    ''' Hides instead of closing, so the form keeps its state; DXFCancel records that the user
    ''' backed out.
    ''' </summary>
    Private Sub CancelBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBton.Click
        Me.Hide()
        DXFActive = False
        VLIQ.KMD.Text = "LOG=ExportDXFCancel" & vbCrLf
        DXFCancel = True
    End Sub

    ''' <summary>
    ''' Writes again to the last chosen name without a dialog; Load and FilnBton_Click keep this
    ''' button disabled while SaveFile has no name.
    ''' </summary>
    Private Sub ExportBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportBton.Click
        SaveDXF(SaveFile.FileName)
    End Sub

    ''' <summary>
    ''' Opens the setup window once and starts its Tick timer; while WBSUActive is set it only
    ''' brings the window forward.
    ''' </summary>
    Private Sub WBSetupBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WBSetupBton.Click
        If Not WBSUActive Then
            WBSU.Show()
            WBSU.Tick.Enabled = True
        Else
            WBSU.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' Opens the viewer only when it is not already active, loading data and setup values in the
    ''' same order as Load before building the cube with False.
    ''' </summary>
    Private Sub ViewBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBton.Click
        If Not ViewActive Then
            LoadLIQ(AppPath)
            If File.Exists(WorkPath & "WBSU.dat") Then
                LoadWBSU(WorkPath & "WBSU.dat")
            Else
                If File.Exists(AppPath & "WBSU.dat") Then
                    LoadWBSU(AppPath & "WBSU.dat")
                Else
                    ResetVals()
                End If
            End If
            VLIQ.Show()
            VLIQ.BuildCube(False)
            VLIQ.Text = ProName
        End If
    End Sub

    ''' <summary>
    ''' Saved window placement; Load reads only Top and Left of it.
    ''' </summary>
    Public Structure FrmLoc
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer
    End Structure
    ''' <summary>
    ''' Read by DXF_Load; zero in either Top or Left means no saved position.
    ''' </summary>
    Public DXFLoc As FrmLoc

    ''' <summary>
    ''' Always returns True; the file name is logged through VLIQ.KMD.Text and the form hides once
    ''' writing is done.
    ''' </summary>
    Public Function SaveDXF(ByVal FN As String) As Boolean
        ' Data is reloaded and the cube rebuilt with True before writing, whether or not the
        ' viewer is already showing.
        LoadLIQ(AppPath)
        If Not ViewActive Then
            VLIQ.Show()
            VLIQ.BuildCube(True)
            VLIQ.Text = ProName
        Else
            VLIQ.BuildCube(True)
        End If
        DXFX.BringToFront()
        DoSaveDXF(FN)
        VLIQ.KMD.Text = "LOG=ExportDXF=" & FN & vbCrLf
        Me.Hide()
        Return True
    End Function

    ''' <summary>
    ''' Writes the file in two passes: entities into FN &amp; "_ENT", then header, tables and blocks
    ''' into FN, and finally the entity text is appended to FN.
    ''' </summary>
    Public Function DoSaveDXF(ByVal FN As String) As Boolean
        ' Entities go to a side file first because the header written later needs the final entity
        ' handle for $HANDSEED.
        Dim obw As StreamWriter = New StreamWriter(FN & "_ENT")
        ' Entity handles start at 2000 and header handles at 1000, so the two blocks draw from
        ' separate ranges; the first entity gets hex 7D0.
        EntityHandle = 2000
        ' DXF numbers take a point as the decimal separator, whatever the user's culture.
        Dim UserCulture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            SaveEntityBegin(obw)
            SaveDie(obw)
            SaveCBP(obw)
            SaveDAP(obw)
            SaveRings(obw)
            SaveSBP(obw)
            SaveWires(obw)
            SaveEntityEnd(obw)
            obw.Close()
            obw.Dispose()
            ' The side file is closed before FN is opened, so its text is complete when it is read
            ' back below.
            obw = New StreamWriter(FN)
            ' Only the two ENDBLK records in the header take header handles, giving hex 3E8 and
            ' 3E9.
            HeaderHandle = 1000
            SaveDXFHeader(obw)
        Finally
            obw.Close()
            obw.Dispose()
            Threading.Thread.CurrentThread.CurrentCulture = UserCulture
        End Try
        ' Reached only when no exception left the Try; the entity text, which ends with ENDSEC and
        ' EOF, is placed after the header's BLOCKS section.
        File.AppendAllText(FN, File.ReadAllText(FN & "_ENT"), System.Text.Encoding.Default)
        File.Delete(FN & "_ENT")
        Return True
    End Function

    ''' <summary>
    ''' Opens the ENTITIES section; SaveEntityEnd closes it, and every entity writer runs between
    ''' the two.
    ''' </summary>
    Private Function SaveEntityBegin(ByVal obw As StreamWriter) As Boolean
        Write2DXF("  0|SECTION|  2|ENTITIES", obw)
        Return True
    End Function

    ''' <summary>
    ''' Splits S at each "|" and writes every piece on its own line, which lets a caller give
    ''' several DXF group code and value lines in one string. Returns False if an error is raised,
    ''' though no caller in the class reads the result.
    ''' </summary>
    Private Function Write2DXF(ByVal S As String, ByVal obw As StreamWriter) As Boolean
        On Error GoTo L0
        Dim First As Integer = 1
        Dim nd As Integer = 1
        Dim Inx As Integer = 1
        ' Tmp grows by one slot after each piece, so it always ends with one empty unused slot
        ' that the output loop skips.
        Dim Tmp(0) As String
        ' Inx from the last search drives the loop; once no further "|" is found the remaining
        ' text is taken as the final piece and the loop ends.
        While Inx > 0
            Inx = InStr(First, S, "|")
            ' A trailing "|" yields an empty last piece: "  1|" writes "  1" and then an empty
            ' line, giving group 1 an empty value.
            If Inx = 0 Then
                nd = Len(S) + 1
            Else
                nd = Inx
            End If
            Tmp(UBound(Tmp)) = Mid(S, First, nd - First)
            ReDim Preserve Tmp(UBound(Tmp) + 1)
            First = nd + 1
        End While
        ' Stops before the last slot, which was added after the final piece and holds nothing; "
        ' 0|SECTION|  2|ENTITIES" gives four lines.
        For Inx = 0 To UBound(Tmp) - 1
            obw.WriteLine(Tmp(Inx))
        Next
        Return True
' Any error inside the split or the writes ends up here and returns False, with whatever lines
' were written before it left in the file.
L0:
        Return False
    End Function

    ''' <summary>
    ''' Writes one 3D POLYLINE from the shared Wire array, as left by the BuildWire or BuildStitch
    ''' call before it in SaveWires, then closes it with SEQEND.
    ''' </summary>
    Private Function AddDXFPolyline(ByVal Stitch As Boolean, ByVal layer As String, ByVal colr As Integer, ByVal obw As StreamWriter) As Boolean
        Dim x As Double = 0
        Dim y As Double = 0
        Dim z As Double = 0
        Dim nd As Integer = 0
        Dim tmp As Integer

        Write2DXF("  0|POLYLINE|  5|" & GetEntityHandle() & "|  8|" & layer & "| 62|" & colr, obw)
        ' Group 66 set to 1 marks that VERTEX records follow, and flag 70 set to 8 makes it a 3D
        ' polyline.
        Write2DXF(" 66|    1| 70|  8| 10|0.0| 20|0.0| 30|0.0", obw)
        ' The model type sets the last Wire index used: STD gives seven vertices (0 to 6), SIMPLE
        ' four, COMPLEX four for a stitch and five otherwise; any other value leaves nd at 0 and
        ' writes one vertex.
        Select Case UCase(ModelChecked)
            Case "STD"
                nd = 6
            Case "SIMPLE"
                nd = 3
            Case "COMPLEX"
                If Stitch Then
                    nd = 3
                Else
                    nd = 4
                End If
        End Select

        ' Each vertex and the SEQEND take their own handle, so a STD wire uses nine handles
        ' counting the POLYLINE.
        For tmp = 0 To nd
            x = Wire(tmp).x
            y = Wire(tmp).y
            z = Wire(tmp).z
            Write2DXF("  0|VERTEX|  5|" & GetEntityHandle(), obw)
            Write2DXF(" 10|" & x & "| 20|" & y & "| 30|" & z, obw)
        Next

        ' The function sets no return value, so it returns the default False.
        Write2DXF("  0|SEQEND|  5|" & GetEntityHandle(), obw)

    End Function

    ' Add a line
    Private Function AddDXFLine(ByVal x1 As String, ByVal y1 As String, ByVal z1 As String, ByVal x2 As String, ByVal y2 As String, ByVal z2 As String, ByVal Thickness As String, ByVal layer As String, ByVal colr As Integer, ByVal obw As StreamWriter) As Boolean

        ' L is computed only when both x and y differ and is not written to the file; the LINE
        ' record uses the coordinate strings exactly as passed.
        Dim L As Double = 0
        If Not x1 = x2 And Not y1 = y2 Then
            L = Math.Abs((CDbl(x1) - CDbl(x2)) / (CDbl(y1) - CDbl(y2)))
        End If
        Write2DXF("  0|LINE|  5|" & GetEntityHandle() & "|  8|" & layer, obw)
        Write2DXF(" 62|" & colr, obw)
        Write2DXF(" 10|" & x1 & "| 20|" & y1 & "| 30|" & z1, obw)
        Write2DXF(" 11|" & x2 & "| 21|" & y2 & "| 31|" & z2, obw)
    End Function

    ''' <summary>
    ''' Fills a circle as a fan of 3DFACE triangles around the centre, on layer SBP whatever Layer
    ''' holds; each face repeats its last corner so it closes as a triangle.
    ''' </summary>
    Private Function AddDXFCircle(ByVal cx As String, ByVal cy As String, ByVal cz As String, ByVal rad As String, ByVal Layer As String, ByVal colr As Integer, ByVal obw As StreamWriter) As Boolean
        Dim r As Double = 0
        Dim X As Double = 0
        Dim Y As Double = 0
        Dim Z As Double = 0
        Dim O As Double = 0
        Dim I As Double = 0
        Dim A As Double = 0
        Dim C As Double = 0
        Dim S As Double = 0
        Dim f As Double = 0
        Dim N As Double = 0
        Dim D As Double = 0
        Dim j As Double = 0
        Dim K As Double = 0

        ' Numeric arguments arrive as strings made under the invariant culture set in DoSaveDXF,
        ' so CDbl reads them back with a point separator.
        r = CDbl(rad)
        X = CDbl(cx)
        Y = CDbl(cy)
        Z = CDbl(cz)

        I = CDbl(cx + rad)
        O = 0
        A = CDbl(cz)

        C = CDbl(cz)
        S = 0
        ' Steps are 20 degrees each (pi/9); the D = 0 pass draws nothing and only stores the first
        ' rim point, so I, O and A set above are replaced before the first face.
        For D = 0 To Math.PI * 2 Step Math.PI / 9
            ' Sine drives x and cosine y, so the fan starts straight above the centre at (X, Y +
            ' rad) and runs clockwise.
            f = X + Math.Sin(D) * rad
            N = Y + Math.Cos(D) * rad
            j = C
            ' Corners are the centre, the previous rim point and the current rim point twice; the
            ' rim points take j from cz while the centre takes Z, both cz.
            If (D > 0) Then AddDXF3DFace(CStr(X), CStr(Y), CStr(Z), CStr(I), CStr(O), CStr(A), CStr(f), CStr(N), CStr(j), CStr(f), CStr(N), CStr(j), "SBP", colr, obw)
            I = f
            O = N
            A = j
        Next

    End Function

    'Make Bounding Rectangle
    Private Function SaveSBP(ByVal obw As StreamWriter) As Boolean
        Dim strt As Integer = 0
        Dim ULX As Double
        Dim ULY As Double
        Dim x As Integer
        Dim X1 As Double
        Dim Y1 As Double
        Dim Z1 As Double
        Dim X2 As Double
        Dim Y2 As Double
        Dim Z2 As Double
        Dim LRX As Double
        Dim LRY As Double
        Dim Z3 As Double
        Dim ULX2 As Double
        Dim ULY2 As Double
        Dim Z4 As Double

        ' Draws each SBP outline at height 0.25: an oval or rectangle as one 3DFACE from the
        ' rotated corners, with circles of diameter SBPw on the two short ends for any shape
        ' except R.
        For x = strt To UBound(PadDat) - 1
            ' A pad whose SBPX and SBPY are both zero has no SBP and is skipped.
            If (PadDat(x).SBPX = 0 And PadDat(x).SBPY = 0) Then Continue For
            TmpPad = PadDat(x)
            ' An O pad with equal height and width is a plain circle: all four corners are set to
            ' the centre, so the face collapses to a point and only the end circles, both at the
            ' centre, show.
            If PadDat(x).SBPshape = "O" Then
                'determine if circle
                If PadDat(x).SBPh = PadDat(x).SBPw Then
                    X1 = PadDat(x).SBPX
                    Y1 = PadDat(x).SBPY
                    Z1 = 0.25
                    X2 = X1
                    Y2 = Y1
                    Z2 = 0.25
                    LRX = X1
                    LRY = Y1
                    Z3 = 0.25
                    ULX2 = X1
                    ULY2 = Y1
                    Z4 = 0.25
                    ' Jumps past the rotation, so Tpad is neither read nor changed for round pads.
                    GoTo SkipRaster
                End If
            End If
            ' For shapes other than "R", SBPh is shortened by SBPw only for RotatePad to read. Right
            ' after, PadDat(x) is reassigned from TmpPad, which was taken before the change.
            If UCase(PadDat(x).SBPshape) <> "R" Then PadDat(x).SBPh = PadDat(x).SBPh - PadDat(x).SBPw
            ' RotatePad writes the four corners into the shared Tpad, which the following lines
            ' copy out.
            RotatePad(x)
            PadDat(x) = TmpPad
            X1 = Tpad.x1
            Y1 = Tpad.y1
            Z1 = 0.25
            X2 = Tpad.x2
            Y2 = Tpad.y2
            Z2 = 0.25
            LRX = Tpad.x3
            LRY = Tpad.y3
            Z3 = 0.25
            ULX2 = Tpad.x4
            ULY2 = Tpad.y4
            Z4 = 0.25
SkipRaster:
            ' The circle centres are midpoints of corners 1 and 4 and of corners 2 and 3; with the
            ' corner order from Rotate these are the two ends along SBPh.
            If Not (UCase(PadDat(x).SBPshape) = "R") Then

                ' With SBPw = 2 and SBPh = 10 on an unrotated pad at (5, 5), Rotate uses
                ' half-sizes 1 and 2, so the circles land at (5, 3) and (5, 7) with radius 1.
                ULX = (X1 + ULX2) / 2
                ULY = (Y1 + ULY2) / 2
                AddDXFCircle(ULX, ULY, Z1, PadDat(x).SBPw / 2, "SBP", cWhite, obw)
                ULX = (X2 + LRX) / 2
                ULY = (Y2 + LRY) / 2
                AddDXFCircle(ULX, ULY, Z1, PadDat(x).SBPw / 2, "SBP", cWhite, obw)
            End If
            Z1 = 0.25
            Z2 = 0.25
            Z3 = 0.25
            Z4 = 0.25
            ' Corners go in the loop order Rotate produced, so the face traces the rectangle
            ' without crossing itself.
            AddDXF3DFace(CStr(X1), CStr(Y1), CStr(Z1), CStr(X2), CStr(Y2), CStr(Z2), CStr(LRX), CStr(LRY), CStr(Z3), CStr(ULX2), CStr(ULY2), CStr(Z4), "SBP", cWhite, obw)
            If Not (UCase(PadDat(x).SBPshape) = "R") Then
                ULX = (X1 + ULX2) / 2
                ULY = (Y1 + ULY2) / 2
                AddDXFCircle(ULX, ULY, Z1, PadDat(x).SBPw / 2, "SBP", cWhite, obw)
                ULX = (X2 + LRX) / 2
                ULY = (Y2 + LRY) / 2
                AddDXFCircle(ULX, ULY, Z1, PadDat(x).SBPw / 2, "SBP", cWhite, obw)
            End If
        Next
    End Function

    ''' <summary>
    ''' Writes one 3DFACE with four corners given as strings; callers make a triangle by repeating
    ''' the third corner as the fourth. Returns the default False.
    ''' </summary>
    Private Function AddDXF3DFace(ByVal x1 As String, ByVal y1 As String, ByVal z1 As String, ByVal x2 As String, ByVal y2 As String, ByVal z2 As String, ByVal x3 As String, ByVal y3 As String, ByVal z3 As String, _
                                  ByVal x4 As String, ByVal y4 As String, ByVal z4 As String, ByVal Layer As String, ByVal colr As Integer, ByVal obw As StreamWriter) As Boolean
        ' Each face takes the next entity handle, so the $HANDSEED written later is one past the
        ' last face or vertex.
        Write2DXF("  0|3DFACE|  5|" & GetEntityHandle() & "|  8|" & Layer, obw)
        Write2DXF(" 62|" & colr, obw)
        Write2DXF(" 10|" & x1 & "| 20|" & y1 & "| 30|" & z1, obw)
        Write2DXF(" 11|" & x2 & "| 21|" & y2 & "| 31|" & z2, obw)
        Write2DXF(" 12|" & x3 & "| 22|" & y3 & "| 32|" & z3, obw)
        Write2DXF(" 13|" & x4 & "| 23|" & y4 & "| 33|" & z4, obw)
    End Function
    'Save Rings in DXF file
    Private Function SaveRings(ByVal obw As StreamWriter) As Boolean
        Dim tmp As Integer
        Dim X1Left As Double
        Dim X1Right As Double
        Dim X2Right As Double
        Dim X2Left As Double

        Dim Y1Left As Double
        Dim Y1Right As Double
        Dim Y2Right As Double
        Dim Y2Left As Double

        Dim Z1Right As Double
        Dim Z1Left As Double
        Dim Z2Right As Double
        Dim Z2Left As Double
        Dim X As Integer
        ' A RingDat whose upper bound is 0 has nothing to draw, matching the loop bound below that
        ' stops one short of UBound.
        If UBound(RingDat) = 0 Then Exit Function
        'Draw rings
        For X = 0 To UBound(RingDat) - 1
            tmp = X
            ' Arc-shaped rings (A) are drawn from 396 small faces by DrawArcRing instead of the
            ' four straight strips below.
            If UCase(RingDat(tmp).Shape) = "A" Then
                DrawArcRing(X, obw)
                GoTo Dont
            End If
            ' First strip runs along the top edge at ULY; it is Width tall and reaches Width/2
            ' past ULX and LRX so it covers the corners.
            X1Left = RingDat(tmp).ULX - RingDat(tmp).Width / 2
            X1Right = RingDat(tmp).LRX + RingDat(tmp).Width / 2
            X2Right = RingDat(tmp).LRX + RingDat(tmp).Width / 2
            X2Left = RingDat(tmp).ULX - RingDat(tmp).Width / 2
            Y1Left = RingDat(tmp).ULY - RingDat(tmp).Width / 2
            Y1Right = RingDat(tmp).ULY - RingDat(tmp).Width / 2
            Y2Right = RingDat(tmp).ULY + RingDat(tmp).Width / 2
            Y2Left = RingDat(tmp).ULY + RingDat(tmp).Width / 2
            Z1Left = 0
            Z1Right = 0
            Z2Right = 0
            Z2Left = 0
            AddDXF3DFace(CStr(X1Left), CStr(Y1Left), CStr(Z1Left), CStr(X1Right), CStr(Y1Right), CStr(Z1Right), CStr(X2Right), CStr(Y2Right), CStr(Z2Right), CStr(X2Left), CStr(Y2Left), CStr(Z2Left), "RING", cGray, obw)
            ' The same x span is reused for the bottom strip at LRY.
            Y1Left = RingDat(tmp).LRY - RingDat(tmp).Width / 2
            Y1Right = RingDat(tmp).LRY - RingDat(tmp).Width / 2
            Y2Right = RingDat(tmp).LRY + RingDat(tmp).Width / 2
            Y2Left = RingDat(tmp).LRY + RingDat(tmp).Width / 2
            Z1Left = 0
            Z1Right = 0
            Z2Right = 0
            Z2Left = 0
            AddDXF3DFace(CStr(X1Left), CStr(Y1Left), CStr(Z1Left), CStr(X1Right), CStr(Y1Right), CStr(Z1Right), CStr(X2Right), CStr(Y2Right), CStr(Z2Right), CStr(X2Left), CStr(Y2Left), CStr(Z2Left), "RING", cGray, obw)
            ' Left strip at ULX spans only between the inner edges of the top and bottom strips,
            ' from ULY + Width/2 to LRY - Width/2.
            X1Left = RingDat(tmp).ULX - RingDat(tmp).Width / 2
            X1Right = RingDat(tmp).ULX - RingDat(tmp).Width / 2
            X2Right = RingDat(tmp).ULX + RingDat(tmp).Width / 2
            X2Left = RingDat(tmp).ULX + RingDat(tmp).Width / 2
            Y1Left = RingDat(tmp).ULY + RingDat(tmp).Width / 2
            Y1Right = RingDat(tmp).LRY - RingDat(tmp).Width / 2
            Y2Right = RingDat(tmp).LRY - RingDat(tmp).Width / 2
            Y2Left = RingDat(tmp).ULY + RingDat(tmp).Width / 2
            Z1Left = 0
            Z1Right = 0
            Z2Right = 0
            Z2Left = 0
            AddDXF3DFace(CStr(X1Left), CStr(Y1Left), CStr(Z1Left), CStr(X1Right), CStr(Y1Right), CStr(Z1Right), CStr(X2Right), CStr(Y2Right), CStr(Z2Right), CStr(X2Left), CStr(Y2Left), CStr(Z2Left), "RING", cGray, obw)
            ' Right strip at LRX keeps the y values set for the left strip, since only x is
            ' reassigned here.
            X1Left = RingDat(tmp).LRX - RingDat(tmp).Width / 2
            X1Right = RingDat(tmp).LRX - RingDat(tmp).Width / 2
            X2Right = RingDat(tmp).LRX + RingDat(tmp).Width / 2
            X2Left = RingDat(tmp).LRX + RingDat(tmp).Width / 2
            Z1Left = 0
            Z1Right = 0
            Z2Right = 0
            Z2Left = 0
            AddDXF3DFace(CStr(X1Left), CStr(Y1Left), CStr(Z1Left), CStr(X1Right), CStr(Y1Right), CStr(Z1Right), CStr(X2Right), CStr(Y2Right), CStr(Z2Right), CStr(X2Left), CStr(Y2Left), CStr(Z2Left), "RING", cGray, obw)
Dont:
        Next
    End Function

    'Handle arc rings
    Private Function DrawArcRing(ByVal Tir As Integer, ByVal obw As StreamWriter) As Boolean
        Dim W As Double
        Dim B As Double
        Dim CX As Double
        Dim CY As Double
        Dim PT(99) As Double
        Dim R As Double
        Dim Inc As Double
        Dim i As Integer
        Dim X1Left As Double
        Dim X1Right As Double
        Dim X2Right As Double
        Dim X2Left As Double
        Dim idx As Integer
        Dim Y1Left As Double
        Dim Y1Right As Double
        Dim Y2Right As Double
        Dim Y2Left As Double
        Dim Z1Right As Double
        Dim Z1Left As Double
        Dim Z2Right As Double
        Dim Z2Left As Double
        Dim X As Integer
        Dim y As Double
        'Draw me an arc
        X = Tir
        ' R is the radius of the circle through both chord ends with rise B: for a chord W = 10
        ' and bulge B = 1, R = (100/4 + 1)/2 = 13.
        B = RingDat(X).Bulge
        W = Math.Abs(RingDat(X).ULX - RingDat(X).LRX)
        ' Same as W²/(8B) + B/2, the usual radius from chord length and rise.
        R = ((W ^ 2) / (4 * B) + B) / 2
        CX = (RingDat(X).ULX + RingDat(X).LRX) / 2
        ' CY places the centre so the arc's peak is B above LRY; the "B" branch of Snap reads only
        ' CX, so CY does not change the points below.
        CY = RingDat(X).LRY + R - RingDat(X).Bulge
        ' Splits the chord into 99 equal steps, giving 100 sample points from ULX to ULX + W.
        Inc = W / 99
        For i = 0 To 99
            PT(i) = RingDat(X).ULX + Inc * i
        Next
        ' Top edge: 99 faces, one between each pair of samples. Despite their names, X1Left and
        ' X1Right hold the sample x values, X2Right and X2Left the arc y at those x, the Y
        ' variables the x corners widened by Width/2, and the Z variables the matching y corners;
        ' W, idx and y are zeroed to serve as the z of every corner.
        For i = 0 To 98
            X1Left = PT(i)
            X1Right = PT(i + 1)
            ' Snap gives the arc height above the chord, B at the centre and 0 at the ends: with R
            ' = 13 and x 5 from centre, sqrt(169 - 25) = 12, so 1 - (13 - 12) = 0.
            X2Right = RingDat(X).ULY + Snap("B", CX, CY, R, B, PT(i))
            X2Left = RingDat(X).ULY + Snap("B", CX, CY, R, B, PT(i + 1))
            ' Each face is the segment widened by Width/2 in both x and y, so neighbouring faces
            ' overlap rather than leaving gaps.
            Y1Left = X1Left - RingDat(X).Width / 2
            Y1Right = X1Right + RingDat(X).Width / 2
            Y2Left = X1Right + RingDat(X).Width / 2
            Y2Right = X1Left - RingDat(X).Width / 2
            Z1Left = X2Right - RingDat(X).Width / 2
            Z1Right = X2Left - RingDat(X).Width / 2
            Z2Left = X2Left + RingDat(X).Width / 2
            Z2Right = X2Right + RingDat(X).Width / 2
            ' W is reused as a z of zero here, so the chord width computed above must not be read
            ' after this point in the loop.
            W = 0
            idx = 0
            y = 0
            W = 0
            AddDXF3DFace(CStr(Y1Left), CStr(Z1Left), CStr(W), CStr(Y1Right), CStr(Z1Right), CStr(idx), CStr(Y2Left), CStr(Z2Left), CStr(y), CStr(Y2Right), CStr(Z2Right), CStr(W), "RING", cGray, obw)

        Next
        ' Bottom edge, mirrored: the same arc height is subtracted from LRY so it bulges downward.
        For i = 0 To 98
            X1Left = PT(i)
            X1Right = PT(i + 1)
            ' Passing -CY makes no difference because the "B" branch of Snap ignores cy.
            X2Right = RingDat(X).LRY - Snap("B", CX, -CY, R, B, PT(i))
            X2Left = RingDat(X).LRY - Snap("B", CX, -CY, R, B, PT(i + 1))
            Y1Left = X1Left - RingDat(X).Width / 2
            Y1Right = X1Right + RingDat(X).Width / 2
            Y2Left = X1Right + RingDat(X).Width / 2
            Y2Right = X1Left - RingDat(X).Width / 2
            Z1Left = X2Right - RingDat(X).Width / 2
            Z1Right = X2Left - RingDat(X).Width / 2
            Z2Left = X2Left + RingDat(X).Width / 2
            Z2Right = X2Right + RingDat(X).Width / 2
            W = 0
            idx = 0
            y = 0
            W = 0
            AddDXF3DFace(CStr(Y1Left), CStr(Z1Left), CStr(W), CStr(Y1Right), CStr(Z1Right), CStr(idx), CStr(Y2Left), CStr(Z2Left), CStr(y), CStr(Y2Right), CStr(Z2Right), CStr(W), "RING", cGray, obw)
        Next
        ' The side edges repeat the calculation on the vertical chord from LRY to ULY, with the
        ' same Bulge.
        B = RingDat(X).Bulge
        W = Math.Abs(RingDat(X).ULY - RingDat(X).LRY)
        R = ((W ^ 2) / (4 * B) + B) / 2
        CY = (RingDat(X).ULY + RingDat(X).LRY) / 2
        ' CX is not read by the "L" branch of Snap; CY, the mid height, is what the arc height
        ' depends on.
        CX = RingDat(X).ULX - R - RingDat(X).Bulge
        Inc = W / 99
        ' Samples start at LRY and rise by Inc, so they reach ULY when ULY lies above LRY.
        For i = 0 To 99
            PT(i) = RingDat(X).LRY + Inc * i
        Next
        For i = 0 To 98
            X2Right = PT(i)
            X2Left = PT(i + 1)
            ' Left edge bulges outward by subtracting the arc height from ULX; roles swap here,
            ' with X2Right and X2Left holding the y samples and X1Left and X1Right the x.
            X1Left = RingDat(X).ULX - Snap("L", CX, CY, R, B, PT(i))
            X1Right = RingDat(X).ULX - Snap("L", CX, CY, R, B, PT(i + 1))
            Y2Right = X1Left - RingDat(X).Width / 2
            Y2Left = X1Right - RingDat(X).Width / 2
            Y1Right = X1Right + RingDat(X).Width / 2
            Y1Left = X1Left + RingDat(X).Width / 2
            Z2Right = X2Right - RingDat(X).Width / 2
            Z2Left = X2Left + RingDat(X).Width / 2
            Z1Right = X2Left + RingDat(X).Width / 2
            Z1Left = X2Right - RingDat(X).Width / 2
            W = 0
            idx = 0
            y = 0
            W = 0
            AddDXF3DFace(CStr(Y1Left), CStr(Z1Left), CStr(W), CStr(Y1Right), CStr(Z1Right), CStr(idx), CStr(Y2Left), CStr(Z2Left), CStr(y), CStr(Y2Right), CStr(Z2Right), CStr(W), "RING", cGray, obw)

        Next
        ' Right edge adds the same arc height to LRX, bulging to the right.
        For i = 0 To 98
            X2Right = PT(i)
            X2Left = PT(i + 1)
            X1Left = RingDat(X).LRX + Snap("L", CX, CY, R, B, PT(i))
            X1Right = RingDat(X).LRX + Snap("L", CX, CY, R, B, PT(i + 1))
            Y2Right = X1Left - RingDat(X).Width / 2
            Y2Left = X1Right - RingDat(X).Width / 2
            Y1Right = X1Right + RingDat(X).Width / 2
            Y1Left = X1Left + RingDat(X).Width / 2
            Z2Right = X2Right - RingDat(X).Width / 2
            Z2Left = X2Left + RingDat(X).Width / 2
            Z1Right = X2Left + RingDat(X).Width / 2
            Z1Left = X2Right - RingDat(X).Width / 2
            W = 0
            idx = 0
            y = 0
            W = 0
            AddDXF3DFace(CStr(Y1Left), CStr(Z1Left), CStr(W), CStr(Y1Right), CStr(Z1Right), CStr(idx), CStr(Y2Left), CStr(Z2Left), CStr(y), CStr(Y2Right), CStr(Z2Right), CStr(W), "RING", cGray, obw)
        Next
        Return True
    End Function

    'Save attach points
    Private Function SaveDAP(ByVal obw As StreamWriter) As Boolean
        Dim Len As Double
        Dim X As Double
        Dim Y As Double
        Dim Dig As Double
        Dim Im As Double
        Dim Dig2 As Double
        Dim Im2 As Double
        Dim strt As Integer
        Dim SX1 As Double
        Dim SY1 As Double
        Dim Z1 As Double
        Dim SX2 As Double
        Dim SY2 As Double
        Dim Z2 As Double
        Dim EX1 As Double
        Dim EY1 As Double
        Dim Z3 As Double
        Dim EX2 As Double
        Dim EY2 As Double
        Dim Z4 As Double
        Dim idx As Integer
        Dim tmp As Integer
        Dim Rising As Boolean

        ' A DXFDapDat whose upper bound is 0 has nothing to draw; the loop below stops one short
        ' of UBound, like the other arrays.
        If UBound(DXFDapDat) = 0 Then Exit Function

        For idx = strt To UBound(DXFDapDat) - 1
            tmp = idx
            ' Shape R is an axis-aligned rectangle with SX, SY and EX, EY as opposite corners; any
            ' other shape is a strip of Width centred on the segment.
            If DXFDapDat(tmp).Shape = "R" Then
                SX1 = DXFDapDat(tmp).SX
                SY1 = DXFDapDat(tmp).SY
                Z1 = 0
                SX2 = DXFDapDat(tmp).SX
                SY2 = DXFDapDat(tmp).EY
                Z2 = 0
                EX1 = DXFDapDat(tmp).EX
                EY1 = DXFDapDat(tmp).EY
                Z3 = 0
                EX2 = DXFDapDat(tmp).EX
                EY2 = DXFDapDat(tmp).SY
                Z4 = 0
                AddDXF3DFace(CStr(SX1), CStr(SY1), CStr(Z1), CStr(SX2), CStr(SY2), CStr(Z2), CStr(EX1), CStr(EY1), CStr(Z3), CStr(EX2), CStr(EY2), CStr(Z4), "ATTACH", cGray, obw)
            Else
                ' Horizontal strip: the ends are first ordered so SX is not greater than EX, and
                ' the swap is stored back into DXFDapDat.
                If DXFDapDat(tmp).SY = DXFDapDat(tmp).EY Then
                    If DXFDapDat(tmp).SX > DXFDapDat(tmp).EX Then
                        Dig = DXFDapDat(tmp).SX
                        DXFDapDat(tmp).SX = DXFDapDat(tmp).EX
                        DXFDapDat(tmp).EX = Dig
                    End If
                    SX1 = DXFDapDat(tmp).SX
                    SX2 = DXFDapDat(tmp).EX
                    EX1 = DXFDapDat(tmp).EX
                    EX2 = DXFDapDat(tmp).SX
                    SY1 = DXFDapDat(tmp).SY - DXFDapDat(tmp).Width / 2
                    SY2 = DXFDapDat(tmp).SY - DXFDapDat(tmp).Width / 2
                    EY1 = DXFDapDat(tmp).SY + DXFDapDat(tmp).Width / 2
                    EY2 = DXFDapDat(tmp).SY + DXFDapDat(tmp).Width / 2
                    Z1 = 0
                    Z2 = 0
                    Z3 = 0
                    Z4 = 0
                    AddDXF3DFace(CStr(SX1), CStr(SY1), CStr(Z1), CStr(SX2), CStr(SY2), CStr(Z2), CStr(EX1), CStr(EY1), CStr(Z3), CStr(EX2), CStr(EY2), CStr(Z4), "ATTACH", cGray, obw)
                End If
                ' Vertical strip: ordered so SY is not less than EY. A zero-length segment passes
                ' both tests and writes two faces.
                If DXFDapDat(tmp).SX = DXFDapDat(tmp).EX Then
                    If DXFDapDat(tmp).SY < DXFDapDat(tmp).EY Then
                        Dig = DXFDapDat(tmp).SY
                        DXFDapDat(tmp).SY = DXFDapDat(tmp).EY
                        DXFDapDat(tmp).EY = Dig
                    End If
                    SX1 = DXFDapDat(tmp).SX - DXFDapDat(tmp).Width / 2
                    SX2 = DXFDapDat(tmp).SX - DXFDapDat(tmp).Width / 2
                    EX1 = DXFDapDat(tmp).SX + DXFDapDat(tmp).Width / 2
                    EX2 = DXFDapDat(tmp).SX + DXFDapDat(tmp).Width / 2
                    SY1 = DXFDapDat(tmp).SY
                    SY2 = DXFDapDat(tmp).EY
                    EY1 = DXFDapDat(tmp).EY
                    EY2 = DXFDapDat(tmp).SY
                    Z1 = 0
                    Z2 = 0
                    Z3 = 0
                    Z4 = 0
                    AddDXF3DFace(CStr(SX1), CStr(SY1), CStr(Z1), CStr(SX2), CStr(SY2), CStr(Z2), CStr(EX1), CStr(EY1), CStr(Z3), CStr(EX2), CStr(EY2), CStr(Z4), "ATTACH", cGray, obw)
                End If
                ' Diagonal strip; Rising must be taken here, before the swaps below change the
                ' stored ends.
                If Not DXFDapDat(tmp).SX = DXFDapDat(tmp).EX And Not DXFDapDat(tmp).SY = DXFDapDat(tmp).EY Then
                    ' True when x and y grow together, as from (0, 0) to (3, 4).
                    Rising = (DXFDapDat(tmp).SX < DXFDapDat(tmp).EX) = (DXFDapDat(tmp).SY < DXFDapDat(tmp).EY)
                    ' After these swaps SY is at least EY and SX at most EX, so a rising segment
                    ' is stored mirrored, as (0, 4) to (3, 0); the Rising branch pairs the
                    ' coordinates back.
                    If DXFDapDat(tmp).SY < DXFDapDat(tmp).EY Then
                        Dig = DXFDapDat(tmp).SY
                        DXFDapDat(tmp).SY = DXFDapDat(tmp).EY
                        DXFDapDat(tmp).EY = Dig
                    End If
                    If DXFDapDat(tmp).SX > DXFDapDat(tmp).EX Then
                        Dig = DXFDapDat(tmp).SX
                        DXFDapDat(tmp).SX = DXFDapDat(tmp).EX
                        DXFDapDat(tmp).EX = Dig
                    End If
                    ' Im is never positive and Im2 never negative after the swaps.
                    Im = DXFDapDat(tmp).SX - DXFDapDat(tmp).EX
                    If Im < 0 Then Dig = -1 Else Dig = 1

                    Im2 = DXFDapDat(tmp).SY - DXFDapDat(tmp).EY
                    If Im2 < 0 Then Dig2 = -1 Else Dig2 = 1

                    ' X and Y form the unit direction, and (Y, -X) is the unit normal used to
                    ' offset each end by Width/2: for SX = 0, SY = 4, EX = 3, EY = 0 and Width 2,
                    ' X = -0.6, Y = 0.8, and the first corner is (0.8, 4.6).
                    Len = Math.Sqrt(Im ^ 2 + Im2 ^ 2)
                    X = Im / Len
                    Y = Im2 / Len
                    ' True when the strip as given falls from left to right; the two branches pair
                    ' the corners differently.
                    If Not Rising Then
                        ''draw rect\
                        SX1 = DXFDapDat(tmp).SX + DXFDapDat(tmp).Width / 2 * Y
                        ' Falling case: each end keeps its own x and y and is moved both ways
                        ' along the normal.
                        SX2 = DXFDapDat(tmp).EX + DXFDapDat(tmp).Width / 2 * Y
                        EX1 = DXFDapDat(tmp).EX - DXFDapDat(tmp).Width / 2 * Y
                        EX2 = DXFDapDat(tmp).SX - DXFDapDat(tmp).Width / 2 * Y

                        SY1 = DXFDapDat(tmp).SY - DXFDapDat(tmp).Width / 2 * X
                        SY2 = DXFDapDat(tmp).EY - DXFDapDat(tmp).Width / 2 * X
                        EY1 = DXFDapDat(tmp).EY + DXFDapDat(tmp).Width / 2 * X
                        EY2 = DXFDapDat(tmp).SY + DXFDapDat(tmp).Width / 2 * X

                        Z1 = 0
                        Z2 = 0
                        Z3 = 0
                        Z4 = 0
                        AddDXF3DFace(CStr(SX1), CStr(SY1), CStr(Z1), CStr(SX2), CStr(SY2), CStr(Z2), CStr(EX1), CStr(EY1), CStr(Z3), CStr(EX2), CStr(EY2), CStr(Z4), "ATTACH", cGray, obw)
                    Else
                        ''draw rect\
                        EX1 = DXFDapDat(tmp).SX + DXFDapDat(tmp).Width / 2 * Y
                        ' Rising case: the same offsets, but each x is paired with the other end's
                        ' y, which rebuilds the original rising line from (SX, EY) to (EX, SY)
                        ' before widening it.
                        EX2 = DXFDapDat(tmp).EX + DXFDapDat(tmp).Width / 2 * Y
                        SX1 = DXFDapDat(tmp).EX - DXFDapDat(tmp).Width / 2 * Y
                        SX2 = DXFDapDat(tmp).SX - DXFDapDat(tmp).Width / 2 * Y

                        SY1 = DXFDapDat(tmp).SY - DXFDapDat(tmp).Width / 2 * X
                        SY2 = DXFDapDat(tmp).EY - DXFDapDat(tmp).Width / 2 * X
                        EY1 = DXFDapDat(tmp).EY + DXFDapDat(tmp).Width / 2 * X
                        EY2 = DXFDapDat(tmp).SY + DXFDapDat(tmp).Width / 2 * X

                        Z1 = 0
                        Z2 = 0
                        Z3 = 0
                        Z4 = 0

                        AddDXF3DFace(CStr(SX1), CStr(SY1), CStr(Z1), CStr(SX2), CStr(SY2), CStr(Z2), CStr(EX1), CStr(EY1), CStr(Z3), CStr(EX2), CStr(EY2), CStr(Z4), "ATTACH", cGray, obw)
                    End If
                End If
            End If
        Next

    End Function

    ' Save CBP
    Private Function SaveCBP(ByVal obw As StreamWriter) As Boolean
        Dim Tmp As Integer = 0
        Dim clr As Integer = 0
        Dim sx As String = ""
        Dim ex As String = ""
        Dim sy As String = ""
        Dim ey As String = ""
        Dim sz As String = ""
        Dim ez As String = ""
        Dim i As Integer
        ' Each PadDat entry becomes one flat CBP rectangle, coloured by PadType: P red, G green, S
        ' blue, anything else black.
        For i = 0 To UBound(PadDat) - 1
            Tmp = i
            Select Case PadDat(Tmp).PadType
                Case "P"
                    clr = cRed
                Case "G"
                    clr = cGreen
                Case "S"
                    clr = cBlue
                Case Else
                    clr = cBlack
            End Select
            ' The rectangle is centred on PadX, PadY with full size PadW by PadH; PadX 10 with
            ' PadW 2 spans 9 to 11.
            sx = Format(PadDat(Tmp).PadX - PadDat(Tmp).PadW / 2, "")
            ex = Format(PadDat(Tmp).PadX + PadDat(Tmp).PadW / 2, "")
            sy = Format(PadDat(Tmp).PadY - PadDat(Tmp).PadH / 2, "")
            ey = Format(PadDat(Tmp).PadY + PadDat(Tmp).PadH / 2, "")
            ' Drawn 0.5 above PadZ.
            sz = Format(PadDat(Tmp).PadZ + 0.5, "")
            ez = Format(PadDat(Tmp).PadZ + 0.5, "")
            ' Only sz is used for all four corners, so the pad is flat; corners go top-left,
            ' bottom-left, bottom-right, top-right.
            AddDXF3DFace(CStr(sx), CStr(ey), CStr(sz), CStr(sx), CStr(sy), CStr(sz), CStr(ex), CStr(sy), CStr(sz), CStr(ex), CStr(ey), CStr(sz), "CBP", clr, obw)
        Next

    End Function

    ' Save die
    Private Function SaveDie(ByVal obw As StreamWriter) As Boolean
        Dim i As Integer = 0
        Dim sx As String = ""
        Dim ex As String = ""
        Dim sy As String = ""
        Dim ey As String = ""
        Dim sz As String = ""
        Dim ez As String = ""

        ' Each die is a box centred on the origin: XO and YO add to the half sizes on both sides
        ' rather than shifting the box, so DieX 4 with XO 1 spans -3 to 3.
        For i = 0 To UBound(DieDat) - 1
            'Top
            sx = Format(-(DieDat(i).DieX / 2 + DieDat(i).XO), "")
            ' The base sits at ZO + 0.5 and the top at ZO + DieZ.
            ex = Format((DieDat(i).DieX / 2 + DieDat(i).XO), "")
            sy = Format(-(DieDat(i).DieY / 2 + DieDat(i).YO), "")
            ey = Format((DieDat(i).DieY / 2 + DieDat(i).YO), "")
            sz = Format(DieDat(i).ZO + 0.5, "")
            ez = Format((DieDat(i).DieZ + DieDat(i).ZO), "")
            ' Top face at ez in white.
            AddDXF3DFace(CStr(sx), CStr(ey), CStr(ez), CStr(sx), CStr(sy), CStr(ez), CStr(ex), CStr(sy), CStr(ez), CStr(ex), CStr(ey), CStr(ez), "DIE", cWhite, obw)
            'Sides
            AddDXF3DFace(CStr(sx), CStr(ey), CStr(sz), CStr(ex), CStr(ey), CStr(sz), CStr(ex), CStr(sy), CStr(sz), CStr(sx), CStr(sy), CStr(sz), "DIE", cDarkBlue, obw)
            ' The face above this one is the base at sz; this one and the next three are the four
            ' walls, with opposite walls in matching colours.
            AddDXF3DFace(CStr(sx), CStr(sy), CStr(sz), CStr(ex), CStr(sy), CStr(sz), CStr(ex), CStr(sy), CStr(ez), CStr(sx), CStr(sy), CStr(ez), "DIE", cCyan, obw)
            AddDXF3DFace(CStr(ex), CStr(sy), CStr(sz), CStr(ex), CStr(ey), CStr(sz), CStr(ex), CStr(ey), CStr(ez), CStr(ex), CStr(sy), CStr(ez), "DIE", cDarkCyan, obw)
            AddDXF3DFace(CStr(ex), CStr(ey), CStr(sz), CStr(sx), CStr(ey), CStr(sz), CStr(sx), CStr(ey), CStr(ez), CStr(ex), CStr(ey), CStr(ez), "DIE", cCyan, obw)
            AddDXF3DFace(CStr(sx), CStr(ey), CStr(sz), CStr(sx), CStr(sy), CStr(sz), CStr(sx), CStr(sy), CStr(ez), CStr(sx), CStr(ey), CStr(ez), "DIE", cDarkCyan, obw)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Closes ENTITIES and writes EOF, so the entity text must come last in the file; DoSaveDXF
    ''' appends it after the header. Returns the default False.
    ''' </summary>
    Private Function SaveEntityEnd(ByVal obw As StreamWriter) As Boolean
        Write2DXF("  0|ENDSEC|  0|EOF", obw)
    End Function

    ''' <summary>
    ''' Writes everything that precedes ENTITIES: HEADER variables, the TABLES section and BLOCKS
    ''' with the model and paper space blocks, with no EOF.
    ''' </summary>
    Private Function SaveDXFHeader(ByVal obw As StreamWriter) As Boolean
        Write2DXF("999|DXF file generated using DraneVia Wire Bond Explorer.", obw)
        ' Each line ends with the group code 9 of the next variable, so its name, given at the
        ' start of the following call, completes that pair.
        Write2DXF("  0|SECTION|  2|HEADER|  9", obw)
        ' AC1009 is the version code of the DXF R12 format.
        Write2DXF("$ACADVER|  1|AC1009|  9", obw)
        Write2DXF("$INSBASE| 10|0.0| 20|0.0| 30|0.0|  9", obw)
        ' Extents come from DXFData, filled outside this class; only the maximum carries a z
        ' value.
        Write2DXF("$EXTMIN| 10|" & Format(DXFData.MinExtX, "") & "| 20|" & Format(DXFData.MinExtY, "") & "| 30|0.0|  9", obw)
        Write2DXF("$EXTMAX| 10|" & Format(DXFData.MaxExtX, "") & "| 20|" & Format(DXFData.MaxExtY, "") & "| 30|" & Format(DXFData.MaxExtZ, "") & "|  9", obw)
        Write2DXF("$LIMMIN| 10|" & Format(DXFData.MinExtX, "") & "| 20|" & Format(DXFData.MinExtY, "") & "|  9", obw)
        Write2DXF("$LIMMAX| 10|" & Format(DXFData.MaxExtX, "") & "| 20|" & Format(DXFData.MaxExtY, "") & "|  9", obw)
        Write2DXF("$ORTHOMODE| 70|     0|  9", obw)
        Write2DXF("$REGENMODE| 70|     1|  9", obw)
        Write2DXF("$FILLMODE| 70|     1|  9", obw)
        Write2DXF("$QTEXTMODE| 70|     0|  9", obw)
        Write2DXF("$MIRRTEXT| 70|     0|  9", obw)
        Write2DXF("$DRAGMODE| 70|     2|  9", obw)
        Write2DXF("$LTSCALE| 40|1.0|  9", obw)
        Write2DXF("$OSMODE| 70|    37|  9", obw)
        Write2DXF("$MEASUREMENT| 70|  1|  9", obw)
        Write2DXF("$ATTMODE| 70|     1|  9", obw)
        Write2DXF("$TEXTSIZE| 40|0.2|  9", obw)
        Write2DXF("$TRACEWID| 40|0.05|  9", obw)
        Write2DXF("$TEXTSTYLE|  7|STANDARD|  9", obw)
        Write2DXF("$CLAYER|  8|CBP|  9", obw)
        Write2DXF("$CELTYPE|  6|BYLAYER|  9", obw)
        Write2DXF("$CECOLOR| 62|   256|  9", obw)
        Write2DXF("$DIMSCALE| 40|1.0|  9", obw)
        Write2DXF("$DIMASZ| 40|0.18|  9", obw)
        Write2DXF("$DIMEXO| 40|0.0625|  9", obw)
        Write2DXF("$DIMDLI| 40|0.38|  9", obw)
        Write2DXF("$DIMRND| 40|0.0|  9", obw)
        Write2DXF("$DIMDLE| 40|0.0|  9", obw)
        Write2DXF("$DIMEXE| 40|0.18|  9", obw)
        Write2DXF("$DIMTP| 40|0.0|  9", obw)
        Write2DXF("$DIMTM| 40|0.0|  9", obw)
        Write2DXF("$DIMTXT| 40|0.18|  9", obw)
        Write2DXF("$DIMCEN| 40|0.09|  9", obw)
        Write2DXF("$DIMTSZ| 40|0.0|  9", obw)
        Write2DXF("$DIMTOL| 70|     0|  9", obw)
        Write2DXF("$DIMLIM| 70|     0|  9", obw)
        Write2DXF("$DIMTIH| 70|     1|  9", obw)
        Write2DXF("$DIMTOH| 70|     1|  9", obw)
        Write2DXF("$DIMSE1| 70|     0|  9", obw)
        Write2DXF("$DIMSE2| 70|     0|  9", obw)
        Write2DXF("$DIMTAD| 70|     0|  9", obw)
        Write2DXF("$DIMZIN| 70|     0|  9", obw)
        Write2DXF("$DIMBLK|  1||  9", obw)
        Write2DXF("$DIMASO| 70|     1|  9", obw)
        Write2DXF("$DIMSHO| 70|     1|  9", obw)
        Write2DXF("$DIMPOST|  1||  9", obw)
        Write2DXF("$DIMAPOST|  1||  9", obw)
        Write2DXF("$DIMALT| 70|     0|  9", obw)
        Write2DXF("$DIMALTD| 70|     2|  9", obw)
        Write2DXF("$DIMALTF| 40|25.4000|  9", obw)
        Write2DXF("$DIMLFAC| 40|1.0|  9", obw)
        Write2DXF("$DIMTOFL| 70|     0|  9", obw)
        Write2DXF("$DIMTVP| 40|0.0|  9", obw)
        Write2DXF("$DIMTIX| 70|     0|  9", obw)
        Write2DXF("$DIMSOXD| 70|     0|  9", obw)
        Write2DXF("$DIMSAH| 70|     0|  9", obw)
        Write2DXF("$DIMBLK1|  1||  9", obw)
        Write2DXF("$DIMBLK2|  1||  9", obw)
        Write2DXF("$DIMSTYLE|  2|STANDARD|  9", obw)
        Write2DXF("$DIMCLRD| 70|     0|  9", obw)
        Write2DXF("$DIMCLRE| 70|     0|  9", obw)
        Write2DXF("$DIMCLRT| 70|     0|  9", obw)
        Write2DXF("$DIMTFAC| 40|1.0|  9", obw)
        Write2DXF("$DIMGAP| 40|0.09|  9", obw)
        Write2DXF("$LUNITS| 70|     2|  9", obw)
        Write2DXF("$LUPREC| 70|     3|  9", obw)
        Write2DXF("$SKETCHINC| 40|0.1|  9", obw)
        Write2DXF("$FILLETRAD| 40|0.0|  9", obw)
        Write2DXF("$AUNITS| 70|     0|  9", obw)
        Write2DXF("$AUPREC| 70|     3|  9", obw)
        Write2DXF("$MENU|  1|.|  9", obw)
        Write2DXF("$ELEVATION| 40|0.0|  9", obw)
        Write2DXF("$PELEVATION| 40|0.0|  9", obw)
        Write2DXF("$THICKNESS| 40|0.0|  9", obw)
        Write2DXF("$LIMCHECK| 70|     0|  9", obw)
        Write2DXF("$BLIPMODE| 70|     0|  9", obw)
        Write2DXF("$CHAMFERA| 40|0.0|  9", obw)
        Write2DXF("$CHAMFERB| 40|0.0|  9", obw)
        Write2DXF("$SKPOLY| 70|     0|  9", obw)
        ' Creation and update times are both written from JulianDate at export time.
        Write2DXF("$TDCREATE| 40|" & JulianDate() & "|  9", obw)
        Write2DXF("$TDUPDATE| 40|" & JulianDate() & "|  9", obw)
        Write2DXF("$TDINDWG| 40|0.025972338|  9", obw)
        Write2DXF("$TDUSRTIMER| 40|0.0259710185|  9", obw)
        Write2DXF("$USRTIMER| 70|     1|  9", obw)
        Write2DXF("$ANGBASE| 50|0.0|  9", obw)
        Write2DXF("$ANGDIR| 70|     0|  9", obw)
        Write2DXF("$PDMODE| 70|     0|  9", obw)
        Write2DXF("$PDSIZE| 40|0.0|  9", obw)
        Write2DXF("$PLINEWID| 40|0.0|  9", obw)
        Write2DXF("$COORDS| 70|     2|  9", obw)
        Write2DXF("$SPLFRAME| 70|     0|  9", obw)
        Write2DXF("$SPLINETYPE| 70|     6|  9", obw)
        Write2DXF("$SPLINESEGS| 70|     8|  9", obw)
        Write2DXF("$ATTDIA| 70|     0|  9", obw)
        Write2DXF("$ATTREQ| 70|     1|  9", obw)
        Write2DXF("$HANDLING| 70|     1|  9", obw)
        ' Written after all entities, so it is the next free handle: the counter is one past the
        ' last handle used.
        Write2DXF("$HANDSEED|  5|" & Hex(EntityHandle) & "|  9", obw)
        Write2DXF("$SURFTAB1| 70|     6|  9", obw)
        Write2DXF("$SURFTAB2| 70|     6|  9", obw)
        Write2DXF("$SURFTYPE| 70|     6|  9", obw)
        Write2DXF("$SURFU| 70|     6|  9", obw)
        Write2DXF("$SURFV| 70|     6|  9", obw)
        Write2DXF("$UCSNAME|  2||  9", obw)
        Write2DXF("$UCSORG| 10|0.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$UCSXDIR| 10|1.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$UCSYDIR| 10|0.0| 20|1.0| 30|0.0|  9", obw)
        Write2DXF("$PUCSNAME|  2||  9", obw)
        Write2DXF("$PUCSORG| 10|0.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$PUCSXDIR| 10|1.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$PUCSYDIR| 10|0.0| 20|1.0| 30|0.0|  9", obw)
        Write2DXF("$USERI1| 70|     0|  9", obw)
        Write2DXF("$USERI2| 70|     0|  9", obw)
        Write2DXF("$USERI3| 70|     0|  9", obw)
        Write2DXF("$USERI4| 70|     0|  9", obw)
        Write2DXF("$USERI5| 70|     0|  9", obw)
        Write2DXF("$USERR1| 40|0.0|  9", obw)
        Write2DXF("$USERR2| 40|0.0|  9", obw)
        Write2DXF("$USERR3| 40|0.0|  9", obw)
        Write2DXF("$USERR4| 40|0.0|  9", obw)
        Write2DXF("$USERR5| 40|0.0|  9", obw)
        Write2DXF("$WORLDVIEW| 70|     1|  9", obw)
        Write2DXF("$SHADEDGE| 70|     3|  9", obw)
        Write2DXF("$SHADEDIF| 70|    70|  9", obw)
        Write2DXF("$TILEMODE| 70|     1|  9", obw)
        Write2DXF("$MAXACTVP| 70|    64|  9", obw)
        Write2DXF("$PLIMCHECK| 70|     0|  9", obw)
        Write2DXF("$PEXTMIN| 10|0.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$PEXTMAX| 10|0.0| 20|0.0| 30|0.0|  9", obw)
        Write2DXF("$PLIMMIN| 10|0.0| 20|0.0|  9", obw)
        Write2DXF("$PLIMMAX| 10|12.0| 20|9.0|  9", obw)
        Write2DXF("$UNITMODE| 70|     0|  9", obw)
        Write2DXF("$VISRETAIN| 70|     1|  9", obw)
        Write2DXF("$PLINEGEN| 70|     0|  9", obw)
        Write2DXF("$PSLTSCALE| 70|     1|  9", obw)
        ' The trailing group 0 pairs with the ENDSEC at the start of the next call, and the same
        ' chaining runs through the TABLE lines that follow.
        Write2DXF("$INSUNITS| 70|    13|  0", obw)
        Write2DXF("ENDSEC|  0", obw)
        Write2DXF("SECTION|  2", obw)
        Write2DXF("TABLES|  0", obw)
        Write2DXF("TABLE|  2", obw)
        Write2DXF("VPORT| 70|     1|  0", obw)
        Write2DXF("VPORT|  2|*ACTIVE| 70|     0", obw)
        ' The viewport uses half of each extent: X1, Y1 from the maximum and X2, Y2 from the
        ' minimum, with its centre at their midpoint.
        Dim X1 As Single = DXFData.MaxExtX / 2
        Dim Y1 As Double = DXFData.MaxExtY / 2
        Dim X2 As Single = DXFData.MinExtX / 2
        Dim Y2 As Double = DXFData.MinExtY / 2
        Write2DXF(" 10|" & Format(X2, "") & "| 20|" & Format(Y2, ""), obw)
        Write2DXF(" 11|" & Format(X1, "") & "| 21|" & Format(Y1, ""), obw)
        Write2DXF(" 12|" & Format((X1 + X2) / 2, "") & "| 22|" & Format((Y1 + Y2) / 2, ""), obw)
        Write2DXF(" 13|0.0| 23|0.0", obw)
        Write2DXF(" 14|0.5| 24|0.5", obw)
        Write2DXF(" 15|0.5| 25|0.5", obw)
        Write2DXF(" 16|0.0| 26|0.0| 36|1.0", obw)
        Write2DXF(" 17|0.0| 27|0.0| 37|0.0", obw)
        ' Height 40 is X1 * 2, the full MaxExtX, and aspect 41 is X1 / Y1; a MaxExtY of 0 makes
        ' this a division by zero in Double arithmetic.
        Write2DXF(" 40|" & Format(X1 * 2, "") & "| 41|" & Format(X1 / Y1, "") & "| 42|50.0", obw)
        Write2DXF(" 43|0.0| 44|0.0| 50|0.0| 51|0.0", obw)
        Write2DXF(" 71|     0| 72|  1000| 73|     1| 74|     3| 75|     0| 76|     0| 77|     0| 78|     0", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|LTYPE| 70|     1", obw)
        Write2DXF("  0|LTYPE|  2|CONTINUOUS| 70|     0", obw)
        Write2DXF("  3|Solid line", obw)
        Write2DXF(" 72|    65| 73|     0| 40|0.0", obw)
        Write2DXF("  0|ENDTAB", obw)
        ' These layer names are the ones the entity writers use, plus 0 and TEXT.
        Write2DXF("  0|TABLE|  2|LAYER| 70|    12", obw)
        Write2DXF("  0|LAYER|  2|0| 70|     0| 62|     7|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|CBP| 70|     0| 62|     5|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|TEXT| 70|     0| 62|     7|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|SBP| 70|     0| 62|     6|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|WIRE| 70|     0| 62|     7|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|DIE| 70|     0| 62|     2|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|RING| 70|     0| 62|     9|  6|CONTINUOUS", obw)
        Write2DXF("  0|LAYER|  2|ATTACH| 70|     0| 62|     9|  6|CONTINUOUS", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|STYLE| 70|     2", obw)
        Write2DXF("  0|STYLE|  2|STANDARD| 70|     0| 40|0.0| 41|1.0| 50|0.0| 71|     0| 42|0.2|  3|txt|  4|", obw)
        Write2DXF("  0|STYLE|  2|ANNOTATIVE| 70|     0| 40|0.0| 41|1.0| 50|0.0| 71|     0| 42|0.2|  3|txt|  4|", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|VIEW| 70|     0", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|UCS| 70|     0", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|APPID| 70|     8", obw)
        Write2DXF("  0|APPID|  2|ACAD| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACADANNOTATIVE| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACADANNOPO| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACAD_DSTYLE_DIMJAG| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACAD_DSTYLE_DIMTALN| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACAD_MLEADERVER| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACAECLAYERSTANDARD| 70|     0", obw)
        Write2DXF("  0|APPID|  2|ACAD_EXEMPT_FROM_CAD_STANDARDS| 70|     0", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|TABLE|  2|DIMSTYLE| 70|     2", obw)
        Write2DXF("  0|DIMSTYLE|  2|STANDARD| 70|     0|  3||  4||  5||  6||  7|", obw)
        Write2DXF(" 40|1.0| 41|0.18| 42|0.0625| 43|0.38| 44|0.18| 45|0.0| 46|0.0| 47|0.0| 48|0.0", obw)
        Write2DXF("140|0.18|141|0.09|142|0.0|143|25.4|144|1.0|145|0.0|146|1.0|147|0.09", obw)
        Write2DXF(" 71|     0| 72|     0| 73|     1| 74|     1| 75|     0| 76|     0| 77|     0| 78|     0", obw)
        Write2DXF("170|     0|171|     2|172|     0|173|     0|174|     0|175|     0|176|     0|177|     0|178|     0", obw)
        Write2DXF("  0|DIMSTYLE|  2|ANNOTATIVE| 70|     0|  3||  4||  5||  6||  7|", obw)
        Write2DXF(" 40|0.0| 41|0.18| 42|0.0625| 43|0.38| 44|0.18| 45|0.0| 46|0.0| 47|0.0| 48|0.0", obw)
        Write2DXF("140|0.18|141|0.09|142|0.0|143|25.4|144|1.0|145|0.0|146|1.0|147|0.09", obw)
        Write2DXF(" 71|     0| 72|     0| 73|     1| 74|     1| 75|     0| 76|     0| 77|     0| 78|     0", obw)
        Write2DXF("170|     0|171|     2|172|     0|173|     0|174|     0|175|     0|176|     0|177|     0|178|     0", obw)
        Write2DXF("  0|ENDTAB", obw)
        Write2DXF("  0|ENDSEC", obw)
        ' Only ENDBLK records here take header handles; the BLOCK lines carry none.
        Write2DXF("  0|SECTION|  2|BLOCKS", obw)
        Write2DXF("  0|BLOCK|  8|0", obw)
        Write2DXF("  2|$MODEL_SPACE| 70|     0| 10|0.0| 20|0.0| 30|0.0|  3|$MODEL_SPACE|  1|", obw)
        Write2DXF("  0|ENDBLK|  5|" & GetHeaderHandle() & "|  8|0", obw)
        Write2DXF("  0|BLOCK| 67|     1|  8|0", obw)
        Write2DXF("  2|$PAPER_SPACE| 70|     0| 10|0.0| 20|0.0| 30|0.0|  3|$PAPER_SPACE|  1|", obw)
        Write2DXF("  0|ENDBLK|  5|" & GetHeaderHandle() & "| 67|     1|  8|0", obw)
        Write2DXF("  0|ENDSEC", obw)
        Return True
    End Function

    ''' <summary>
    ''' Returns the current handle as uppercase hex, then advances it: the first call after
    ''' DoSaveDXF resets gives "7D0" and leaves 2001.
    ''' </summary>
    Private Function GetEntityHandle() As String
        GetEntityHandle = Hex(EntityHandle)
        EntityHandle += 1
    End Function

    ''' <summary>
    ''' Same as GetEntityHandle for the separate header counter, which starts at 1000.
    ''' </summary>
    Private Function GetHeaderHandle() As String
        GetHeaderHandle = Hex(HeaderHandle)
        HeaderHandle += 1
    End Function

    ' Rotate pad if not on top edge
    Private Sub RotatePad(ByVal X As Integer)
        Dim Ra As Double
        ' L and R edges add 90 degrees to SBProt while B and T use it as is; 15 on an L edge gives
        ' 105 degrees, about 1.833 radians. Any other Edge value skips Rotate and leaves Tpad as
        ' the previous pad set it.
        If UCase(PadDat(X).Edge) = "L" Then
            ' adjust 90 degrees
            Ra = (90 + PadDat(X).SBProt) * (Math.PI / 180)
            Rotate(X, Ra)
        ElseIf UCase(PadDat(X).Edge) = "B" Then
            Ra = (PadDat(X).SBProt) * (Math.PI / 180)
            Rotate(X, Ra)
        ElseIf UCase(PadDat(X).Edge) = "R" Then
            Ra = (90 + PadDat(X).SBProt) * (Math.PI / 180)
            Rotate(X, Ra)
        ElseIf UCase(PadDat(X).Edge) = "T" Then
            Ra = (PadDat(X).SBProt) * (Math.PI / 180)
            Rotate(X, Ra)
        End If
    End Sub
    ''' <summary>
    ''' Puts the four corners of the SBP rectangle, rotated by Ra radians about SBPX, SBPY, into the
    ''' shared Tpad, in a loop order: unrotated, they are (-W, -H), (-W, +H), (+W, +H), (+W, -H)
    ''' from the centre.
    ''' </summary>
    Private Sub Rotate(ByVal X As Integer, ByVal Ra As Single)
        Dim W As Double
        Dim H As Double
        Dim B As Double
        Dim Ar As Double
        Dim Tan1 As Double
        Dim Tan2 As Double
        Dim rot1 As Double
        Dim rot2 As Double
        ' Rectangles use half of SBPh; other shapes use a quarter of SBPh, which SaveSBP has
        ' already reduced by SBPw.
        If UCase(PadDat(X).SBPshape) = "R" Then
            W = PadDat(X).SBPw / 2
            H = PadDat(X).SBPh / 2
            ' A zero height returns before Tpad is touched, so it keeps the corners of the last
            ' pad rotated.
            If H = 0 Then Exit Sub
            ' Ar is the corner angle measured from the height axis, and B is the distance from
            ' centre to corner.
            Ar = Math.Atan(W / H)
            rot1 = Ra + Ar
            rot2 = Ra - Ar
            B = Math.Sqrt(W ^ 2 + H ^ 2)
            ' With W = 1, H = 2, Ra = 0 and centre (5, 5) this gives (4, 3), then (4, 7), (6, 7)
            ' and (6, 3).
            Tpad.x1 = PadDat(X).SBPX - Math.Sin(rot1) * B
            Tpad.y1 = PadDat(X).SBPY - Math.Cos(rot1) * B
            Tpad.x2 = PadDat(X).SBPX + Math.Sin(rot2) * B
            Tpad.y2 = PadDat(X).SBPY + Math.Cos(rot2) * B
            Tpad.x3 = PadDat(X).SBPX - Math.Sin(rot1 + Math.PI) * B
            Tpad.y3 = PadDat(X).SBPY - Math.Cos(rot1 + Math.PI) * B
            Tpad.x4 = PadDat(X).SBPX - Math.Sin(rot2 + 2 * Math.PI) * B
            Tpad.y4 = PadDat(X).SBPY - Math.Cos(rot2 + 2 * Math.PI) * B
        Else
            W = PadDat(X).SBPw / 2
            H = PadDat(X).SBPh / 4
            If H = 0 Then Exit Sub
            Ar = Math.Atan(W / H)
            rot1 = Ra + Ar
            rot2 = Ra - Ar
            B = Math.Sqrt(W ^ 2 + H ^ 2)
            Tpad.x1 = PadDat(X).SBPX - Math.Sin(rot1) * B
            Tpad.y1 = PadDat(X).SBPY - Math.Cos(rot1) * B
            Tpad.x2 = PadDat(X).SBPX + Math.Sin(rot2) * B
            Tpad.y2 = PadDat(X).SBPY + Math.Cos(rot2) * B
            Tpad.x3 = PadDat(X).SBPX - Math.Sin(rot1 + Math.PI) * B
            Tpad.y3 = PadDat(X).SBPY - Math.Cos(rot1 + Math.PI) * B
            Tpad.x4 = PadDat(X).SBPX - Math.Sin(rot2 + 2 * Math.PI) * B
            Tpad.y4 = PadDat(X).SBPY - Math.Cos(rot2 + 2 * Math.PI) * B
        End If
    End Sub
    ''' <summary>
    ''' Returns how far an arc of radius Rad with rise Bulg stands above its chord at position Pnt:
    ''' Bulg at the centre and 0 at the chord ends.
    ''' </summary>
    Private Function Snap(ByVal Edg As String, ByVal cx As Single, ByVal cy As Single, ByVal Rad As Single, ByVal Bulg As Single, ByVal Pnt As Single) As Single
        Dim Tmp As Double
        Dim H2 As Double
        ' Edges L and R measure along y from cy; any other edge code measures along x from cx.
        If Edg = "L" Or Edg = "R" Then
            Tmp = Pnt - cy
            ' Abs keeps the square root defined when Pnt lies farther than Rad from the centre.
            H2 = Math.Sqrt(Math.Abs(Rad ^ 2 - Tmp ^ 2))
            Snap = Bulg - (Rad - H2)
        Else
            Tmp = Pnt - cx
            H2 = Math.Sqrt(Math.Abs(Rad ^ 2 - Tmp ^ 2))
            Snap = Bulg - (Rad - H2)
        End If
    End Function

    ' Save wire
    Public Sub SaveWires(ByVal obw As StreamWriter)
        Dim x As Integer = 0
        Dim res As Boolean
        ' Wire gets eight points (0 to 7), enough for the seven read for a STD polyline.
        ReDim Wire(7)
        ' BW is given one slot if it has none before the builders run.
        If BW Is Nothing Then ReDim BW(0)
        For x = 0 To UBound(PadDat) - 1
            ' Pads on DieID 0 use the base loop height and extension; pads on any other die use
            ' the stack values. A wire is written only when the build reports success.
            If PadDat(x).DieID = 0 Then
                res = BuildWire(x, False, SUBaseLoopHeight, SUBaseExtension, False)
                If res Then SaveWire(False, cYellow, "*WB*", DieDat(PadDat(x).DieID).Component, PadDat(x).PadNo, PadDat(x).PadType, PadDat(x).Net, obw)
            Else
                res = BuildWire(x, False, SUStackLoopHeight, SUStackExtension, True)
                If res Then SaveWire(False, cYellow, "*WB*", DieDat(PadDat(x).DieID).Component, PadDat(x).PadNo, PadDat(x).PadType, PadDat(x).Net, obw)
            End If
        Next
        ' Stitches use the stack loop height with their own extension and are written as stitch
        ' polylines, which changes the vertex count for COMPLEX models.
        For x = 0 To UBound(StitchDat) - 1
            res = BuildStitch(x, False, SUStackLoopHeight, SUStichExtension)
            If res Then SaveWire(True, cYellow, "*WB*", DieDat(StitchDat(x).SDieID).Component, StitchDat(x).SPad, StitchDat(x).SType, StitchDat(x).SNet, obw)
        Next
    End Sub
    ''' <summary>
    ''' Writes a DXF 999 comment line naming die, pad, type and net, then the wire polyline on layer
    ''' WIRE.
    ''' </summary>
    Public Sub SaveWire(ByVal Stitch As Boolean, ByVal colr As Integer, ByVal def As String, ByVal part As String, ByVal pin As String, ByVal typ As String, ByVal net As String, ByVal obw As StreamWriter)
        Dim T As String = def & "  Die: " & part & "  CBP: " & pin & "  Type: "
        ' A type without "/" is one letter; with "/" the letters at positions 1 and 3 are read, so
        ' "S/G" becomes "Signal/Ground  ". Unknown letters add nothing.
        Dim Num As Integer = InStr(typ, "/")
        Dim t1 As String = ""
        Dim t2 As String = ""
        If Num = 0 Then
            Select Case typ
                Case "P"
                    T = T & "Power  "
                Case "G"
                    T = T & "Ground  "
                Case "S"
                    T = T & "Signal  "
            End Select
        Else
            t1 = Mid(typ, 1, 1)
            t2 = Mid(typ, 3, 1)
            Select Case t1
                Case "P"
                    T = T & "Power/"
                Case "G"
                    T = T & "Ground/"
                Case "S"
                    T = T & "Signal/"
            End Select
            Select Case t2
                Case "P"
                    T = T & "Power  "
                Case "G"
                    T = T & "Ground  "
                Case "S"
                    T = T & "Signal  "
            End Select
        End If
        T = T & "NetName: " & net
        ' Group 999 is a comment in DXF, so this label is kept in the file but forms no entity and
        ' takes no handle.
        Write2DXF("999|" & T, obw)
        ' AddDXFPolyline reads the Wire points left by the build call just before this one in
        ' SaveWires.
        AddDXFPolyline(Stitch, "WIRE", colr, obw)
    End Sub

End Class
