' Form holding the setting controls for one tier: an enable check box, radio-button pairs for net
' type, shape, end cap and routing, and text boxes for sizes, wire spacing, limits and bulge, laid
' out in panels and group boxes with a shared tooltip. Each time the form comes to the front it
' records itself in the shared Zorder value and puts focus on the cancel button. When the form is
' disposed and TiersCloseLogged is not True, it writes a TierCancel entry to the log and clears
' the command line. A close that was not already logged is therefore recorded as a cancel.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class TierProp
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so any read before assignment gets "".
    ''' </summary>
    Dim InValue As String = ""
    Friend WithEvents T1Enabled As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents T1Signal As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents T1Ground As System.Windows.Forms.RadioButton
    Friend WithEvents T1Power As System.Windows.Forms.RadioButton
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents T1Bulge As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents T1Arc As System.Windows.Forms.RadioButton
    Friend WithEvents T1Flat As System.Windows.Forms.RadioButton
    Friend WithEvents Tier1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents T1Ring As System.Windows.Forms.RadioButton
    Friend WithEvents T1Guide As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents T1MaxAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents T1MaxLength As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents T1P2P As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents T1W2P As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents T1W2W As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents T1WW As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents T1Height As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents T1Width As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents T1RoundCap As System.Windows.Forms.RadioButton
    Friend WithEvents T1FlatCap As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents T1Angle As System.Windows.Forms.RadioButton
    Friend WithEvents T1Ortho As System.Windows.Forms.RadioButton
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents WWMils2Microns As System.Windows.Forms.Button
    Friend WithEvents WWmu1 As System.Windows.Forms.Label
    Friend WithEvents WWmu2 As System.Windows.Forms.Label
    Friend WithEvents WWmu3 As System.Windows.Forms.Label
    Friend WithEvents WWmu4 As System.Windows.Forms.Label
    Friend WithEvents Nul As ContextMenuStrip

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both buttons only close the form, and any logging is left to TierProp_Disposed.
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    Private Sub TierProp_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, not just the first, so keyboard focus lands on the cancel
        ' button instead of a value box whenever the form returns to the front.
        Cancel_Button.Focus()
        ' Marks this form as the front window by name in the shared Zorder value.
        Zorder = "TierProp"
    End Sub

    Private Sub TierProp_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' If a close was already logged, the empty Then branch skips the cancel logging so the
        ' close is not recorded twice.
        If TiersCloseLogged = True Then
        Else
            ' LogCmd is set to True before SaveToLog runs, so the TierCancel entry is written with
            ' that flag on.
            LogCmd = True
            SaveToLog("TierCancel")
            ClearCmdLine()
            TiersCloseLogged = False 'false
        End If
    End Sub
End Class
