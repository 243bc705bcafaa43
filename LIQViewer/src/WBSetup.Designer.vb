Partial Class WBSetup
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WBSetup))
        Me.GB1 = New System.Windows.Forms.GroupBox
        Me.Cu = New System.Windows.Forms.RadioButton
        Me.Al = New System.Windows.Forms.RadioButton
        Me.Au = New System.Windows.Forms.RadioButton
        Me.GB2 = New System.Windows.Forms.GroupBox
        Me.WDVal = New System.Windows.Forms.TextBox
        Me.WDCustom = New System.Windows.Forms.RadioButton
        Me.WD1_5 = New System.Windows.Forms.RadioButton
        Me.WD1_25 = New System.Windows.Forms.RadioButton
        Me.WD1_0 = New System.Windows.Forms.RadioButton
        Me.WD0_8 = New System.Windows.Forms.RadioButton
        Me.WD0_7 = New System.Windows.Forms.RadioButton
        Me.WD0_5 = New System.Windows.Forms.RadioButton
        Me.GB3 = New System.Windows.Forms.GroupBox
        Me.Ghz = New System.Windows.Forms.RadioButton
        Me.Mhz = New System.Windows.Forms.RadioButton
        Me.Khz = New System.Windows.Forms.RadioButton
        Me.hz = New System.Windows.Forms.RadioButton
        Me.Freq = New System.Windows.Forms.TextBox
        Me.GB4 = New System.Windows.Forms.GroupBox
        Me.BLHval = New System.Windows.Forms.TextBox
        Me.BLHCustom = New System.Windows.Forms.RadioButton
        Me.BLHDie = New System.Windows.Forms.RadioButton
        Me.GB5 = New System.Windows.Forms.GroupBox
        Me.BLEVal = New System.Windows.Forms.TextBox
        Me.BLECustom = New System.Windows.Forms.RadioButton
        Me.BLEDie = New System.Windows.Forms.RadioButton
        Me.GB6 = New System.Windows.Forms.GroupBox
        Me.SLHVal = New System.Windows.Forms.TextBox
        Me.SLHCustom = New System.Windows.Forms.RadioButton
        Me.SLHDie = New System.Windows.Forms.RadioButton
        Me.GB7 = New System.Windows.Forms.GroupBox
        Me.SLEBD = New System.Windows.Forms.RadioButton
        Me.SLEVal = New System.Windows.Forms.TextBox
        Me.SLECustom = New System.Windows.Forms.RadioButton
        Me.SLEDie = New System.Windows.Forms.RadioButton
        Me.GB8 = New System.Windows.Forms.GroupBox
        Me.STLEVal = New System.Windows.Forms.TextBox
        Me.STLECustom = New System.Windows.Forms.RadioButton
        Me.STLEDie = New System.Windows.Forms.RadioButton
        Me.BtonApply = New System.Windows.Forms.Button
        Me.BtonOK = New System.Windows.Forms.Button
        Me.BtonCancel = New System.Windows.Forms.Button
        Me.BtonLoad = New System.Windows.Forms.Button
        Me.BtonSave = New System.Windows.Forms.Button
        Me.BtonReset = New System.Windows.Forms.Button
        Me.BtonLRE = New System.Windows.Forms.Button
        Me.Vu = New System.Windows.Forms.RichTextBox
        Me.Tick = New System.Windows.Forms.Timer(Me.components)
        Me.FSave = New System.Windows.Forms.SaveFileDialog
        Me.FOpen = New System.Windows.Forms.OpenFileDialog
        Me.BtonDefaultTo = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GapCustom = New System.Windows.Forms.RadioButton
        Me.GapDefault = New System.Windows.Forms.RadioButton
        Me.GapVal = New System.Windows.Forms.TextBox
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ModelSTD = New System.Windows.Forms.RadioButton
        Me.ModelSimple = New System.Windows.Forms.RadioButton
        Me.ModelComplex = New System.Windows.Forms.RadioButton
        Me.AlphaV = New System.Windows.Forms.TextBox
        Me.BetaV = New System.Windows.Forms.TextBox
        Me.DeltaV = New System.Windows.Forms.TextBox
        Me.Complex2DieStitch = New System.Windows.Forms.PictureBox
        Me.Complex2Die = New System.Windows.Forms.PictureBox
        Me.Complex1Die = New System.Windows.Forms.PictureBox
        Me.Simple2DieStitch = New System.Windows.Forms.PictureBox
        Me.Simple2Die = New System.Windows.Forms.PictureBox
        Me.Simple1Die = New System.Windows.Forms.PictureBox
        Me.Std2DieStitch = New System.Windows.Forms.PictureBox
        Me.Std2Die = New System.Windows.Forms.PictureBox
        Me.Std1Die = New System.Windows.Forms.PictureBox
        Me.PB = New System.Windows.Forms.PictureBox
        Me.T = New System.Windows.Forms.TextBox
        Me.GB1.SuspendLayout()
        Me.GB2.SuspendLayout()
        Me.GB3.SuspendLayout()
        Me.GB4.SuspendLayout()
        Me.GB5.SuspendLayout()
        Me.GB6.SuspendLayout()
        Me.GB7.SuspendLayout()
        Me.GB8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Complex2DieStitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Complex2Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Complex1Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simple2DieStitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simple2Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Simple1Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Std2DieStitch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Std2Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Std1Die, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GB1
        '
        Me.GB1.Controls.Add(Me.Cu)
        Me.GB1.Controls.Add(Me.Al)
        Me.GB1.Controls.Add(Me.Au)
        Me.GB1.Location = New System.Drawing.Point(12, 12)
        Me.GB1.Name = "GB1"
        Me.GB1.Size = New System.Drawing.Size(150, 42)
        Me.GB1.TabIndex = 0
        Me.GB1.TabStop = False
        Me.GB1.Text = "Material "
        '
        'Cu
        '
        Me.Cu.AutoSize = True
        Me.Cu.Location = New System.Drawing.Point(106, 19)
        Me.Cu.Name = "Cu"
        Me.Cu.Size = New System.Drawing.Size(38, 17)
        Me.Cu.TabIndex = 2
        Me.Cu.Text = "Cu"
        Me.Cu.UseVisualStyleBackColor = True
        '
        'Al
        '
        Me.Al.AutoSize = True
        Me.Al.Location = New System.Drawing.Point(56, 19)
        Me.Al.Name = "Al"
        Me.Al.Size = New System.Drawing.Size(34, 17)
        Me.Al.TabIndex = 1
        Me.Al.Text = "Al"
        Me.Al.UseVisualStyleBackColor = True
        '
        'Au
        '
        Me.Au.AutoSize = True
        Me.Au.Checked = True
        Me.Au.Location = New System.Drawing.Point(6, 19)
        Me.Au.Name = "Au"
        Me.Au.Size = New System.Drawing.Size(38, 17)
        Me.Au.TabIndex = 0
        Me.Au.TabStop = True
        Me.Au.Text = "Au"
        Me.Au.UseVisualStyleBackColor = True
        '
        'GB2
        '
        Me.GB2.Controls.Add(Me.WDVal)
        Me.GB2.Controls.Add(Me.WDCustom)
        Me.GB2.Controls.Add(Me.WD1_5)
        Me.GB2.Controls.Add(Me.WD1_25)
        Me.GB2.Controls.Add(Me.WD1_0)
        Me.GB2.Controls.Add(Me.WD0_8)
        Me.GB2.Controls.Add(Me.WD0_7)
        Me.GB2.Controls.Add(Me.WD0_5)
        Me.GB2.Location = New System.Drawing.Point(12, 60)
        Me.GB2.Name = "GB2"
        Me.GB2.Size = New System.Drawing.Size(150, 94)
        Me.GB2.TabIndex = 3
        Me.GB2.TabStop = False
        Me.GB2.Text = "Wire Diameter Mils "
        '
        'WDVal
        '
        Me.WDVal.Location = New System.Drawing.Point(72, 64)
        Me.WDVal.Name = "WDVal"
        Me.WDVal.Size = New System.Drawing.Size(70, 20)
        Me.WDVal.TabIndex = 11
        Me.WDVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'WDCustom
        '
        Me.WDCustom.AutoSize = True
        Me.WDCustom.Location = New System.Drawing.Point(6, 65)
        Me.WDCustom.Name = "WDCustom"
        Me.WDCustom.Size = New System.Drawing.Size(60, 17)
        Me.WDCustom.TabIndex = 10
        Me.WDCustom.Text = "Custom"
        Me.WDCustom.UseVisualStyleBackColor = True
        '
        'WD1_5
        '
        Me.WD1_5.AutoSize = True
        Me.WD1_5.Location = New System.Drawing.Point(106, 42)
        Me.WD1_5.Name = "WD1_5"
        Me.WD1_5.Size = New System.Drawing.Size(40, 17)
        Me.WD1_5.TabIndex = 9
        Me.WD1_5.Text = "1.5"
        Me.WD1_5.UseVisualStyleBackColor = True
        '
        'WD1_25
        '
        Me.WD1_25.AutoSize = True
        Me.WD1_25.Location = New System.Drawing.Point(56, 42)
        Me.WD1_25.Name = "WD1_25"
        Me.WD1_25.Size = New System.Drawing.Size(46, 17)
        Me.WD1_25.TabIndex = 8
        Me.WD1_25.Text = "1.25"
        Me.WD1_25.UseVisualStyleBackColor = True
        '
        'WD1_0
        '
        Me.WD1_0.AutoSize = True
        Me.WD1_0.Checked = True
        Me.WD1_0.Location = New System.Drawing.Point(6, 42)
        Me.WD1_0.Name = "WD1_0"
        Me.WD1_0.Size = New System.Drawing.Size(40, 17)
        Me.WD1_0.TabIndex = 7
        Me.WD1_0.TabStop = True
        Me.WD1_0.Text = "1.0"
        Me.WD1_0.UseVisualStyleBackColor = True
        '
        'WD0_8
        '
        Me.WD0_8.AutoSize = True
        Me.WD0_8.Location = New System.Drawing.Point(106, 19)
        Me.WD0_8.Name = "WD0_8"
        Me.WD0_8.Size = New System.Drawing.Size(40, 17)
        Me.WD0_8.TabIndex = 6
        Me.WD0_8.Text = "0.8"
        Me.WD0_8.UseVisualStyleBackColor = True
        '
        'WD0_7
        '
        Me.WD0_7.AutoSize = True
        Me.WD0_7.Location = New System.Drawing.Point(56, 19)
        Me.WD0_7.Name = "WD0_7"
        Me.WD0_7.Size = New System.Drawing.Size(40, 17)
        Me.WD0_7.TabIndex = 5
        Me.WD0_7.Text = "0.7"
        Me.WD0_7.UseVisualStyleBackColor = True
        '
        'WD0_5
        '
        Me.WD0_5.AutoSize = True
        Me.WD0_5.Location = New System.Drawing.Point(6, 19)
        Me.WD0_5.Name = "WD0_5"
        Me.WD0_5.Size = New System.Drawing.Size(40, 17)
        Me.WD0_5.TabIndex = 4
        Me.WD0_5.Text = "0.5"
        Me.WD0_5.UseVisualStyleBackColor = True
        '
        'GB3
        '
        Me.GB3.Controls.Add(Me.Ghz)
        Me.GB3.Controls.Add(Me.Mhz)
        Me.GB3.Controls.Add(Me.Khz)
        Me.GB3.Controls.Add(Me.hz)
        Me.GB3.Controls.Add(Me.Freq)
        Me.GB3.Location = New System.Drawing.Point(12, 160)
        Me.GB3.Name = "GB3"
        Me.GB3.Size = New System.Drawing.Size(150, 68)
        Me.GB3.TabIndex = 12
        Me.GB3.TabStop = False
        Me.GB3.Text = "Frequency "
        '
        'Ghz
        '
        Me.Ghz.AutoSize = True
        Me.Ghz.Location = New System.Drawing.Point(102, 42)
        Me.Ghz.Name = "Ghz"
        Me.Ghz.Size = New System.Drawing.Size(44, 17)
        Me.Ghz.TabIndex = 17
        Me.Ghz.Text = "Ghz"
        Me.Ghz.UseVisualStyleBackColor = True
        '
        'Mhz
        '
        Me.Mhz.AutoSize = True
        Me.Mhz.Checked = True
        Me.Mhz.Location = New System.Drawing.Point(56, 42)
        Me.Mhz.Name = "Mhz"
        Me.Mhz.Size = New System.Drawing.Size(45, 17)
        Me.Mhz.TabIndex = 16
        Me.Mhz.TabStop = True
        Me.Mhz.Text = "Mhz"
        Me.Mhz.UseVisualStyleBackColor = True
        '
        'Khz
        '
        Me.Khz.AutoSize = True
        Me.Khz.Location = New System.Drawing.Point(6, 42)
        Me.Khz.Name = "Khz"
        Me.Khz.Size = New System.Drawing.Size(43, 17)
        Me.Khz.TabIndex = 15
        Me.Khz.Text = "Khz"
        Me.Khz.UseVisualStyleBackColor = True
        '
        'hz
        '
        Me.hz.AutoSize = True
        Me.hz.Location = New System.Drawing.Point(102, 19)
        Me.hz.Name = "hz"
        Me.hz.Size = New System.Drawing.Size(36, 17)
        Me.hz.TabIndex = 14
        Me.hz.Text = "hz"
        Me.hz.UseVisualStyleBackColor = True
        '
        'Freq
        '
        Me.Freq.Location = New System.Drawing.Point(6, 18)
        Me.Freq.Name = "Freq"
        Me.Freq.Size = New System.Drawing.Size(70, 20)
        Me.Freq.TabIndex = 13
        Me.Freq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GB4
        '
        Me.GB4.Controls.Add(Me.BLHval)
        Me.GB4.Controls.Add(Me.BLHCustom)
        Me.GB4.Controls.Add(Me.BLHDie)
        Me.GB4.Location = New System.Drawing.Point(171, 12)
        Me.GB4.Name = "GB4"
        Me.GB4.Size = New System.Drawing.Size(154, 68)
        Me.GB4.TabIndex = 18
        Me.GB4.TabStop = False
        Me.GB4.Text = "Base Loop Height "
        '
        'BLHval
        '
        Me.BLHval.Location = New System.Drawing.Point(72, 41)
        Me.BLHval.Name = "BLHval"
        Me.BLHval.Size = New System.Drawing.Size(70, 20)
        Me.BLHval.TabIndex = 21
        Me.BLHval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BLHCustom
        '
        Me.BLHCustom.AutoSize = True
        Me.BLHCustom.Location = New System.Drawing.Point(6, 42)
        Me.BLHCustom.Name = "BLHCustom"
        Me.BLHCustom.Size = New System.Drawing.Size(60, 17)
        Me.BLHCustom.TabIndex = 20
        Me.BLHCustom.Text = "Custom"
        Me.BLHCustom.UseVisualStyleBackColor = True
        '
        'BLHDie
        '
        Me.BLHDie.AutoSize = True
        Me.BLHDie.Checked = True
        Me.BLHDie.Location = New System.Drawing.Point(6, 19)
        Me.BLHDie.Name = "BLHDie"
        Me.BLHDie.Size = New System.Drawing.Size(144, 17)
        Me.BLHDie.TabIndex = 19
        Me.BLHDie.TabStop = True
        Me.BLHDie.Text = "Default to 1/4 Die Height"
        Me.BLHDie.UseVisualStyleBackColor = True
        '
        'GB5
        '
        Me.GB5.Controls.Add(Me.BLEVal)
        Me.GB5.Controls.Add(Me.BLECustom)
        Me.GB5.Controls.Add(Me.BLEDie)
        Me.GB5.Location = New System.Drawing.Point(171, 86)
        Me.GB5.Name = "GB5"
        Me.GB5.Size = New System.Drawing.Size(154, 68)
        Me.GB5.TabIndex = 22
        Me.GB5.TabStop = False
        Me.GB5.Text = "Base Loop Extension "
        '
        'BLEVal
        '
        Me.BLEVal.Location = New System.Drawing.Point(72, 41)
        Me.BLEVal.Name = "BLEVal"
        Me.BLEVal.Size = New System.Drawing.Size(70, 20)
        Me.BLEVal.TabIndex = 24
        Me.BLEVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BLECustom
        '
        Me.BLECustom.AutoSize = True
        Me.BLECustom.Location = New System.Drawing.Point(6, 42)
        Me.BLECustom.Name = "BLECustom"
        Me.BLECustom.Size = New System.Drawing.Size(60, 17)
        Me.BLECustom.TabIndex = 23
        Me.BLECustom.Text = "Custom"
        Me.BLECustom.UseVisualStyleBackColor = True
        '
        'BLEDie
        '
        Me.BLEDie.AutoSize = True
        Me.BLEDie.Checked = True
        Me.BLEDie.Location = New System.Drawing.Point(6, 19)
        Me.BLEDie.Name = "BLEDie"
        Me.BLEDie.Size = New System.Drawing.Size(144, 17)
        Me.BLEDie.TabIndex = 1
        Me.BLEDie.TabStop = True
        Me.BLEDie.Text = "Default to 1/4 Die Height"
        Me.BLEDie.UseVisualStyleBackColor = True
        '
        'GB6
        '
        Me.GB6.Controls.Add(Me.SLHVal)
        Me.GB6.Controls.Add(Me.SLHCustom)
        Me.GB6.Controls.Add(Me.SLHDie)
        Me.GB6.Location = New System.Drawing.Point(332, 12)
        Me.GB6.Name = "GB6"
        Me.GB6.Size = New System.Drawing.Size(152, 68)
        Me.GB6.TabIndex = 29
        Me.GB6.TabStop = False
        Me.GB6.Text = "Stack Loop Height "
        '
        'SLHVal
        '
        Me.SLHVal.Location = New System.Drawing.Point(72, 41)
        Me.SLHVal.Name = "SLHVal"
        Me.SLHVal.Size = New System.Drawing.Size(70, 20)
        Me.SLHVal.TabIndex = 32
        Me.SLHVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SLHCustom
        '
        Me.SLHCustom.AutoSize = True
        Me.SLHCustom.Location = New System.Drawing.Point(6, 42)
        Me.SLHCustom.Name = "SLHCustom"
        Me.SLHCustom.Size = New System.Drawing.Size(60, 17)
        Me.SLHCustom.TabIndex = 31
        Me.SLHCustom.Text = "Custom"
        Me.SLHCustom.UseVisualStyleBackColor = True
        '
        'SLHDie
        '
        Me.SLHDie.AutoSize = True
        Me.SLHDie.Checked = True
        Me.SLHDie.Location = New System.Drawing.Point(6, 19)
        Me.SLHDie.Name = "SLHDie"
        Me.SLHDie.Size = New System.Drawing.Size(144, 17)
        Me.SLHDie.TabIndex = 30
        Me.SLHDie.TabStop = True
        Me.SLHDie.Text = "Default to 1/4 Die Height"
        Me.SLHDie.UseVisualStyleBackColor = True
        '
        'GB7
        '
        Me.GB7.Controls.Add(Me.SLEBD)
        Me.GB7.Controls.Add(Me.SLEVal)
        Me.GB7.Controls.Add(Me.SLECustom)
        Me.GB7.Controls.Add(Me.SLEDie)
        Me.GB7.Location = New System.Drawing.Point(331, 86)
        Me.GB7.Name = "GB7"
        Me.GB7.Size = New System.Drawing.Size(153, 93)
        Me.GB7.TabIndex = 33
        Me.GB7.TabStop = False
        Me.GB7.Text = "Stack Loop Extension "
        '
        'SLEBD
        '
        Me.SLEBD.AutoSize = True
        Me.SLEBD.Location = New System.Drawing.Point(7, 42)
        Me.SLEBD.Name = "SLEBD"
        Me.SLEBD.Size = New System.Drawing.Size(96, 17)
        Me.SLEBD.TabIndex = 35
        Me.SLEBD.Text = "Base Die Edge"
        Me.SLEBD.UseVisualStyleBackColor = True
        '
        'SLEVal
        '
        Me.SLEVal.Location = New System.Drawing.Point(72, 64)
        Me.SLEVal.Name = "SLEVal"
        Me.SLEVal.Size = New System.Drawing.Size(70, 20)
        Me.SLEVal.TabIndex = 37
        Me.SLEVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'SLECustom
        '
        Me.SLECustom.AutoSize = True
        Me.SLECustom.Location = New System.Drawing.Point(7, 65)
        Me.SLECustom.Name = "SLECustom"
        Me.SLECustom.Size = New System.Drawing.Size(60, 17)
        Me.SLECustom.TabIndex = 36
        Me.SLECustom.Text = "Custom"
        Me.SLECustom.UseVisualStyleBackColor = True
        '
        'SLEDie
        '
        Me.SLEDie.AutoSize = True
        Me.SLEDie.Checked = True
        Me.SLEDie.Location = New System.Drawing.Point(6, 19)
        Me.SLEDie.Name = "SLEDie"
        Me.SLEDie.Size = New System.Drawing.Size(144, 17)
        Me.SLEDie.TabIndex = 34
        Me.SLEDie.TabStop = True
        Me.SLEDie.Text = "Default to 1/4 Die Height"
        Me.SLEDie.UseVisualStyleBackColor = True
        '
        'GB8
        '
        Me.GB8.Controls.Add(Me.STLEVal)
        Me.GB8.Controls.Add(Me.STLECustom)
        Me.GB8.Controls.Add(Me.STLEDie)
        Me.GB8.Location = New System.Drawing.Point(331, 185)
        Me.GB8.Name = "GB8"
        Me.GB8.Size = New System.Drawing.Size(153, 68)
        Me.GB8.TabIndex = 38
        Me.GB8.TabStop = False
        Me.GB8.Text = "Stitch Loop Extension  "
        '
        'STLEVal
        '
        Me.STLEVal.Location = New System.Drawing.Point(72, 41)
        Me.STLEVal.Name = "STLEVal"
        Me.STLEVal.Size = New System.Drawing.Size(70, 20)
        Me.STLEVal.TabIndex = 41
        Me.STLEVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'STLECustom
        '
        Me.STLECustom.AutoSize = True
        Me.STLECustom.Location = New System.Drawing.Point(6, 42)
        Me.STLECustom.Name = "STLECustom"
        Me.STLECustom.Size = New System.Drawing.Size(60, 17)
        Me.STLECustom.TabIndex = 40
        Me.STLECustom.Text = "Custom"
        Me.STLECustom.UseVisualStyleBackColor = True
        '
        'STLEDie
        '
        Me.STLEDie.AutoSize = True
        Me.STLEDie.Checked = True
        Me.STLEDie.Location = New System.Drawing.Point(6, 19)
        Me.STLEDie.Name = "STLEDie"
        Me.STLEDie.Size = New System.Drawing.Size(144, 17)
        Me.STLEDie.TabIndex = 39
        Me.STLEDie.TabStop = True
        Me.STLEDie.Text = "Default to 1/4 Die Height"
        Me.STLEDie.UseVisualStyleBackColor = True
        '
        'BtonApply
        '
        Me.BtonApply.Location = New System.Drawing.Point(332, 259)
        Me.BtonApply.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonApply.Name = "BtonApply"
        Me.BtonApply.Size = New System.Drawing.Size(49, 23)
        Me.BtonApply.TabIndex = 48
        Me.BtonApply.Text = "Apply"
        Me.BtonApply.UseVisualStyleBackColor = True
        '
        'BtonOK
        '
        Me.BtonOK.Location = New System.Drawing.Point(383, 259)
        Me.BtonOK.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonOK.Name = "BtonOK"
        Me.BtonOK.Size = New System.Drawing.Size(49, 23)
        Me.BtonOK.TabIndex = 49
        Me.BtonOK.Text = "OK"
        Me.BtonOK.UseVisualStyleBackColor = True
        '
        'BtonCancel
        '
        Me.BtonCancel.Location = New System.Drawing.Point(434, 259)
        Me.BtonCancel.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonCancel.Name = "BtonCancel"
        Me.BtonCancel.Size = New System.Drawing.Size(50, 23)
        Me.BtonCancel.TabIndex = 50
        Me.BtonCancel.Text = "Cancel"
        Me.BtonCancel.UseVisualStyleBackColor = True
        '
        'BtonLoad
        '
        Me.BtonLoad.Location = New System.Drawing.Point(332, 288)
        Me.BtonLoad.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonLoad.Name = "BtonLoad"
        Me.BtonLoad.Size = New System.Drawing.Size(49, 23)
        Me.BtonLoad.TabIndex = 51
        Me.BtonLoad.Text = "Load"
        Me.BtonLoad.UseVisualStyleBackColor = True
        '
        'BtonSave
        '
        Me.BtonSave.Location = New System.Drawing.Point(383, 288)
        Me.BtonSave.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonSave.Name = "BtonSave"
        Me.BtonSave.Size = New System.Drawing.Size(49, 23)
        Me.BtonSave.TabIndex = 52
        Me.BtonSave.Text = "Save"
        Me.BtonSave.UseVisualStyleBackColor = True
        '
        'BtonReset
        '
        Me.BtonReset.Location = New System.Drawing.Point(434, 288)
        Me.BtonReset.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonReset.Name = "BtonReset"
        Me.BtonReset.Size = New System.Drawing.Size(50, 23)
        Me.BtonReset.TabIndex = 53
        Me.BtonReset.Text = "Reset"
        Me.BtonReset.UseVisualStyleBackColor = True
        '
        'BtonLRE
        '
        Me.BtonLRE.Location = New System.Drawing.Point(332, 317)
        Me.BtonLRE.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonLRE.Name = "BtonLRE"
        Me.BtonLRE.Size = New System.Drawing.Size(76, 23)
        Me.BtonLRE.TabIndex = 54
        Me.BtonLRE.Text = "LR Estimator"
        Me.BtonLRE.UseVisualStyleBackColor = True
        '
        'Vu
        '
        Me.Vu.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Vu.Location = New System.Drawing.Point(12, 346)
        Me.Vu.Name = "Vu"
        Me.Vu.Size = New System.Drawing.Size(472, 130)
        Me.Vu.TabIndex = 18
        Me.Vu.TabStop = False
        Me.Vu.Text = ""
        '
        'FOpen
        '
        Me.FOpen.FileName = "OpenFileDialog1"
        '
        'BtonDefaultTo
        '
        Me.BtonDefaultTo.Location = New System.Drawing.Point(412, 317)
        Me.BtonDefaultTo.Margin = New System.Windows.Forms.Padding(2, 1, 2, 3)
        Me.BtonDefaultTo.Name = "BtonDefaultTo"
        Me.BtonDefaultTo.Size = New System.Drawing.Size(72, 23)
        Me.BtonDefaultTo.TabIndex = 55
        Me.BtonDefaultTo.Text = "Default to"
        Me.BtonDefaultTo.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GapCustom)
        Me.GroupBox1.Controls.Add(Me.GapDefault)
        Me.GroupBox1.Controls.Add(Me.GapVal)
        Me.GroupBox1.Location = New System.Drawing.Point(171, 160)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(154, 68)
        Me.GroupBox1.TabIndex = 25
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Wire Gap "
        '
        'GapCustom
        '
        Me.GapCustom.AutoSize = True
        Me.GapCustom.Location = New System.Drawing.Point(6, 42)
        Me.GapCustom.Name = "GapCustom"
        Me.GapCustom.Size = New System.Drawing.Size(60, 17)
        Me.GapCustom.TabIndex = 27
        Me.GapCustom.Text = "Custom"
        Me.GapCustom.UseVisualStyleBackColor = True
        '
        'GapDefault
        '
        Me.GapDefault.AutoSize = True
        Me.GapDefault.Checked = True
        Me.GapDefault.Location = New System.Drawing.Point(6, 18)
        Me.GapDefault.Name = "GapDefault"
        Me.GapDefault.Size = New System.Drawing.Size(132, 17)
        Me.GapDefault.TabIndex = 26
        Me.GapDefault.TabStop = True
        Me.GapDefault.Text = "Default to  Tier1 W2W"
        Me.GapDefault.UseVisualStyleBackColor = True
        '
        'GapVal
        '
        Me.GapVal.Location = New System.Drawing.Point(72, 41)
        Me.GapVal.Name = "GapVal"
        Me.GapVal.Size = New System.Drawing.Size(70, 20)
        Me.GapVal.TabIndex = 28
        Me.GapVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ModelSTD
        '
        Me.ModelSTD.AutoSize = True
        Me.ModelSTD.BackColor = System.Drawing.Color.White
        Me.ModelSTD.Checked = True
        Me.ModelSTD.Location = New System.Drawing.Point(20, 247)
        Me.ModelSTD.Name = "ModelSTD"
        Me.ModelSTD.Size = New System.Drawing.Size(41, 17)
        Me.ModelSTD.TabIndex = 42
        Me.ModelSTD.TabStop = True
        Me.ModelSTD.Text = "Std"
        Me.ModelSTD.UseVisualStyleBackColor = False
        '
        'ModelSimple
        '
        Me.ModelSimple.AutoSize = True
        Me.ModelSimple.BackColor = System.Drawing.Color.White
        Me.ModelSimple.Location = New System.Drawing.Point(68, 247)
        Me.ModelSimple.Name = "ModelSimple"
        Me.ModelSimple.Size = New System.Drawing.Size(56, 17)
        Me.ModelSimple.TabIndex = 43
        Me.ModelSimple.Text = "Simple"
        Me.ModelSimple.UseVisualStyleBackColor = False
        '
        'ModelComplex
        '
        Me.ModelComplex.AutoSize = True
        Me.ModelComplex.BackColor = System.Drawing.Color.White
        Me.ModelComplex.Location = New System.Drawing.Point(130, 247)
        Me.ModelComplex.Name = "ModelComplex"
        Me.ModelComplex.Size = New System.Drawing.Size(65, 17)
        Me.ModelComplex.TabIndex = 44
        Me.ModelComplex.Text = "Complex"
        Me.ModelComplex.UseVisualStyleBackColor = False
        '
        'AlphaV
        '
        Me.AlphaV.Location = New System.Drawing.Point(270, 270)
        Me.AlphaV.Name = "AlphaV"
        Me.AlphaV.Size = New System.Drawing.Size(43, 20)
        Me.AlphaV.TabIndex = 46
        Me.AlphaV.Text = "90"
        Me.AlphaV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'BetaV
        '
        Me.BetaV.Location = New System.Drawing.Point(270, 291)
        Me.BetaV.Name = "BetaV"
        Me.BetaV.Size = New System.Drawing.Size(43, 20)
        Me.BetaV.TabIndex = 47
        Me.BetaV.Text = "20"
        Me.BetaV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DeltaV
        '
        Me.DeltaV.Location = New System.Drawing.Point(270, 249)
        Me.DeltaV.Name = "DeltaV"
        Me.DeltaV.Size = New System.Drawing.Size(43, 20)
        Me.DeltaV.TabIndex = 45
        Me.DeltaV.Text = "50"
        Me.DeltaV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Complex2DieStitch
        '
        Me.Complex2DieStitch.Image = My.Resources.Resources.BWEcomplex2DieStitch
        Me.Complex2DieStitch.Location = New System.Drawing.Point(382, 510)
        Me.Complex2DieStitch.Name = "Complex2DieStitch"
        Me.Complex2DieStitch.Size = New System.Drawing.Size(40, 25)
        Me.Complex2DieStitch.TabIndex = 31
        Me.Complex2DieStitch.TabStop = False
        '
        'Complex2Die
        '
        Me.Complex2Die.Image = My.Resources.Resources.BWEcomplex2Die
        Me.Complex2Die.Location = New System.Drawing.Point(336, 510)
        Me.Complex2Die.Name = "Complex2Die"
        Me.Complex2Die.Size = New System.Drawing.Size(40, 25)
        Me.Complex2Die.TabIndex = 30
        Me.Complex2Die.TabStop = False
        '
        'Complex1Die
        '
        Me.Complex1Die.Image = My.Resources.Resources.BWEcomplex1Die
        Me.Complex1Die.Location = New System.Drawing.Point(289, 510)
        Me.Complex1Die.Name = "Complex1Die"
        Me.Complex1Die.Size = New System.Drawing.Size(40, 25)
        Me.Complex1Die.TabIndex = 29
        Me.Complex1Die.TabStop = False
        '
        'Simple2DieStitch
        '
        Me.Simple2DieStitch.Image = My.Resources.Resources.BWEsimple2DieStitch
        Me.Simple2DieStitch.Location = New System.Drawing.Point(243, 510)
        Me.Simple2DieStitch.Name = "Simple2DieStitch"
        Me.Simple2DieStitch.Size = New System.Drawing.Size(40, 25)
        Me.Simple2DieStitch.TabIndex = 28
        Me.Simple2DieStitch.TabStop = False
        '
        'Simple2Die
        '
        Me.Simple2Die.Image = My.Resources.Resources.BWEsimple2Die
        Me.Simple2Die.Location = New System.Drawing.Point(197, 510)
        Me.Simple2Die.Name = "Simple2Die"
        Me.Simple2Die.Size = New System.Drawing.Size(40, 25)
        Me.Simple2Die.TabIndex = 27
        Me.Simple2Die.TabStop = False
        '
        'Simple1Die
        '
        Me.Simple1Die.Image = My.Resources.Resources.BWEsimple1Die
        Me.Simple1Die.Location = New System.Drawing.Point(151, 510)
        Me.Simple1Die.Name = "Simple1Die"
        Me.Simple1Die.Size = New System.Drawing.Size(40, 25)
        Me.Simple1Die.TabIndex = 26
        Me.Simple1Die.TabStop = False
        '
        'Std2DieStitch
        '
        Me.Std2DieStitch.Image = My.Resources.Resources.BWEstd2DieStitch
        Me.Std2DieStitch.Location = New System.Drawing.Point(105, 510)
        Me.Std2DieStitch.Name = "Std2DieStitch"
        Me.Std2DieStitch.Size = New System.Drawing.Size(40, 25)
        Me.Std2DieStitch.TabIndex = 25
        Me.Std2DieStitch.TabStop = False
        '
        'Std2Die
        '
        Me.Std2Die.Image = My.Resources.Resources.BWEstd2Die
        Me.Std2Die.Location = New System.Drawing.Point(59, 510)
        Me.Std2Die.Name = "Std2Die"
        Me.Std2Die.Size = New System.Drawing.Size(40, 25)
        Me.Std2Die.TabIndex = 24
        Me.Std2Die.TabStop = False
        '
        'Std1Die
        '
        Me.Std1Die.Image = My.Resources.Resources.BWEstd1Die
        Me.Std1Die.Location = New System.Drawing.Point(13, 510)
        Me.Std1Die.Name = "Std1Die"
        Me.Std1Die.Size = New System.Drawing.Size(40, 25)
        Me.Std1Die.TabIndex = 23
        Me.Std1Die.TabStop = False
        '
        'PB
        '
        Me.PB.BackColor = System.Drawing.Color.White
        Me.PB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB.Location = New System.Drawing.Point(12, 236)
        Me.PB.Name = "PB"
        Me.PB.Size = New System.Drawing.Size(313, 103)
        Me.PB.TabIndex = 14
        Me.PB.TabStop = False
        '
        'T
        '
        Me.T.Location = New System.Drawing.Point(0, 0)
        Me.T.Name = "T"
        Me.T.Size = New System.Drawing.Size(100, 20)
        Me.T.TabIndex = 0
        Me.T.TabStop = False
        '
        'WBSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 485)
        Me.Controls.Add(Me.T)
        Me.Controls.Add(Me.DeltaV)
        Me.Controls.Add(Me.BetaV)
        Me.Controls.Add(Me.AlphaV)
        Me.Controls.Add(Me.Complex2DieStitch)
        Me.Controls.Add(Me.Complex2Die)
        Me.Controls.Add(Me.Complex1Die)
        Me.Controls.Add(Me.Simple2DieStitch)
        Me.Controls.Add(Me.Simple2Die)
        Me.Controls.Add(Me.Simple1Die)
        Me.Controls.Add(Me.Std2DieStitch)
        Me.Controls.Add(Me.Std2Die)
        Me.Controls.Add(Me.Std1Die)
        Me.Controls.Add(Me.ModelComplex)
        Me.Controls.Add(Me.ModelSimple)
        Me.Controls.Add(Me.ModelSTD)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.BtonDefaultTo)
        Me.Controls.Add(Me.Vu)
        Me.Controls.Add(Me.BtonLRE)
        Me.Controls.Add(Me.PB)
        Me.Controls.Add(Me.BtonReset)
        Me.Controls.Add(Me.BtonSave)
        Me.Controls.Add(Me.BtonLoad)
        Me.Controls.Add(Me.BtonCancel)
        Me.Controls.Add(Me.BtonOK)
        Me.Controls.Add(Me.BtonApply)
        Me.Controls.Add(Me.GB8)
        Me.Controls.Add(Me.GB7)
        Me.Controls.Add(Me.GB6)
        Me.Controls.Add(Me.GB5)
        Me.Controls.Add(Me.GB4)
        Me.Controls.Add(Me.GB3)
        Me.Controls.Add(Me.GB2)
        Me.Controls.Add(Me.GB1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "WBSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Wire Bond Setup"
        Me.GB1.ResumeLayout(False)
        Me.GB1.PerformLayout()
        Me.GB2.ResumeLayout(False)
        Me.GB2.PerformLayout()
        Me.GB3.ResumeLayout(False)
        Me.GB3.PerformLayout()
        Me.GB4.ResumeLayout(False)
        Me.GB4.PerformLayout()
        Me.GB5.ResumeLayout(False)
        Me.GB5.PerformLayout()
        Me.GB6.ResumeLayout(False)
        Me.GB6.PerformLayout()
        Me.GB7.ResumeLayout(False)
        Me.GB7.PerformLayout()
        Me.GB8.ResumeLayout(False)
        Me.GB8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Complex2DieStitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Complex2Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Complex1Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simple2DieStitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simple2Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Simple1Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Std2DieStitch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Std2Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Std1Die, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
