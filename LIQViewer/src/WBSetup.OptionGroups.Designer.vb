Imports System.Windows.Forms

Partial Class WBSetup
  Inherits System.Windows.Forms.Form

  Friend WithEvents GB1 As System.Windows.Forms.GroupBox
  Friend WithEvents Cu As System.Windows.Forms.RadioButton
  Friend WithEvents Al As System.Windows.Forms.RadioButton
  Friend WithEvents Au As System.Windows.Forms.RadioButton
  Friend WithEvents GB2 As System.Windows.Forms.GroupBox
  Friend WithEvents WD0_5 As System.Windows.Forms.RadioButton
  Friend WithEvents WD0_7 As System.Windows.Forms.RadioButton
  Friend WithEvents WD1_5 As System.Windows.Forms.RadioButton
  Friend WithEvents WD1_25 As System.Windows.Forms.RadioButton
  Friend WithEvents WD1_0 As System.Windows.Forms.RadioButton
  Friend WithEvents WD0_8 As System.Windows.Forms.RadioButton
  Friend WithEvents GB3 As System.Windows.Forms.GroupBox
  Friend WithEvents Freq As System.Windows.Forms.TextBox
  Friend WithEvents Ghz As System.Windows.Forms.RadioButton
  Friend WithEvents Mhz As System.Windows.Forms.RadioButton
  Friend WithEvents Khz As System.Windows.Forms.RadioButton
  Friend WithEvents hz As System.Windows.Forms.RadioButton
  Friend WithEvents GB4 As System.Windows.Forms.GroupBox
  Friend WithEvents BLHDie As System.Windows.Forms.RadioButton
  Friend WithEvents BLHCustom As System.Windows.Forms.RadioButton
  Friend WithEvents WDVal As System.Windows.Forms.TextBox
  Friend WithEvents WDCustom As System.Windows.Forms.RadioButton
  Friend WithEvents BLHval As System.Windows.Forms.TextBox
  Friend WithEvents GB5 As System.Windows.Forms.GroupBox
  Friend WithEvents BLEVal As System.Windows.Forms.TextBox
  Friend WithEvents BLECustom As System.Windows.Forms.RadioButton
  Friend WithEvents BLEDie As System.Windows.Forms.RadioButton
  Friend WithEvents GB6 As System.Windows.Forms.GroupBox
  Friend WithEvents SLHVal As System.Windows.Forms.TextBox
  Friend WithEvents SLHCustom As System.Windows.Forms.RadioButton
  Friend WithEvents SLHDie As System.Windows.Forms.RadioButton
  Friend WithEvents GB7 As System.Windows.Forms.GroupBox
  Friend WithEvents SLEVal As System.Windows.Forms.TextBox
  Friend WithEvents SLECustom As System.Windows.Forms.RadioButton
  Friend WithEvents SLEDie As System.Windows.Forms.RadioButton
  Friend WithEvents SLEBD As System.Windows.Forms.RadioButton
  Friend WithEvents GB8 As System.Windows.Forms.GroupBox

End Class
