' Implements the file, defaults and option commands of the command processor. Each function takes
' its argument from Params (val, Lst or Tail), turns it into a full name in the shared FILE_NAME,
' calls the matching load or save routine, then refreshes the view and writes a log line with
' SaveToLog. A bare name with no slash or backslash is joined to the folder of CurrentProject, and
' several commands refuse to run while CurrentProject is empty. LogCmd is saved, cleared during
' the work and restored before the log line, and LogAsComment is raised around saves of TEMP.prj.
' Each function returns True on success; an error or an early GoTo lands on the label at its end,
' where the function returns the default False.
Partial Module CCP

    ''' <summary>
    ''' Loads a pinlist into the last entry of Project.Die, either from the named file or from a
    ''' file chosen in the open dialog when no argument is given. It returns False on cancel or when
    ''' the file does not exist.
    ''' </summary>
    Private Function CCPLoadPinList() As Boolean
        'used as: loadPinlist [file] 
        On Error GoTo BadLoadPinlist
        Dim t As Integer = 0
        Dim i As Integer
        Dim templogcmd As Boolean
        ' LogCmd is kept here because it is cleared around Zall and UpdateTools and must be put
        ' back before the LoadPinlist line is logged.
        templogcmd = LogCmd
        i = 0
        If Params.val = "" Then
            With Main.Fopen
                .DefaultExt = "pinlist"
                .FileName = "*.pinlist"
                .Filter = "Pinlist|*.pinlist|All files|*.*"
                .Title = "Load Pinlist"
                .InitialDirectory = App_Path()
                If .ShowDialog() = DialogResult.Cancel Then
                    Return False
                End If
                FILE_NAME = .FileName
            End With
        Else
            FILE_NAME = Params.val
        End If
        ' A name with no dot at all gets the extension, e.g. 'die1' becomes 'die1.pinlist', while
        ' 'die1.txt' is kept as is.
        i = InStr(FILE_NAME, ".")
        If i = 0 Then FILE_NAME = FILE_NAME & ".pinlist"
        ' Slashes count as backslashes; a name with neither, e.g. 'die1.pinlist', is placed in the
        ' folder of CurrentProject, while 'pins/die1.pinlist' is used as given.
        i = InStr(Replace(FILE_NAME, "/", "\"), "\")
        If i = 0 Then FILE_NAME = GetPath(CurrentProject) & FILE_NAME
        'load data
        If System.IO.File.Exists(FILE_NAME) = True Then
            ' The slot written is the upper bound of Project.Die, while the component loop below
            ' stops one short of it.
            Project.Die(UBound(Project.Die)).PinList = FILE_NAME
            Project.Die(UBound(Project.Die)).PinListDateTime = FileDateTime(FILE_NAME).ToString
            ReadPinList(FILE_NAME)
            ' The canvas size comes from die 0 plus a margin of 10, e.g. H = 25000 gives CanvasH =
            ' 35.
            CanvasH = Project.Die(0).H / 1000 + 10
            CanvasW = Project.Die(0).W / 1000 + 10
            LogCmd = False
            Zall()
            UpdateTools()
            LogCmd = templogcmd
            SaveToLog("LoadPinlist=" & FILE_NAME)
            ' Open property and assign windows are refreshed so they list the components just
            ' read.
            If ProjectProp.Visible = True Then
                ShowProjectProp()
                ProjectProp.ComponentList.Items.Clear()
                For t = 0 To UBound(Project.Die) - 1
                    ProjectProp.ComponentList.Items.Add(Project.Die(t).Component)
                Next
            End If
            If Assign.Visible = True Then
                Assign.LoadAll()
            End If
            'Save a temporary project file
            If CurrentProject = "" Then
                LogAsComment = True
                SaveProject(App_Path() & "TEMP.prj")
                LogAsComment = False
            End If
            Return True
        Else
            Return False
        End If
BadLoadPinlist:
    End Function

    ''' <summary>
    ''' Closing the main form ends the command; no value is assigned, so it reports False.
    ''' </summary>
    Private Function CCPProgramExit() As Boolean
        On Error GoTo BadProgramExit
        Main.Close()
BadProgramExit:
    End Function

    Private Function CCPLoadDefault() As Boolean
        'Loads a def file as the application defaults
        'used as: loadDefault [file]
        On Error GoTo BadLoadDefault
        ' LogCmd is cleared while CCPLoadDefaultFile runs and set back to the saved value just
        ' before the LoadDefault line is written.
        Dim t As Boolean = LogCmd
        LogCmd = False
        If CCPLoadDefaultFile() = True Then
            LogCmd = t
            SaveToLog("LoadDefault=" & FILE_NAME)
            ' An open defaults window is re-read so its controls match the loaded values.
            If Defaults.Visible = True Then
                Defaults.ReadDefaults()
            End If
            Return True
        Else
            Return False
        End If
BadLoadDefault:
    End Function

    ''' <summary>
    ''' Resolves and reads a .def file for CCPLoadDefault. It needs an open project, and with no
    ''' argument it falls back to Default.def in the application folder. No extension is appended
    ''' here, so the argument must carry one.
    ''' </summary>
    Private Function CCPLoadDefaultFile() As Boolean
        Dim i As Integer
        Dim j As Integer = 0
        On Error GoTo BadLoadDefault
        i = 0
        If CurrentProject = "" Then
            GoTo BadLoadDefault
        End If
        If Params.val = "" Then
            FILE_NAME = App_Path() & "Default.def"
        Else
            i = InStr(Replace(Params.val, "/", "\"), "\")
            If i = 0 Then
                FILE_NAME = GetPath(CurrentProject) & Params.val
            Else
                FILE_NAME = Params.val
            End If
        End If
        If System.IO.File.Exists(FILE_NAME) = True Then
            LoadDefFile(FILE_NAME)
            UpdateTools()
            'Slide2Tier for each pad in the project
            If UBound(Pad) > 0 Then
                For j = 0 To UBound(Pad) - 1
                    If Not Pad(j).sbp.Tier = -1 Then
                        Slide2Tier(j, Pad(j).sbp.Tier, Pad(j).sbp.Edge)
                    End If
                Next
            End If

            Zall()
            Return True
        Else
            Return False
        End If
BadLoadDefault:
    End Function

    ''' <summary>
    ''' The cancel is passed to the defaults window only when it is open; otherwise nothing happens
    ''' and False is returned.
    ''' </summary>
    Private Function CCPDefaultCancel() As Boolean
        On Error GoTo BadDefaultCancel
        If Defaults.Visible = True Then
            Defaults.DefaultCancel()
            Return True
        End If
BadDefaultCancel:
    End Function

    ''' <summary>
    ''' Unlike saveDefault, the defaults window is shown first through ShowDefaultProp, and the
    ''' command fails if that returns False; the window is not re-read after the save.
    ''' </summary>
    Private Function CCPDefaultSave() As Boolean
        'save all defaults to a def file
        'used as: defaultSave [file]
        On Error GoTo badDefaultSave
        Dim t As Boolean = LogCmd
        If ShowDefaultProp() = False Then GoTo badDefaultSave
        LogCmd = False

        If CCPSaveDefaultFile() Then
            LogCmd = t
            SaveToLog("DefaultSave=" & FILE_NAME)
            Return True
        End If
badDefaultSave:
    End Function

    Private Function CCPSaveDefault() As Boolean
        'used as: saveDefault [file]
        Dim t As Boolean
        On Error GoTo BadSaveDefault
        t = LogCmd
        LogCmd = False
        ' This uses the same file handling as defaultSave, but the defaults window is not opened;
        ' if it is already visible, it is re-read after the save.
        If CCPSaveDefaultFile() = True Then
            LogCmd = t
            SaveToLog("SaveDefault=" & FILE_NAME)
            If Defaults.Visible = True Then Defaults.ReadDefaults()
            Return True
        End If
BadSaveDefault:
    End Function

    ''' <summary>
    ''' Shared by defaultSave and saveDefault. It needs an open project, defaults to Default.def in
    ''' the application folder, and otherwise resolves the argument like the other commands.
    ''' </summary>
    Private Function CCPSaveDefaultFile() As Boolean
        Dim i As Integer = 0
        On Error GoTo BadSaveDefault
        If CurrentProject = "" Then GoTo BadSaveDefault
        If Params.val = "" Then
            FILE_NAME = App_Path() & "Default.def"
        Else
            i = InStr(Replace(Params.val, "/", "\"), "\")
            If i = 0 Then
                FILE_NAME = GetPath(CurrentProject) & Params.val
            Else
                FILE_NAME = Params.val
            End If
            ' The dot test is made on the argument, so 'mydefs' becomes 'mydefs.def' while
            ' 'mydefs.txt' keeps its extension.
            i = InStr(Params.val, ".")
            If i = 0 Then FILE_NAME = FILE_NAME & ".def"
        End If
        SaveDefaults(FILE_NAME)
        Zall()
        Return True
BadSaveDefault:
    End Function

    ''' <summary>
    ''' Opens the defaults window on its tier page and selects one of four tier tabs. The argument
    ''' is matched without regard to case, so '3' or 'tier3' both select TiersTab index 2. Any other
    ''' value, or a failure to show the window, returns False.
    ''' </summary>
    Private Function CCPDefaultTier() As Boolean
        On Error GoTo BadDefault
        If ShowDefaultProp() = False Then GoTo BadDefault
        Select Case UCase(Params.val)
            Case "1", "TIER1"
                Defaults.Def.SelectedIndex = 1
                Defaults.TiersTab.SelectedIndex = 0
                SaveToLog("DefaultTier=Tier1")
            Case "2", "TIER2"
                Defaults.Def.SelectedIndex = 1
                Defaults.TiersTab.SelectedIndex = 1
                SaveToLog("DefaultTier=Tier2")
            Case "3", "TIER3"
                Defaults.Def.SelectedIndex = 1
                Defaults.TiersTab.SelectedIndex = 2
                SaveToLog("DefaultTier=Tier3")
            Case "4", "TIER4"
                Defaults.Def.SelectedIndex = 1
                Defaults.TiersTab.SelectedIndex = 3
                SaveToLog("DefaultTier=Tier4")
            Case Else
                GoTo BadDefault
        End Select
        Return True
BadDefault:
    End Function

    ''' <summary>
    ''' Selects a page of the defaults window by number or name, e.g. 'fanout' or '5' gives Def
    ''' index 4, one less than the number. The log line uses the page name whichever form was typed.
    ''' </summary>
    Private Function CCPDefaultTab() As Boolean
        On Error GoTo BadDefault
        If ShowDefaultProp() = False Then GoTo BadDefault
        Select Case UCase(Params.val)
            Case "1", "EXTERNALTOOLS"
                Defaults.Def.SelectedIndex = 0
                SaveToLog("DefaultTab=ExternalTools")
            Case "2", "TIERS"
                Defaults.Def.SelectedIndex = 1
                SaveToLog("DefaultTab=Tiers")
            Case "3", "OPTIONS"
                Defaults.Def.SelectedIndex = 2
                SaveToLog("DefaultTab=Options")
            Case "4", "ATTACH"
                Defaults.Def.SelectedIndex = 3
                SaveToLog("DefaultTab=Attach")
            Case "5", "FANOUT"
                Defaults.Def.SelectedIndex = 4
                SaveToLog("DefaultTab=Fanout")
            Case Else
                GoTo BadDefault
        End Select
        Return True
BadDefault:
    End Function

    Private Function CCPLoadProject() As Boolean
        'Used as: loadProject [file|1-4]
        'File=absolute or relative path
        'Number=recently opened project
        On Error GoTo BadLoadProject
        Dim i As Integer = 0
        ' A single digit from 1 to 4 picks the entry one lower in Project.Projects, e.g. '2' loads
        ' Projects(1).Path.
        If Params.val = "1" Or Params.val = "2" Or Params.val = "3" Or Params.val = "4" Then
            FILE_NAME = Project.Projects(CVI(Params.val) - 1).Path
        Else
            i = InStr(Replace(Params.val, "/", "\"), "\")
            ' Only a name containing a slash or backslash is loaded directly. A bare name or an
            ' empty argument opens the dialog with that name filled in, so it can be confirmed or
            ' changed.
            If i = 0 Or Params.val = "" Then
                With Main.Fopen
                    .DefaultExt = "prj"
                    .FileName = Params.val
                    .Filter = "Projects|*.prj|All files|*.*"
                    .Title = "Load Project"
                    .InitialDirectory = App_Path()
                    If .ShowDialog() = DialogResult.Cancel Then
                        Return False
                    End If
                    FILE_NAME = .FileName
                End With
            Else
                FILE_NAME = Params.val
            End If
        End If
        ' A missing file falls through to the label and returns False; an open assign window is
        ' reloaded after a successful load.
        If System.IO.File.Exists(FILE_NAME) = True Then
            LoadProject(FILE_NAME)
            If Assign.Visible Then Assign.LoadAll()
            Return True
        End If
BadLoadProject:
    End Function


    ''' <summary>
    ''' Saves the project. With no argument, Main.FileSaveProject handles it; otherwise the argument
    ''' is resolved and forced to the .prj extension. An open project is required.
    ''' </summary>
    Private Function CCPSaveProject() As Boolean
        Dim i As Integer = 0
        On Error GoTo BadSaveProject
        If CurrentProject = "" Then GoTo BadSaveProject
        If Params.val = "" Then
            Main.FileSaveProject()
            Return True
        End If
        i = InStr(Replace(Params.val, "/", "\"), "\")
        If i = 0 Then
            FILE_NAME = GetPath(CurrentProject) & Params.val
        Else
            FILE_NAME = Params.val
        End If
        ' With a dot in the argument, everything from its first dot is replaced unless the name
        ' already ends in .prj. For example, argument 'board.txt' in folder 'C:\p\' gives
        ' 'C:\p\board.txt' (14 characters); 14 - 9 + 6 - 1 = 10 characters are kept, giving
        ' 'C:\p\board', and '.prj' is added. The arithmetic relies on the argument being the tail
        ' of FILE_NAME.
        i = InStr(Params.val, ".")
        If i = 0 Then
            FILE_NAME = FILE_NAME & ".prj"
        Else
            If UCase(RightStr(FILE_NAME, 4)) <> ".PRJ" Then
                FILE_NAME = LeftStr(FILE_NAME, Len(FILE_NAME) - Len(Params.val) + i - 1) & ".prj"
            End If
        End If
        ' LogAsComment is cleared so this save is not marked as a comment, unlike the TEMP.prj
        ' saves.
        LogAsComment = False
        SaveProject(FILE_NAME)
        Return True
BadSaveProject:
    End Function

    ''' <summary>
    ''' Writes pinlists. With no argument, die 0 goes to '&lt;Component&gt;_&lt;Part&gt;.pinlist' in
    ''' the project folder, and 'all' writes one such file per die from 0 to UBound - 1. Otherwise
    ''' an optional leading tier number picks the value passed to SavePinList.
    ''' </summary>
    Private Function CCPSavePinList() As Boolean
        'used as: savePinList [file|tier file|all]
        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim tier As Integer
        On Error GoTo badSave
        tier = 0
        If CurrentProject = "" Then GoTo badSave
        If Params.val = "" Then
            FILE_NAME = GetPath(CurrentProject) & Project.Die(0).Component & "_" & Project.Die(0).Part & ".pinlist"
            If SavePinList(FILE_NAME, 0) = False Then GoTo badSave
        ElseIf UCase(Params.val) = "ALL" Then
            For j = 0 To UBound(Project.Die) - 1
                FILE_NAME = GetPath(CurrentProject) & Project.Die(j).Component & "_" & Project.Die(j).Part & ".pinlist"
                If SavePinList(FILE_NAME, j) = False Then GoTo badSave
            Next
        Else
            ' A first item from '1' to '4' means the second item is the file and the tier is one
            ' lower, e.g. Lst(0) = '3' and Lst(1) = 'out' write 'out.pinlist' with tier 2. Any
            ' other first item is used as the file with tier 0 only when Params.Lst has an upper
            ' bound of 1; otherwise the command fails.
            Select Case Params.Lst(0)
                Case "1"
                    Params.val = Params.Lst(1)
                    tier = 0
                Case "2"
                    Params.val = Params.Lst(1)
                    tier = 1
                Case "3"
                    Params.val = Params.Lst(1)
                    tier = 2
                Case "4"
                    Params.val = Params.Lst(1)
                    tier = 3
                Case Else
                    If UBound(Params.Lst) = 1 Then
                        tier = 0
                        Params.val = Params.Lst(0)
                    Else
                        GoTo badSave
                    End If
            End Select
            i = InStr(Replace(Params.val, "/", "\"), "\")
            If i = 0 Then
                FILE_NAME = GetPath(CurrentProject) & Params.val
            Else
                FILE_NAME = Params.val
            End If
            ' The extension rule matches saveProject: a missing dot adds .pinlist, and any other
            ' extension is cut at the argument's first dot and replaced.
            i = InStr(Params.val, ".")
            If i = 0 Then
                FILE_NAME = FILE_NAME & ".pinlist"
            Else
                If UCase(RightStr(FILE_NAME, 8)) <> ".PINLIST" Then
                    FILE_NAME = LeftStr(FILE_NAME, Len(FILE_NAME) - Len(Params.val) + i - 1) & ".pinlist"
                End If
            End If
            If SavePinList(FILE_NAME, tier) = False Then GoTo badSave
        End If
        Return True
badSave:
    End Function

    ''' <summary>
    ''' Resolves a .kmd file like the loaders above and opens it with the program named by
    ''' XPath.WordPath, quoting the file name so spaces survive.
    ''' </summary>
    Private Function CCPEditViewFile() As Boolean
        'Used as: editViewFile [file]
        'Very similar to loadProject; portion of code duplication to loadKMD...
        Dim cmdstr As String
        Dim t As Integer = 0
        cmdstr = ""
        N = InStr(Replace(Params.val, "/", "\"), "\")
        If N = 0 Then
            FILE_NAME = GetPath(CurrentProject) & Params.val
        Else
            FILE_NAME = Params.val
        End If
        N = InStr(Params.val, ".")
        If N = 0 Then FILE_NAME = FILE_NAME & ".kmd"
        If System.IO.File.Exists(FILE_NAME) = True Then
            cmdstr = XPath.WordPath & " """ & FILE_NAME & """"
            ' Shell runs with normal focus and Wait set to False, so the command returns while the
            ' editor keeps running.
            t = Shell(cmdstr, AppWinStyle.NormalFocus, False)
            ' LogCmd is set to True before logging, so the EditFile line is written whatever the
            ' earlier setting was.
            LogCmd = True

            SaveToLog("EditFile=" & FILE_NAME)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Only an empty tail or 'project', in any case, prints, and the result of Main.PrintProject is
    ''' returned; any other tail returns False.
    ''' </summary>
    Private Function CCPPrint() As Boolean
        On Error GoTo BadPrint
        Select Case UCase(Params.Tail)
            Case "PROJECT", ""
                Return Main.PrintProject()
        End Select
BadPrint:
    End Function

    ''' <summary>
    ''' Saves the wire list and needs an open project.
    ''' </summary>
    Private Function CCPSaveWirelist() As Boolean
        'used as: saveWirelist [file]
        Dim i As Integer = 0
        On Error GoTo BadSaveWireList
        If CurrentProject = "" Then GoTo BadSaveWireList
        If Params.val = "" Then
            ' With no argument, the last three characters of the project name are replaced, e.g.
            ' 'C:\p\board.prj' becomes 'C:\p\board.wrl'.
            FILE_NAME = LeftStr(CurrentProject, Len(CurrentProject) - 3) & "wrl"
            If SaveWireList(FILE_NAME) = False Then GoTo BadSaveWireList
            Return True
        Else
            FILE_NAME = Params.val
            i = InStr(Replace(Params.val, "/", "\"), "\")
            If i = 0 Then
                FILE_NAME = GetPath(CurrentProject) & Params.val
            Else
                FILE_NAME = Params.val
            End If
            i = InStr(Params.val, ".")
            If i = 0 Then
                FILE_NAME = FILE_NAME & ".wrl"
            Else
                ' This follows the same extension rule as saveProject, with .wrl in place of .prj.
                If UCase(RightStr(FILE_NAME, 4)) <> ".WRL" Then
                    FILE_NAME = LeftStr(FILE_NAME, Len(FILE_NAME) - Len(Params.val) + i - 1) & ".wrl"
                End If
            End If
            If SaveWireList(FILE_NAME) = False Then GoTo BadSaveWireList
            Return True
        End If
BadSaveWireList:
    End Function

    ''' <summary>
    ''' Reads a LIQ file into an emptied database; a file name is required, and an empty argument
    ''' returns False.
    ''' </summary>
    Private Function CCPLoadLIQ() As Boolean
        'used as: loadLIQ [file]
        On Error GoTo bad
        Dim i As Integer = 0
        ' The project name is captured before the state is cleared and is passed on to ReadLIQ.
        Dim t As String = CurrentProject
        Dim u As Boolean = LogCmd
        If Params.val = "" Then Return False
        i = InStr(Replace(Params.val, "/", "\"), "\")
        If i = 0 Then
            If CurrentProject = "" Then
                FILE_NAME = App_Path() & Params.val 'file given with no path and no project loaded
            Else
                FILE_NAME = GetPath(CurrentProject) & Params.val 'file given, no path, project loaded
            End If
        Else
            FILE_NAME = Params.val 'file given AND a path
        End If
        If System.IO.File.Exists(FILE_NAME) = True Then
            ' Escape, LoadDefaults, ClearDB and TakeSnapshot run before the canvas size is set to
            ' zero and the view is updated, so ReadLIQ works on a cleared database.
            Escape()
            LoadDefaults()
            ClearDB()
            TakeSnapshot(True)
            CanvasH = 0
            CanvasW = 0
            Main.UpdateWorld()
            ReadLIQ(FILE_NAME, t)
            ' The LoadLIQ line is logged with LogCmd forced on, then the caller's setting is put
            ' back.
            LogCmd = True
            SaveToLog("LoadLIQ=" & FILE_NAME)
            LogCmd = u
            'Save a temporary project file
            LogAsComment = True
            ' Unlike loadPinlist, TEMP.prj is written here even when a project is open.
            SaveProject(App_Path() & "TEMP.prj")
            LogAsComment = False
            Return True
        End If
bad:
    End Function
    ''' <summary>
    ''' Saves as LIQ in the same way as saveWirelist, using '.liq' as the extension and True as the
    ''' second argument to SaveLIQ; e.g. 'C:\p\board.prj' becomes 'C:\p\board.liq' when no argument
    ''' is given.
    ''' </summary>
    Private Function CCPSaveLIQ() As Boolean
        'used as: savelIQ [file]
        Dim i As Integer = 0
        On Error GoTo BadSaveLIQ
        If CurrentProject = "" Then GoTo BadSaveLIQ
        If Params.val = "" Then
            FILE_NAME = LeftStr(CurrentProject, Len(CurrentProject) - 3) & "liq"
            If SaveLIQ(FILE_NAME, True) = False Then GoTo BadSaveLIQ
            Return True
        Else
            FILE_NAME = Params.val
            i = InStr(Replace(Params.val, "/", "\"), "\")
            If i = 0 Then
                FILE_NAME = GetPath(CurrentProject) & Params.val
            Else
                FILE_NAME = Params.val
            End If
            i = InStr(Params.val, ".")
            If i = 0 Then
                FILE_NAME = FILE_NAME & ".liq"
            Else
                If UCase(RightStr(FILE_NAME, 4)) <> ".LIQ" Then
                    FILE_NAME = LeftStr(FILE_NAME, Len(FILE_NAME) - Len(Params.val) + i - 1) & ".liq"
                End If
            End If
            If SaveLIQ(FILE_NAME, True) = False Then GoTo BadSaveLIQ
            Return True
        End If
BadSaveLIQ:
    End Function
    Private Function CCPWait() As Boolean
        'Used As: wait [time]
        On Error GoTo BadWait
        ' An empty argument repeats the last numeric wait time.
        If Params.val = "" Then
            Params.val = LastWaitTime
        Else
            ' Only the first letter is checked, so 'yes', 'true', 'no' or 'false' switch waiting
            ' on or off; these never reach the numeric branch.
            Select Case UCase(LeftStr(Params.val, 1))
                Case "Y", "T" 'wait is on
                    WaitActive = True
                    SaveToLog("Wait=True")
                    Return True
                Case "N", "F" 'wait is off again
                    WaitActive = False
                    SaveToLog("Wait=False")
                    Return True
            End Select
        End If
        ' A number is remembered for later empty calls. With waiting active it is passed to
        ' WaitFor; otherwise only a '*Wait=' line is logged. Non-numeric text returns False.
        If IsNumeric(Params.val) = True Then
            LastWaitTime = Params.val
            If WaitActive = True Then
                WaitFor(Params.val)
            Else
                SaveToLog("*Wait=" & Format(CVI(Params.val), ""))
            End If
            Return True
        End If
BadWait:
    End Function
    ''' <summary>
    ''' Runs Escape and logs Cancel, returning True unless Escape raises an error.
    ''' </summary>
    Private Function CCPCancel() As Boolean
        On Error GoTo badCancel
        Escape()
        SaveToLog("Cancel")
        Return True
badCancel:

    End Function

    ''' <summary>
    ''' Sets the die-origin option. No argument toggles it, a value starting with C sets it to True,
    ''' and one starting with L sets it to False. Each change raises DDDieOriginChange, refreshes
    ''' tools and view and takes a snapshot. Other letters leave the option unchanged and return
    ''' False.
    ''' </summary>
    Private Function CCPOPDieOrigin() As Boolean
        Dim temp As String = ""
        On Error GoTo BadOPDieOrigin
        If Params.val = "" Then
            Project.Options.DDDieOrigin = Not Project.Options.DDDieOrigin
            Project.Options.DDDieOriginChange = True
            UpdateTools()
            Zall()
            TakeSnapshot(True)
            Return True
        Else
            temp = UCase(LeftStr(Params.val, 1))
            Select Case temp
                Case "C"
                    Project.Options.DDDieOrigin = True
                    Project.Options.DDDieOriginChange = True
                    UpdateTools()
                    Zall()
                    TakeSnapshot(True)
                    Return True
                Case "L"
                    Project.Options.DDDieOrigin = False
                    Project.Options.DDDieOriginChange = True
                    UpdateTools()
                    Zall()
                    TakeSnapshot(True)
                    Return True
                Case Else
                    Project.Options.DDDieOrigin = Project.Options.DDDieOrigin
            End Select
        End If
BadOPDieOrigin:
    End Function
    ''' <summary>
    ''' Works like the die-origin command for the mouse-wheel option, with T and F as the letters;
    ''' only the tools are refreshed, with no Zall or snapshot.
    ''' </summary>
    Private Function CCPOPMouseWheel() As Boolean
        Dim temp As String = ""
        On Error GoTo BadOPMouseWheel
        If Params.val = "" Then
            Project.Options.DDMouseWheel = Not Project.Options.DDMouseWheel
            Project.Options.DDMouseWheelChange = True
            UpdateTools()
            Return True
        Else
            temp = UCase(LeftStr(Params.val, 1))
            Select Case temp
                Case "T"
                    Project.Options.DDMouseWheel = True
                    Project.Options.DDMouseWheelChange = True
                    UpdateTools()
                    Return True
                Case "F"
                    Project.Options.DDMouseWheel = False
                    Project.Options.DDMouseWheelChange = True
                    UpdateTools()
                    Return True
                Case Else
                    Project.Options.DDMouseWheel = Project.Options.DDMouseWheel
            End Select
        End If
BadOPMouseWheel:

    End Function

End Module
