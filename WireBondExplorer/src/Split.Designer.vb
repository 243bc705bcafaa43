<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Split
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Split))
        Me.SplitList = New System.Windows.Forms.ComboBox()
        Me.CancelBton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Net = New System.Windows.Forms.Label()
        Me.Srgments = New System.Windows.Forms.Label()
        Me.Segments = New System.Windows.Forms.Label()
        Me.SplitBton = New System.Windows.Forms.Button()
        Me.JoinBton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PkgPin = New System.Windows.Forms.Label()
        Me.OKBton = New System.Windows.Forms.Button()
        Me.ApplyBton = New System.Windows.Forms.Button()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SuspendLayout()
        '
        'SplitList
        '
        Me.SplitList.ContextMenuStrip = Me.Nul
        Me.SplitList.FormattingEnabled = True
        Me.SplitList.Location = New System.Drawing.Point(12, 12)
        Me.SplitList.Name = "SplitList"
        Me.SplitList.Size = New System.Drawing.Size(121, 21)
        Me.SplitList.TabIndex = 1
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(174, 97)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(75, 23)
        Me.CancelBton.TabIndex = 2
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(93, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Padding = New System.Windows.Forms.Padding(3)
        Me.Label1.Size = New System.Drawing.Size(30, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Net"
        '
        'Net
        '
        Me.Net.AutoSize = True
        Me.Net.Location = New System.Drawing.Point(159, 46)
        Me.Net.Name = "Net"
        Me.Net.Padding = New System.Windows.Forms.Padding(3)
        Me.Net.Size = New System.Drawing.Size(30, 19)
        Me.Net.TabIndex = 6
        Me.Net.Text = "Net"
        '
        'Srgments
        '
        Me.Srgments.AutoSize = True
        Me.Srgments.Location = New System.Drawing.Point(93, 68)
        Me.Srgments.Margin = New System.Windows.Forms.Padding(3)
        Me.Srgments.Name = "Srgments"
        Me.Srgments.Padding = New System.Windows.Forms.Padding(3)
        Me.Srgments.Size = New System.Drawing.Size(60, 19)
        Me.Srgments.TabIndex = 7
        Me.Srgments.Text = "Segments"
        '
        'Segments
        '
        Me.Segments.AutoSize = True
        Me.Segments.Location = New System.Drawing.Point(159, 68)
        Me.Segments.Name = "Segments"
        Me.Segments.Padding = New System.Windows.Forms.Padding(3)
        Me.Segments.Size = New System.Drawing.Size(19, 19)
        Me.Segments.TabIndex = 8
        Me.Segments.Text = "0"
        '
        'SplitBton
        '
        Me.SplitBton.Location = New System.Drawing.Point(12, 39)
        Me.SplitBton.Name = "SplitBton"
        Me.SplitBton.Size = New System.Drawing.Size(75, 23)
        Me.SplitBton.TabIndex = 9
        Me.SplitBton.Text = "Split"
        Me.SplitBton.UseVisualStyleBackColor = True
        '
        'JoinBton
        '
        Me.JoinBton.Location = New System.Drawing.Point(12, 68)
        Me.JoinBton.Name = "JoinBton"
        Me.JoinBton.Size = New System.Drawing.Size(75, 23)
        Me.JoinBton.TabIndex = 10
        Me.JoinBton.Text = "Join"
        Me.JoinBton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(159, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Padding = New System.Windows.Forms.Padding(3)
        Me.Label3.Size = New System.Drawing.Size(47, 19)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "PkgPin"
        '
        'PkgPin
        '
        Me.PkgPin.AutoSize = True
        Me.PkgPin.Location = New System.Drawing.Point(200, 15)
        Me.PkgPin.Name = "PkgPin"
        Me.PkgPin.Padding = New System.Windows.Forms.Padding(3)
        Me.PkgPin.Size = New System.Drawing.Size(47, 19)
        Me.PkgPin.TabIndex = 12
        Me.PkgPin.Text = "PkgPin"
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(93, 97)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(75, 23)
        Me.OKBton.TabIndex = 3
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(12, 97)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBton.TabIndex = 13
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'Split
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 130)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.PkgPin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.JoinBton)
        Me.Controls.Add(Me.SplitBton)
        Me.Controls.Add(Me.Segments)
        Me.Controls.Add(Me.Srgments)
        Me.Controls.Add(Me.Net)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.SplitList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Split"
        Me.Text = "Split CBP Manager"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitList As System.Windows.Forms.ComboBox
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Net As System.Windows.Forms.Label
    Friend WithEvents Srgments As System.Windows.Forms.Label
    Friend WithEvents Segments As System.Windows.Forms.Label
    Friend WithEvents SplitBton As System.Windows.Forms.Button
    Friend WithEvents JoinBton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PkgPin As System.Windows.Forms.Label
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
