' Holds the control fields, state flags and lifetime code of a designer-generated Windows Forms
' dialog. The constructor builds the controls through InitializeComponent. Dispose releases the
' component container before handing off to the base form. Every control is declared WithEvents,
' so handlers can bind to it with Handles clauses.
Imports LIQViewer.Base_Code
Imports OpenTK.Input
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms.VisualStyles.VisualStyleInformation

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class WBSetup
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, reassigning one of these fields moves any Handles-bound event handlers from
    ''' the old control to the new one.
    ''' </summary>
    Friend WithEvents STLEVal As System.Windows.Forms.TextBox
    Friend WithEvents STLECustom As System.Windows.Forms.RadioButton
    Friend WithEvents STLEDie As System.Windows.Forms.RadioButton
    Friend WithEvents BtonApply As System.Windows.Forms.Button
    Friend WithEvents BtonOK As System.Windows.Forms.Button
    Friend WithEvents BtonCancel As System.Windows.Forms.Button
    Friend WithEvents BtonLoad As System.Windows.Forms.Button
    Friend WithEvents BtonSave As System.Windows.Forms.Button
    Friend WithEvents BtonReset As System.Windows.Forms.Button
    Friend WithEvents PB As System.Windows.Forms.PictureBox
    Friend WithEvents BtonLRE As System.Windows.Forms.Button
    Friend WithEvents Vu As System.Windows.Forms.RichTextBox
    Friend WithEvents Tick As System.Windows.Forms.Timer
    Friend WithEvents FSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BtonDefaultTo As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GapCustom As System.Windows.Forms.RadioButton
    Friend WithEvents GapDefault As System.Windows.Forms.RadioButton
    Friend WithEvents GapVal As System.Windows.Forms.TextBox
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents ModelSTD As System.Windows.Forms.RadioButton
    Friend WithEvents ModelSimple As System.Windows.Forms.RadioButton
    Friend WithEvents ModelComplex As System.Windows.Forms.RadioButton
    Friend WithEvents Std1Die As System.Windows.Forms.PictureBox
    Friend WithEvents Std2Die As System.Windows.Forms.PictureBox
    Friend WithEvents Std2DieStitch As System.Windows.Forms.PictureBox
    Friend WithEvents Simple1Die As System.Windows.Forms.PictureBox
    Friend WithEvents Simple2Die As System.Windows.Forms.PictureBox
    Friend WithEvents Simple2DieStitch As System.Windows.Forms.PictureBox
    Friend WithEvents Complex1Die As System.Windows.Forms.PictureBox
    Friend WithEvents Complex2Die As System.Windows.Forms.PictureBox
    Friend WithEvents Complex2DieStitch As System.Windows.Forms.PictureBox
    Friend WithEvents AlphaV As System.Windows.Forms.TextBox
    Friend WithEvents BetaV As System.Windows.Forms.TextBox
    Friend WithEvents DeltaV As System.Windows.Forms.TextBox
    Friend WithEvents T As System.Windows.Forms.TextBox

    ''' <summary>
    ''' These are per-instance state fields, and their initializers run before the constructor body.
    ''' </summary>
    Dim Apply As Boolean = False
    Dim IsKeyDown As Boolean = False
    Dim KeyPressed As Boolean = False
    Dim Cancel3D As Boolean = False
    Dim Logging As Boolean = False
    Dim HasFocus As String = ""
    ''' <summary>
    ''' Public, so code outside the form can read or set it; the constructor does not assign it.
    ''' </summary>
    Public WBLoc As FrmLoc

    ''' <summary>
    ''' InitializeComponent has to run here so that the control fields exist before any later code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs when disposing the components throws.
        Try
            ' Components are released only when disposing is True, which means an explicit Dispose
            ' call rather than finalization. The null check covers a form whose container was
            ' never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
