Imports WireBondExplorer

''' <summary>The start: splash (demo), main window, the library's view joined, WBE.ini written and read.</summary>
Public Class StartupTests

    ''' <summary>
    ''' Starts the program through Program.Start, checks the demo flag and that the main form holds
    ''' the library's own VLIQ, then round-trips a function key and the Excel path through SaveINI
    ''' and LoadINI.
    ''' </summary>
    <Fact>
    Public Sub StartsToMainWindowAndKeepsSettings()
        Program.Start()
        Assert.True(WireBondExplorer.My.MyProject.Forms.Main.Visible)
        Assert.True(Vars.Demo)
        Assert.Same(LIQViewer.Vars.VLIQ, WireBondExplorer.My.MyProject.Forms.Main.VLIQ)
        Vars.FKeys(0) = "Zall"
        Vars.XPath.ExcelPath = "/opt/x/Excel.exe"
        Functions.SaveINI()
        ' Blanked in memory so the asserts below pass only if LoadINI restores both values from
        ' the file.
        Vars.FKeys(0) = "" : Vars.XPath.ExcelPath = ""
        Functions.LoadINI()
        Assert.Equal("Zall", Vars.FKeys(0))
        Assert.Equal("/opt/x/Excel.exe", Vars.XPath.ExcelPath)
        Assert.Equal("b", Functions.GetName("/a/b.prj"))
        Assert.Equal("/a/", Functions.GetPath("/a/b.prj"))
    End Sub

End Class
