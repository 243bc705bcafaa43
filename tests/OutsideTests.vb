' Jobs that hand over to outside programs: the Excel/Word exports with their "Update Database?"
' read-back through the program's own readers, and Help > Contact's mail through the SMTP
' stand-in. The stand-ins are those in stubs/ (Excel.exe, WinWord.exe, SmtpStandIn).
Imports System.IO
Imports Xunit
Imports WireBondExplorer

Public Class OutsideTests

    ' The repository's stubs/ folder, found upwards from the test's folder.
    Private Shared Function Stubs() As String
        Dim D As New DirectoryInfo(Functions.App_Path())
        Do Until Directory.Exists(Path.Combine(D.FullName, "stubs"))
            D = D.Parent
        Loop
        Return Path.Combine(D.FullName, "stubs")
    End Function

    ' A two-die design (U1: 4 pads, U2: 2 pads) loaded from its pin lists; the project sits in a
    ' folder of its own, so the exports write there; the stand-ins are the tool paths.
    Private Shared Function LoadTwoDies() As String
        Program.Start()
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "OutsideTests")
        Directory.CreateDirectory(Dir)
        Dim A As String = Path.Combine(Dir, "U1.pinlist"), B As String = Path.Combine(Dir, "U2.pinlist")
        File.Copy(Program.Data() & "dieA.pinlist", A, True)
        File.Copy(Program.Data() & "dieB.pinlist", B, True)
        Functions.ClearDB()
        Functions.ReadPinList(A)
        Functions.ReadPinList(B)
        Vars.CurrentProject = Path.Combine(Dir, "Two.prj")
        Vars.XPath.ExcelPath = Path.Combine(Stubs(), "Excel.exe")
        Vars.XPath.WordPath = Path.Combine(Stubs(), "WinWord.exe")
        Assert.Equal(6, UBound(Vars.Pad))
        Return Dir
    End Function

    ' Pads 0 and 1 of U1 on tier 1, as the Assign tool leaves them.
    Private Shared Sub PlaceOnTier1()
        Vars.Project.Tiers(0).Active = True
        For i As Integer = 0 To 1
            Vars.Pad(i).sbp.Tier = 0
            Vars.Pad(i).sbp.Edge = Vars.Pad(i).cbp.Edge
            Vars.Pad(i).sbp.X = Vars.Pad(i).cbp.X * 2
            Vars.Pad(i).sbp.Y = Vars.Pad(i).cbp.Y * 2
        Next
        ReDim Vars.SelectList(0)
    End Sub

    ' Answers the next message box (the export's "Update Database?") once the stand-in has
    ' recorded the file, after Edit has changed the file as the user would in Excel or Word.
    Private Shared Sub AnswerUpdateDatabase(ByVal Filn As String, ByVal Edit As Action(Of String))
        Dim Log As String = Path.Combine(Stubs(), "received.log")
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               For Each F As Form In Application.OpenForms
                                   If TypeOf F IsNot Main AndAlso F.Modal Then
                                       If Not File.Exists(Log) OrElse Not File.ReadAllText(Log).Contains(Filn) Then Exit Sub
                                       T.Stop()
                                       Edit(Filn)
                                       F.DialogResult = DialogResult.Yes
                                       Exit Sub
                                   End If
                               Next
                           End Sub
        T.Start()
    End Sub

    Private Shared Sub EditFile(ByVal Filn As String, ByVal Was As String, ByVal Becomes As String)
        Dim S As String = File.ReadAllText(Filn)
        Assert.Contains(Was, S)
        File.WriteAllText(Filn, S.Replace(Was, Becomes))
    End Sub

    <Fact>
    Public Sub DieToExcelThenUpdateDatabase()
        Dim Dir As String = LoadTwoDies()
        Dim Filn As String = Path.Combine(Dir, "CHIPBDie.tsv")
        AnswerUpdateDatabase(Filn, Sub(F) EditFile(F, "5" & vbTab & "2a" & vbTab & "U2" & vbTab & "450.000" & vbTab & "0.000",
                                                     "5" & vbTab & "2a" & vbTab & "U2" & vbTab & "420.500" & vbTab & "10.000"))
        Assert.True(Functions.ExportDie2Excel(1))
        Assert.Equal(420500L, Vars.Pad(5).cbp.X)
        Assert.Equal(10000L, Vars.Pad(5).cbp.Y)
        Assert.Equal(-900000L, Vars.Pad(0).cbp.X)
    End Sub

    <Fact>
    Public Sub DieToWordThenUpdateDatabase()
        Dim Dir As String = LoadTwoDies()
        Dim Filn As String = Path.Combine(Dir, "CHIPADie.doc")
        AnswerUpdateDatabase(Filn, Sub(F) EditFile(F, "Signal  NETB", "Ground  NETC"))
        Assert.True(Functions.ExportDie2Word(0))
        Assert.Equal("NETC", Vars.Pad(3).cbp.Net)
        Assert.Equal("G", Vars.Pad(3).cbp.Type)
        Assert.Equal("NETA", Vars.Pad(0).cbp.Net)
    End Sub

    <Fact>
    Public Sub SBPsToExcelThenUpdateDatabase()
        Dim Dir As String = LoadTwoDies()
        PlaceOnTier1()
        Dim Filn As String = Path.Combine(Dir, "CHIPASBP.tsv")
        AnswerUpdateDatabase(Filn, Sub(F) EditFile(F, vbTab & "VDD", vbTab & "VDD2"))
        Assert.True(Functions.ExportSBP2Excel())
        Assert.Equal(2, File.ReadAllLines(Filn).Length - 1)
        Assert.Equal("VDD2", Vars.Pad(1).cbp.Net)
        Assert.Equal("NETA", Vars.Pad(0).cbp.Net)
    End Sub

    <Fact>
    Public Sub SBPsToWordThenUpdateDatabase()
        Dim Dir As String = LoadTwoDies()
        PlaceOnTier1()
        Dim Filn As String = Path.Combine(Dir, "CHIPASBP.doc")
        AnswerUpdateDatabase(Filn, Sub(F) EditFile(F, " NETA", " NETQ"))
        Assert.True(Functions.ExportSBP2Word())
        Assert.Equal("NETQ", Vars.Pad(0).cbp.Net)
        Assert.Equal("VDD", Vars.Pad(1).cbp.Net)
    End Sub

    ' Help > Contact: the mail goes to the host and port of My.Settings, here the SMTP stand-in
    ' (STARTTLS with the certificate stubs/SmtpStandIn/cert.sh made and Mono trusts).
    <Fact>
    Public Sub ContactSendsTheMessageToTheSettingsMailServer()
        Program.Start()
        Dim Outfile As String = Path.Combine(Path.GetTempPath(), "OutsideTests.mail")
        File.Delete(Outfile)
        Dim L As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        L.Start()
        Dim Port As Integer = CType(L.LocalEndpoint, Net.IPEndPoint).Port
        L.Stop()
        Dim Dir As String = Path.Combine(Stubs(), "SmtpStandIn")
        Dim Server As Process = Process.Start(New ProcessStartInfo("mono",
            """" & Path.Combine(Dir, "bin/Release/SmtpStandIn.exe") & """ " & Port & " """ & Path.Combine(Dir, "bin/smtp.pfx") & """ """ & Outfile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            Server.StandardOutput.ReadLine()                     ' "SMTP stand-in on ...": it listens
            WireBondExplorer.My.MySettings.Default("SmtpHost") = "localhost"
            WireBondExplorer.My.MySettings.Default("SmtpPort") = Port
            Dim T As New Timer With {.Interval = 100}
            AddHandler T.Tick, Sub()
                                   For Each F As Form In Application.OpenForms
                                       If TypeOf F IsNot License AndAlso TypeOf F IsNot Main AndAlso F.Modal Then
                                           T.Stop()
                                           F.DialogResult = DialogResult.OK
                                           Exit Sub
                                       End If
                                   Next
                               End Sub
            Dim Lic As New License With {.LicMode = False}
            Lic.Show()
            Lic.Email2.Text = "user@example.org"
            Lic.Comment.Text = "Please send the manual."
            T.Start()
            Lic.SendEmailBton.PerformClick()
            Lic.Close()

            Dim Mail As String = File.ReadAllText(Outfile)
            Assert.Contains("RCPT TO:<licensing@vendor.example>", Mail)
            Assert.Contains("MAIL FROM:<user@example.org>", Mail)
            Assert.Contains(vbCrLf & "Please send the manual." & vbCrLf, Mail)
            Assert.Contains("DemoCount=DEMO Version.", Mail)
        Finally
            Server.Kill()
        End Try
    End Sub

End Class
