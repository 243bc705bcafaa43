Option Explicit On
''' <summary>
''' Derives a grouped code from the volume serial of the drive the program runs from, and searches a
''' folder tree depth first for a file name. The search returns nothing. It leaves the full path in
''' the shared FindFiln, advances Defaults.Prog on each call, and stops when SearchAbort is set.
''' </summary>
Module FunctionsOFF

    Function GetDriveSerialNumber() As String
        Dim Drive
        Dim sn As Long, FS As Object
        Dim S As String, Ssn As String
        Dim X As Integer = 0
        FS = CreateObject("Scripting.FileSystemObject")
        Drive = FS.GetDrive(FS.GetDriveName(AppDomain.CurrentDomain.BaseDirectory))
        If Drive.IsReady Then
            sn = Drive.SerialNumber
        Else
            sn = -1
        End If
        Drive = Nothing
        FS = Nothing
        ' Example: serial 1234567 times 42 is 51851814, and integer division by 3 gives 17283938.
        ' A drive that is not ready gives -1 and so "-14".
        Ssn = Format((sn * 42) \ 3, "")
        S = ""
        ' Splits the digits into threes, so "17283938" becomes "172 839 38", and Trim drops the
        ' trailing space.
        For X = 0 To Len(Ssn) Step 3
            S += Mid(Ssn, X + 1, 3) & " "
        Next X
        GetDriveSerialNumber = Trim(S)
    End Function

    Sub SearchForFile(ByVal SearchPath As String, ByVal Filn As String)
        Dim FS, F As Object
        Dim DirName, DN As String
        Dim SubDirCount As Integer = 0
        Dim SD
        If Defaults.Prog.Value = 100 Then Defaults.Prog.Value = 0
        Defaults.Prog.Value += 1
        If SearchAbort = True Then Exit Sub
        DirName = ""
        SubDirCount = 0
        DN = ""
        System.Windows.Forms.Application.DoEvents()
        SearchPath &= IIf(RightStr(SearchPath, 1) = "\", "", "\")
        ' Paths longer than these are skipped to stay within Windows path length limits.
        If Len(SearchPath) > 247 Or Len(Filn) > 259 Then GoTo Fnx
        FindFiln = Dir(SearchPath & Filn)
        If FindFiln <> "" Then
            FindFiln = SearchPath & FindFiln
            Exit Sub
        End If
        FS = CreateObject("Scripting.FileSystemObject")
        F = FS.Getfolder(SearchPath)
        If LeftStr(F.Name, 1) = "$" Then GoTo Fnx
        SD = F.subfolders
        For Each SFldr In SD
            DN = UCase(SFldr.Name)
            If FindFiln <> "" Then Exit For
            If CkDir(UCase(DN), SFldr.attributes) Then
                ' A folder whose subfolders cannot be read raises an error here and is skipped via
                ' Nx.
                On Error Resume Next
                SD = SFldr.subfolders
                SubDirCount = SD.Count
                If Err.Number <> 0 Then GoTo Nx
                DirName = SFldr.Path & IIf(RightStr(SFldr.Path, 1) <> "\", "\", "")
                If Len(DirName) > 247 Or Len(Filn) > 259 Then GoTo Nx
                FindFiln = Dir(DirName & Filn)
                If FindFiln <> "" Then
                    FindFiln = DirName & FindFiln
                    Exit Sub
                End If
                On Error GoTo 0
                ' Recurses only where subfolders exist, because this folder's own files were
                ' already checked by Dir above.
                If SubDirCount > 0 Then SearchForFile(DirName, Filn)
Nx:
            End If
        Next
Fnx:
        FS = Nothing
        F = Nothing
        SD = Nothing
    End Sub

End Module
