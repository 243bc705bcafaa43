' Declares the main window as a Windows Forms form, holding its menu, status strip, picture box,
' panels, navigation buttons, toolbars, dialogs and image list as fields. Each control field is
' declared WithEvents, so methods in the class can bind to its events through Handles clauses, and
' assigning a new object to such a field moves those bindings to that object. Option Strict Off
' applies to this file only and allows late binding and implicit narrowing conversions here.
Option Strict Off

Imports LIQViewer.PLib
Imports WireBondExplorer.CBP
Imports WireBondExplorer.OM
Imports System.Runtime.InteropServices
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for components that are not child controls; it has no initializer, so it is
    ''' Nothing until setup code assigns it, and any code that disposes it must check for Nothing
    ''' first.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Friend WithEvents SB As System.Windows.Forms.Panel
    Friend WithEvents Menu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DoFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoLoadPinList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fopen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DoOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoFillPads As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Stat As System.Windows.Forms.StatusStrip
    Friend WithEvents X As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Y As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DP As System.Windows.Forms.PictureBox
    Friend WithEvents misc As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents DoProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoTiers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoPadText As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoWires As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDieAttach As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoDieAttachPad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoAssign As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nav As System.Windows.Forms.Panel
    Friend WithEvents NavWindow As System.Windows.Forms.Button
    Friend WithEvents NavPan As System.Windows.Forms.Button
    Friend WithEvents NavZall As System.Windows.Forms.Button
    Friend WithEvents NavDown As System.Windows.Forms.Button
    Friend WithEvents NavUp As System.Windows.Forms.Button
    Friend WithEvents NavLeft As System.Windows.Forms.Button
    Friend WithEvents NavRight As System.Windows.Forms.Button
    Friend WithEvents NavZout As System.Windows.Forms.Button
    Friend WithEvents NavZin As System.Windows.Forms.Button
    Friend WithEvents RulerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fsave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DoFanout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoProject1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoProject2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoProject3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoProject4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FL As System.Windows.Forms.Panel
    Friend WithEvents FL4 As System.Windows.Forms.Label
    Friend WithEvents FL3 As System.Windows.Forms.Label
    Friend WithEvents FL2 As System.Windows.Forms.Label
    Friend WithEvents ToolBox As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TsOptions As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents TbFillPads As System.Windows.Forms.ToolStripButton
    Friend WithEvents IL1 As System.Windows.Forms.ImageList
    Friend WithEvents TbPadText As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Read once from the shared LIQViewer.Vars.VLIQ when this form is constructed, before its
    ''' constructor body runs. If a different object is later assigned to Vars.VLIQ, this field is
    ''' not updated, so code that replaces the shared viewer must also set this field.
    ''' </summary>
    Public VLIQ As LIQViewer.ViewLIQ = LIQViewer.Vars.VLIQ
End Class
