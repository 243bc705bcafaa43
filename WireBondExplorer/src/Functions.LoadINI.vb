Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports LIQViewer

Partial Module Functions
	
	''' <summary>
	''' Reads WBE.ini line by line and copies each recognised record into shared settings: recent
	''' projects, Office paths, function keys, and saved window rectangles for the main form and the
	''' dialogs. When the file is absent, the dialog rectangles are instead centred on the main
	''' form. Project slots and both Office paths are cleared first, so any of them the file does
	''' not mention end up empty.
	''' </summary>
	Public Sub LoadINI()
		Dim INIpath As String
		Dim X As Integer
		Dim wid, hgt, lft, top, I As Integer
		Dim temp As String
		Dim Sr As StreamReader
		' The file name is appended with no separator, so App_Path() has to return a folder path
		' that already ends in one.
		INIpath = App_Path() & "WBE.ini"
		' Four recent-project slots, 0 to 3, are blanked here; the LASTPROJECTS record refills the
		' same four.
		For I = 0 To 3
			Project.Projects(I).Name = ""
			Project.Projects(I).Path = ""
		Next I
		XPath.ExcelPath = ""
		XPath.WordPath = ""
		
		If File.Exists(INIpath) = True Then
			Sr = New StreamReader(INIpath)
			Try
			' Peek returns -1 only at end of stream, so the loop reads to the last line. An
			' exception from any conversion below leaves the loop, the Finally block still closes
			' the reader, and the error propagates, so later lines and UpdateFL are skipped.
			Do While Sr.Peek <> -1
				temp = Sr.ReadLine
				' Blank lines are skipped, and so are lines whose first character, as returned by
				' LeftStr, is an asterisk.
				If temp = "" Then Continue Do
				If LeftStr(temp, 1) = "*" Then Continue Do
				
				' Nothing in this method assigns Tmps except through this call, so the fields
				' every branch reads are whatever SplitStr leaves in the shared Tmps array.
				SplitStr(temp, "|")
				' Fixing the upper bound at 12 keeps Tmps(1) through Tmps(12) addressable even
				' when a line has fewer fields; fields past index 12 are discarded, and added
				' slots hold the element type's default value.
				ReDim Preserve Tmps(12)
				
				' The record type is compared in upper case, so ExcelPath and EXCELPATH reach the
				' same branch. A type that matches no Case is ignored, and a repeated type
				' overwrites the values read from the earlier line.
				Select Case VB.UCase(Tmps(0))
					Case "OPTIONS"
						ReadOptionsLine()
					Case "FKEYS"
						' Field I + 1 goes to FKeys(I), so the twelve entries use fields 1 to 12,
						' the full width kept by the ReDim above.
						For I = 0 To 11
							FKeys(I) = Tmps((I + 1))
						Next I
					Case "LASTPROJECTS"
						' Fields come in name, path pairs: slot X takes its name from field 2X + 1
						' and its path from 2X + 2, so slot 2 reads fields 5 and 6 and slot 3
						' reads 7 and 8.
						For X = 0 To 3
							Project.Projects(X).Name = Tmps(((X * 2) + 1))
							Project.Projects(X).Path = Tmps(((X * 2) + 2))
						Next X
					Case "EXCELPATH"
						XPath.ExcelPath = Tmps(1)
					Case "WORDPATH"
						XPath.WordPath = Tmps(1)
					' Each location record carries left, top, width and height in fields 1 to 4,
					' in that order.
					Case "DVLOCATION"
						DVLoc.Left = CVI(Tmps(1))
						DVLoc.Top = CVI(Tmps(2))
						DVLoc.Width = CVI(Tmps(3))
						DVLoc.Height = CVI(Tmps(4))
					Case "DVONTOP"
						' CBool accepts text such as True or False; any other text raises an
						' exception that ends the read.
						DVOnTop = CBool(Tmps(1))
					Case "WBLOCATION"
						WBLoc.Left = CVI(Tmps(1))
						WBLoc.Top = CVI(Tmps(2))
						WBLoc.Width = CVI(Tmps(3))
						WBLoc.Height = CVI(Tmps(4))
					Case "DXFLOCATION"
						DXFLoc.Left = CVI(Tmps(1))
						DXFLoc.Top = CVI(Tmps(2))
						DXFLoc.Width = CVI(Tmps(3))
						DXFLoc.Height = CVI(Tmps(4))
					Case "LOCATION"
						' The start position is switched to Manual before the bounds are set,
						' because a Windows Forms form ignores an assigned Left and Top when first
						' shown under any other start position.
						Main.StartPosition = FormStartPosition.Manual
						Main.Left = CVI(Tmps(1))
						Main.Top = CVI(Tmps(2))
						Main.Width = CVI(Tmps(3))
						Main.Height = CVI(Tmps(4))
					Case "PADPROPLOC"
						PadPropLoc.Left = CVI(Tmps(1))
						PadPropLoc.Top = CVI(Tmps(2))
						PadPropLoc.Width = CVI(Tmps(3))
						PadPropLoc.Height = CVI(Tmps(4))
					Case "TIERPROPLOC"
						TierPropLoc.Left = CVI(Tmps(1))
						TierPropLoc.Top = CVI(Tmps(2))
						TierPropLoc.Width = CVI(Tmps(3))
						TierPropLoc.Height = CVI(Tmps(4))
					Case "PROJECTPROPLOC"
						ProjectPropLoc.Left = CVI(Tmps(1))
						ProjectPropLoc.Top = CVI(Tmps(2))
						ProjectPropLoc.Width = CVI(Tmps(3))
						ProjectPropLoc.Height = CVI(Tmps(4))
					Case "FANOUTPROPLOC"
						FanoutPropLoc.Left = CVI(Tmps(1))
						FanoutPropLoc.Top = CVI(Tmps(2))
						FanoutPropLoc.Width = CVI(Tmps(3))
						FanoutPropLoc.Height = CVI(Tmps(4))
					Case "DEFAULTPROPLOC"
						DefaultPropLoc.Left = CVI(Tmps(1))
						DefaultPropLoc.Top = CVI(Tmps(2))
						DefaultPropLoc.Width = CVI(Tmps(3))
						DefaultPropLoc.Height = CVI(Tmps(4))
					Case "ATTACHPROPLOC"
						AttachPropLoc.Left = CVI(Tmps(1))
						AttachPropLoc.Top = CVI(Tmps(2))
						AttachPropLoc.Width = CVI(Tmps(3))
						AttachPropLoc.Height = CVI(Tmps(4))
					Case "ASSIGNPROPLOC"
						AssignPropLoc.Left = CVI(Tmps(1))
						AssignPropLoc.Top = CVI(Tmps(2))
						AssignPropLoc.Width = CVI(Tmps(3))
						AssignPropLoc.Height = CVI(Tmps(4))
					Case "SELECTPROPLOC"
						SelectPropLoc.Left = CVI(Tmps(1))
						SelectPropLoc.Top = CVI(Tmps(2))
						SelectPropLoc.Width = CVI(Tmps(3))
						SelectPropLoc.Height = CVI(Tmps(4))
					Case "VIEWFILELOC"
						ViewFileLoc.Left = CVI(Tmps(1))
						ViewFileLoc.Top = CVI(Tmps(2))
						ViewFileLoc.Width = CVI(Tmps(3))
						ViewFileLoc.Height = CVI(Tmps(4))
					Case "EXPORTLIQLOC"
						ExportLIQLoc.Left = CVI(Tmps(1))
						ExportLIQLoc.Top = CVI(Tmps(2))
						ExportLIQLoc.Width = CVI(Tmps(3))
						ExportLIQLoc.Height = CVI(Tmps(4))
					Case "SPLITLOC"
						SplitLoc.Left = CVI(Tmps(1))
						SplitLoc.Top = CVI(Tmps(2))
						SplitLoc.Width = CVI(Tmps(3))
						SplitLoc.Height = CVI(Tmps(4))
					Case "STITCHLOC"
						StitchLoc.Left = CVI(Tmps(1))
						StitchLoc.Top = CVI(Tmps(2))
						StitchLoc.Width = CVI(Tmps(3))
						StitchLoc.Height = CVI(Tmps(4))
				End Select
			Loop 
			Finally
            ' Closing in Finally releases the file even when a line fails to parse.
            Sr.Close()
            Sr.Dispose()
			End Try
			' set the text on the file list
			UpdateFL()
		Else
			
			' wid and hgt are half the main form's size, so lft and top become its centre point.
			' For a main form at Left 100 with Width 800, wid is 400 and lft is 500.
			wid = CInt(Main.Width / 2)
			hgt = CInt(Main.Height / 2)
			lft = Main.Left + wid
			top = Main.Top + hgt
			
            ' Each dialog gets its designed size and is placed so its centre sits on the main
            ' form's centre. A 301-wide dialog with lft 500 gets Left CInt(500 - 150.5) =
            ' CInt(349.5) = 350, since CInt rounds halves to the nearest even integer.
            PadPropLoc.Width = PadProp.Width
            PadPropLoc.Height = PadProp.Height
            PadPropLoc.Left = CInt(lft - PadPropLoc.Width / 2)
            PadPropLoc.Top = CInt(top - PadPropLoc.Height / 2)

            TierPropLoc.Width = TierProp.Width
            TierPropLoc.Height = TierProp.Height
            TierPropLoc.Left = CInt(lft - TierPropLoc.Width / 2)
            TierPropLoc.Top = CInt(top - TierPropLoc.Height / 2)

            ' From here the offset uses the form's own Width and Height, which equal the Loc
            ' values just assigned, so the placement works out the same as above.
            ProjectPropLoc.Width = ProjectProp.Width
            ProjectPropLoc.Height = ProjectProp.Height
            ProjectPropLoc.Left = CInt(lft - ProjectProp.Width / 2)
            ProjectPropLoc.Top = CInt(top - ProjectProp.Height / 2)

            FanoutPropLoc.Width = FanOut.Width
            FanoutPropLoc.Height = FanOut.Height
            FanoutPropLoc.Left = CInt(lft - FanOut.Width / 2)
            FanoutPropLoc.Top = CInt(top - FanOut.Height / 2)

            DefaultPropLoc.Width = Defaults.Width
            DefaultPropLoc.Height = Defaults.Height
            DefaultPropLoc.Left = CInt(lft - Defaults.Width / 2)
            DefaultPropLoc.Top = CInt(top - Defaults.Height / 2)

            AttachPropLoc.Width = Attach.Width
            AttachPropLoc.Height = Attach.Height
            AttachPropLoc.Left = CInt(lft - Attach.Width / 2)
            AttachPropLoc.Top = CInt(top - Attach.Height / 2)

            AssignPropLoc.Width = Assign.Width
            AssignPropLoc.Height = Assign.Height
            AssignPropLoc.Left = CInt(lft - Assign.Width / 2)
            AssignPropLoc.Top = CInt(top - Assign.Height / 2)

            SelectPropLoc.Width = Sel.Width
            SelectPropLoc.Height = Sel.Height
            SelectPropLoc.Left = CInt(lft - Sel.Width / 2)
            SelectPropLoc.Top = CInt(top - Sel.Height / 2)

            ViewFileLoc.Width = FileView.Width
            ViewFileLoc.Height = FileView.Height
            ViewFileLoc.Left = CInt(lft - FileView.Width / 2)
            ViewFileLoc.Top = CInt(top - FileView.Height / 2)

            ExportLIQLoc.Width = ExportLIQShort.Width
            ExportLIQLoc.Height = ExportLIQShort.Height
            ExportLIQLoc.Left = CInt(lft - ExportLIQShort.Width / 2)
            ExportLIQLoc.Top = CInt(top - ExportLIQShort.Height / 2)

            SplitLoc.Width = Split.Width
            SplitLoc.Height = Split.Height
            SplitLoc.Left = CInt(lft - Split.Width / 2)
            SplitLoc.Top = CInt(top - Split.Height / 2)

            ' Only the twelve rectangles set in this branch get defaults; DVLoc, WBLoc, DXFLoc,
            ' the main form's bounds and FKeys keep whatever values they already held.
            StitchLoc.Width = Stitches.Width
            StitchLoc.Height = Stitches.Height
            StitchLoc.Left = CInt(lft - Stitches.Width / 2)
            StitchLoc.Top = CInt(top - Stitches.Height / 2)
		End If
		
		
	End Sub
End Module
