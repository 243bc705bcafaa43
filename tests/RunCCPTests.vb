' Tests of RunCCP, the dispatcher of module CCP: the parsing the handlers rest on, and a .kmd
' script run through CCPRun.
Imports Xunit

Public Class RunCCPTests

    ' Needs no window: Wait, SelectCBP, Pan and ZoomWindow change module state before they reach
    ' the main form, so only that state is checked where the handler goes on to draw.
    <Fact>
    Public Sub ParsesKeywordArgumentsAndCoordinates()
        Program.Start()
        WireBondExplorer.CCP.LogCmd = False
        ' "Name=value" and "Name value", any case; no argument gives an empty val.
        Assert.True(WireBondExplorer.CCP.RunCCP("Wait=False"))
        Assert.False(WireBondExplorer.CCP.WaitActive)
        Assert.True(WireBondExplorer.CCP.RunCCP("wait 7"))
        Assert.Equal("7", WireBondExplorer.Vars.LastWaitTime)
        Assert.True(WireBondExplorer.CCP.RunCCP("WAIT"))
        Assert.Equal("7", WireBondExplorer.Vars.LastWaitTime)

        ' Lst: every space or comma separated token is used, the trailing slot never matches.
        ReDim WireBondExplorer.Vars.Stitch(0)
        ReDim WireBondExplorer.Vars.Pad(3)
        For i As Integer = 0 To 2
            WireBondExplorer.Vars.Pad(i).cbp.Pin = CStr(i + 1)
        Next
        For Each Line As String In {"SelectCBP=1 2", "SelectCBP 1,2"}
            WireBondExplorer.CCP.RunCCP(Line)
            Assert.True(WireBondExplorer.Vars.Pad(0).cbp.S)
            Assert.True(WireBondExplorer.Vars.Pad(1).cbp.S)
            Assert.False(WireBondExplorer.Vars.Pad(2).cbp.S)
            Assert.False(WireBondExplorer.Vars.Pad(3).cbp.S)
        Next

        ' "(x:y)" and "(x1:y1)-(x2:y2)" in thousandths.
        WireBondExplorer.CCP.RunCCP("Pan=(-1.500:0.200)")
        Assert.Equal(1.5F, WireBondExplorer.Vars.Xoff)
        Assert.Equal(0.2F, WireBondExplorer.Vars.Yoff)
        WireBondExplorer.CCP.RunCCP("ZoomWindow=(1.500:-2.250)-(10.000:3.000)")
        Assert.Equal(1.5F, WireBondExplorer.Vars.StartX)
        Assert.Equal(-2.25F, WireBondExplorer.Vars.StartY)
        Assert.Equal(10.0F, WireBondExplorer.Vars.EndX)
        Assert.Equal(3.0F, WireBondExplorer.Vars.EndY)

        ' Unknown keyword, a keyword's prefix and a blank line run nothing and log nothing.
        Assert.False(WireBondExplorer.CCP.RunCCP("NoSuchCommand=1 2"))
        Assert.False(WireBondExplorer.CCP.RunCCP("Wai 5"))
        Assert.False(WireBondExplorer.CCP.RunCCP(""))
        Assert.Equal("7", WireBondExplorer.Vars.LastWaitTime)
        Assert.False(WireBondExplorer.CCP.LogCmd)
    End Sub

    ' Needs the main form (CCPRun updates its toolbar and SaveToLog writes to its Log list) and a
    ' display for Application.DoEvents: run under xvfb-run.
    <Fact>
    Public Sub RunsKmdScriptThroughCCPRun()
        Program.Start()
        Dim Filn As String = IO.Path.Combine(IO.Path.GetTempPath(), "RunCCPTests.kmd")
        IO.File.WriteAllLines(Filn, {"* RunCCPTests", "Wait=False", "", "wait 9", "NoSuchCommand 1", "Wait Y"})
        ReDim WireBondExplorer.CCP.CmdList(0)
        WireBondExplorer.CCP.WaitActive = True
        WireBondExplorer.Vars.LastWaitTime = ""
        ' Esc on the main window before the run does not stop it.
        Dim M = WireBondExplorer.My.MyProject.Forms.Main
        M.GetType().GetMethod("Main_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(M, {M, New KeyEventArgs(Keys.Escape)})

        Assert.True(WireBondExplorer.CCP.RunCCP("Run=" & Filn))

        Assert.Equal("9", WireBondExplorer.Vars.LastWaitTime)
        Assert.True(WireBondExplorer.CCP.WaitActive)
        Assert.False(WireBondExplorer.Vars.Running)
        Assert.Contains("* RunCCPTests", WireBondExplorer.CCP.CmdList)
        Assert.Contains("***ERROR in Command NoSuchCommand 1", WireBondExplorer.CCP.CmdList)
        Assert.Contains("Wait=True", WireBondExplorer.CCP.CmdList)
        Assert.Contains("***End Run", WireBondExplorer.CCP.CmdList)
        Assert.DoesNotContain("*Run Terminated by Operator", WireBondExplorer.CCP.CmdList)
        IO.File.Delete(Filn)
    End Sub

    ' The toolbar's Pause, Step and Stop on a running script.
    <Fact>
    Public Sub PauseStepAndStopARunningScript()
        Program.Start()
        Dim Filn As String = IO.Path.Combine(IO.Path.GetTempPath(), "RunCCPTests2.kmd")
        IO.File.WriteAllLines(Filn, {"Wait=True", "Wait 0.3", "Wait 0.3", "Wait 0.3", "Wait 0.3"})
        ReDim WireBondExplorer.CCP.CmdList(0)
        Dim M = WireBondExplorer.My.MyProject.Forms.Main
        Dim Buttons() As ToolStripButton = {M.MTbPause, M.MTbStep, M.MTbStop}
        Dim Clicks As Integer = 0
        Dim T As New Timer With {.Interval = 50}
        ' Pause after the first wait, Step once, Stop after the second wait: driven by the log, not the clock.
        AddHandler T.Tick, Sub()
                               Dim Waits As Integer = WireBondExplorer.CCP.CmdList.Count(Function(L) L = "Wait=0.3")
                               If Clicks = 0 AndAlso Waits = 1 OrElse Clicks = 1 OrElse Clicks = 2 AndAlso Waits = 2 Then
                                   Buttons(Clicks).PerformClick()
                                   Clicks += 1
                                   If Clicks = 3 Then T.Stop()
                               End If
                           End Sub
        T.Start()
        Assert.True(WireBondExplorer.CCP.RunCCP("Run=" & Filn))
        Dim Log As String() = WireBondExplorer.CCP.CmdList
        Assert.Contains("*Pause", Log)
        Assert.Contains("*Step", Log)
        Assert.Contains("*Run Terminated by Operator", Log)
        Assert.Equal(2, Log.Count(Function(L) L = "Wait=0.3"))
        IO.File.Delete(Filn)
    End Sub

End Class
