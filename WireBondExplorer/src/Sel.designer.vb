<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Sel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Sel))
        Me.P1 = New System.Windows.Forms.Panel
        Me.SelT4 = New System.Windows.Forms.CheckBox
        Me.SelT3 = New System.Windows.Forms.CheckBox
        Me.SelT2 = New System.Windows.Forms.CheckBox
        Me.SelT1 = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.SelT = New System.Windows.Forms.CheckBox
        Me.SelR = New System.Windows.Forms.CheckBox
        Me.SelB = New System.Windows.Forms.CheckBox
        Me.SelL = New System.Windows.Forms.CheckBox
        Me.SelNet = New System.Windows.Forms.CheckedListBox
        Me.CancelBton = New System.Windows.Forms.Button
        Me.OKBton = New System.Windows.Forms.Button
        Me.ApplyBton = New System.Windows.Forms.Button
        Me.ClearBton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.SelSBP = New System.Windows.Forms.RadioButton
        Me.SelCBP = New System.Windows.Forms.RadioButton
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SelDie = New System.Windows.Forms.CheckedListBox
        Me.P1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'P1
        '
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.P1.Controls.Add(Me.SelT4)
        Me.P1.Controls.Add(Me.SelT3)
        Me.P1.Controls.Add(Me.SelT2)
        Me.P1.Controls.Add(Me.SelT1)
        Me.P1.Location = New System.Drawing.Point(12, 12)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(64, 97)
        Me.P1.TabIndex = 2
        '
        'SelT4
        '
        Me.SelT4.AutoSize = True
        Me.SelT4.Location = New System.Drawing.Point(2, 72)
        Me.SelT4.Name = "SelT4"
        Me.SelT4.Size = New System.Drawing.Size(53, 17)
        Me.SelT4.TabIndex = 5
        Me.SelT4.Text = "Tier 4"
        Me.SelT4.UseVisualStyleBackColor = True
        '
        'SelT3
        '
        Me.SelT3.AutoSize = True
        Me.SelT3.Location = New System.Drawing.Point(2, 49)
        Me.SelT3.Name = "SelT3"
        Me.SelT3.Size = New System.Drawing.Size(53, 17)
        Me.SelT3.TabIndex = 4
        Me.SelT3.Text = "Tier 3"
        Me.SelT3.UseVisualStyleBackColor = True
        '
        'SelT2
        '
        Me.SelT2.AutoSize = True
        Me.SelT2.Location = New System.Drawing.Point(2, 26)
        Me.SelT2.Name = "SelT2"
        Me.SelT2.Size = New System.Drawing.Size(53, 17)
        Me.SelT2.TabIndex = 3
        Me.SelT2.Text = "Tier 2"
        Me.SelT2.UseVisualStyleBackColor = True
        '
        'SelT1
        '
        Me.SelT1.AutoSize = True
        Me.SelT1.Location = New System.Drawing.Point(3, 3)
        Me.SelT1.Name = "SelT1"
        Me.SelT1.Size = New System.Drawing.Size(53, 17)
        Me.SelT1.TabIndex = 2
        Me.SelT1.Text = "Tier 1"
        Me.SelT1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.SelT)
        Me.Panel1.Controls.Add(Me.SelR)
        Me.Panel1.Controls.Add(Me.SelB)
        Me.Panel1.Controls.Add(Me.SelL)
        Me.Panel1.Location = New System.Drawing.Point(82, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(64, 97)
        Me.Panel1.TabIndex = 3
        '
        'SelT
        '
        Me.SelT.AutoSize = True
        Me.SelT.Location = New System.Drawing.Point(2, 72)
        Me.SelT.Name = "SelT"
        Me.SelT.Size = New System.Drawing.Size(45, 17)
        Me.SelT.TabIndex = 5
        Me.SelT.Text = "Top"
        Me.SelT.UseVisualStyleBackColor = True
        '
        'SelR
        '
        Me.SelR.AutoSize = True
        Me.SelR.Location = New System.Drawing.Point(2, 49)
        Me.SelR.Name = "SelR"
        Me.SelR.Size = New System.Drawing.Size(51, 17)
        Me.SelR.TabIndex = 4
        Me.SelR.Text = "Right"
        Me.SelR.UseVisualStyleBackColor = True
        '
        'SelB
        '
        Me.SelB.AutoSize = True
        Me.SelB.Location = New System.Drawing.Point(2, 26)
        Me.SelB.Name = "SelB"
        Me.SelB.Size = New System.Drawing.Size(59, 17)
        Me.SelB.TabIndex = 3
        Me.SelB.Text = "Bottom"
        Me.SelB.UseVisualStyleBackColor = True
        '
        'SelL
        '
        Me.SelL.AutoSize = True
        Me.SelL.Location = New System.Drawing.Point(3, 3)
        Me.SelL.Name = "SelL"
        Me.SelL.Size = New System.Drawing.Size(44, 17)
        Me.SelL.TabIndex = 2
        Me.SelL.Text = "Left"
        Me.SelL.UseVisualStyleBackColor = True
        '
        'SelNet
        '
        Me.SelNet.CheckOnClick = True
        Me.SelNet.FormattingEnabled = True
        Me.SelNet.Location = New System.Drawing.Point(152, 12)
        Me.SelNet.Name = "SelNet"
        Me.SelNet.Size = New System.Drawing.Size(146, 94)
        Me.SelNet.Sorted = True
        Me.SelNet.TabIndex = 4
        '
        'CancelBton
        '
        Me.CancelBton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CancelBton.Location = New System.Drawing.Point(330, 112)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(50, 23)
        Me.CancelBton.TabIndex = 28
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(280, 112)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(50, 23)
        Me.OKBton.TabIndex = 27
        Me.OKBton.TabStop = False
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(230, 112)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(50, 23)
        Me.ApplyBton.TabIndex = 26
        Me.ApplyBton.TabStop = False
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'ClearBton
        '
        Me.ClearBton.Location = New System.Drawing.Point(180, 112)
        Me.ClearBton.Name = "ClearBton"
        Me.ClearBton.Size = New System.Drawing.Size(50, 23)
        Me.ClearBton.TabIndex = 31
        Me.ClearBton.TabStop = False
        Me.ClearBton.Text = "Clear"
        Me.ClearBton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SelSBP)
        Me.Panel2.Controls.Add(Me.SelCBP)
        Me.Panel2.Location = New System.Drawing.Point(12, 112)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(100, 20)
        Me.Panel2.TabIndex = 32
        '
        'SelSBP
        '
        Me.SelSBP.AutoSize = True
        Me.SelSBP.Checked = True
        Me.SelSBP.Location = New System.Drawing.Point(52, 3)
        Me.SelSBP.Name = "SelSBP"
        Me.SelSBP.Size = New System.Drawing.Size(46, 17)
        Me.SelSBP.TabIndex = 32
        Me.SelSBP.TabStop = True
        Me.SelSBP.Text = "SBP"
        Me.SelSBP.UseVisualStyleBackColor = True
        '
        'SelCBP
        '
        Me.SelCBP.AutoSize = True
        Me.SelCBP.Location = New System.Drawing.Point(0, 3)
        Me.SelCBP.Name = "SelCBP"
        Me.SelCBP.Size = New System.Drawing.Size(46, 17)
        Me.SelCBP.TabIndex = 31
        Me.SelCBP.Text = "CBP"
        Me.SelCBP.UseVisualStyleBackColor = True
        '
        'SelDie
        '
        Me.SelDie.CheckOnClick = True
        Me.SelDie.FormattingEnabled = True
        Me.SelDie.Location = New System.Drawing.Point(304, 12)
        Me.SelDie.Name = "SelDie"
        Me.SelDie.Size = New System.Drawing.Size(76, 94)
        Me.SelDie.Sorted = True
        Me.SelDie.TabIndex = 33
        '
        'Sel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 142)
        Me.Controls.Add(Me.SelDie)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ClearBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.SelNet)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.P1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Sel"
        Me.Text = "Select"
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents SelT1 As System.Windows.Forms.CheckBox
    Friend WithEvents SelT4 As System.Windows.Forms.CheckBox
    Friend WithEvents SelT3 As System.Windows.Forms.CheckBox
    Friend WithEvents SelT2 As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SelT As System.Windows.Forms.CheckBox
    Friend WithEvents SelR As System.Windows.Forms.CheckBox
    Friend WithEvents SelB As System.Windows.Forms.CheckBox
    Friend WithEvents SelL As System.Windows.Forms.CheckBox
    Friend WithEvents SelNet As System.Windows.Forms.CheckedListBox
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents ClearBton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents SelSBP As System.Windows.Forms.RadioButton
    Friend WithEvents SelCBP As System.Windows.Forms.RadioButton
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents SelDie As System.Windows.Forms.CheckedListBox
End Class
