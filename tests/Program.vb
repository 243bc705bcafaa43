Imports WireBondExplorer

''' <summary>
''' Starts the program the way My.Application does: the main form is shown and its Load runs
''' (splash, defaults, WBE.ini, the library's windows). WBE.ini names the Excel and Word paths, so
''' the Defaults window is not shown.
''' </summary>
Module Program

    Private Started As Boolean

    ''' <summary>The folder of the tests' two pin lists (dieA: U1 with 4 pads, dieB: U2 with 2).</summary>
    Function Data() As String
        Return IO.Path.GetFullPath(Functions.App_Path() & "../../data/")
    End Function

    Sub Start()
        If Started Then Exit Sub
        Started = True
        ' The test runner's application base lacks the trailing separator a program's has.
        Dim Setup As AppDomainSetup = GetType(AppDomain).GetProperty("SetupInformationNoCopy", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(AppDomain.CurrentDomain)
        If Not Setup.ApplicationBase.EndsWith("/") Then Setup.ApplicationBase &= "/"
        IO.File.WriteAllLines(Functions.App_Path() & "WBE.ini", {"EXCELPATH|/bin/true", "WORDPATH|/bin/true"})
        WireBondExplorer.My.MyProject.Forms.Main.Show()
        ' The runner's own arguments are no .kmd or .liq tail.
        Vars.TailErr = ""
        Application.DoEvents()
    End Sub

End Module
