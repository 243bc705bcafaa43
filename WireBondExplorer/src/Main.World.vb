' Gives the Main form a picture box field named World.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods of Main bind to its events through Handles clauses.
    ''' </summary>
    Public WithEvents World As System.Windows.Forms.PictureBox
End Class
