' Restores the window's bounds from ViewFileLoc on load and saves them back on close, and
' stretches RTB to fill the form whenever it loads or resizes.
Option Explicit On
Option Strict On

Public Class FileView
    Private Sub FileView_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Un-minimizing first makes the saved bounds those of the normal window, not of the
        ' minimized one.
        If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
        ViewFileLoc.Height = Me.Height
        ViewFileLoc.Width = Me.Width
        ViewFileLoc.Top = Me.Top
        ViewFileLoc.Left = Me.Left
    End Sub

    Private Sub FileView_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Height = ViewFileLoc.Height
        Me.Width = ViewFileLoc.Width
        Me.Top = ViewFileLoc.Top
        Me.Left = ViewFileLoc.Left
        RS()
    End Sub
    Private Sub FileView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        RS()
    End Sub
    Sub RS()
        ' The layout is applied only while RTB is read-only, and skipped while the form is
        ' minimized.
        If RTB.ReadOnly = False Then Exit Sub
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub
        RTB.Top = 0
        RTB.Left = 0
        RTB.Width = CInt(Me.Width - (BorderWidth * 2))
        RTB.Height = CInt(Me.Height - (BorderWidth * 2)) - 25
    End Sub
End Class
