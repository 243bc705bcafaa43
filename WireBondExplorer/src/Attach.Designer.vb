<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Attach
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Attach))
        Me.ApplyBton = New System.Windows.Forms.Button
        Me.CancelBton = New System.Windows.Forms.Button
        Me.OKBton = New System.Windows.Forms.Button
        Me.IL = New System.Windows.Forms.ImageList(Me.components)
        Me.F1 = New System.Windows.Forms.GroupBox
        Me.L3 = New System.Windows.Forms.Label
        Me.L2 = New System.Windows.Forms.Label
        Me.L1 = New System.Windows.Forms.Label
        Me.StyleWidth = New System.Windows.Forms.TextBox
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StyleColumns = New System.Windows.Forms.TextBox
        Me.StyleRows = New System.Windows.Forms.TextBox
        Me.DieAttachStyleNone = New System.Windows.Forms.RadioButton
        Me.DieAttachStyleHatch = New System.Windows.Forms.RadioButton
        Me.DieAttachStyleSolid = New System.Windows.Forms.RadioButton
        Me.F2 = New System.Windows.Forms.GroupBox
        Me.L4 = New System.Windows.Forms.Label
        Me.DieAttachMargin = New System.Windows.Forms.TextBox
        Me.F3 = New System.Windows.Forms.GroupBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.InnerRingAttachNone = New System.Windows.Forms.RadioButton
        Me.InnerRingAttachBoth = New System.Windows.Forms.RadioButton
        Me.InnerRingAttachSide = New System.Windows.Forms.RadioButton
        Me.InnerRingAttachCorner = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.AngleAttachPoint = New System.Windows.Forms.RadioButton
        Me.OrthoAttachPoint = New System.Windows.Forms.RadioButton
        Me.L6 = New System.Windows.Forms.Label
        Me.L5 = New System.Windows.Forms.Label
        Me.InnerRingAttachCount = New System.Windows.Forms.TextBox
        Me.InnerRingAttachWidth = New System.Windows.Forms.TextBox
        Me.Pic = New System.Windows.Forms.PictureBox
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.F1.SuspendLayout()
        Me.F2.SuspendLayout()
        Me.F3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(16, 122)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(77, 25)
        Me.ApplyBton.TabIndex = 1
        Me.ApplyBton.TabStop = False
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(16, 150)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(77, 25)
        Me.CancelBton.TabIndex = 2
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(16, 178)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(77, 25)
        Me.OKBton.TabIndex = 3
        Me.OKBton.TabStop = False
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'IL
        '
        Me.IL.ImageStream = CType(resources.GetObject("IL.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL.TransparentColor = System.Drawing.Color.Transparent
        Me.IL.Images.SetKeyName(0, "DieAttach.bmp")
        Me.IL.Images.SetKeyName(1, "DieAttach1.bmp")
        Me.IL.Images.SetKeyName(2, "DieAttach2.bmp")
        Me.IL.Images.SetKeyName(3, "DieAttach3.bmp")
        Me.IL.Images.SetKeyName(4, "DieAttach4.bmp")
        Me.IL.Images.SetKeyName(5, "DieAttach5.bmp")
        Me.IL.Images.SetKeyName(6, "DieAttach6.bmp")
        Me.IL.Images.SetKeyName(7, "DieAttach7.bmp")
        Me.IL.Images.SetKeyName(8, "DieAttach8.bmp")
        Me.IL.Images.SetKeyName(9, "DieAttach9.bmp")
        Me.IL.Images.SetKeyName(10, "DieAttach10.bmp")
        Me.IL.Images.SetKeyName(11, "DieAttach11.bmp")
        Me.IL.Images.SetKeyName(12, "DieAttach12.bmp")
        Me.IL.Images.SetKeyName(13, "DieAttach13.bmp")
        Me.IL.Images.SetKeyName(14, "DieAttach14.bmp")
        Me.IL.Images.SetKeyName(15, "DieAttach15.bmp")
        Me.IL.Images.SetKeyName(16, "DieAttach16.bmp")
        '
        'F1
        '
        Me.F1.Controls.Add(Me.L3)
        Me.F1.Controls.Add(Me.L2)
        Me.F1.Controls.Add(Me.L1)
        Me.F1.Controls.Add(Me.StyleWidth)
        Me.F1.Controls.Add(Me.StyleColumns)
        Me.F1.Controls.Add(Me.StyleRows)
        Me.F1.Controls.Add(Me.DieAttachStyleNone)
        Me.F1.Controls.Add(Me.DieAttachStyleHatch)
        Me.F1.Controls.Add(Me.DieAttachStyleSolid)
        Me.F1.Location = New System.Drawing.Point(112, 8)
        Me.F1.Name = "F1"
        Me.F1.Size = New System.Drawing.Size(241, 74)
        Me.F1.TabIndex = 4
        Me.F1.TabStop = False
        Me.F1.Text = "Die Attach Style "
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(106, 53)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(35, 13)
        Me.L3.TabIndex = 8
        Me.L3.Text = "Width"
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(106, 35)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(47, 13)
        Me.L2.TabIndex = 7
        Me.L2.Text = "Columns"
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(106, 17)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(34, 13)
        Me.L1.TabIndex = 6
        Me.L1.Text = "Rows"
        '
        'StyleWidth
        '
        Me.StyleWidth.ContextMenuStrip = Me.Nul
        Me.StyleWidth.Location = New System.Drawing.Point(175, 48)
        Me.StyleWidth.Name = "StyleWidth"
        Me.StyleWidth.Size = New System.Drawing.Size(57, 20)
        Me.StyleWidth.TabIndex = 5
        Me.StyleWidth.Text = "1"
        Me.StyleWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'StyleColumns
        '
        Me.StyleColumns.ContextMenuStrip = Me.Nul
        Me.StyleColumns.Location = New System.Drawing.Point(175, 30)
        Me.StyleColumns.Name = "StyleColumns"
        Me.StyleColumns.Size = New System.Drawing.Size(57, 20)
        Me.StyleColumns.TabIndex = 4
        Me.StyleColumns.Text = "1"
        Me.StyleColumns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StyleRows
        '
        Me.StyleRows.ContextMenuStrip = Me.Nul
        Me.StyleRows.Location = New System.Drawing.Point(175, 12)
        Me.StyleRows.Name = "StyleRows"
        Me.StyleRows.Size = New System.Drawing.Size(57, 20)
        Me.StyleRows.TabIndex = 3
        Me.StyleRows.Text = "1"
        Me.StyleRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DieAttachStyleNone
        '
        Me.DieAttachStyleNone.AutoSize = True
        Me.DieAttachStyleNone.Location = New System.Drawing.Point(8, 51)
        Me.DieAttachStyleNone.Name = "DieAttachStyleNone"
        Me.DieAttachStyleNone.Size = New System.Drawing.Size(51, 17)
        Me.DieAttachStyleNone.TabIndex = 2
        Me.DieAttachStyleNone.Text = "None"
        Me.DieAttachStyleNone.UseVisualStyleBackColor = True
        '
        'DieAttachStyleHatch
        '
        Me.DieAttachStyleHatch.AutoSize = True
        Me.DieAttachStyleHatch.Location = New System.Drawing.Point(8, 34)
        Me.DieAttachStyleHatch.Name = "DieAttachStyleHatch"
        Me.DieAttachStyleHatch.Size = New System.Drawing.Size(54, 17)
        Me.DieAttachStyleHatch.TabIndex = 1
        Me.DieAttachStyleHatch.Text = "Hatch"
        Me.DieAttachStyleHatch.UseVisualStyleBackColor = True
        '
        'DieAttachStyleSolid
        '
        Me.DieAttachStyleSolid.AutoSize = True
        Me.DieAttachStyleSolid.Location = New System.Drawing.Point(8, 17)
        Me.DieAttachStyleSolid.Name = "DieAttachStyleSolid"
        Me.DieAttachStyleSolid.Size = New System.Drawing.Size(48, 17)
        Me.DieAttachStyleSolid.TabIndex = 0
        Me.DieAttachStyleSolid.Text = "Solid"
        Me.DieAttachStyleSolid.UseVisualStyleBackColor = True
        '
        'F2
        '
        Me.F2.Controls.Add(Me.L4)
        Me.F2.Controls.Add(Me.DieAttachMargin)
        Me.F2.Location = New System.Drawing.Point(112, 85)
        Me.F2.Name = "F2"
        Me.F2.Size = New System.Drawing.Size(241, 38)
        Me.F2.TabIndex = 5
        Me.F2.TabStop = False
        Me.F2.Text = "Die Attach Margin "
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(8, 17)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(120, 13)
        Me.L4.TabIndex = 6
        Me.L4.Text = "Over / Under size value"
        '
        'DieAttachMargin
        '
        Me.DieAttachMargin.ContextMenuStrip = Me.Nul
        Me.DieAttachMargin.Location = New System.Drawing.Point(175, 12)
        Me.DieAttachMargin.Name = "DieAttachMargin"
        Me.DieAttachMargin.Size = New System.Drawing.Size(57, 20)
        Me.DieAttachMargin.TabIndex = 6
        Me.DieAttachMargin.Text = "4"
        Me.DieAttachMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'F3
        '
        Me.F3.Controls.Add(Me.Panel2)
        Me.F3.Controls.Add(Me.Panel1)
        Me.F3.Controls.Add(Me.L6)
        Me.F3.Controls.Add(Me.L5)
        Me.F3.Controls.Add(Me.InnerRingAttachCount)
        Me.F3.Controls.Add(Me.InnerRingAttachWidth)
        Me.F3.Location = New System.Drawing.Point(112, 129)
        Me.F3.Name = "F3"
        Me.F3.Size = New System.Drawing.Size(241, 96)
        Me.F3.TabIndex = 6
        Me.F3.TabStop = False
        Me.F3.Text = "Inner Ring Attach Points "
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.InnerRingAttachNone)
        Me.Panel2.Controls.Add(Me.InnerRingAttachBoth)
        Me.Panel2.Controls.Add(Me.InnerRingAttachSide)
        Me.Panel2.Controls.Add(Me.InnerRingAttachCorner)
        Me.Panel2.Location = New System.Drawing.Point(11, 17)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(65, 76)
        Me.Panel2.TabIndex = 13
        '
        'InnerRingAttachNone
        '
        Me.InnerRingAttachNone.AutoSize = True
        Me.InnerRingAttachNone.Location = New System.Drawing.Point(2, 50)
        Me.InnerRingAttachNone.Name = "InnerRingAttachNone"
        Me.InnerRingAttachNone.Size = New System.Drawing.Size(51, 17)
        Me.InnerRingAttachNone.TabIndex = 10
        Me.InnerRingAttachNone.Text = "None"
        Me.InnerRingAttachNone.UseVisualStyleBackColor = True
        '
        'InnerRingAttachBoth
        '
        Me.InnerRingAttachBoth.AutoSize = True
        Me.InnerRingAttachBoth.Location = New System.Drawing.Point(2, 33)
        Me.InnerRingAttachBoth.Name = "InnerRingAttachBoth"
        Me.InnerRingAttachBoth.Size = New System.Drawing.Size(47, 17)
        Me.InnerRingAttachBoth.TabIndex = 9
        Me.InnerRingAttachBoth.Text = "Both"
        Me.InnerRingAttachBoth.UseVisualStyleBackColor = True
        '
        'InnerRingAttachSide
        '
        Me.InnerRingAttachSide.AutoSize = True
        Me.InnerRingAttachSide.Location = New System.Drawing.Point(2, 16)
        Me.InnerRingAttachSide.Name = "InnerRingAttachSide"
        Me.InnerRingAttachSide.Size = New System.Drawing.Size(46, 17)
        Me.InnerRingAttachSide.TabIndex = 8
        Me.InnerRingAttachSide.Text = "Side"
        Me.InnerRingAttachSide.UseVisualStyleBackColor = True
        '
        'InnerRingAttachCorner
        '
        Me.InnerRingAttachCorner.AutoSize = True
        Me.InnerRingAttachCorner.Location = New System.Drawing.Point(2, -1)
        Me.InnerRingAttachCorner.Name = "InnerRingAttachCorner"
        Me.InnerRingAttachCorner.Size = New System.Drawing.Size(56, 17)
        Me.InnerRingAttachCorner.TabIndex = 7
        Me.InnerRingAttachCorner.Text = "Corner"
        Me.InnerRingAttachCorner.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.AngleAttachPoint)
        Me.Panel1.Controls.Add(Me.OrthoAttachPoint)
        Me.Panel1.Location = New System.Drawing.Point(105, 51)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(128, 34)
        Me.Panel1.TabIndex = 10
        '
        'AngleAttachPoint
        '
        Me.AngleAttachPoint.AutoSize = True
        Me.AngleAttachPoint.Location = New System.Drawing.Point(3, 17)
        Me.AngleAttachPoint.Name = "AngleAttachPoint"
        Me.AngleAttachPoint.Size = New System.Drawing.Size(55, 17)
        Me.AngleAttachPoint.TabIndex = 14
        Me.AngleAttachPoint.Text = "Radial"
        Me.AngleAttachPoint.UseVisualStyleBackColor = True
        '
        'OrthoAttachPoint
        '
        Me.OrthoAttachPoint.AutoSize = True
        Me.OrthoAttachPoint.Location = New System.Drawing.Point(3, 0)
        Me.OrthoAttachPoint.Name = "OrthoAttachPoint"
        Me.OrthoAttachPoint.Size = New System.Drawing.Size(51, 17)
        Me.OrthoAttachPoint.TabIndex = 13
        Me.OrthoAttachPoint.Text = "Ortho"
        Me.OrthoAttachPoint.UseVisualStyleBackColor = True
        '
        'L6
        '
        Me.L6.AutoSize = True
        Me.L6.Location = New System.Drawing.Point(106, 35)
        Me.L6.Name = "L6"
        Me.L6.Size = New System.Drawing.Size(35, 13)
        Me.L6.TabIndex = 7
        Me.L6.Text = "Count"
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(106, 17)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(35, 13)
        Me.L5.TabIndex = 6
        Me.L5.Text = "Width"
        '
        'InnerRingAttachCount
        '
        Me.InnerRingAttachCount.ContextMenuStrip = Me.Nul
        Me.InnerRingAttachCount.Location = New System.Drawing.Point(175, 30)
        Me.InnerRingAttachCount.Name = "InnerRingAttachCount"
        Me.InnerRingAttachCount.Size = New System.Drawing.Size(57, 20)
        Me.InnerRingAttachCount.TabIndex = 12
        Me.InnerRingAttachCount.Text = "1"
        Me.InnerRingAttachCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InnerRingAttachWidth
        '
        Me.InnerRingAttachWidth.ContextMenuStrip = Me.Nul
        Me.InnerRingAttachWidth.Location = New System.Drawing.Point(175, 12)
        Me.InnerRingAttachWidth.Name = "InnerRingAttachWidth"
        Me.InnerRingAttachWidth.Size = New System.Drawing.Size(57, 20)
        Me.InnerRingAttachWidth.TabIndex = 11
        Me.InnerRingAttachWidth.Text = "1"
        Me.InnerRingAttachWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Pic
        '
        Me.Pic.Image = CType(resources.GetObject("Pic.Image"), System.Drawing.Image)
        Me.Pic.InitialImage = CType(resources.GetObject("Pic.InitialImage"), System.Drawing.Image)
        Me.Pic.Location = New System.Drawing.Point(8, 8)
        Me.Pic.Name = "Pic"
        Me.Pic.Size = New System.Drawing.Size(96, 96)
        Me.Pic.TabIndex = 0
        Me.Pic.TabStop = False
        '
        'Attach
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(357, 215)
        Me.Controls.Add(Me.F3)
        Me.Controls.Add(Me.F2)
        Me.Controls.Add(Me.F1)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.Pic)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Attach"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Die Attach Pad"
        Me.F1.ResumeLayout(False)
        Me.F1.PerformLayout()
        Me.F2.ResumeLayout(False)
        Me.F2.PerformLayout()
        Me.F3.ResumeLayout(False)
        Me.F3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.Pic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pic As System.Windows.Forms.PictureBox
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents IL As System.Windows.Forms.ImageList
    Friend WithEvents F1 As System.Windows.Forms.GroupBox
    Friend WithEvents DieAttachStyleNone As System.Windows.Forms.RadioButton
    Friend WithEvents DieAttachStyleHatch As System.Windows.Forms.RadioButton
    Friend WithEvents DieAttachStyleSolid As System.Windows.Forms.RadioButton
    Friend WithEvents StyleRows As System.Windows.Forms.TextBox
    Friend WithEvents StyleWidth As System.Windows.Forms.TextBox
    Friend WithEvents StyleColumns As System.Windows.Forms.TextBox
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents F2 As System.Windows.Forms.GroupBox
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents DieAttachMargin As System.Windows.Forms.TextBox
    Friend WithEvents F3 As System.Windows.Forms.GroupBox
    Friend WithEvents L6 As System.Windows.Forms.Label
    Friend WithEvents L5 As System.Windows.Forms.Label
    Friend WithEvents InnerRingAttachCount As System.Windows.Forms.TextBox
    Friend WithEvents InnerRingAttachWidth As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents OrthoAttachPoint As System.Windows.Forms.RadioButton
    Friend WithEvents AngleAttachPoint As System.Windows.Forms.RadioButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents InnerRingAttachNone As System.Windows.Forms.RadioButton
    Friend WithEvents InnerRingAttachBoth As System.Windows.Forms.RadioButton
    Friend WithEvents InnerRingAttachSide As System.Windows.Forms.RadioButton
    Friend WithEvents InnerRingAttachCorner As System.Windows.Forms.RadioButton
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip

End Class
