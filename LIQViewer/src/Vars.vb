' Holds the shared state and routines of a wire-bond viewer and LCR calculator. LoadLIQ parses a
' layout file into die, pad, stitch, ring and beam-area arrays and sets the extents and zoom.
' LoadWBSU or ResetVals fill the SU* setup values; GetDefaultTo reads DieDat(0) for them, so the
' layout is loaded first. BuildWire and BuildStitch turn a pad or stitch into a chain of points in
' Wire, and Add2BW appends those points to BW as segments. CalcL and CalcR then fill each wire's
' inductance and resistance, and WriteLCRdoc writes them out. Text parsing always goes through
' SplitStr and the shared tmpS2 array.
Option Explicit On
Imports System.IO

Module Vars

	'Vars for openGL viewer.
	Public DataChanged As Boolean = False
	''' <summary>
	''' When True, LoadLIQ reloads the layout but keeps the current Zoff, DWH, ZSF, RotY and RotZ
	''' instead of recomputing them.
	''' </summary>
	Public ForceUpdate As Boolean = False
	''' <summary>
	''' Default wire-to-wire spacing: ResetVals copies it into SUGap, and LoadWBSU does the same
	''' when GapChecked is exactly "DEFAULT".
	''' </summary>
	Public W2W As Single = 0
	Public InVal As String = ""
	''' <summary>
	''' DWH keeps the larger picture side from the last LoadLIQ, ZSF is the power of two that brings
	''' that side to 1 or below, and Zoff is DWH / ZSF.
	''' </summary>
	Public DWH As Single = 0
	Public ZSF As Single = 0
	Public Zoff As Single = 0
	Public RotX As Single = 0
	Public LastX As Single = 0
	Public RotY As Single = 0
	Public LastY As Single = 0
	Public RotZ As Single = 0
	Public LastZ As Single = 0
	''' <summary>
	''' Largest half-width and half-height seen while LoadLIQ reads dies and sideboard pads; both
	''' are reset to 0 at the start of each load.
	''' </summary>
	Public MaxHW As Single = 0
	Public MaxHH As Single = 0
	Public PicWidth As Single = 0
	Public PicHeight As Single = 0
	Public m_Translate_X As Integer = 0
	Public m_Translate_Y As Integer = 0
	Public m_Translate_Z As Integer = 0
	Public Ipaint As Boolean = True
	Public m_Cube As Integer
	Public m_camera_radsFromEast As Single
	Public m_translationUnit As Single
	Public m_camera_direction_y As Integer
	Public xAngle As Single
	Public yAngle As Single
	Public zAngle As Single
	''' <summary>
	''' One 3D point of the wire path being built; BuildWire and BuildStitch fill Wire with these
	''' before Add2BW turns them into segments.
	''' </summary>
	Structure WireDat
		Dim x As Double
		Dim y As Double
		Dim z As Double
	End Structure
	Public Tpad As TP
	Public Structure TP
		Dim x1 As Double
		Dim x2 As Double
		Dim x3 As Double
		Dim x4 As Double
		Dim y1 As Double
		Dim y2 As Double
		Dim y3 As Double
		Dim y4 As Double
	End Structure
	''' <summary>
	''' Each build's ReDim Wire(7) gives eight zeroed points. STD fills 0–6, SIMPLE fills 0–3 and
	''' COMPLEX fills 0–4. After Add2BW with Vu True, points 0–6 are in viewer coordinates (divided
	''' by ZSF).
	''' </summary>
	Public Wire() As WireDat
	Public TTActive As Boolean = True
	''' <summary>
	''' Like the other record arrays here, BW keeps a spare last slot: Add2BW fills BW(UBound(BW))
	''' and then grows the array, so loops over finished wires run to UBound(BW) - 1.
	''' </summary>
	Public BW() As BWire
	Public MainDie As Integer
	Public MainStitch As Integer

	''' <summary>
	''' Stack and Stitch mark the wire kind. SegData has eight entries, and Add2BW fills entries
	''' 0–6. CalcL writes TLdc, TLac, TLm and TLs, and CalcR writes TRac and TRdc, both from TLen in
	''' microns.
	''' </summary>
	Structure BWire
		Dim Stack As Boolean
		Dim Stitch As Boolean
		Dim SegData() As seg
		Dim TLdc As Double
		Dim TLac As Double
		Dim TLl As Double
		Dim TLm As Double
		Dim TLs As Double
		Dim TC As Double
		Dim TRac As Double
		Dim TRdc As Double
		Dim TLen As Double
		Dim Pin As String
	End Structure
	''' <summary>
	''' sx..ez are unscaled model end points copied from Wire; CalcL reads sl as the segment length
	''' in microns and zeroes Ls on segments 0–2.
	''' </summary>
	Structure seg
		Dim sx As Double
		Dim sy As Double
		Dim sz As Double
		Dim ex As Double
		Dim ey As Double
		Dim ez As Double
		Dim Ldc As Double
		Dim Lac As Double
		Dim Ll As Double
		Dim Lm As Double
		Dim Ls As Double
		Dim C As Double
		Dim R As Double
		Dim sl As Double
	End Structure
	Public SF As Single = 1
	Public Pts(3) As PointF
	'Vars for 3D applications
	Public EntityHandle As Long = 0
	Public HeaderHandle As Long = 0
	Public EndAP As Boolean = False
	Public WB2WB As Double
	''' <summary>
	''' Each form instance pairs with an Active flag; ViewVisible, WBSUVisible and DXFVisible bring
	''' the form to the front when its flag is set and call Show otherwise.
	''' </summary>
	Public WBSU As New WBSetup
	Public WBSUActive As Boolean = False
	Public DXFX As New DXF
	Public DXFActive As Boolean = False
	Public VLIQ As New ViewLIQ
	Public ViewActive As Boolean = False

	Public ProName As String = ""
	Public WorkPath As String = ""
	Public AppPath As String = ""
	''' <summary>
	''' Numeric setup values used by the builds and LCR calculations, derived by LoadWBSU and
	''' ResetVals from the *Checked and *Value strings below; the report labels the lengths microns
	''' and the diameter mils, and SUFrequency is in hertz.
	''' </summary>
	Public SUDelta As Double = 0
	Public SUAlpha As Double = 0
	Public SUBeta As Double = 0
	Public SUModel As String = ""
	Public SUMaterial As String = ""
	Public SUDiameter As Double = 0
	Public SUBaseLoopHeight As Double = 0
	Public SUStackLoopHeight As Double = 0
	Public SUBaseExtension As Double = 0
	''' <summary>
	''' The value -1 makes BuildWire end a stacked-die wire's flat run at the base die edge;
	''' LoadWBSU sets it when StackExtensionChecked is exactly "BDIE".
	''' </summary>
	Public SUStackExtension As Double = -1
	Public SUStichExtension As Double = 0
	Public SUFrequency As Double = 0
	Public SUGap As Double = 0
	Public DefaultTo As String = ""
	Public AutoSave As Boolean = False
	Public DeltaValue As String = ""
	Public AlphaValue As String = ""
	Public BetaValue As String = ""
	Public ModelChecked As String = "STD"
	Public MaterialChecked As String = ""
	Public DiameterChecked As String = ""
	Public DiameterValue As String = ""
	Public BaseLoopHeightChecked As String = ""
	Public BaseLoopHeightValue As String = ""
	Public StackLoopHeightChecked As String = ""
	Public StackLoopHeightValue As String = ""
	Public BaseExtensionChecked As String = ""
	Public BaseExtensionValue As String = ""
	Public StackExtensionChecked As String = "-1"
	Public StackExtensionValue As String = ""
	Public StitchExensionChecked As String = ""
	Public StitchExtensionValue As String = ""
	Public FrequencyChecked As String = ""
	Public FrequencyValue As String = ""
	Public GapChecked As String = ""
	Public GapValue As String = ""
	Public InDeltaValue As String = ""
	Public InAlphaValue As String = ""
	Public InBetaValue As String = ""
	Public InModelChecked As String = "STD"
	Public InMaterialChecked As String = ""
	Public InDiameterChecked As String = ""
	Public InDiameterValue As String = ""
	Public InBaseLoopHeightChecked As String = ""
	Public InBaseLoopHeightValue As String = ""
	Public InStackLoopHeightChecked As String = ""
	Public InStackLoopHeightValue As String = ""
	Public InBaseExtensionChecked As String = ""
	Public InBaseExtensionValue As String = ""
	Public InStackExtensionChecked As String = "-1"
	Public InStackExtensionValue As String = ""
	Public InStitchExensionChecked As String = ""
	Public InStitchExtensionValue As String = ""
	Public InFrequencyChecked As String = ""
	Public InFrequencyValue As String = ""
	Public InGapChecked As String = ""
	Public InGapValue As String = ""
	Public InDefaultTo As String = ""

	Public DData As VariantType
	Public PData As Array
	Public tmpS2() As String
	''' <summary>
	''' LoadLIQ writes each record array at its UBound and grows it only when a record is complete,
	''' so only indexes below UBound hold finished records.
	''' </summary>
	Public DieDat() As DD
	Public PadDat() As PD
	Public StitchDat() As Stch
	Public RingDat() As Rng
	Public DapDat() As Dap
	Public DXFDapDat() As Dap
	Public TmpPad As PD
	Public G As Drawing.Graphics
	Public Pad1 As XY
	Public Pad2 As XY
	Public Bbw0 As XY
	Public Bbw1 As XY
	Public Bbw2 As XY
	Public Bbw3 As XY
	Public Bbw4 As XY
	Public Bbw5 As XY
	Public Bbw6 As XY
	Public Sbw0 As XY
	Public Sbw1 As XY
	Public Sbw2 As XY
	Public Stch0 As XY
	Public Stch1 As XY
	''' <summary>
	''' Set by LoadLIQ: the X and Y extents are padded by the last sideboard pad width, and both Z
	''' extents are twice the height of the last finished die.
	''' </summary>
	Public DXFData As DXFInfo
	Structure DXFInfo
		Dim MinExtX As Double
		Dim MinExtY As Double
		Dim MinExtZ As Double
		Dim MaxExtX As Double
		Dim MaxExtY As Double
		Dim MaxExtZ As Double
		Dim Center As Boolean
	End Structure
	Structure XY
		Dim sx As Single
		Dim sy As Single
		Dim ex As Single
		Dim ey As Single
	End Structure
	Structure Dap
		Dim SX As Double
		Dim SY As Double
		Dim EX As Double
		Dim EY As Double
		Dim Width As Double
		Dim Shape As String
	End Structure
	Structure DD
		Dim Component As String
		Dim DieX As Double
		Dim DieY As Double
		Dim DieZ As Double
		Dim Technology As String
		Dim Rot As Double
		Dim XO As Double
		Dim YO As Double
		Dim ZO As Double
	End Structure
	Structure PD
		Dim DieID As Integer
		Dim EDWin As Integer
		Dim PadX As Double
		Dim PadY As Double
		Dim PadZ As Double
		Dim PadH As Double
		Dim PadW As Double
		Dim Edge As String
		Dim PadShape As String
		Dim PadType As String
		Dim PadNo As String
		Dim Part As String
		Dim Net As String
		Dim SBPX As Double
		Dim SBPY As Double
		Dim SBPZ As Double
		Dim SBPw As Double
		Dim SBPh As Double
		Dim SBProt As Double
		Dim SBPshape As String
		Dim PWBX As Double
		Dim PWBY As Double
		Dim PWBZ As Double
		Dim SWBX As Double
		Dim SWBY As Double
		Dim SWBZ As Double
		Dim PXoff As Double
		Dim PYoff As Double
		Dim SXoff As Double
		Dim SYoff As Double
		Dim Stitch As Boolean
	End Structure
	Structure Stch
		Dim SDieID As Integer
		Dim SPad As String
		Dim SPart As String
		Dim SEdge As String
		Dim SNet As String
		Dim SType As String
		Dim SX As Double
		Dim SY As Double
		Dim SZ As Double
		Dim SXoff As Double
		Dim SYoff As Double
		Dim EDieID As Integer
		Dim EPad As String
		Dim EPart As String
		Dim EEdge As String
		Dim ENet As String
		Dim EType As String
		Dim EX As Double
		Dim EY As Double
		Dim EZ As Double
		Dim EXoff As Double
		Dim EYoff As Double
	End Structure
	Structure Rng
		Dim Shape As String
		Dim ULX As Double
		Dim ULY As Double
		Dim LRX As Double
		Dim LRY As Double
		Dim Width As Double
		Dim Bulge As Double
		Dim Type As String
	End Structure

	Public Sub ViewVisible()
		If ViewActive Then
			VLIQ.BringToFront()
		Else
			VLIQ.Show()
		End If
	End Sub

	Public Sub WBSUVisible()
		If WBSUActive Then
			WBSU.BringToFront()
		Else
			WBSU.Show()
		End If
	End Sub

	Public Sub DXFVisible()
		If DXFActive Then
			DXFX.BringToFront()
		Else
			DXFX.Show()
		End If
	End Sub

	''' <summary>
	''' Scans backwards for the last \ or / and returns the text after it, so "dir\sub\a.liq" gives
	''' "a.liq"; a name with no separator comes back whole, and a trailing separator yields an empty
	''' string.
	''' </summary>
	Public Function GetFiln(ByVal S As String) As String
		Dim Fn As String
		Dim I As Integer
		If S = "" Then
			Return ""
		Else
			Fn = S
			For I = Len(Fn) To 1 Step -1
				If Mid(Fn, I, 1) = "\" Or Mid(Fn, I, 1) = "/" Then
					Fn = RightStr(Fn, Len(Fn) - I)
					Exit For
				End If
			Next
			Return Fn
		End If
	End Function

	''' <summary>
	''' Splits S on Dlm into the shared tmpS2, trimming each token so runs of spaces act as one
	''' separator. One unfilled slot always follows the last token, so "A  B" gives {"A", "B", ""}.
	''' With "=" the key lands in tmpS2(0) and the value in tmpS2(1). Callers index fields directly,
	''' so a line with too few tokens raises IndexOutOfRangeException.
	''' </summary>
	Public Sub SplitStr(ByVal S As String, ByVal Dlm As String)
		Dim I As Integer
		Dim S1 As String
		Dim S2 As String
		ReDim tmpS2(0)
		S1 = Trim(S)
		Do While RightStr(S, 1) = Chr(13) Or RightStr(S, 1) = Chr(10)
			S = LeftStr(S, Len(S) - 1)
		Loop
		Do
			I = InStr(S1, Dlm)
			If I > 0 Then
				tmpS2(UBound(tmpS2)) = LeftStr(S1, I - 1)
			ElseIf I = 0 And S1 <> vbNullString Then
				tmpS2(UBound(tmpS2)) = S1
			End If
			S1 = Trim(RightStr(S1, Len(S1) - I - (Len(Dlm) - 1)))
			ReDim Preserve tmpS2(UBound(tmpS2) + 1)
		Loop While I > 0
	End Sub

	''' <summary>
	''' Returns the last Length characters, or the whole string when it is shorter; RightStr("abc",
	''' 5) gives "abc" and a Length of 0 gives "".
	''' </summary>
	Public Function RightStr(ByVal Value As String, ByVal Length As Integer) As String
		Dim i As Integer
		If Value = "" Then
			Return ""
		Else
			i = Value.Length - Length
			If Value.Length >= Length Then
				Return Value.Substring(i, Length)
			Else
				Return Value
			End If
		End If
	End Function

	''' <summary>
	''' Returns the first Length characters, or the whole string when it is shorter; an empty input
	''' gives "".
	''' </summary>
	Public Function LeftStr(ByVal Value As String, ByVal Length As Integer) As String
		If Value = "" Then
			Return ""
		Else
			If Value.Length >= Length Then
				Return Value.Substring(0, Length)
			Else
				Return Value
			End If
		End If
	End Function

	''' <summary>
	''' Commas become points before Val, so "1,5" reads as 1.5; Val stops at the first character it
	''' cannot use and gives 0 for text with no leading number.
	''' </summary>
	Public Function CVS(ByVal S As String) As Single
		Return Val(Replace(S, ",", "."))
	End Function

	Public Function CVD(ByVal S As String) As Double
		CVD = Val(Replace(S, ",", "."))
	End Function

	''' <summary>
	''' Unlike CVS and CVD there is no comma replacement, so "1,5" yields 1.
	''' </summary>
	Public Function CVI(ByVal S As String) As Integer
		CVI = Val(S)
	End Function

	''' <summary>
	''' Scales by 1000 after the same comma handling, so "2,5" becomes 2500; the Double result is
	''' converted implicitly to Int64.
	''' </summary>
	Public Function CVL(ByVal S As String) As Int64
		Return Val(Replace(S, ",", ".")) * 1000
	End Function

	''' <summary>
	''' Draws on the shared Graphics G, which must be set before the first call.
	''' </summary>
	Public Sub DrawLine(ByVal P As Pen, ByVal x1 As Single, ByVal y1 As Single, _
						ByVal x2 As Single, ByVal y2 As Single)
		G.DrawLine(P, x1, y1, x2, y2)
	End Sub

	''' <summary>
	''' Reads AP &amp; "3D.liq" line by line, skipping blank and * lines, and dispatches on the
	''' first space-separated token. AP must end with a path separator. All five record arrays are
	''' reset first, so a missing file leaves each with one empty slot and returns before the
	''' extents or zoom change. Pads find their die by component name and stitches find their pads,
	''' so dies must precede their pads, and pads must precede SBP, WB and STCH lines.
	''' </summary>
	Public Sub LoadLIQ(ByVal AP As String)

		Dim Sr As StreamReader
		Dim tmpD As Double
		Dim tmpD90 As Double
		Dim S As String = ""
		Dim I As Integer
		Dim Itm As String
		Dim tmpW As Double
		Dim tmpI As Integer = 0
		ReDim PadDat(0)
		ReDim DieDat(0)
		ReDim StitchDat(0)
		ReDim RingDat(0)
		ReDim DapDat(0)
		MaxHH = 0
		MaxHW = 0
		tmpD = 0
		tmpW = 0


		If Not File.Exists(AP & "3D.liq") Then
			Exit Sub
		End If

		Sr = New StreamReader(AP & "3D.liq")
		Try
		Do While Sr.Peek <> -1
			S = Sr.ReadLine
			If S = "" Then Continue Do
			If LeftStr(S, 1) = "*" Then Continue Do
			SplitStr(S, " ")
			Select Case tmpS2(0)
				' Load DIE Data
				Case "TECHNOLOGY"
					DieDat(UBound(DieDat)).Technology = tmpS2(1)
				Case "LIQ_COMPONENT"
					DieDat(UBound(DieDat)).Component = tmpS2(1)
				Case "CompL"
					' CompL is the Y size and CompW the X size, and each keeps MaxHH or MaxHW at
					' the largest half size seen.
					DieDat(UBound(DieDat)).DieY = CVD(tmpS2(1))
					If DieDat(UBound(DieDat)).DieY / 2 > MaxHH Then MaxHH = DieDat(UBound(DieDat)).DieY / 2
				Case "CompW"
					DieDat(UBound(DieDat)).DieX = CVD(tmpS2(1))
					If DieDat(UBound(DieDat)).DieX / 2 > MaxHW Then MaxHW = DieDat(UBound(DieDat)).DieX / 2
				Case "CompZ"
					DieDat(UBound(DieDat)).DieZ = CVD(tmpS2(1))
				Case "Rotation"
					DieDat(UBound(DieDat)).Rot = CVD(tmpS2(1))
				Case "OffsetX"
					DieDat(UBound(DieDat)).XO = CVD(tmpS2(1))
				Case "OffsetY"
					DieDat(UBound(DieDat)).YO = CVD(tmpS2(1))
				Case "OffsetZ"
					DieDat(UBound(DieDat)).ZO = CVD(tmpS2(1))
					ReDim Preserve DieDat(UBound(DieDat) + 1)

					' Load Topside Pad Data
				Case "CBP"
					I = UBound(PadDat)
					PadDat(I).PadNo = tmpS2(1)
					PadDat(I).Part = tmpS2(2)
					PadDat(I).PadX = CVD(tmpS2(3))
					PadDat(I).PadY = CVD(tmpS2(4))
					' Field 5 is skipped. For pads on edge L or R the height and width are
					' swapped, so a pad read as height 40 and width 80 is stored with PadH 80 and
					' PadW 40.
					PadDat(I).PadH = CVD(tmpS2(6))
					PadDat(I).PadW = CVD(tmpS2(7))
					PadDat(I).Edge = LeftStr(tmpS2(8), 1)
					Select Case PadDat(I).Edge
						Case "L", "R"
							tmpD = PadDat(I).PadH
							PadDat(I).PadH = PadDat(I).PadW
							PadDat(I).PadW = tmpD
					End Select
					PadDat(I).PadShape = LeftStr(tmpS2(9), 1)
					PadDat(I).PadType = LeftStr(tmpS2(10), 1)
					PadDat(I).Net = tmpS2(11)
					PadDat(I).EDWin = Val(tmpS2(12))
					' There is no Exit For, so the last die with a matching component wins; with
					' no match DieID and PadZ stay 0. The die still being filled at UBound is not
					' searched.
					For tmpI = 0 To UBound(DieDat) - 1
						If DieDat(tmpI).Component = PadDat(I).Part Then
							PadDat(I).DieID = tmpI
							PadDat(I).PadZ = DieDat(tmpI).DieZ + DieDat(tmpI).ZO
						End If
					Next
					ReDim Preserve PadDat(UBound(PadDat) + 1)


					' Load SideBoard Pad Data
				Case "SBP"
					' Every pad with this name and part is updated, not just the first one.
					For tmpI = 0 To UBound(PadDat) - 1
						If PadDat(tmpI).PadNo = tmpS2(1) And PadDat(tmpI).Part = tmpS2(3) Then
							With PadDat(tmpI)
								.SBPX = CVD(tmpS2(4))
								.SBPY = CVD(tmpS2(5))
								.SBPh = CVD(tmpS2(7))
								.SBPw = CVD(tmpS2(8))
								' tmpW ends up holding the width of the last matched sideboard
								' pad; after the loop it pads the DXF X and Y extents.
								tmpW = .SBPw
								.SBProt = CVD(tmpS2(9))
								.SBPshape = LeftStr(tmpS2(10), 1)
								' Uses |centre + half size|, so a pad at X = -300 with width 100
								' counts as 250.
								If Math.Abs(.SBPY + (.SBPh / 2)) > MaxHH Then MaxHH = Math.Abs(.SBPY + (.SBPh / 2))
								If Math.Abs(.SBPX + (.SBPw / 2)) > MaxHW Then MaxHW = Math.Abs(.SBPX + (.SBPw / 2))
							End With
						Else

						End If
					Next tmpI

				Case "WB"
					' Only the first pad with this name and part gets the bond positions.
					For tmpI = 0 To UBound(PadDat) - 1
						If PadDat(tmpI).PadNo = tmpS2(1) And PadDat(tmpI).Part = tmpS2(2) Then
							With PadDat(tmpI)
								.PWBX = CVD(tmpS2(3))
								.PWBY = CVD(tmpS2(4))
								.PXoff = CVD(tmpS2(5))
								.PYoff = CVD(tmpS2(6))
								.SWBX = CVD(tmpS2(8))
								.SWBY = CVD(tmpS2(9))
								.SXoff = CVD(tmpS2(10))
								.SYoff = CVD(tmpS2(11))
								' Field 7 is skipped; field 12 overwrites the PadZ taken from the
								' die and also becomes PWBZ, while field 13 sets both SBPZ and
								' SWBZ.
								.PadZ = CVD(tmpS2(12))
								.SBPZ = CVD(tmpS2(13))
								.PWBZ = CVD(tmpS2(12))
								.SWBZ = CVD(tmpS2(13))
							End With
							Exit For

						End If
					Next tmpI

					' Load Stitch Data
				Case "STCH"
					' The start pad uses fields 1–6, the end pad fields 7–12 and the heights
					' fields 13 and 14. Edge, die, type and net come from the first pad whose name
					' and part match; an unmatched pad leaves them at their defaults (DieID 0).
					I = UBound(StitchDat)
					StitchDat(I).SPad = tmpS2(1)
					StitchDat(I).SPart = tmpS2(2)
					For tmpI = 0 To UBound(PadDat) - 1
						If PadDat(tmpI).PadNo = StitchDat(I).SPad And PadDat(tmpI).Part = StitchDat(I).SPart Then
							StitchDat(I).SEdge = PadDat(tmpI).Edge
							Exit For
						End If
					Next tmpI
					StitchDat(I).SPad = tmpS2(1)
					StitchDat(I).SPart = tmpS2(2)
					StitchDat(I).SX = CVD(tmpS2(3))
					StitchDat(I).SY = CVD(tmpS2(4))
					StitchDat(I).SXoff = CVD(tmpS2(5))
					StitchDat(I).SYoff = CVD(tmpS2(6))
					For tmpI = 0 To UBound(PadDat) - 1
						If PadDat(tmpI).PadNo = StitchDat(I).SPad And PadDat(tmpI).Part = StitchDat(I).SPart Then
							StitchDat(I).SEdge = PadDat(tmpI).Edge
							StitchDat(I).SDieID = PadDat(tmpI).DieID
							StitchDat(I).SType = PadDat(tmpI).PadType
							StitchDat(I).SNet = PadDat(tmpI).Net
							Exit For
						End If
					Next tmpI
					StitchDat(I).EPad = tmpS2(7)
					StitchDat(I).EPart = tmpS2(8)
					StitchDat(I).EX = CVD(tmpS2(9))
					StitchDat(I).EY = CVD(tmpS2(10))
					StitchDat(I).EXoff = CVD(tmpS2(11))
					StitchDat(I).EYoff = CVD(tmpS2(12))
					For tmpI = 0 To UBound(PadDat) - 1
						If PadDat(tmpI).PadNo = StitchDat(I).EPad And PadDat(tmpI).Part = StitchDat(I).EPart Then
							StitchDat(I).EEdge = PadDat(tmpI).Edge
							StitchDat(I).EDieID = PadDat(tmpI).DieID
							StitchDat(I).EType = PadDat(tmpI).PadType
							StitchDat(I).ENet = PadDat(tmpI).Net

							Exit For
						End If
					Next tmpI
					StitchDat(I).SZ = CVD(tmpS2(13))
					StitchDat(I).EZ = CVD(tmpS2(14))
					ReDim Preserve StitchDat(UBound(StitchDat) + 1)

					' Load Ring Data.
				Case "RING"
					I = UBound(RingDat)
					' Field 1 is skipped, and Shape and Type keep only their first letter.
					RingDat(I).Shape = LeftStr(tmpS2(2), 1)
					RingDat(I).ULX = CVD(tmpS2(3))
					RingDat(I).ULY = CVD(tmpS2(4))
					RingDat(I).LRX = CVD(tmpS2(5))
					RingDat(I).LRY = CVD(tmpS2(6))
					RingDat(I).Width = CVD(tmpS2(7))
					RingDat(I).Bulge = CVD(tmpS2(8))
					RingDat(I).Type = LeftStr(tmpS2(9), 1)
					ReDim Preserve RingDat(UBound(RingDat) + 1)

					' Load Beam Area Data.
				Case "DAP"
					I = UBound(DapDat)
					' The shape letter is upper-cased, so "r" and "R" store the same value.
					DapDat(I).Shape = UCase(LeftStr(tmpS2(1), 1))
					' These fields go through CVD, like the other coordinates.
					DapDat(I).SX = CVD(tmpS2(2))
					DapDat(I).SY = CVD(tmpS2(3))
					DapDat(I).EX = CVD(tmpS2(4))
					DapDat(I).EY = CVD(tmpS2(5))
					DapDat(I).Width = CVD(tmpS2(6))
					ReDim Preserve DapDat(UBound(DapDat) + 1)
			End Select
		Loop
		Finally
		' Finally closes the reader even when a short line makes an index throw; the exception
		' still leaves LoadLIQ, so the extents and zoom below are not updated.
		Sr.Close()
		Sr.Dispose()
		End Try

		PicHeight = MaxHH * 2
		PicWidth = MaxHW * 2
		DXFData.MaxExtX = (MaxHW + tmpW) * 2
		DXFData.MaxExtY = (MaxHH + tmpW) * 2
		' Reads the last finished die, so at least one die block ending in OffsetZ is required;
		' with none, the index is -1 and the access throws.
		DXFData.MaxExtZ = DieDat(UBound(DieDat) - 1).DieZ * 2
		DXFData.MinExtX = (-(MaxHW + tmpW) * 2)
		DXFData.MinExtY = (-(MaxHH + tmpW) * 2)
		DXFData.MinExtZ = DieDat(UBound(DieDat) - 1).DieZ * 2

		' With ForceUpdate set this block is skipped, so a reload keeps the current zoom and
		' rotation.
		If Not ForceUpdate Then
			If PicHeight > PicWidth Then
				Zoff = PicHeight
			Else
				Zoff = PicWidth
			End If
			DWH = Zoff
			tmpD = Zoff
			ZSF = 1
			' Doubles ZSF until the larger side fits in 1: a 5000 × 3000 layout gives ZSF 8192 and
			' Zoff about 0.61, while a side of 1 or less leaves ZSF at 1.
			Do Until tmpD <= 1
				ZSF = ZSF * 2
				tmpD = tmpD / 2
			Loop
			Zoff = DWH / ZSF

			RotY = 0
			RotZ = 0
		End If
		' Assigning only shares the array; the ReDim Preserve that follows allocates a new array
		' of the same length and copies the Dap values, so DXFDapDat no longer shares storage with
		' DapDat.
		DXFDapDat = DapDat
		ReDim Preserve DXFDapDat(UBound(DapDat))
	End Sub


	''' <summary>
	''' Restores the default setup: gold, 1 mil, 1 MHz, every loop height and extension at the full
	''' base-die height, the gap from W2W, and angle strings 50/90/20. DefaultTo is cleared first
	''' because GetDefaultTo reads it, and DieDat(0) must exist. SUDelta, SUAlpha and SUBeta keep
	''' their values, and SUStackExtension gets a height rather than the -1 sentinel.
	''' </summary>
	Public Sub ResetVals()
		DefaultTo = ""
		MaterialChecked = "Au"
		SUMaterial = "Au"
		DiameterChecked = "1"
		SUDiameter = 1
		DiameterValue = "1"
		FrequencyChecked = "Mhz"
		SUFrequency = 1000000
		FrequencyValue = "1"

		BaseLoopHeightChecked = "Die"
		SUBaseLoopHeight = GetDefaultTo()
		BaseLoopHeightValue = Format(GetDefaultTo(), "0.000")
		BaseExtensionChecked = "Die"
		SUBaseExtension = GetDefaultTo()
		BaseExtensionValue = Format(GetDefaultTo(), "0.000")
		StackLoopHeightChecked = "Die"
		SUStackLoopHeight = GetDefaultTo()
		StackLoopHeightValue = Format(GetDefaultTo(), "0.000")
		StackExtensionChecked = "Die"
		SUStackExtension = GetDefaultTo()
		StackExtensionValue = Format(GetDefaultTo(), "0.000")
		StitchExensionChecked = "Die"
		SUStichExtension = GetDefaultTo()
		StitchExtensionValue = Format(GetDefaultTo(), "0.000")

		GapChecked = "Default"
		SUGap = W2W
		GapValue = Format(W2W, "0.000")

		DeltaValue = "50"
		AlphaValue = "90"
		BetaValue = "20"

	End Sub

	''' <summary>
	''' Returns a fraction of the base die height chosen by DefaultTo: "" gives the full height, and
	''' "1/2" with a 200-micron die gives 100. Any other text gives 0.
	''' </summary>
	Public Function GetDefaultTo() As Single
		GetDefaultTo = 0
		Select Case DefaultTo
			Case ""
				GetDefaultTo = DieDat(0).DieZ
			Case "1/8"
				GetDefaultTo = DieDat(0).DieZ * 0.125
			Case "1/4"
				GetDefaultTo = DieDat(0).DieZ * 0.25
			Case "1/2"
				GetDefaultTo = DieDat(0).DieZ * 0.5
		End Select
	End Function

	''' <summary>
	''' Reads KEY=VALUE lines, skipping blank and * lines; keys are upper-cased, values are not, and
	''' unknown keys are ignored. Each *VALUE key reads its *CHECKED global as it stands at that
	''' moment, so the CHECKED line must precede its VALUE line, and DEFAULTTO must precede the
	''' heights. If FP is missing, WBSU.SaveNewDefaults runs first, and the file has to exist by the
	''' time the reader opens it.
	''' </summary>
	Public Sub LoadWBSU(ByVal FP As String)
		Dim Sr As StreamReader
		Dim S As String
		Dim I As String
		Dim S2 As String
		Dim tmpD As Single = 0
		If Not File.Exists(FP) Then WBSU.SaveNewDefaults()

		DataChanged = False

		Sr = New StreamReader(FP)
		Try
		Do While Sr.Peek <> -1
			S = Sr.ReadLine
			If S = "" Then Continue Do
			If LeftStr(S, 1) = "*" Then Continue Do
			SplitStr(S, "=")
			S2 = UCase(tmpS2(0))
			'Wire Bond Stack Utility Items.
			If S2 = "AUTOSAVE" Then
				' CBool raises InvalidCastException on text it cannot convert.
				AutoSave = CBool(tmpS2(1))
			ElseIf S2 = "DELTAVALUE" Then
				DeltaValue = tmpS2(1)
				SUDelta = CVD(tmpS2(1))
			ElseIf S2 = "ALPHAVALUE" Then
				AlphaValue = tmpS2(1)
				SUAlpha = CVD(tmpS2(1))
			ElseIf S2 = "BETAVALUE" Then
				BetaValue = tmpS2(1)
				SUBeta = CVD(tmpS2(1))
			ElseIf S2 = "MODEL" Then
				ModelChecked = tmpS2(1)
				SUModel = tmpS2(1)
			ElseIf S2 = "DEFAULTTO" Then
				DefaultTo = tmpS2(1)
			ElseIf S2 = "MATERIALCHECKED" Then
				MaterialChecked = tmpS2(1)
				SUMaterial = tmpS2(1)
			ElseIf S2 = "DIAMETERCHECKED" Then
				DiameterChecked = tmpS2(1)
			ElseIf S2 = "DIAMETERVALUE" Then
				DiameterValue = tmpS2(1)
				' Any choice other than CUSTOM is itself the diameter, so DiameterChecked "1.25"
				' gives SUDiameter 1.25 whatever DiameterValue holds.
				If UCase(DiameterChecked) = "CUSTOM" Then
					SUDiameter = CVD(tmpS2(1))
				Else
					SUDiameter = CVD(DiameterChecked)
				End If
			ElseIf S2 = "FREQUENCYCHECKED" Then
				FrequencyChecked = tmpS2(1)
				' tmpD is a multiplier that starts at 0 on each call. A FREQUENCYVALUE without an
				' earlier recognised unit therefore sets SUFrequency to 0, and CalcR then does
				' nothing. "MHz" with value 2 gives 2000000.
				I = UCase(tmpS2(1))
				If I = "HZ" Then
					tmpD = 1
				ElseIf I = "KHZ" Then
					tmpD = 1000
				ElseIf I = "MHZ" Then
					tmpD = 1000000
				ElseIf I = "GHZ" Then
					tmpD = 1000000000
				End If
			ElseIf S2 = "FREQUENCYVALUE" Then
				FrequencyValue = tmpS2(1)
				SUFrequency = CVD(tmpS2(1)) * tmpD
			ElseIf S2 = "BASELOOPHEIGHTCHECKED" Then
				BaseLoopHeightChecked = tmpS2(1)
			ElseIf S2 = "BASELOOPHEIGHTVALUE" Then
				BaseLoopHeightValue = tmpS2(1)
				' DIE ignores the stored number and uses the GetDefaultTo height.
				If UCase(BaseLoopHeightChecked) = "DIE" Then
					SUBaseLoopHeight = GetDefaultTo()
				Else
					SUBaseLoopHeight = CVD(BaseLoopHeightValue)
				End If
			ElseIf S2 = "BASEEXTENSIONCHECKED" Then
				BaseExtensionChecked = tmpS2(1)
			ElseIf S2 = "BASEEXTENSIONVALUE" Then
				BaseExtensionValue = tmpS2(1)
				If UCase(BaseExtensionChecked) = "DIE" Then
					SUBaseExtension = GetDefaultTo()
				Else
					SUBaseExtension = CVD(BaseExtensionValue)
				End If
			ElseIf S2 = "STACKLOOPHEIGHTCHECKED" Then
				StackLoopHeightChecked = tmpS2(1)
			ElseIf S2 = "STACKLOOPHEIGHTVALUE" Then
				StackLoopHeightValue = tmpS2(1)
				If UCase(StackLoopHeightChecked) = "DIE" Then
					SUStackLoopHeight = GetDefaultTo()
				Else
					SUStackLoopHeight = CVD(StackLoopHeightValue)
				End If
			ElseIf S2 = "STACKEXTENSIONCHECKED" Then
				StackExtensionChecked = tmpS2(1)
			ElseIf S2 = "STACKEXTENSIONVALUE" Then
				StackExtensionValue = tmpS2(1)
				' DIE is matched after upper-casing but BDIE only as written; BDIE stores the -1
				' sentinel that BuildWire checks.
				If UCase(StackExtensionChecked) = "DIE" Then
					SUStackExtension = GetDefaultTo()
				ElseIf StackExtensionChecked = "BDIE" Then
					SUStackExtension = -1
				Else
					SUStackExtension = CVD(StackExtensionValue)
				End If
			ElseIf S2 = "STITCHEXTENSIONCHECKED" Then
				StitchExensionChecked = tmpS2(1)
			ElseIf S2 = "STITCHEXTENSIONVALUE" Then
				StitchExtensionValue = tmpS2(1)
				' This test and the GAPCHECKED test below are case-sensitive, unlike the
				' loop-height tests.
				If StitchExensionChecked = "DIE" Then
					SUStichExtension = GetDefaultTo()
				Else
					SUStichExtension = CVD(StitchExtensionValue)
				End If
			ElseIf S2 = "GAPCHECKED" Then
				GapChecked = tmpS2(1)
			ElseIf S2 = "GAPVALUE" Then
				GapValue = tmpS2(1)
				If GapChecked = "DEFAULT" Then
					SUGap = W2W
				Else
					SUGap = CVS(GapValue)
				End If
			End If
		Loop
		Finally
		Sr.Close()
		Sr.Dispose()
		End Try


	End Sub

	''' <summary>
	''' Fills the inductance fields of every finished BW entry. Lengths in microns are converted to
	''' centimetres, and r (tmpR90) is the wire radius in centimetres from SUDiameter in mils. TLs
	''' sums 2·l·ln(2h/r) along the path, using the set loop height for the rising leg and each
	''' segment's mean height afterwards. TLdc, TLac and TLm use the whole length TLen.
	''' </summary>
	Public Sub CalcL()
		Dim J As Integer
		Dim I As Integer
		Dim tmpD90 As Single
		' Holds the diameter in centimetres for the radius, then is reused for each segment length
		' inside the loop.
		Dim tmpD As Single = Mil2CM(CSng(SUDiameter))
		Dim tmpR90 As Single = tmpD / 2
		Dim tmpD3 As Single
		Dim tmpD4 As Single
		Dim tmpD5 As Single
		Dim tmpD6 As Single
		Dim tmpD7 As Single
		Dim tmpL2 As Single
		Dim hd As Single

		For I = 0 To UBound(BW) - 1
			tmpD3 = 0
			tmpD4 = 0
			tmpD5 = 0
			tmpD6 = 0
			tmpD7 = 0
			tmpL2 = 0
			hd = 0
			With BW(I)
				For J = 0 To UBound(.SegData) - 1
					tmpD = U2CM(.SegData(J).sl)
					' In STD, segments 0 to 3 (SIMPLE and COMPLEX: segment 0) are summed into one rising leg.
					' That leg's self term uses the set loop height as h.
					If (J <= 3 And UCase(ModelChecked) = "STD") Or (J = 0 And UCase(ModelChecked) = "SIMPLE") Or (J = 0 And UCase(ModelChecked) = "COMPLEX") Then tmpD4 = tmpD4 + tmpD
					If (J = 3 And UCase(ModelChecked) = "STD") Or (J = 0 And UCase(ModelChecked) = "SIMPLE") Or (J = 0 And UCase(ModelChecked) = "COMPLEX") Then
						' Find Base for Top Side Pad and calculate length of part*2 * loge (2 * h/r)
						tmpD3 = U2CM(SUBaseLoopHeight)
						If .Stitch Or .Stack Then
							tmpD3 = U2CM(SUStackLoopHeight)
						End If
						' Example: a 100-micron loop height on a 1-mil wire gives 2h/r = 0.02 /
						' 0.00127 ≈ 15.7, so each centimetre of rising leg adds about 2 × 2.76 ≈
						' 5.5 to TLs.
						tmpL2 = 2 * (Math.Log((2 * tmpD3) / tmpR90)) * tmpD4
						.SegData(0).Ls = 0
						.SegData(1).Ls = 0
						.SegData(2).Ls = 0
						tmpD6 = tmpL2
					End If
					If (J > 3 And UCase(ModelChecked) = "STD") Or (J > 0 And UCase(ModelChecked) = "SIMPLE") Or (J > 0 And UCase(ModelChecked) = "COMPLEX") Then
						' At J = UBound - 2 (5 with eight segments) the length is doubled before
						' its term is taken, and the loop then leaves through Skip, so segment 6
						' gets no term of its own.
						If J = UBound(.SegData) - 2 Then tmpD = tmpD + U2CM(.SegData(J).sl)
						' h is the mean of the two end heights; for stitch wires the base die
						' height is subtracted from it.
						tmpD3 = U2CM(Math.Abs(.SegData(J).sz + .SegData(J).ez) / 2)
						If .Stitch Then tmpD3 = tmpD3 - U2CM(DieDat(0).DieZ)
						' Clamps h to the radius so the log argument is at least 2; the stack
						' adjustment below comes afterwards and can lower h again.
						If tmpD3 < tmpR90 Then tmpD3 = tmpR90
						If .Stack Then
							If (J = 4 And UCase(ModelChecked) = "STD") Or (J = 1 And UCase(ModelChecked) = "SIMPLE") Or (J = 1 And UCase(ModelChecked) = "COMPLEX") Then
								' For a stacked wire's first segment after the rise, the die
								' height is subtracted when either end lies strictly inside the
								' base die's X/Y footprint.
								If (.SegData(J).sx > (-DieDat(0).DieX / 2) And .SegData(J).sx < (DieDat(0).DieX / 2) And
										.SegData(J).sy > (-DieDat(0).DieY / 2) And .SegData(J).sy < (DieDat(0).DieY / 2)) Or
										(.SegData(J).ex > (-DieDat(0).DieX / 2) And .SegData(J).ex < (DieDat(0).DieX / 2) And
										.SegData(J).ey > (-DieDat(0).DieY / 2) And .SegData(J).ey < (DieDat(0).DieY / 2)) Then
									tmpD3 = tmpD3 - U2CM(DieDat(0).DieZ)
								End If
							End If
						End If
						tmpL2 = 2 * (Math.Log((2 * tmpD3) / tmpR90)) * tmpD
						tmpD6 = tmpD6 + tmpL2
						If J = UBound(.SegData) - 2 Then GoTo Skip
					End If
				Next J
Skip:
				' For TLen 1000 microns and a 1-mil wire, l = 0.1 cm and 2l/r ≈ 157.5, so TLdc ≈
				' 0.2 × (5.06 − 0.75) ≈ 0.86 and TLac ≈ 0.81.
				tmpD = U2CM(.TLen)
				.TLdc = 2 * tmpD * (Math.Log(2 * (tmpD / tmpR90)) - (3 / 4))
				.TLac = 2 * tmpD * (Math.Log(2 * (tmpD / tmpR90)) - 1)
				tmpD90 = U2CM(SUGap)
				' TLm uses the spacing SUGap as d, and a wire shorter than d gets 0. With l = 0.1
				' cm and d = 0.01 cm, TLm = 0.2 × (ln 20 − 1 + 0.1) ≈ 0.42.
				If tmpD < tmpD90 Then
					.TLm = 0
				Else
					.TLm = 2 * tmpD * (Math.Log(2 * tmpD / tmpD90) - 1 + (tmpD90 / tmpD))
				End If

				.TLs = tmpD6

			End With
		Next I
	End Sub

	''' <summary>
	''' Fills TRac and TRdc for every finished BW entry from TLen in microns, SUDiameter and
	''' SUFrequency. A frequency of 0 returns at once and leaves the earlier values. Only AU, AL and
	''' CU set P and Pw; any other material leaves both at 0, so TRac is 0 and TRdc is a Single
	''' division by zero (Infinity, or NaN for a zero length).
	''' </summary>
	Public Sub CalcR()
		Dim L As Single
		Dim I As Integer
		Dim nr As Single = CSng(SUFrequency)
		Dim D As Single = Mil2U(CSng(SUDiameter))
		Dim Pw As Single
		Dim P As Single
		Dim A As Single
		Dim Ptr As Single
		Dim Rdc As Single
		Dim Rac As Single
		If nr = 0 Then Exit Sub

		' Ptr is 0.075/√f metres, taken to microns to match D, so 1 MHz gives 75. A skin depth
		' past the radius leaves the whole cross-section carrying the current.
		Ptr = 0.075 / Math.Sqrt(nr) * 1000000
		' After the clamp, (D − Ptr)·π·Ptr equals the full area π·D²/4; a 25.4-micron wire at 1
		' MHz clamps 75 to 12.7, and both areas are about 507 µm².
		If Ptr > D / 2 Then Ptr = D / 2

		Select Case UCase(SUMaterial)
			Case "AU"
				P = 2.44E-06
				Pw = 45.5
			Case "AL"
				P = 2.82E-06
				Pw = 36.5
			Case "CU"
				P = 1.68E-06
				Pw = 58.8
		End Select
		A = (D ^ 2) * Math.PI / 4
		For I = 0 To UBound(BW) - 1
			L = BW(I).TLen
			' Resistivity times length over the ring (D − Ptr)·π·Ptr; P is in Ω·cm, so 10000 takes it to
			' Ω·µm.
			Rac = (L * P * 10000) / (Math.PI * (D - Ptr) * Ptr)
			BW(I).TRac = Rac
			' Rdc is L over Pw times the full area. For 1000 microns of 1-mil gold wire, Rdc ≈
			' 1000 / (45.5 × 507) ≈ 0.043, and at 1 MHz Rac ≈ 24.4 / 507 ≈ 0.048.
			Rdc = L / (Pw * A)
			BW(I).TRdc = Rdc
		Next I
	End Sub

	''' <summary>
	''' Writes a fixed-width text report to WorkPath &amp; ProName &amp; "_LR.doc", replacing any
	''' earlier file, so WorkPath must end with a separator. Header lines start with *, followed by
	''' one block per finished BW entry. CalcL and CalcR must run first for the values to be
	''' current.
	''' </summary>
	Public Sub WriteLCRdoc()
		Dim F As Single
		Dim Fm As String

		Dim Sw As StreamWriter
		Dim Itm As String = "Base Die"

		Sw = New StreamWriter(WorkPath & ProName & "_LR.doc")
		Sw.WriteLine("*Output File: " & ProName & "_LR.doc")
		Sw.WriteLine("*Output Path: " & WorkPath)
		Sw.WriteLine("*")
		Sw.WriteLine("*Material: " & Space(22) & SUMaterial)
		F = CSng(SUFrequency)
		Fm = "hz"
		' Divides by 1000 up to three times, so 2500000 prints as 2.500 Mhz and 999 stays in hz.
		If F >= 1000 Then
			F = F / 1000
			Fm = "Khz"
		End If
		If F >= 1000 Then
			F = F / 1000
			Fm = "Mhz"
		End If
		If F >= 1000 Then
			F = F / 1000
			Fm = "Ghz"
		End If

		' Right(twelve spaces & text, 12) right-aligns each number in 12 columns; a formatted
		' value longer than 12 characters loses its leading characters.
		Sw.WriteLine("*Frequency:            " & Right("            " & Format(F, "0.000"), 12) & " " & Fm)
		Sw.WriteLine("*Wire Diameter:        " & Right("            " & Format(SUDiameter, "0.000"), 12) & " Mils")
		Sw.WriteLine("*Wire Distance:        " & Right("            " & Format(SUGap, "0.000"), 12) & " Microns")
		Sw.WriteLine("*")

		Sw.WriteLine("*Base Loop Height:     " & Right("            " & Format(SUBaseLoopHeight, "0.000"), 12) & " Microns")
		Sw.WriteLine("*Base Extension:       " & Right("            " & Format(SUBaseExtension, "0.000"), 12) & " Microns")
		Sw.WriteLine("*")

		Sw.WriteLine("*Stack Loop Height:    " & Right("            " & Format(SUStackLoopHeight, "0.000"), 12) & " Microns")
		Sw.WriteLine("*Stack Extension:      " & Right("            " & Format(SUStackExtension, "0.000"), 12) & " Microns")
		Sw.WriteLine("*Stich Extension:      " & Right("            " & Format(SUStichExtension, "0.000"), 12) & " Microns")
		Sw.WriteLine("*")


		For I As Integer = 0 To UBound(BW) - 1
			If Not BW(I).Stack And Not BW(I).Stitch Then Itm = "Base Die"
			If BW(I).Stack And Not BW(I).Stitch Then Itm = "Stack Die"
			If Not BW(I).Stack And BW(I).Stitch Then Itm = "Stitch"
			' "Pad: " takes five of the 13 characters, so the pin name gets eight columns and
			' longer names are cut.
			Itm = LeftStr("Pad: " & BW(I).Pin & "                ", 13) & Itm
			Sw.WriteLine(Itm)
			Sw.WriteLine("  Length:              " & Right("            " & Format(BW(I).TLen, "0.000"), 12) & " Microns")
			Sw.WriteLine("  Resistance DC:       " & Right("            " & Format(BW(I).TRdc, "0.000"), 12) & " mOhms")
			Sw.WriteLine("  Resistance AC:       " & Right("            " & Format(BW(I).TRac, "0.000"), 12) & " mOhms")
			Sw.WriteLine("  Inductance DC:       " & Right("            " & Format(BW(I).TLdc, "0.000"), 12) & " nH")
			Sw.WriteLine("  Inductance AC:       " & Right("            " & Format(BW(I).TLac, "0.000"), 12) & " nH")
			Sw.WriteLine("  Inductance Self:     " & Right("            " & Format(BW(I).TLs, "0.000"), 12) & " nH")
			Sw.WriteLine("  Inductance Mutual:   " & Right("            " & Format(BW(I).TLm, "0.000"), 12) & " nH")
			Sw.WriteLine("")
		Next I
		Sw.Close()
		Sw.Dispose()


	End Sub

	Public Function GetSegLength(ByVal BPtr As Integer, ByVal SPtr As Integer) As Double
		Dim Xl As Double = BW(BPtr).SegData(SPtr).sx - BW(BPtr).SegData(SPtr).ex
		Dim Yl As Double = BW(BPtr).SegData(SPtr).sy - BW(BPtr).SegData(SPtr).ey
		Dim Zl As Double = BW(BPtr).SegData(SPtr).sz - BW(BPtr).SegData(SPtr).ez
		Return Math.Sqrt(Xl ^ 2 + Yl ^ 2 + Zl ^ 2)
	End Function

	''' <summary>
	''' Microns to centimetres: 1000 gives 0.1.
	''' </summary>
	Public Function U2CM(ByVal u As Single) As Single
		U2CM = u * 0.0001

	End Function

	''' <summary>
	''' Mils to centimetres: 1 mil is 0.00254 cm.
	''' </summary>
	Public Function Mil2CM(ByVal M As Single) As Single
		Mil2CM = M * 0.00254
	End Function

	''' <summary>
	''' Mils to microns: 1 mil is 25.4 µm.
	''' </summary>
	Public Function Mil2U(ByVal M As Single) As Single
		Mil2U = M * 25.4
	End Function

	''' <summary>
	''' Returns the current local moment as a whole day number followed by the time of day as a
	''' fraction of 24 hours with eight decimals, so 18:00:00 adds .75000000. The day number is
	''' built from year, month and day, truncating with Int at each step.
	''' </summary>
	Public Function JulianDate() As String
		Dim A As Int64
		Dim D As Int64
		Dim Tm As Date = Now
		Dim Y As Int64 = 0
		Dim B As Int64
		Dim C As Int64
		Dim E As Int64
		Dim M As Int64
		Dim T As Int64
		Dim I As Int64
		Dim G As Int64
		Dim H As Int64
		Dim J As Double
		Dim K As Int64
		Dim L As Int64
		Dim P As Int64
		Dim F As Double

		Y = Year(Tm)
		G = Month(Tm)
		D = DateAndTime.Day(Tm)

		J = Hour(Tm)
		M = Minute(Tm)
		I = Second(Tm)
		If Y < 0 Then Y = Y + 1
		' J is Double, so minutes and seconds stay as a fraction of the hour in F.
		J = J + (M / 60) + (I / 3600)

		B = 1
		If Y <= 1585 Then B = 0
		C = Int(7 * (Int((G + 9) / 12) + Y) / 4) * -1
		K = 1
		If (G - 9) < 0 Then K = -1
		E = Math.Abs(G - 9)
		T = Int(Y + (K * Int(E / 7)))
		T = Int((Int(T / 100) + 1) * 3 / 4) * -1

		C = C + Int(275 * G / 9) + D + (B * T)
		C = C + 1721027 + 2 * B + 367 * Y - 0.5
		F = J / 24
		Y = C
		Return (Format(Y) & Format(F, ".00000000"))

	End Function

	''' <summary>
	''' Builds stitch Pn's path into Wire and hands it to Add2BW as a stitch; BZ is the loop height
	''' above the start and LE the horizontal run to the end of the top. The higher end always
	''' becomes the start: when EZ &gt; SZ the coordinates and die IDs are swapped inside StitchDat
	''' itself, so the entry stays swapped. Die offsets XO and YO are added, Y is negated for every
	''' point, and ModelChecked is upper-cased in place.
	''' </summary>
	Public Function BuildStitch(ByVal Pn As Integer, ByVal Vu As Boolean, ByVal BZ As Double, ByVal LE As Double) As Boolean
		Dim Xdot As Double
		Dim Ydot As Double
		Dim l As Double
		Dim Xu As Double
		Dim Yu As Double
		Dim Xo As Double
		Dim Yo As Double
		Dim Xh As Double
		Dim Xs As Double
		Dim Ys As Double
		Dim Xl As Double
		Dim n As Double
		Dim Yl As Double
		Dim m As Double
		Dim I As Integer = Pn
		Dim Xt, Yt, Zt As Double
		Dim Did As Integer = 0
		Xt = 0
		Yt = 0
		Zt = 0
		Did = 0
		ModelChecked = UCase(ModelChecked)
		ReDim Wire(7)
		If StitchDat(I).EZ > StitchDat(I).SZ Then
			Xt = StitchDat(I).SX
			Yt = StitchDat(I).SY
			Zt = StitchDat(I).SZ
			Did = StitchDat(I).SDieID
			StitchDat(I).SX = StitchDat(I).EX
			StitchDat(I).SY = StitchDat(I).EY
			StitchDat(I).SZ = StitchDat(I).EZ
			StitchDat(I).SDieID = StitchDat(I).EDieID
			StitchDat(I).EX = Xt
			StitchDat(I).EY = Yt
			StitchDat(I).EZ = Zt
			StitchDat(I).EDieID = Did
		End If
		Xo = DieDat(StitchDat(I).SDieID).XO
		Yo = DieDat(StitchDat(I).SDieID).YO
		Xs = DieDat(StitchDat(I).EDieID).XO
		Ys = DieDat(StitchDat(I).EDieID).YO
		' Direction is stored as unsigned components Xdot and Ydot with signs n and m, so each
		' point is start + l·(Xdot·n, Ydot·m); ends at the same X/Y make l 0 and both components
		' NaN.
		Xl = StitchDat(I).EX + Xs - (StitchDat(I).SX + Xo)
		n = Math.Sign(Xl)

		Xl = Math.Abs(Xl)
		Yl = -(StitchDat(I).EY + Ys) + (StitchDat(I).SY + Yo)
		m = Math.Sign(Yl)
		Yl = Math.Abs(Yl)
		l = Math.Sqrt(Xl ^ 2 + Yl ^ 2)
		Xdot = Xl / l
		Ydot = Yl / l

		Wire(0).x = StitchDat(I).SX + Xo
		Wire(0).y = -(StitchDat(I).SY + Yo)
		Wire(0).z = StitchDat(I).SZ
		If ModelChecked = "SIMPLE" Or ModelChecked = "COMPLEX" Then
			Xl = (StitchDat(I).SX + Xo)
			Yl = -(StitchDat(I).SY + Yo)
			Wire(1).x = Xl
			Wire(1).y = Yl
			Wire(1).z = StitchDat(I).SZ + BZ
		Else
			Xl = (StitchDat(I).SX + Xo)
			Yl = -(StitchDat(I).SY + Yo)
			Wire(1).x = Xl
			Wire(1).y = Yl
			' STD rises in steps: with BZ 100 and LE 200, points 1–5 sit at horizontal offsets 0,
			' 10, 20, 60 and 200 and at heights +40, +60, +80, +100 and +100 above the start.
			Wire(1).z = StitchDat(I).SZ + (BZ * .4)
			l = (LE / 2) * 0.1
			Xl = (StitchDat(I).SX + Xo) + (l * Xdot * n)
			Yl = -(StitchDat(I).SY + Yo) + (l * Ydot * m)
			Wire(2).x = Xl
			Wire(2).y = Yl
			Wire(2).z = StitchDat(I).SZ + (BZ * .6)
			l = (LE / 2) * 0.2
			Xl = (StitchDat(I).SX + Xo) + (l * Xdot * n)
			Yl = -(StitchDat(I).SY + Yo) + (l * Ydot * m)
			Wire(3).x = Xl
			Wire(3).y = Yl
			Wire(3).z = StitchDat(I).SZ + (BZ * .8)
			l = (LE * 0.3)
			Xl = (StitchDat(I).SX + Xo) + (l * Xdot * n)
			Yl = -(StitchDat(I).SY + Yo) + (l * Ydot * m)
			Wire(4).x = Xl
			Wire(4).y = Yl
			Wire(4).z = StitchDat(I).SZ + BZ

		End If

		If ModelChecked = "SIMPLE" Or ModelChecked = "COMPLEX" Then
			l = LE
			Xl = (StitchDat(I).SX + Xo) + (l * Xdot * n)
			Yl = -(StitchDat(I).SY + Yo) + (l * Ydot * m)
			Wire(2).x = Xl
			Wire(2).y = Yl
			Wire(2).z = StitchDat(I).SZ + BZ
		Else
			l = LE
			Xl = (StitchDat(I).SX + Xo) + (l * Xdot * n)
			Yl = -(StitchDat(I).SY + Yo) + (l * Ydot * m)
			Wire(5).x = Xl
			Wire(5).y = Yl
			Wire(5).z = StitchDat(I).SZ + BZ
		End If
		If ModelChecked = "SIMPLE" Or ModelChecked = "COMPLEX" Then
			Wire(3).x = StitchDat(I).EX + Xs
			Wire(3).y = -(StitchDat(I).EY + Ys)
			Wire(3).z = StitchDat(I).EZ
		Else
			Wire(6).x = StitchDat(I).EX + Xs
			Wire(6).y = -(StitchDat(I).EY + Ys)
			Wire(6).z = StitchDat(I).EZ

		End If
		Add2BW(StitchDat(I).SPad, Vu, False, True)
		BuildStitch = True
	End Function

	Private Function Add2BW(ByVal Pn As String, ByVal Vu As Boolean, ByVal Stack As Boolean, ByVal Stitch As Boolean) As Boolean
		Dim I As Integer

		ReDim BW(UBound(BW)).SegData(7)
		With BW(UBound(BW))
			For I = 0 To 6
				If Vu Then
					.SegData(I).sx = Wire(I).x
					.SegData(I).sy = Wire(I).y
					.SegData(I).sz = Wire(I).z
					.SegData(I).ex = Wire(I + 1).x
					.SegData(I).ey = Wire(I + 1).y
					.SegData(I).ez = Wire(I + 1).z
					.Stack = Stack
					.Stitch = Stitch
					.Pin = Pn
					' Each point is scaled only after both segments that use it have read it, so
					' SegData keeps model coordinates while Wire ends in viewer coordinates,
					' divided by ZSF with the Y sign flipped back.
					Wire(I).x = Wire(I).x / ZSF
					Wire(I).y = Wire(I).y / -ZSF
					Wire(I).z = Wire(I).z / ZSF
				Else
					Wire(I).y = -Wire(I).y
				End If
			Next
		End With
		If Vu Then ReDim Preserve BW(UBound(BW) + 1)
		Return True
	End Function

	''' <summary>
	''' Builds the path from pad Pn's first bond point (PWB) to its second (SWB) and passes it to
	''' Add2BW with the Stack flag. Returns False and adds nothing when PWBX and PWBY are both 0, or
	''' when the pad's part differs from its die's component, which includes pads LoadLIQ matched to
	''' no die. BZ is the loop height, and LE is the flat run unless the stack-extension sentinel
	''' applies.
	''' </summary>
	Public Function BuildWire(ByVal Pn As Integer, ByVal Vu As Boolean, ByVal BZ As Double, ByVal LE As Double, _
				ByVal Stack As Boolean) As Boolean
		Dim T5 As Integer = 0
		Dim Td As Double = 0
		Dim Td2 As Double = 0
		Dim Tpw As Double = 0
		Dim Tz As Double
		Dim Dt As Double = 0
		Dim Td4 As Double = 0
		Dim Tt As Double = 0
		Dim Tl As Double = 0
		Dim Xu As Double
		Dim Thu As Double = LE
		Dim Alpha As Double = 0
		ModelChecked = UCase(ModelChecked)
		ReDim Wire(7)
		With PadDat(Pn)
			If .PWBX = 0 And .PWBY = 0 Then Return False
			If .Part <> DieDat(.DieID).Component Then Return False
			Td = .PWBX - .SBPX
			Td2 = .PWBY - .SBPY
			Tpw = Math.Sqrt(Td ^ 2 + Td2 ^ 2)
			' With the -1 sentinel, a pad on a stacked die runs flat only to the base die edge:
			' Thu is Tpw scaled by the share of the pad-to-sideboard offset that lies before that
			' edge. For edge T, PWBY 400, SBPY -200 and base DieY 600, Dt is 100 and Td2 is 600,
			' so Thu is 1/6 of Tpw. An edge letter other than T, B, L or R makes Thu 0.
			If SUStackExtension = -1 And .DieID > 0 Then
				Select Case PadDat(Pn).Edge
					Case "T"
						Dt = .PWBY - (DieDat(0).DieY / 2)
						Tt = Dt / Td2
					Case "B"
						Dt = .PWBY + (DieDat(0).DieY / 2)
						Tt = Dt / Td2
					Case "L"
						Td4 = .PWBX + (DieDat(0).DieX / 2)
						Tt = Td4 / Td
					Case "R"
						Td4 = .PWBX - (DieDat(0).DieX / 2)
						Tt = Td4 / Td
				End Select
				Thu = Math.Abs(Tpw * Tt)
			End If
			' Direction toward SWB in the negated Y, stored as unsigned components Td4 and Td2
			' with signs T5 and Xu; SWB at the same X/Y as PWB makes Td 0 and both components NaN.
			Tl = .SWBX - .PWBX
			T5 = Math.Sign(Tl)
			Tl = Math.Abs(Tl)
			Tz = -.SWBY + .PWBY
			Xu = Math.Sign(Tz)
			Tz = Math.Abs(Tz)
			Td = Math.Sqrt(Tl ^ 2 + Tz ^ 2)
			Td4 = Tl / Td
			Td2 = Tz / Td
			Tt = .PWBZ
			Wire(0).x = .PWBX
			Wire(0).y = -.PWBY
			Wire(0).z = Tt
			If ModelChecked = "SIMPLE" Then
				Tl = .PWBX
				Tz = -.PWBY
				Tt = .PWBZ + BZ
				Wire(1).x = Tl
				Wire(1).y = Tz
				Wire(1).z = Tt
			ElseIf ModelChecked = "COMPLEX" Then
				' COMPLEX starts the top BZ·cot(alpha) along the direction, so alpha 90 puts point
				' 1 essentially straight above the bond; Td keeps that offset for point 2.
				Td = BZ * CTan(SUAlpha)
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ
				Wire(1).x = Tl
				Wire(1).y = Tz
				Wire(1).z = Tt
			Else
				Tl = .PWBX
				Tz = -.PWBY
				Tt = .PWBZ + BZ * 0.4
				Wire(1).x = Tl
				Wire(1).y = Tz
				Wire(1).z = Tt
				Td = (Thu / 2) * 0.1
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ * 0.6
				Wire(2).x = Tl
				Wire(2).y = Tz
				Wire(2).z = Tt

				Td = (Thu / 2) * 0.2
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ * 0.8
				Wire(3).x = Tl
				Wire(3).y = Tz
				Wire(3).z = Tt

				Td = Thu * 0.3
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ
				Wire(4).x = Tl
				Wire(4).y = Tz
				Wire(4).z = Tt
			End If

			If ModelChecked = "SIMPLE" Then
				Td = Thu
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ
				Wire(2).x = Tl
				Wire(2).y = Tz
				Wire(2).z = Tt
			ElseIf ModelChecked = "COMPLEX" Then
				Td = Thu + Td
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ
				Wire(2).x = Tl
				Wire(2).y = Tz
				Wire(2).z = Tt
			Else
				Td = Thu
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = .PWBZ + BZ
				Wire(5).x = Tl
				Wire(5).y = Tz
				Wire(5).z = Tt
			End If

			If ModelChecked = "COMPLEX" Then
				' Point 3 sits at (100 − delta)% of Tpw along the direction, at an absolute height
				' of (Tpw / 2)·tan(beta) that is not added to PWBZ. Delta 50 and beta 20 give half
				' of Tpw and a height of about 0.18·Tpw.
				Td = Tpw * ((100 - SUDelta) / 100)
				Tl = .PWBX + (Td * Td4 * T5)
				Tz = -.PWBY + (Td * Td2 * Xu)
				Tt = (Tpw / 2) * Tan(SUBeta)
				Wire(3).x = Tl
				Wire(3).y = Tz
				Wire(3).z = Tt
				Wire(4).x = .SWBX
				Wire(4).y = -.SWBY
				Wire(4).z = .SWBZ
			ElseIf ModelChecked = "SIMPLE" Then
				Wire(3).x = .SWBX
				Wire(3).y = -.SWBY
				Wire(3).z = .SWBZ
			Else
				Wire(6).x = .SWBX
				Wire(6).y = -.SWBY
				Wire(6).z = .SWBZ


			End If
			Add2BW(.PadNo, Vu, Stack, False)
			Return True
		End With

	End Function

	''' <summary>
	''' Cotangent of an angle in degrees: 45 gives 1 within rounding, and 0 gives a Double division
	''' by zero (Infinity).
	''' </summary>
	Private Function CTan(ByVal deg As Double) As Double
		Dim Rad As Double = deg * (Math.PI / 180)
		Return 1 / Math.Tan(Rad)

	End Function

	''' <summary>
	''' Tangent of an angle in degrees, used for beta in the COMPLEX model.
	''' </summary>
	Private Function Tan(ByVal deg As Double) As Double
		Dim Rad As Double = deg * (Math.PI / 180)
		Return Math.Tan(Rad)

	End Function

End Module
