' Stand-in for the Windows scripting object "Scripting.FileSystemObject" (there is no COM here).
' CreateObject finds it by its ProgId. It has only the members the program calls, and works on
' this machine's file system: one root, "/", stands for any drive letter.

<System.Runtime.InteropServices.ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetDriveName(ByVal Path As String) As String
        Return "/"
    End Function

    Public Function GetDrive(ByVal DriveSpec As String) As ScriptingDrive
        Return New ScriptingDrive(LocalPath(DriveSpec))
    End Function

    Public Function GetFolder(ByVal FolderSpec As String) As ScriptingFolder
        Return New ScriptingFolder(New System.IO.DirectoryInfo(LocalPath(FolderSpec)))
    End Function

    ' "C:\a\b" -> "/a/b"
    Friend Shared Function LocalPath(ByVal P As String) As String
        If Len(P) >= 2 AndAlso Mid(P, 2, 1) = ":" Then P = Mid(P, 3)
        P = Replace(P, "\", "/")
        If Not P.StartsWith("/") Then P = "/" & P
        Return P
    End Function
End Class

Public Class ScriptingDrive
    Private ReadOnly Root As String

    Friend Sub New(ByVal Root As String)
        Me.Root = Root
    End Sub

    Public ReadOnly Property IsReady As Boolean
        Get
            Return System.IO.Directory.Exists(Root)
        End Get
    End Property

    ' The device number of the file system that holds Root, from the kernel's mount table.
    Public ReadOnly Property SerialNumber As Long
        Get
            Dim Best As String = "", Dev As String = "0:0"
            For Each Line As String In System.IO.File.ReadAllLines("/proc/self/mountinfo")
                Dim F() As String = Line.Split(" "c)
                If F.Length > 4 AndAlso (Root & "/").StartsWith(RTrim(F(4)).TrimEnd("/"c) & "/") AndAlso Len(F(4)) >= Len(Best) Then
                    Best = F(4) : Dev = F(2)
                End If
            Next
            Dim MM() As String = Dev.Split(":"c)
            Return CLng(MM(0)) * 1048576 + CLng(MM(1))
        End Get
    End Property
End Class

Public Class ScriptingFolder
    Private ReadOnly Info As System.IO.DirectoryInfo

    Friend Sub New(ByVal Info As System.IO.DirectoryInfo)
        Me.Info = Info
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return Info.Name
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            Return Info.FullName
        End Get
    End Property

    ' The kernel's virtual folders count as system folders.
    Public ReadOnly Property Attributes As Integer
        Get
            Dim A As Integer = Info.Attributes
            If Info.Parent IsNot Nothing AndAlso Info.Parent.Parent Is Nothing AndAlso
                (Info.Name = "proc" Or Info.Name = "sys" Or Info.Name = "dev") Then A = A Or vbSystem
            Return A
        End Get
    End Property

    ' Symbolic links to folders are left out, so a walk meets each folder once and never loops.
    Public ReadOnly Property SubFolders As List(Of ScriptingFolder)
        Get
            Return Info.GetDirectories().Where(Function(D) (D.Attributes And IO.FileAttributes.ReparsePoint) = 0).Select(Function(D) New ScriptingFolder(D)).ToList()
        End Get
    End Property
End Class
