<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ExportLIQShort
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ExportLIQShort))
        Me.CBPs = New System.Windows.Forms.CheckBox
        Me.SBPs = New System.Windows.Forms.CheckBox
        Me.Wires = New System.Windows.Forms.CheckBox
        Me.DieAttachPad = New System.Windows.Forms.CheckBox
        Me.Rings = New System.Windows.Forms.CheckBox
        Me.ExportBton = New System.Windows.Forms.Button
        Me.CancelBton = New System.Windows.Forms.Button
        Me.Origin = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'CBPs
        '
        Me.CBPs.AutoSize = True
        Me.CBPs.Checked = True
        Me.CBPs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBPs.Enabled = False
        Me.CBPs.Location = New System.Drawing.Point(12, 12)
        Me.CBPs.Margin = New System.Windows.Forms.Padding(1)
        Me.CBPs.Name = "CBPs"
        Me.CBPs.Size = New System.Drawing.Size(52, 17)
        Me.CBPs.TabIndex = 0
        Me.CBPs.Text = "CBPs"
        Me.CBPs.UseVisualStyleBackColor = True
        '
        'SBPs
        '
        Me.SBPs.AutoSize = True
        Me.SBPs.Checked = True
        Me.SBPs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SBPs.Location = New System.Drawing.Point(12, 31)
        Me.SBPs.Margin = New System.Windows.Forms.Padding(1)
        Me.SBPs.Name = "SBPs"
        Me.SBPs.Size = New System.Drawing.Size(52, 17)
        Me.SBPs.TabIndex = 1
        Me.SBPs.Text = "SBPs"
        Me.SBPs.UseVisualStyleBackColor = True
        '
        'Wires
        '
        Me.Wires.AutoSize = True
        Me.Wires.Checked = True
        Me.Wires.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Wires.Location = New System.Drawing.Point(12, 50)
        Me.Wires.Margin = New System.Windows.Forms.Padding(1)
        Me.Wires.Name = "Wires"
        Me.Wires.Size = New System.Drawing.Size(53, 17)
        Me.Wires.TabIndex = 2
        Me.Wires.Text = "Wires"
        Me.Wires.UseVisualStyleBackColor = True
        '
        'DieAttachPad
        '
        Me.DieAttachPad.AutoSize = True
        Me.DieAttachPad.Checked = True
        Me.DieAttachPad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DieAttachPad.Location = New System.Drawing.Point(90, 31)
        Me.DieAttachPad.Margin = New System.Windows.Forms.Padding(1)
        Me.DieAttachPad.Name = "DieAttachPad"
        Me.DieAttachPad.Size = New System.Drawing.Size(98, 17)
        Me.DieAttachPad.TabIndex = 3
        Me.DieAttachPad.Text = "Die Attach Pad"
        Me.DieAttachPad.UseVisualStyleBackColor = True
        '
        'Rings
        '
        Me.Rings.AutoSize = True
        Me.Rings.Checked = True
        Me.Rings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Rings.Location = New System.Drawing.Point(90, 12)
        Me.Rings.Margin = New System.Windows.Forms.Padding(1)
        Me.Rings.Name = "Rings"
        Me.Rings.Size = New System.Drawing.Size(53, 17)
        Me.Rings.TabIndex = 4
        Me.Rings.Text = "Rings"
        Me.Rings.UseVisualStyleBackColor = True
        '
        'ExportBton
        '
        Me.ExportBton.Location = New System.Drawing.Point(9, 69)
        Me.ExportBton.Margin = New System.Windows.Forms.Padding(1)
        Me.ExportBton.Name = "ExportBton"
        Me.ExportBton.Size = New System.Drawing.Size(85, 23)
        Me.ExportBton.TabIndex = 5
        Me.ExportBton.Text = "Export"
        Me.ExportBton.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(96, 69)
        Me.CancelBton.Margin = New System.Windows.Forms.Padding(1)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(85, 23)
        Me.CancelBton.TabIndex = 6
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'Origin
        '
        Me.Origin.AutoSize = True
        Me.Origin.Checked = True
        Me.Origin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Origin.Location = New System.Drawing.Point(90, 50)
        Me.Origin.Margin = New System.Windows.Forms.Padding(1)
        Me.Origin.Name = "Origin"
        Me.Origin.Size = New System.Drawing.Size(87, 17)
        Me.Origin.TabIndex = 7
        Me.Origin.Text = "Origin Center"
        Me.Origin.UseVisualStyleBackColor = True
        '
        'ExportLIQShort
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(191, 97)
        Me.Controls.Add(Me.Origin)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.ExportBton)
        Me.Controls.Add(Me.Rings)
        Me.Controls.Add(Me.DieAttachPad)
        Me.Controls.Add(Me.Wires)
        Me.Controls.Add(Me.SBPs)
        Me.Controls.Add(Me.CBPs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ExportLIQShort"
        Me.Text = "Export LIQ Short "
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBPs As System.Windows.Forms.CheckBox
    Friend WithEvents SBPs As System.Windows.Forms.CheckBox
    Friend WithEvents Wires As System.Windows.Forms.CheckBox
    Friend WithEvents DieAttachPad As System.Windows.Forms.CheckBox
    Friend WithEvents Rings As System.Windows.Forms.CheckBox
    Friend WithEvents ExportBton As System.Windows.Forms.Button
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents Origin As System.Windows.Forms.CheckBox
End Class
