<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ViewLIQ
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ViewLIQ))
        Me.VP = New OpenTK.GLControl
        Me.DVMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.IL1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.DoCancel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoExit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.DoOnTop = New System.Windows.Forms.ToolStripMenuItem
        Me.DoMouseWheel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoWireBondSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.DVMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'VP
        '
        Me.VP.BackColor = System.Drawing.Color.Black
        Me.VP.ContextMenuStrip = Me.DVMenu
        Me.VP.Location = New System.Drawing.Point(0, 0)
        Me.VP.Name = "VP"
        Me.VP.Size = New System.Drawing.Size(353, 282)
        Me.VP.TabIndex = 0
        Me.VP.VSync = False
        '
        'DVMenu
        '
        Me.DVMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoOnTop, Me.DoMouseWheel, Me.DoWireBondSetup, Me.ToolStripMenuItem1, Me.DoCancel, Me.ToolStripMenuItem2, Me.DoExit})
        Me.DVMenu.Name = "DVMenu"
        Me.DVMenu.Size = New System.Drawing.Size(190, 148)
        '
        'IL1
        '
        Me.IL1.ImageStream = CType(resources.GetObject("IL1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL1.TransparentColor = System.Drawing.Color.Transparent
        Me.IL1.Images.SetKeyName(0, "OnTop")
        Me.IL1.Images.SetKeyName(1, "OnTopActive")
        Me.IL1.Images.SetKeyName(2, "MouseWheel")
        Me.IL1.Images.SetKeyName(3, "MouseWheelActive")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(186, 6)
        '
        'DoCancel
        '
        Me.DoCancel.Name = "DoCancel"
        Me.DoCancel.Size = New System.Drawing.Size(189, 22)
        Me.DoCancel.Text = "Cancel"
        '
        'DoExit
        '
        Me.DoExit.Name = "DoExit"
        Me.DoExit.Size = New System.Drawing.Size(189, 22)
        Me.DoExit.Text = "Exit"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(186, 6)
        '
        'DoOnTop
        '
        Me.DoOnTop.Image = My.Resources.Resources.OnTop
        Me.DoOnTop.Name = "DoOnTop"
        Me.DoOnTop.Size = New System.Drawing.Size(189, 22)
        Me.DoOnTop.Text = "On Top"
        '
        'DoMouseWheel
        '
        Me.DoMouseWheel.Image = My.Resources.Resources.MouseWheel
        Me.DoMouseWheel.Name = "DoMouseWheel"
        Me.DoMouseWheel.Size = New System.Drawing.Size(189, 22)
        Me.DoMouseWheel.Text = "Reverse Mouse Wheel"
        '
        'DoWireBondSetup
        '
        Me.DoWireBondSetup.Image = My.Resources.Resources.Prop16
        Me.DoWireBondSetup.Name = "DoWireBondSetup"
        Me.DoWireBondSetup.Size = New System.Drawing.Size(189, 22)
        Me.DoWireBondSetup.Text = "Wire Bond Setup ..."
        '
        'ViewLIQ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(350, 340)
        Me.Controls.Add(Me.VP)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(350, 350)
        Me.Name = "ViewLIQ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.DVMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents VP As OpenTK.GLControl
    Friend WithEvents DVMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents DoOnTop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IL1 As System.Windows.Forms.ImageList
    Friend WithEvents DoMouseWheel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoCancel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DoExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DoWireBondSetup As System.Windows.Forms.ToolStripMenuItem

End Class
