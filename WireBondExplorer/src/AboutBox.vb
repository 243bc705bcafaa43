Public Class AboutBox

    Private Sub AboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows what Splash shows, without Splash's licence and demo code.
        Version.Text = "Version: " & Me.ProductVersion
        CopyRight.Text = "Copyright 1976-" & Format(Now, "yyyy")
    End Sub

    Private Sub OKBton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBton.Click
        Close()
    End Sub

End Class
