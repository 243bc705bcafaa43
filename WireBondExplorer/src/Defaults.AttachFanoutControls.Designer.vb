Partial Class Defaults
    Inherits System.Windows.Forms.Form

    Friend WithEvents AttachRows As System.Windows.Forms.TextBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents AttachColumns As System.Windows.Forms.TextBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Panel25 As System.Windows.Forms.Panel
    Friend WithEvents AttachHatch As System.Windows.Forms.RadioButton
    Friend WithEvents AttachSolid As System.Windows.Forms.RadioButton
    Friend WithEvents AttachMargin As System.Windows.Forms.TextBox
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Panel26 As System.Windows.Forms.Panel
    Friend WithEvents RingBoth As System.Windows.Forms.RadioButton
    Friend WithEvents RingSide As System.Windows.Forms.RadioButton
    Friend WithEvents RingCorner As System.Windows.Forms.RadioButton
    Friend WithEvents RingNone As System.Windows.Forms.RadioButton
    Friend WithEvents RingWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents RingCount As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents Panel27 As System.Windows.Forms.Panel
    Friend WithEvents RingRadial As System.Windows.Forms.RadioButton
    Friend WithEvents RingOrtho As System.Windows.Forms.RadioButton
    Friend WithEvents AttachWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents FOClear As System.Windows.Forms.CheckBox
    Friend WithEvents FOCenter As System.Windows.Forms.CheckBox
    Friend WithEvents FORight As System.Windows.Forms.CheckBox
    Friend WithEvents FOBottom As System.Windows.Forms.CheckBox
    Friend WithEvents FOLeft As System.Windows.Forms.CheckBox
    Friend WithEvents FOTop As System.Windows.Forms.CheckBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents Panel28 As System.Windows.Forms.Panel
    Friend WithEvents FOSelected As System.Windows.Forms.RadioButton
    Friend WithEvents FOAll As System.Windows.Forms.RadioButton
    Friend WithEvents FOKeepOrder As System.Windows.Forms.CheckBox
    Friend WithEvents FOKeepEdges As System.Windows.Forms.CheckBox
    Friend WithEvents FOOverrun As System.Windows.Forms.TextBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents FOEffort As System.Windows.Forms.TextBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents FOPushPull As System.Windows.Forms.CheckBox
End Class
