<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FanOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FanOut))
        Me.ClearBeforeFanout = New System.Windows.Forms.CheckBox()
        Me.CenterGroups = New System.Windows.Forms.CheckBox()
        Me.LeftEdge = New System.Windows.Forms.CheckBox()
        Me.BottomEdge = New System.Windows.Forms.CheckBox()
        Me.RightEdge = New System.Windows.Forms.CheckBox()
        Me.TopEdge = New System.Windows.Forms.CheckBox()
        Me.KeepOrder = New System.Windows.Forms.CheckBox()
        Me.KeepEdges = New System.Windows.Forms.CheckBox()
        Me.ClearFanout = New System.Windows.Forms.Button()
        Me.Execute = New System.Windows.Forms.Button()
        Me.CancelBton = New System.Windows.Forms.Button()
        Me.L3 = New System.Windows.Forms.Label()
        Me.OverRun = New System.Windows.Forms.TextBox()
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.L2 = New System.Windows.Forms.Label()
        Me.Effort = New System.Windows.Forms.TrackBar()
        Me.L1 = New System.Windows.Forms.Label()
        Me.PushPull = New System.Windows.Forms.CheckBox()
        Me.L4 = New System.Windows.Forms.Label()
        Me.Log = New System.Windows.Forms.TextBox()
        Me.SRT = New System.Windows.Forms.ListBox()
        Me.FOP = New System.Windows.Forms.Panel()
        Me.Precision000 = New System.Windows.Forms.RadioButton()
        Me.Precision00 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Precision0 = New System.Windows.Forms.RadioButton()
        Me.KeepGroups = New System.Windows.Forms.CheckBox()
        Me.CKDRC = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Selected = New System.Windows.Forms.RadioButton()
        Me.All = New System.Windows.Forms.RadioButton()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Untangle = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Prog8 = New System.Windows.Forms.Label()
        Me.Prog7 = New System.Windows.Forms.Label()
        Me.Prog6 = New System.Windows.Forms.Label()
        Me.Prog5 = New System.Windows.Forms.Label()
        Me.Prog4 = New System.Windows.Forms.Label()
        Me.Prog3 = New System.Windows.Forms.Label()
        Me.Prog2 = New System.Windows.Forms.Label()
        Me.Prog1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.Effort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FOP.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ClearBeforeFanout
        '
        Me.ClearBeforeFanout.AutoSize = True
        Me.ClearBeforeFanout.Location = New System.Drawing.Point(8, 12)
        Me.ClearBeforeFanout.Name = "ClearBeforeFanout"
        Me.ClearBeforeFanout.Size = New System.Drawing.Size(170, 17)
        Me.ClearBeforeFanout.TabIndex = 0
        Me.ClearBeforeFanout.Text = "Clear Fanout Before Executing"
        Me.ClearBeforeFanout.UseVisualStyleBackColor = True
        '
        'CenterGroups
        '
        Me.CenterGroups.AutoSize = True
        Me.CenterGroups.Location = New System.Drawing.Point(8, 32)
        Me.CenterGroups.Name = "CenterGroups"
        Me.CenterGroups.Size = New System.Drawing.Size(94, 17)
        Me.CenterGroups.TabIndex = 1
        Me.CenterGroups.Text = "Center Groups"
        Me.CenterGroups.UseVisualStyleBackColor = True
        '
        'LeftEdge
        '
        Me.LeftEdge.AutoSize = True
        Me.LeftEdge.Location = New System.Drawing.Point(8, 72)
        Me.LeftEdge.Name = "LeftEdge"
        Me.LeftEdge.Size = New System.Drawing.Size(44, 17)
        Me.LeftEdge.TabIndex = 4
        Me.LeftEdge.Text = "Left"
        Me.LeftEdge.UseVisualStyleBackColor = True
        '
        'BottomEdge
        '
        Me.BottomEdge.AutoSize = True
        Me.BottomEdge.Location = New System.Drawing.Point(62, 72)
        Me.BottomEdge.Name = "BottomEdge"
        Me.BottomEdge.Size = New System.Drawing.Size(59, 17)
        Me.BottomEdge.TabIndex = 5
        Me.BottomEdge.Text = "Bottom"
        Me.BottomEdge.UseVisualStyleBackColor = True
        '
        'RightEdge
        '
        Me.RightEdge.AutoSize = True
        Me.RightEdge.Location = New System.Drawing.Point(127, 72)
        Me.RightEdge.Name = "RightEdge"
        Me.RightEdge.Size = New System.Drawing.Size(51, 17)
        Me.RightEdge.TabIndex = 6
        Me.RightEdge.Text = "Right"
        Me.RightEdge.UseVisualStyleBackColor = True
        '
        'TopEdge
        '
        Me.TopEdge.AutoSize = True
        Me.TopEdge.Location = New System.Drawing.Point(184, 72)
        Me.TopEdge.Name = "TopEdge"
        Me.TopEdge.Size = New System.Drawing.Size(45, 17)
        Me.TopEdge.TabIndex = 7
        Me.TopEdge.Text = "Top"
        Me.TopEdge.UseVisualStyleBackColor = True
        '
        'KeepOrder
        '
        Me.KeepOrder.AutoSize = True
        Me.KeepOrder.Location = New System.Drawing.Point(135, 92)
        Me.KeepOrder.Name = "KeepOrder"
        Me.KeepOrder.Size = New System.Drawing.Size(98, 17)
        Me.KeepOrder.TabIndex = 10
        Me.KeepOrder.Text = "Keep Pin Order"
        Me.KeepOrder.UseVisualStyleBackColor = True
        '
        'KeepEdges
        '
        Me.KeepEdges.AutoSize = True
        Me.KeepEdges.Location = New System.Drawing.Point(239, 92)
        Me.KeepEdges.Name = "KeepEdges"
        Me.KeepEdges.Size = New System.Drawing.Size(84, 17)
        Me.KeepEdges.TabIndex = 11
        Me.KeepEdges.Text = "Keep Edges"
        Me.KeepEdges.UseVisualStyleBackColor = True
        '
        'ClearFanout
        '
        Me.ClearFanout.Location = New System.Drawing.Point(239, 8)
        Me.ClearFanout.Name = "ClearFanout"
        Me.ClearFanout.Size = New System.Drawing.Size(99, 23)
        Me.ClearFanout.TabIndex = 11
        Me.ClearFanout.TabStop = False
        Me.ClearFanout.Text = "Clear Fanout"
        Me.ClearFanout.UseVisualStyleBackColor = True
        '
        'Execute
        '
        Me.Execute.Location = New System.Drawing.Point(239, 35)
        Me.Execute.Name = "Execute"
        Me.Execute.Size = New System.Drawing.Size(99, 23)
        Me.Execute.TabIndex = 12
        Me.Execute.TabStop = False
        Me.Execute.Text = "Ececute Fanout"
        Me.Execute.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(239, 62)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(99, 23)
        Me.CancelBton.TabIndex = 13
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'L3
        '
        Me.L3.AutoSize = True
        Me.L3.Location = New System.Drawing.Point(323, 118)
        Me.L3.Name = "L3"
        Me.L3.Size = New System.Drawing.Size(15, 13)
        Me.L3.TabIndex = 14
        Me.L3.Text = "%"
        '
        'OverRun
        '
        Me.OverRun.ContextMenuStrip = Me.Nul
        Me.OverRun.Location = New System.Drawing.Point(286, 115)
        Me.OverRun.Name = "OverRun"
        Me.OverRun.Size = New System.Drawing.Size(37, 20)
        Me.OverRun.TabIndex = 13
        Me.OverRun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(227, 118)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(53, 13)
        Me.L2.TabIndex = 16
        Me.L2.Text = "Over Run"
        '
        'Effort
        '
        Me.Effort.Location = New System.Drawing.Point(50, 115)
        Me.Effort.Minimum = 1
        Me.Effort.Name = "Effort"
        Me.Effort.Size = New System.Drawing.Size(132, 45)
        Me.Effort.TabIndex = 12
        Me.Effort.Value = 1
        '
        'L1
        '
        Me.L1.AutoSize = True
        Me.L1.Location = New System.Drawing.Point(12, 118)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(32, 13)
        Me.L1.TabIndex = 18
        Me.L1.Text = "Effort"
        '
        'PushPull
        '
        Me.PushPull.AutoSize = True
        Me.PushPull.Location = New System.Drawing.Point(8, 52)
        Me.PushPull.Name = "PushPull"
        Me.PushPull.Size = New System.Drawing.Size(72, 17)
        Me.PushPull.TabIndex = 2
        Me.PushPull.Text = "Push/Pull"
        Me.PushPull.UseVisualStyleBackColor = True
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(181, 118)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(30, 13)
        Me.L4.TabIndex = 20
        Me.L4.Text = "Max."
        '
        'Log
        '
        Me.Log.ContextMenuStrip = Me.Nul
        Me.Log.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Log.HideSelection = False
        Me.Log.Location = New System.Drawing.Point(8, 182)
        Me.Log.Multiline = True
        Me.Log.Name = "Log"
        Me.Log.ReadOnly = True
        Me.Log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Log.Size = New System.Drawing.Size(330, 225)
        Me.Log.TabIndex = 21
        Me.Log.TabStop = False
        '
        'SRT
        '
        Me.SRT.FormattingEnabled = True
        Me.SRT.Location = New System.Drawing.Point(395, 155)
        Me.SRT.Name = "SRT"
        Me.SRT.Size = New System.Drawing.Size(199, 95)
        Me.SRT.Sorted = True
        Me.SRT.TabIndex = 22
        Me.SRT.TabStop = False
        '
        'FOP
        '
        Me.FOP.Controls.Add(Me.Precision000)
        Me.FOP.Controls.Add(Me.Precision00)
        Me.FOP.Controls.Add(Me.Label1)
        Me.FOP.Controls.Add(Me.Precision0)
        Me.FOP.Location = New System.Drawing.Point(8, 140)
        Me.FOP.Name = "FOP"
        Me.FOP.Size = New System.Drawing.Size(203, 23)
        Me.FOP.TabIndex = 23
        '
        'Precision000
        '
        Me.Precision000.AutoSize = True
        Me.Precision000.Location = New System.Drawing.Point(148, 6)
        Me.Precision000.Name = "Precision000"
        Me.Precision000.Size = New System.Drawing.Size(46, 17)
        Me.Precision000.TabIndex = 16
        Me.Precision000.TabStop = True
        Me.Precision000.Text = ".000"
        Me.Precision000.UseVisualStyleBackColor = True
        '
        'Precision00
        '
        Me.Precision00.AutoSize = True
        Me.Precision00.Location = New System.Drawing.Point(102, 6)
        Me.Precision00.Name = "Precision00"
        Me.Precision00.Size = New System.Drawing.Size(40, 17)
        Me.Precision00.TabIndex = 15
        Me.Precision00.TabStop = True
        Me.Precision00.Text = ".00"
        Me.Precision00.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Precicion"
        '
        'Precision0
        '
        Me.Precision0.AutoSize = True
        Me.Precision0.Checked = True
        Me.Precision0.Location = New System.Drawing.Point(62, 4)
        Me.Precision0.Name = "Precision0"
        Me.Precision0.Size = New System.Drawing.Size(34, 17)
        Me.Precision0.TabIndex = 14
        Me.Precision0.TabStop = True
        Me.Precision0.Text = ".0"
        Me.Precision0.UseVisualStyleBackColor = True
        '
        'KeepGroups
        '
        Me.KeepGroups.AutoSize = True
        Me.KeepGroups.Location = New System.Drawing.Point(127, 32)
        Me.KeepGroups.Name = "KeepGroups"
        Me.KeepGroups.Size = New System.Drawing.Size(88, 17)
        Me.KeepGroups.TabIndex = 3
        Me.KeepGroups.Text = "Keep Groups"
        Me.KeepGroups.UseVisualStyleBackColor = True
        '
        'CKDRC
        '
        Me.CKDRC.AutoSize = True
        Me.CKDRC.Location = New System.Drawing.Point(239, 142)
        Me.CKDRC.Name = "CKDRC"
        Me.CKDRC.Size = New System.Drawing.Size(83, 17)
        Me.CKDRC.TabIndex = 17
        Me.CKDRC.Text = "Check DRC"
        Me.CKDRC.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Selected)
        Me.Panel1.Controls.Add(Me.All)
        Me.Panel1.Location = New System.Drawing.Point(8, 90)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(127, 25)
        Me.Panel1.TabIndex = 24
        '
        'Selected
        '
        Me.Selected.AutoSize = True
        Me.Selected.Location = New System.Drawing.Point(54, 1)
        Me.Selected.Name = "Selected"
        Me.Selected.Size = New System.Drawing.Size(67, 17)
        Me.Selected.TabIndex = 9
        Me.Selected.TabStop = True
        Me.Selected.Text = "Selected"
        Me.Selected.UseVisualStyleBackColor = True
        '
        'All
        '
        Me.All.AutoSize = True
        Me.All.Location = New System.Drawing.Point(0, 1)
        Me.All.Name = "All"
        Me.All.Size = New System.Drawing.Size(36, 17)
        Me.All.TabIndex = 8
        Me.All.TabStop = True
        Me.All.Text = "All"
        Me.All.UseVisualStyleBackColor = True
        '
        'Untangle
        '
        Me.Untangle.AutoSize = True
        Me.Untangle.Location = New System.Drawing.Point(113, 52)
        Me.Untangle.Name = "Untangle"
        Me.Untangle.Size = New System.Drawing.Size(69, 17)
        Me.Untangle.TabIndex = 26
        Me.Untangle.Text = "Untangle"
        Me.Untangle.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Prog8)
        Me.Panel2.Controls.Add(Me.Prog7)
        Me.Panel2.Controls.Add(Me.Prog6)
        Me.Panel2.Controls.Add(Me.Prog5)
        Me.Panel2.Controls.Add(Me.Prog4)
        Me.Panel2.Controls.Add(Me.Prog3)
        Me.Panel2.Controls.Add(Me.Prog2)
        Me.Panel2.Controls.Add(Me.Prog1)
        Me.Panel2.Location = New System.Drawing.Point(66, 167)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(272, 13)
        Me.Panel2.TabIndex = 27
        '
        'Prog8
        '
        Me.Prog8.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Prog8.Location = New System.Drawing.Point(238, 0)
        Me.Prog8.Name = "Prog8"
        Me.Prog8.Size = New System.Drawing.Size(34, 12)
        Me.Prog8.TabIndex = 7
        '
        'Prog7
        '
        Me.Prog7.Location = New System.Drawing.Point(204, 0)
        Me.Prog7.Name = "Prog7"
        Me.Prog7.Size = New System.Drawing.Size(34, 12)
        Me.Prog7.TabIndex = 6
        '
        'Prog6
        '
        Me.Prog6.Location = New System.Drawing.Point(170, 0)
        Me.Prog6.Name = "Prog6"
        Me.Prog6.Size = New System.Drawing.Size(34, 12)
        Me.Prog6.TabIndex = 5
        '
        'Prog5
        '
        Me.Prog5.Location = New System.Drawing.Point(136, 0)
        Me.Prog5.Name = "Prog5"
        Me.Prog5.Size = New System.Drawing.Size(34, 12)
        Me.Prog5.TabIndex = 4
        '
        'Prog4
        '
        Me.Prog4.Location = New System.Drawing.Point(102, 0)
        Me.Prog4.Name = "Prog4"
        Me.Prog4.Size = New System.Drawing.Size(34, 12)
        Me.Prog4.TabIndex = 3
        '
        'Prog3
        '
        Me.Prog3.Location = New System.Drawing.Point(68, 0)
        Me.Prog3.Name = "Prog3"
        Me.Prog3.Size = New System.Drawing.Size(34, 12)
        Me.Prog3.TabIndex = 2
        '
        'Prog2
        '
        Me.Prog2.Location = New System.Drawing.Point(34, 0)
        Me.Prog2.Name = "Prog2"
        Me.Prog2.Size = New System.Drawing.Size(34, 12)
        Me.Prog2.TabIndex = 1
        '
        'Prog1
        '
        Me.Prog1.Location = New System.Drawing.Point(0, 0)
        Me.Prog1.Name = "Prog1"
        Me.Prog1.Size = New System.Drawing.Size(34, 12)
        Me.Prog1.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 167)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Progress"
        '
        'FanOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 414)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Untangle)
        Me.Controls.Add(Me.CKDRC)
        Me.Controls.Add(Me.KeepGroups)
        Me.Controls.Add(Me.FOP)
        Me.Controls.Add(Me.SRT)
        Me.Controls.Add(Me.Log)
        Me.Controls.Add(Me.L4)
        Me.Controls.Add(Me.PushPull)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.Effort)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.OverRun)
        Me.Controls.Add(Me.L3)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.Execute)
        Me.Controls.Add(Me.ClearFanout)
        Me.Controls.Add(Me.KeepEdges)
        Me.Controls.Add(Me.KeepOrder)
        Me.Controls.Add(Me.TopEdge)
        Me.Controls.Add(Me.RightEdge)
        Me.Controls.Add(Me.BottomEdge)
        Me.Controls.Add(Me.LeftEdge)
        Me.Controls.Add(Me.CenterGroups)
        Me.Controls.Add(Me.ClearBeforeFanout)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(360, 1000)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(360, 453)
        Me.Name = "FanOut"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fanout"
        CType(Me.Effort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FOP.ResumeLayout(False)
        Me.FOP.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ClearBeforeFanout As System.Windows.Forms.CheckBox
    Friend WithEvents CenterGroups As System.Windows.Forms.CheckBox
    Friend WithEvents LeftEdge As System.Windows.Forms.CheckBox
    Friend WithEvents BottomEdge As System.Windows.Forms.CheckBox
    Friend WithEvents RightEdge As System.Windows.Forms.CheckBox
    Friend WithEvents TopEdge As System.Windows.Forms.CheckBox
    Friend WithEvents KeepOrder As System.Windows.Forms.CheckBox
    Friend WithEvents KeepEdges As System.Windows.Forms.CheckBox
    Friend WithEvents ClearFanout As System.Windows.Forms.Button
    Friend WithEvents Execute As System.Windows.Forms.Button
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents L3 As System.Windows.Forms.Label
    Friend WithEvents OverRun As System.Windows.Forms.TextBox
    Friend WithEvents L2 As System.Windows.Forms.Label
    Friend WithEvents Effort As System.Windows.Forms.TrackBar
    Friend WithEvents L1 As System.Windows.Forms.Label
    Friend WithEvents PushPull As System.Windows.Forms.CheckBox
    Friend WithEvents L4 As System.Windows.Forms.Label
    Friend WithEvents Log As System.Windows.Forms.TextBox
    Friend WithEvents SRT As System.Windows.Forms.ListBox
    Friend WithEvents FOP As System.Windows.Forms.Panel
    Friend WithEvents Precision000 As System.Windows.Forms.RadioButton
    Friend WithEvents Precision00 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Precision0 As System.Windows.Forms.RadioButton
    Friend WithEvents KeepGroups As System.Windows.Forms.CheckBox
    Friend WithEvents CKDRC As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Selected As System.Windows.Forms.RadioButton
    Friend WithEvents All As System.Windows.Forms.RadioButton
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Untangle As System.Windows.Forms.CheckBox
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Prog1 As System.Windows.Forms.Label
    Friend WithEvents Prog3 As System.Windows.Forms.Label
    Friend WithEvents Prog2 As System.Windows.Forms.Label
    Friend WithEvents Prog8 As System.Windows.Forms.Label
    Friend WithEvents Prog7 As System.Windows.Forms.Label
    Friend WithEvents Prog6 As System.Windows.Forms.Label
    Friend WithEvents Prog5 As System.Windows.Forms.Label
    Friend WithEvents Prog4 As System.Windows.Forms.Label
End Class
