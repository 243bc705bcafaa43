' Declares the controls of a Windows Forms settings dialog whose layout is generated by the
' designer: a top-level tab control, a second tab control with four numbered tier pages, and the
' text boxes, radio buttons, check boxes, buttons, labels and panels placed on them. It also
' declares a tooltip, a progress bar, a file-open dialog, a context menu and three private fields.
' Every control field is declared WithEvents, so any method of this class can handle that
' control's events through a Handles clause instead of wiring handlers by hand.
Imports System.Math
Imports System.ComponentModel
Imports WireBondExplorer.LCmd.Cmd

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Defaults
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A WithEvents field rebinds its Handles handlers whenever it is assigned. Putting a new
    ''' control in it unhooks the old instance and hooks the new one, so reassigning any field in
    ''' this list silently moves its event handling to the new control.
    ''' </summary>
    Friend WithEvents Def As System.Windows.Forms.TabControl
    Friend WithEvents ExternalTools As System.Windows.Forms.TabPage
    Friend WithEvents Options As System.Windows.Forms.TabPage
    Friend WithEvents ExcelBton As System.Windows.Forms.Button
    Friend WithEvents Tiers As System.Windows.Forms.TabPage
    Friend WithEvents Attach As System.Windows.Forms.TabPage
    Friend WithEvents FanOut As System.Windows.Forms.TabPage
    Friend WithEvents WordPath As System.Windows.Forms.TextBox
    Friend WithEvents WordBton As System.Windows.Forms.Button
    Friend WithEvents ExcelPath As System.Windows.Forms.TextBox
    Friend WithEvents TiersTab As System.Windows.Forms.TabControl
    ''' <summary>
    ''' The tier pages follow the pattern Tier1 to Tier4, but only Tier1 has its own prefixed input
    ''' fields declared below (T1...). Adding inputs for another tier means declaring fields with
    ''' the matching prefix.
    ''' </summary>
    Friend WithEvents Tier1 As System.Windows.Forms.TabPage
    Friend WithEvents Tier2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Tier3 As System.Windows.Forms.TabPage
    Friend WithEvents Tier4 As System.Windows.Forms.TabPage
    Friend WithEvents T1Active As System.Windows.Forms.CheckBox
    Friend WithEvents T1Distance As System.Windows.Forms.TextBox
    Friend WithEvents L4 As System.Windows.Forms.Label
    ''' <summary>
    ''' WinForms radio buttons are mutually exclusive only among siblings in the same parent
    ''' container. Moving one onto another panel therefore changes which options it competes with.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents T1Guide As System.Windows.Forms.RadioButton
    Friend WithEvents T1Ring As System.Windows.Forms.RadioButton
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents T1Arc As System.Windows.Forms.RadioButton
    Friend WithEvents T1Flat As System.Windows.Forms.RadioButton
    Friend WithEvents T1Bulge As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents T1Ground As System.Windows.Forms.RadioButton
    Friend WithEvents T1Power As System.Windows.Forms.RadioButton
    Friend WithEvents T1Signal As System.Windows.Forms.RadioButton
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents T1Angle As System.Windows.Forms.RadioButton
    Friend WithEvents T1Ortho As System.Windows.Forms.RadioButton
    Friend WithEvents T1Height As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T1Width As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents T1EndCapRound As System.Windows.Forms.RadioButton
    Friend WithEvents T1EndCapFlat As System.Windows.Forms.RadioButton
    Friend WithEvents T1WW As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T1P2P As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents T1W2P As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T1W2W As System.Windows.Forms.TextBox
    Friend WithEvents OptDieOnly As System.Windows.Forms.CheckBox
    Friend WithEvents AttachNone As System.Windows.Forms.RadioButton
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents RefreshBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents Panel30 As System.Windows.Forms.Panel
    Friend WithEvents FOPrecision1 As System.Windows.Forms.RadioButton
    Friend WithEvents FOPrecision0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label73 As System.Windows.Forms.Label
    ''' <summary>
    ''' Controls from here through CheckBox9 keep the designer's default numbered names. Handles
    ''' clauses and designer references use these exact names, so a rename has to go through the
    ''' designer or every reference breaks.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents Panel29 As System.Windows.Forms.Panel
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents FOPrecision2 As System.Windows.Forms.RadioButton
    Friend WithEvents FOKeepGroups As System.Windows.Forms.CheckBox
    Friend WithEvents FOCKDRC As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' One ToolTip component serves the whole form. A control shows hover text only after it is
    ''' registered with this instance through SetToolTip.
    ''' </summary>
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Abort As System.Windows.Forms.Button
    ''' <summary>
    ''' A ProgressBar rejects a Value outside its Minimum to Maximum range with
    ''' ArgumentOutOfRangeException. Any code that advances it must clamp or reset the value before
    ''' assigning it.
    ''' </summary>
    Friend WithEvents Prog As System.Windows.Forms.ProgressBar
    ''' <summary>
    ''' An OpenFileDialog returns a file name only when ShowDialog reports OK. On cancel its
    ''' FileName property keeps whatever it held before.
    ''' </summary>
    Friend WithEvents OpenFiln As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AutoFindBton As System.Windows.Forms.Button
    Friend WithEvents OptMouseWheel As System.Windows.Forms.CheckBox
    Friend WithEvents FOUntangle As System.Windows.Forms.CheckBox
    Friend WithEvents WWmu1 As System.Windows.Forms.Label
    Friend WithEvents WWmu2 As System.Windows.Forms.Label
    Friend WithEvents WWmu3 As System.Windows.Forms.Label
    Friend WithEvents WWmu4 As System.Windows.Forms.Label
    Friend WithEvents WWMils2Microns1 As System.Windows.Forms.Button
    Friend WithEvents WWMils2Microns2 As System.Windows.Forms.Button
    Friend WithEvents WWMils2Microns3 As System.Windows.Forms.Button
    Friend WithEvents WWMils2Microns4 As System.Windows.Forms.Button
    ''' <summary>
    ''' A ContextMenuStrip appears only when it is assigned to a control's ContextMenuStrip property
    ''' or shown explicitly. Declaring it has no visible effect by itself.
    ''' </summary>
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents OptSound As CheckBox

    ''' <summary>
    ''' These private fields are not WithEvents and are not designer-managed controls. They hold
    ''' plain per-instance state that lives as long as this form object.
    ''' </summary>
    Private InValue As String
    Private Skip As Boolean
    Private AFClk As Boolean

End Class
