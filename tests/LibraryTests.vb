Imports LIQViewer

''' <summary>The library's jobs that need no GL context, through V3DFunctions as the program calls it.</summary>
Public Class LibraryTests

    <Fact>
    Public Sub WireBondSetupSavedAndLoadedBack()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "liqtest") & "/"
        IO.Directory.CreateDirectory(Dir)
        IO.File.WriteAllText(Dir & "3D.liq", "LIQ_COMPONENT U1" & vbLf & "CompL 1000" & vbLf & "CompW 1000" & vbLf &
                             "CompZ 200" & vbLf & "OffsetX 0" & vbLf & "OffsetY 0" & vbLf & "OffsetZ 0" & vbLf)
        IO.Directory.SetCurrentDirectory(Dir)
        Dim View As New V3DFunctions
        Vars.VLIQ.SetKmd(New TextBox)
        View.ViewWBSetup(Nothing, Dir, Dir, 50, "T")
        Dim F As String = Dir & "wbsu_test.dat"
        Assert.True(View.CCP("3DMaterial=AL"))
        Assert.True(View.CCP("3DDiameter=1.25"))
        Assert.True(View.CCP("3DSave=" & F))
        Assert.True(View.CCP("3DReset"))
        Assert.Equal("Au", Vars.MaterialChecked)
        Assert.True(View.CCP("3DLoad=" & F))
        Assert.Equal("AL", UCase(Vars.MaterialChecked))
        Assert.Equal("1.25", Vars.DiameterChecked)
    End Sub

End Class
