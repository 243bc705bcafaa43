Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

End Class
