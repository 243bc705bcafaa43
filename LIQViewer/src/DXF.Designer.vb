<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DXF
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DXF))
        Me.SaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.FilnBton = New System.Windows.Forms.Button()
        Me.Filn = New System.Windows.Forms.TextBox()
        Me.CancelBton = New System.Windows.Forms.Button()
        Me.ExportBton = New System.Windows.Forms.Button()
        Me.WBSetupBton = New System.Windows.Forms.Button()
        Me.ViewBton = New System.Windows.Forms.Button()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'FilnBton
        '
        Me.FilnBton.Location = New System.Drawing.Point(12, 12)
        Me.FilnBton.Name = "FilnBton"
        Me.FilnBton.Size = New System.Drawing.Size(65, 23)
        Me.FilnBton.TabIndex = 0
        Me.FilnBton.Text = "Browse ..."
        Me.FilnBton.UseVisualStyleBackColor = True
        '
        'Filn
        '
        Me.Filn.Location = New System.Drawing.Point(83, 14)
        Me.Filn.Name = "Filn"
        Me.Filn.Size = New System.Drawing.Size(399, 20)
        Me.Filn.TabIndex = 1
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(307, 51)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(65, 23)
        Me.CancelBton.TabIndex = 2
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'ExportBton
        '
        Me.ExportBton.Location = New System.Drawing.Point(236, 51)
        Me.ExportBton.Name = "ExportBton"
        Me.ExportBton.Size = New System.Drawing.Size(65, 23)
        Me.ExportBton.TabIndex = 3
        Me.ExportBton.Text = "Export"
        Me.ExportBton.UseVisualStyleBackColor = True
        '
        'WBSetupBton
        '
        Me.WBSetupBton.Location = New System.Drawing.Point(94, 51)
        Me.WBSetupBton.Name = "WBSetupBton"
        Me.WBSetupBton.Size = New System.Drawing.Size(65, 23)
        Me.WBSetupBton.TabIndex = 4
        Me.WBSetupBton.Text = "WB Setup"
        Me.WBSetupBton.UseVisualStyleBackColor = True
        '
        'ViewBton
        '
        Me.ViewBton.Location = New System.Drawing.Point(165, 51)
        Me.ViewBton.Name = "ViewBton"
        Me.ViewBton.Size = New System.Drawing.Size(65, 23)
        Me.ViewBton.TabIndex = 5
        Me.ViewBton.Text = "3D View"
        Me.ViewBton.UseVisualStyleBackColor = True
        '
        'DXF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 86)
        Me.Controls.Add(Me.ViewBton)
        Me.Controls.Add(Me.WBSetupBton)
        Me.Controls.Add(Me.ExportBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.Filn)
        Me.Controls.Add(Me.FilnBton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 125)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(400, 125)
        Me.Name = "DXF"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Export DXF"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FilnBton As System.Windows.Forms.Button
    Friend WithEvents Filn As System.Windows.Forms.TextBox
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents ExportBton As System.Windows.Forms.Button
    Friend WithEvents WBSetupBton As System.Windows.Forms.Button
    Friend WithEvents ViewBton As System.Windows.Forms.Button
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
End Class
