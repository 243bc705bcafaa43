<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Stitches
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Stitches))
        Me.StitchList = New System.Windows.Forms.ListBox()
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Pad1 = New System.Windows.Forms.ComboBox()
        Me.Pad2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DeleteAllBton = New System.Windows.Forms.Button()
        Me.DeleteSelectBton = New System.Windows.Forms.Button()
        Me.LoadStitchBton = New System.Windows.Forms.Button()
        Me.SaveStitchBton = New System.Windows.Forms.Button()
        Me.ApplyBton = New System.Windows.Forms.Button()
        Me.OKBton = New System.Windows.Forms.Button()
        Me.CancelBton = New System.Windows.Forms.Button()
        Me.AddStitchBton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.AutoApply = New System.Windows.Forms.CheckBox()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'StitchList
        '
        Me.StitchList.ColumnWidth = 81
        Me.StitchList.ContextMenuStrip = Me.Nul
        Me.StitchList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StitchList.FormattingEnabled = True
        Me.StitchList.ItemHeight = 14
        Me.StitchList.Location = New System.Drawing.Point(12, 12)
        Me.StitchList.Name = "StitchList"
        Me.StitchList.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.StitchList.Size = New System.Drawing.Size(154, 214)
        Me.StitchList.TabIndex = 0
        Me.StitchList.TabStop = False
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'Pad1
        '
        Me.Pad1.ContextMenuStrip = Me.Nul
        Me.Pad1.FormattingEnabled = True
        Me.Pad1.Location = New System.Drawing.Point(204, 13)
        Me.Pad1.Name = "Pad1"
        Me.Pad1.Size = New System.Drawing.Size(68, 21)
        Me.Pad1.TabIndex = 3
        '
        'Pad2
        '
        Me.Pad2.ContextMenuStrip = Me.Nul
        Me.Pad2.FormattingEnabled = True
        Me.Pad2.Location = New System.Drawing.Point(308, 13)
        Me.Pad2.Name = "Pad2"
        Me.Pad2.Size = New System.Drawing.Size(68, 21)
        Me.Pad2.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(172, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Pad1"
        '
        'DeleteAllBton
        '
        Me.DeleteAllBton.Location = New System.Drawing.Point(172, 71)
        Me.DeleteAllBton.Name = "DeleteAllBton"
        Me.DeleteAllBton.Size = New System.Drawing.Size(204, 23)
        Me.DeleteAllBton.TabIndex = 7
        Me.DeleteAllBton.Text = ">>> Remove All Stitches from List"
        Me.DeleteAllBton.UseVisualStyleBackColor = True
        '
        'DeleteSelectBton
        '
        Me.DeleteSelectBton.Location = New System.Drawing.Point(172, 100)
        Me.DeleteSelectBton.Name = "DeleteSelectBton"
        Me.DeleteSelectBton.Size = New System.Drawing.Size(204, 23)
        Me.DeleteSelectBton.TabIndex = 8
        Me.DeleteSelectBton.Text = ">>> Remove Selected Stitches from List"
        Me.DeleteSelectBton.UseVisualStyleBackColor = True
        '
        'LoadStitchBton
        '
        Me.LoadStitchBton.Location = New System.Drawing.Point(172, 129)
        Me.LoadStitchBton.Name = "LoadStitchBton"
        Me.LoadStitchBton.Size = New System.Drawing.Size(204, 23)
        Me.LoadStitchBton.TabIndex = 10
        Me.LoadStitchBton.Text = "<<< Load Stitches from File ..."
        Me.LoadStitchBton.UseVisualStyleBackColor = True
        '
        'SaveStitchBton
        '
        Me.SaveStitchBton.Location = New System.Drawing.Point(172, 158)
        Me.SaveStitchBton.Name = "SaveStitchBton"
        Me.SaveStitchBton.Size = New System.Drawing.Size(204, 23)
        Me.SaveStitchBton.TabIndex = 11
        Me.SaveStitchBton.Text = "Save Stitches to File ... >>>"
        Me.SaveStitchBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(172, 185)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(64, 23)
        Me.ApplyBton.TabIndex = 12
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(240, 185)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(64, 23)
        Me.OKBton.TabIndex = 13
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(310, 185)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(64, 23)
        Me.CancelBton.TabIndex = 14
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'AddStitchBton
        '
        Me.AddStitchBton.Location = New System.Drawing.Point(172, 42)
        Me.AddStitchBton.Name = "AddStitchBton"
        Me.AddStitchBton.Size = New System.Drawing.Size(204, 23)
        Me.AddStitchBton.TabIndex = 15
        Me.AddStitchBton.Text = "<<< Add New Stitch to List"
        Me.AddStitchBton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(275, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Pad2"
        '
        'AutoApply
        '
        Me.AutoApply.AutoSize = True
        Me.AutoApply.Checked = True
        Me.AutoApply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoApply.Location = New System.Drawing.Point(175, 214)
        Me.AutoApply.Name = "AutoApply"
        Me.AutoApply.Size = New System.Drawing.Size(122, 17)
        Me.AutoApply.TabIndex = 18
        Me.AutoApply.Text = "Auto Apply Changes"
        Me.AutoApply.UseVisualStyleBackColor = True
        '
        'Stitches
        '
        Me.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 237)
        Me.Controls.Add(Me.AutoApply)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.AddStitchBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.SaveStitchBton)
        Me.Controls.Add(Me.LoadStitchBton)
        Me.Controls.Add(Me.DeleteSelectBton)
        Me.Controls.Add(Me.DeleteAllBton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Pad2)
        Me.Controls.Add(Me.Pad1)
        Me.Controls.Add(Me.StitchList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Stitches"
        Me.Text = "Stitch Manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StitchList As System.Windows.Forms.ListBox
    Friend WithEvents Pad1 As System.Windows.Forms.ComboBox
    Friend WithEvents Pad2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DeleteAllBton As System.Windows.Forms.Button
    Friend WithEvents DeleteSelectBton As System.Windows.Forms.Button
    Friend WithEvents LoadStitchBton As System.Windows.Forms.Button
    Friend WithEvents SaveStitchBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents AddStitchBton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AutoApply As System.Windows.Forms.CheckBox
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
