Partial Class TierProp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TierProp))
        Me.TierTabs = New System.Windows.Forms.TabControl()
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.T1MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.T1MaxLength = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.T1P2P = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.T1W2P = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.WWmu1 = New System.Windows.Forms.Label()
        Me.T1W2W = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.T1WW = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.T1Height = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.T1Width = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.T1RoundCap = New System.Windows.Forms.RadioButton()
        Me.T1FlatCap = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.T1Angle = New System.Windows.Forms.RadioButton()
        Me.T1Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.T1Distance = New System.Windows.Forms.TextBox()
        Me.T1Enabled = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.T1Signal = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T1Ground = New System.Windows.Forms.RadioButton()
        Me.T1Power = New System.Windows.Forms.RadioButton()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.T1Bulge = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T1Arc = New System.Windows.Forms.RadioButton()
        Me.T1Flat = New System.Windows.Forms.RadioButton()
        Me.Tier1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.T1Ring = New System.Windows.Forms.RadioButton()
        Me.T1Guide = New System.Windows.Forms.RadioButton()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.T2MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.T2MaxLength = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.T2P2P = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.T2W2P = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.WWmu2 = New System.Windows.Forms.Label()
        Me.T2W2W = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.T2WW = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.T2Height = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.T2Width = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.T2RoundCap = New System.Windows.Forms.RadioButton()
        Me.T2FlatCap = New System.Windows.Forms.RadioButton()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.T2Angle = New System.Windows.Forms.RadioButton()
        Me.T2Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.T2Distance = New System.Windows.Forms.TextBox()
        Me.T2Enabled = New System.Windows.Forms.CheckBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.T2Signal = New System.Windows.Forms.RadioButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.T2Ground = New System.Windows.Forms.RadioButton()
        Me.T2Power = New System.Windows.Forms.RadioButton()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.T2Bulge = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.T2Arc = New System.Windows.Forms.RadioButton()
        Me.T2Flat = New System.Windows.Forms.RadioButton()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.T2Ring = New System.Windows.Forms.RadioButton()
        Me.T2Guide = New System.Windows.Forms.RadioButton()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.T3MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.T3MaxLength = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.T3P2P = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.T3W2P = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.WWmu3 = New System.Windows.Forms.Label()
        Me.T3W2W = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.T3WW = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.T3Height = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.T3Width = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.T3RoundCap = New System.Windows.Forms.RadioButton()
        Me.T3FlatCap = New System.Windows.Forms.RadioButton()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.T3Angle = New System.Windows.Forms.RadioButton()
        Me.T3Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.T3Distance = New System.Windows.Forms.TextBox()
        Me.T3Enabled = New System.Windows.Forms.CheckBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.T3Signal = New System.Windows.Forms.RadioButton()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.T3Ground = New System.Windows.Forms.RadioButton()
        Me.T3Power = New System.Windows.Forms.RadioButton()
        Me.Panel31 = New System.Windows.Forms.Panel()
        Me.T3Bulge = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.T3Arc = New System.Windows.Forms.RadioButton()
        Me.T3Flat = New System.Windows.Forms.RadioButton()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.T3Ring = New System.Windows.Forms.RadioButton()
        Me.T3Guide = New System.Windows.Forms.RadioButton()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Panel34 = New System.Windows.Forms.Panel()
        Me.T4MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.T4MaxLength = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel35 = New System.Windows.Forms.Panel()
        Me.T4P2P = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.T4W2P = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Panel36 = New System.Windows.Forms.Panel()
        Me.WWmu4 = New System.Windows.Forms.Label()
        Me.T4W2W = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.T4WW = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Panel37 = New System.Windows.Forms.Panel()
        Me.T4Height = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.T4Width = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.T4RoundCap = New System.Windows.Forms.RadioButton()
        Me.T4FlatCap = New System.Windows.Forms.RadioButton()
        Me.Panel39 = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.T4Angle = New System.Windows.Forms.RadioButton()
        Me.T4Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel40 = New System.Windows.Forms.Panel()
        Me.T4Distance = New System.Windows.Forms.TextBox()
        Me.T4Enabled = New System.Windows.Forms.CheckBox()
        Me.Panel41 = New System.Windows.Forms.Panel()
        Me.T4Signal = New System.Windows.Forms.RadioButton()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.T4Ground = New System.Windows.Forms.RadioButton()
        Me.T4Power = New System.Windows.Forms.RadioButton()
        Me.Panel42 = New System.Windows.Forms.Panel()
        Me.T4Bulge = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.T4Arc = New System.Windows.Forms.RadioButton()
        Me.T4Flat = New System.Windows.Forms.RadioButton()
        Me.Panel43 = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.T4Ring = New System.Windows.Forms.RadioButton()
        Me.T4Guide = New System.Windows.Forms.RadioButton()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Apply_Button = New System.Windows.Forms.Button()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.WWMils2Microns = New System.Windows.Forms.Button()
        Me.TierTabs.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Tier1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel31.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.SuspendLayout()
        '
        'TierTabs
        '
        Me.TierTabs.ContextMenuStrip = Me.Nul
        Me.TierTabs.Controls.Add(Me.TabPage1)
        Me.TierTabs.Controls.Add(Me.TabPage2)
        Me.TierTabs.Controls.Add(Me.TabPage3)
        Me.TierTabs.Controls.Add(Me.TabPage4)
        Me.TierTabs.Location = New System.Drawing.Point(4, 3)
        Me.TierTabs.Name = "TierTabs"
        Me.TierTabs.SelectedIndex = 0
        Me.TierTabs.Size = New System.Drawing.Size(338, 347)
        Me.TierTabs.TabIndex = 100
        Me.TierTabs.TabStop = False
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(330, 321)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tier1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Panel10)
        Me.Panel1.Controls.Add(Me.Tier1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 322)
        Me.Panel1.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel7)
        Me.GroupBox2.Controls.Add(Me.Panel8)
        Me.GroupBox2.Controls.Add(Me.Panel9)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(318, 100)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DRC "
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.T1MaxAngle)
        Me.Panel7.Controls.Add(Me.Label8)
        Me.Panel7.Controls.Add(Me.T1MaxLength)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Location = New System.Drawing.Point(5, 70)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(308, 24)
        Me.Panel7.TabIndex = 11
        '
        'T1MaxAngle
        '
        Me.T1MaxAngle.ContextMenuStrip = Me.Nul
        Me.T1MaxAngle.Location = New System.Drawing.Point(233, 3)
        Me.T1MaxAngle.Name = "T1MaxAngle"
        Me.T1MaxAngle.Size = New System.Drawing.Size(70, 20)
        Me.T1MaxAngle.TabIndex = 21
        Me.T1MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(153, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(66, 13)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "Max Angle ="
        '
        'T1MaxLength
        '
        Me.T1MaxLength.ContextMenuStrip = Me.Nul
        Me.T1MaxLength.Location = New System.Drawing.Point(78, 3)
        Me.T1MaxLength.Name = "T1MaxLength"
        Me.T1MaxLength.Size = New System.Drawing.Size(69, 20)
        Me.T1MaxLength.TabIndex = 20
        Me.T1MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 13)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Max Length ="
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.T1P2P)
        Me.Panel8.Controls.Add(Me.Label10)
        Me.Panel8.Controls.Add(Me.T1W2P)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Location = New System.Drawing.Point(5, 43)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(308, 24)
        Me.Panel8.TabIndex = 10
        '
        'T1P2P
        '
        Me.T1P2P.ContextMenuStrip = Me.Nul
        Me.T1P2P.Location = New System.Drawing.Point(233, 3)
        Me.T1P2P.Name = "T1P2P"
        Me.T1P2P.Size = New System.Drawing.Size(70, 20)
        Me.T1P2P.TabIndex = 19
        Me.T1P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(153, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Pad toPad ="
        '
        'T1W2P
        '
        Me.T1W2P.ContextMenuStrip = Me.Nul
        Me.T1W2P.Location = New System.Drawing.Point(78, 3)
        Me.T1W2P.Name = "T1W2P"
        Me.T1W2P.Size = New System.Drawing.Size(69, 20)
        Me.T1W2P.TabIndex = 18
        Me.T1W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(3, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "Wire to Pad ="
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.WWmu1)
        Me.Panel9.Controls.Add(Me.T1W2W)
        Me.Panel9.Controls.Add(Me.Label12)
        Me.Panel9.Controls.Add(Me.T1WW)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Location = New System.Drawing.Point(5, 16)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(308, 24)
        Me.Panel9.TabIndex = 9
        '
        'WWmu1
        '
        Me.WWmu1.AutoSize = True
        Me.WWmu1.Location = New System.Drawing.Point(136, 6)
        Me.WWmu1.Name = "WWmu1"
        Me.WWmu1.Size = New System.Drawing.Size(13, 13)
        Me.WWmu1.TabIndex = 101
        Me.WWmu1.Text = "u"
        '
        'T1W2W
        '
        Me.T1W2W.ContextMenuStrip = Me.Nul
        Me.T1W2W.Location = New System.Drawing.Point(233, 3)
        Me.T1W2W.Name = "T1W2W"
        Me.T1W2W.Size = New System.Drawing.Size(70, 20)
        Me.T1W2W.TabIndex = 17
        Me.T1W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(153, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "Wire to Wire ="
        '
        'T1WW
        '
        Me.T1WW.ContextMenuStrip = Me.Nul
        Me.T1WW.Location = New System.Drawing.Point(78, 3)
        Me.T1WW.Name = "T1WW"
        Me.T1WW.Size = New System.Drawing.Size(52, 20)
        Me.T1WW.TabIndex = 16
        Me.T1WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(3, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Wire Width ="
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Panel6)
        Me.GroupBox1.Controls.Add(Me.Panel5)
        Me.GroupBox1.Controls.Add(Me.Panel4)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(318, 100)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pad "
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.T1Height)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.T1Width)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Location = New System.Drawing.Point(5, 70)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(308, 24)
        Me.Panel6.TabIndex = 11
        '
        'T1Height
        '
        Me.T1Height.ContextMenuStrip = Me.Nul
        Me.T1Height.Location = New System.Drawing.Point(216, 3)
        Me.T1Height.Name = "T1Height"
        Me.T1Height.Size = New System.Drawing.Size(87, 20)
        Me.T1Height.TabIndex = 15
        Me.T1Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(153, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Height ="
        '
        'T1Width
        '
        Me.T1Width.ContextMenuStrip = Me.Nul
        Me.T1Width.Location = New System.Drawing.Point(60, 3)
        Me.T1Width.Name = "T1Width"
        Me.T1Width.Size = New System.Drawing.Size(87, 20)
        Me.T1Width.TabIndex = 14
        Me.T1Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Width ="
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Controls.Add(Me.T1RoundCap)
        Me.Panel5.Controls.Add(Me.T1FlatCap)
        Me.Panel5.Location = New System.Drawing.Point(6, 43)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(308, 24)
        Me.Panel5.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "End Cap"
        '
        'T1RoundCap
        '
        Me.T1RoundCap.AutoSize = True
        Me.T1RoundCap.Location = New System.Drawing.Point(127, 4)
        Me.T1RoundCap.Name = "T1RoundCap"
        Me.T1RoundCap.Size = New System.Drawing.Size(57, 17)
        Me.T1RoundCap.TabIndex = 13
        Me.T1RoundCap.TabStop = True
        Me.T1RoundCap.Text = "Round"
        Me.T1RoundCap.UseVisualStyleBackColor = True
        '
        'T1FlatCap
        '
        Me.T1FlatCap.AutoSize = True
        Me.T1FlatCap.Location = New System.Drawing.Point(68, 4)
        Me.T1FlatCap.Name = "T1FlatCap"
        Me.T1FlatCap.Size = New System.Drawing.Size(42, 17)
        Me.T1FlatCap.TabIndex = 12
        Me.T1FlatCap.TabStop = True
        Me.T1FlatCap.Text = "Flat"
        Me.T1FlatCap.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Controls.Add(Me.T1Angle)
        Me.Panel4.Controls.Add(Me.T1Ortho)
        Me.Panel4.Location = New System.Drawing.Point(5, 16)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(308, 24)
        Me.Panel4.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Orientation"
        '
        'T1Angle
        '
        Me.T1Angle.AutoSize = True
        Me.T1Angle.Location = New System.Drawing.Point(127, 4)
        Me.T1Angle.Name = "T1Angle"
        Me.T1Angle.Size = New System.Drawing.Size(52, 17)
        Me.T1Angle.TabIndex = 11
        Me.T1Angle.TabStop = True
        Me.T1Angle.Text = "Angle"
        Me.T1Angle.UseVisualStyleBackColor = True
        '
        'T1Ortho
        '
        Me.T1Ortho.AutoSize = True
        Me.T1Ortho.Location = New System.Drawing.Point(68, 4)
        Me.T1Ortho.Name = "T1Ortho"
        Me.T1Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T1Ortho.TabIndex = 10
        Me.T1Ortho.TabStop = True
        Me.T1Ortho.Text = "Ortho"
        Me.T1Ortho.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.T1Distance)
        Me.Panel3.Controls.Add(Me.T1Enabled)
        Me.Panel3.Location = New System.Drawing.Point(6, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(314, 24)
        Me.Panel3.TabIndex = 16
        '
        'T1Distance
        '
        Me.T1Distance.ContextMenuStrip = Me.Nul
        Me.T1Distance.Location = New System.Drawing.Point(221, 3)
        Me.T1Distance.Name = "T1Distance"
        Me.T1Distance.Size = New System.Drawing.Size(87, 20)
        Me.T1Distance.TabIndex = 1
        Me.T1Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T1Enabled
        '
        Me.T1Enabled.AutoSize = True
        Me.T1Enabled.Location = New System.Drawing.Point(7, 4)
        Me.T1Enabled.Name = "T1Enabled"
        Me.T1Enabled.Size = New System.Drawing.Size(189, 17)
        Me.T1Enabled.TabIndex = 0
        Me.T1Enabled.Text = "Active - Distance from Die Edge = "
        Me.T1Enabled.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.T1Signal)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.T1Ground)
        Me.Panel2.Controls.Add(Me.T1Power)
        Me.Panel2.Location = New System.Drawing.Point(6, 87)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(313, 24)
        Me.Panel2.TabIndex = 15
        '
        'T1Signal
        '
        Me.T1Signal.AutoSize = True
        Me.T1Signal.Location = New System.Drawing.Point(193, 3)
        Me.T1Signal.Name = "T1Signal"
        Me.T1Signal.Size = New System.Drawing.Size(54, 17)
        Me.T1Signal.TabIndex = 9
        Me.T1Signal.TabStop = True
        Me.T1Signal.Text = "Signal"
        Me.T1Signal.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Type"
        '
        'T1Ground
        '
        Me.T1Ground.AutoSize = True
        Me.T1Ground.Location = New System.Drawing.Point(127, 4)
        Me.T1Ground.Name = "T1Ground"
        Me.T1Ground.Size = New System.Drawing.Size(60, 17)
        Me.T1Ground.TabIndex = 8
        Me.T1Ground.TabStop = True
        Me.T1Ground.Text = "Ground"
        Me.T1Ground.UseVisualStyleBackColor = True
        '
        'T1Power
        '
        Me.T1Power.AutoSize = True
        Me.T1Power.Location = New System.Drawing.Point(68, 4)
        Me.T1Power.Name = "T1Power"
        Me.T1Power.Size = New System.Drawing.Size(55, 17)
        Me.T1Power.TabIndex = 7
        Me.T1Power.TabStop = True
        Me.T1Power.Text = "Power"
        Me.T1Power.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.T1Bulge)
        Me.Panel10.Controls.Add(Me.Label2)
        Me.Panel10.Controls.Add(Me.T1Arc)
        Me.Panel10.Controls.Add(Me.T1Flat)
        Me.Panel10.Location = New System.Drawing.Point(6, 60)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(314, 24)
        Me.Panel10.TabIndex = 14
        '
        'T1Bulge
        '
        Me.T1Bulge.ContextMenuStrip = Me.Nul
        Me.T1Bulge.Location = New System.Drawing.Point(221, 3)
        Me.T1Bulge.Name = "T1Bulge"
        Me.T1Bulge.Size = New System.Drawing.Size(87, 20)
        Me.T1Bulge.TabIndex = 6
        Me.T1Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Shape"
        '
        'T1Arc
        '
        Me.T1Arc.AutoSize = True
        Me.T1Arc.Location = New System.Drawing.Point(127, 4)
        Me.T1Arc.Name = "T1Arc"
        Me.T1Arc.Size = New System.Drawing.Size(86, 17)
        Me.T1Arc.TabIndex = 5
        Me.T1Arc.TabStop = True
        Me.T1Arc.Text = "Arc - Bulge ="
        Me.T1Arc.UseVisualStyleBackColor = True
        '
        'T1Flat
        '
        Me.T1Flat.AutoSize = True
        Me.T1Flat.Location = New System.Drawing.Point(68, 4)
        Me.T1Flat.Name = "T1Flat"
        Me.T1Flat.Size = New System.Drawing.Size(42, 17)
        Me.T1Flat.TabIndex = 4
        Me.T1Flat.TabStop = True
        Me.T1Flat.Text = "Flat"
        Me.T1Flat.UseVisualStyleBackColor = True
        '
        'Tier1
        '
        Me.Tier1.Controls.Add(Me.Label1)
        Me.Tier1.Controls.Add(Me.T1Ring)
        Me.Tier1.Controls.Add(Me.T1Guide)
        Me.Tier1.Location = New System.Drawing.Point(6, 33)
        Me.Tier1.Name = "Tier1"
        Me.Tier1.Size = New System.Drawing.Size(313, 24)
        Me.Tier1.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Style"
        '
        'T1Ring
        '
        Me.T1Ring.AutoSize = True
        Me.T1Ring.Location = New System.Drawing.Point(127, 4)
        Me.T1Ring.Name = "T1Ring"
        Me.T1Ring.Size = New System.Drawing.Size(47, 17)
        Me.T1Ring.TabIndex = 3
        Me.T1Ring.TabStop = True
        Me.T1Ring.Text = "Ring"
        Me.T1Ring.UseVisualStyleBackColor = True
        '
        'T1Guide
        '
        Me.T1Guide.AutoSize = True
        Me.T1Guide.Location = New System.Drawing.Point(68, 4)
        Me.T1Guide.Name = "T1Guide"
        Me.T1Guide.Size = New System.Drawing.Size(53, 17)
        Me.T1Guide.TabIndex = 2
        Me.T1Guide.TabStop = True
        Me.T1Guide.Text = "Guide"
        Me.T1Guide.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel11)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(330, 321)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tier2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.GroupBox3)
        Me.Panel11.Controls.Add(Me.GroupBox4)
        Me.Panel11.Controls.Add(Me.Panel18)
        Me.Panel11.Controls.Add(Me.Panel19)
        Me.Panel11.Controls.Add(Me.Panel20)
        Me.Panel11.Controls.Add(Me.Panel21)
        Me.Panel11.Location = New System.Drawing.Point(0, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(333, 322)
        Me.Panel11.TabIndex = 1
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Panel12)
        Me.GroupBox3.Controls.Add(Me.Panel13)
        Me.GroupBox3.Controls.Add(Me.Panel14)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox3.TabIndex = 100
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "DRC "
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.T2MaxAngle)
        Me.Panel12.Controls.Add(Me.Label14)
        Me.Panel12.Controls.Add(Me.T2MaxLength)
        Me.Panel12.Controls.Add(Me.Label15)
        Me.Panel12.Location = New System.Drawing.Point(5, 70)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(308, 24)
        Me.Panel12.TabIndex = 11
        '
        'T2MaxAngle
        '
        Me.T2MaxAngle.ContextMenuStrip = Me.Nul
        Me.T2MaxAngle.Location = New System.Drawing.Point(233, 3)
        Me.T2MaxAngle.Name = "T2MaxAngle"
        Me.T2MaxAngle.Size = New System.Drawing.Size(70, 20)
        Me.T2MaxAngle.TabIndex = 43
        Me.T2MaxAngle.Text = "t"
        Me.T2MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(153, 6)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 13)
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "Max Angle ="
        '
        'T2MaxLength
        '
        Me.T2MaxLength.ContextMenuStrip = Me.Nul
        Me.T2MaxLength.Location = New System.Drawing.Point(78, 3)
        Me.T2MaxLength.Name = "T2MaxLength"
        Me.T2MaxLength.Size = New System.Drawing.Size(69, 20)
        Me.T2MaxLength.TabIndex = 42
        Me.T2MaxLength.Text = "t"
        Me.T2MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(3, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 13)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "Max Length ="
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.T2P2P)
        Me.Panel13.Controls.Add(Me.Label16)
        Me.Panel13.Controls.Add(Me.T2W2P)
        Me.Panel13.Controls.Add(Me.Label17)
        Me.Panel13.Location = New System.Drawing.Point(5, 43)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(308, 24)
        Me.Panel13.TabIndex = 10
        '
        'T2P2P
        '
        Me.T2P2P.ContextMenuStrip = Me.Nul
        Me.T2P2P.Location = New System.Drawing.Point(233, 3)
        Me.T2P2P.Name = "T2P2P"
        Me.T2P2P.Size = New System.Drawing.Size(70, 20)
        Me.T2P2P.TabIndex = 41
        Me.T2P2P.Text = "t"
        Me.T2P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(153, 6)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(66, 13)
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "Pad toPad ="
        '
        'T2W2P
        '
        Me.T2W2P.ContextMenuStrip = Me.Nul
        Me.T2W2P.Location = New System.Drawing.Point(78, 3)
        Me.T2W2P.Name = "T2W2P"
        Me.T2W2P.Size = New System.Drawing.Size(69, 20)
        Me.T2W2P.TabIndex = 40
        Me.T2W2P.Text = "t"
        Me.T2W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(3, 6)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 13)
        Me.Label17.TabIndex = 100
        Me.Label17.Text = "Wire to Pad ="
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.WWmu2)
        Me.Panel14.Controls.Add(Me.T2W2W)
        Me.Panel14.Controls.Add(Me.Label18)
        Me.Panel14.Controls.Add(Me.T2WW)
        Me.Panel14.Controls.Add(Me.Label19)
        Me.Panel14.Location = New System.Drawing.Point(5, 16)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(308, 24)
        Me.Panel14.TabIndex = 9
        '
        'WWmu2
        '
        Me.WWmu2.AutoSize = True
        Me.WWmu2.Location = New System.Drawing.Point(136, 6)
        Me.WWmu2.Name = "WWmu2"
        Me.WWmu2.Size = New System.Drawing.Size(13, 13)
        Me.WWmu2.TabIndex = 102
        Me.WWmu2.Text = "u"
        '
        'T2W2W
        '
        Me.T2W2W.ContextMenuStrip = Me.Nul
        Me.T2W2W.Location = New System.Drawing.Point(233, 3)
        Me.T2W2W.Name = "T2W2W"
        Me.T2W2W.Size = New System.Drawing.Size(70, 20)
        Me.T2W2W.TabIndex = 39
        Me.T2W2W.Text = "t"
        Me.T2W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(153, 6)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 13)
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "Wire to Wire ="
        '
        'T2WW
        '
        Me.T2WW.ContextMenuStrip = Me.Nul
        Me.T2WW.Location = New System.Drawing.Point(78, 3)
        Me.T2WW.Name = "T2WW"
        Me.T2WW.Size = New System.Drawing.Size(52, 20)
        Me.T2WW.TabIndex = 38
        Me.T2WW.Text = "t"
        Me.T2WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 13)
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "Wire Width ="
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Panel15)
        Me.GroupBox4.Controls.Add(Me.Panel16)
        Me.GroupBox4.Controls.Add(Me.Panel17)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox4.TabIndex = 100
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Pad "
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.T2Height)
        Me.Panel15.Controls.Add(Me.Label20)
        Me.Panel15.Controls.Add(Me.T2Width)
        Me.Panel15.Controls.Add(Me.Label21)
        Me.Panel15.Location = New System.Drawing.Point(5, 70)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(308, 24)
        Me.Panel15.TabIndex = 11
        '
        'T2Height
        '
        Me.T2Height.ContextMenuStrip = Me.Nul
        Me.T2Height.Location = New System.Drawing.Point(216, 3)
        Me.T2Height.Name = "T2Height"
        Me.T2Height.Size = New System.Drawing.Size(87, 20)
        Me.T2Height.TabIndex = 37
        Me.T2Height.Text = "t"
        Me.T2Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(153, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 100
        Me.Label20.Text = "Height ="
        '
        'T2Width
        '
        Me.T2Width.ContextMenuStrip = Me.Nul
        Me.T2Width.Location = New System.Drawing.Point(60, 3)
        Me.T2Width.Name = "T2Width"
        Me.T2Width.Size = New System.Drawing.Size(87, 20)
        Me.T2Width.TabIndex = 36
        Me.T2Width.Text = "t"
        Me.T2Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(3, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(44, 13)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "Width ="
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.Label22)
        Me.Panel16.Controls.Add(Me.T2RoundCap)
        Me.Panel16.Controls.Add(Me.T2FlatCap)
        Me.Panel16.Location = New System.Drawing.Point(6, 43)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(308, 24)
        Me.Panel16.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(3, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 13)
        Me.Label22.TabIndex = 100
        Me.Label22.Text = "End Cap"
        '
        'T2RoundCap
        '
        Me.T2RoundCap.AutoSize = True
        Me.T2RoundCap.Location = New System.Drawing.Point(127, 4)
        Me.T2RoundCap.Name = "T2RoundCap"
        Me.T2RoundCap.Size = New System.Drawing.Size(57, 17)
        Me.T2RoundCap.TabIndex = 35
        Me.T2RoundCap.TabStop = True
        Me.T2RoundCap.Text = "Round"
        Me.T2RoundCap.UseVisualStyleBackColor = True
        '
        'T2FlatCap
        '
        Me.T2FlatCap.AutoSize = True
        Me.T2FlatCap.Location = New System.Drawing.Point(68, 4)
        Me.T2FlatCap.Name = "T2FlatCap"
        Me.T2FlatCap.Size = New System.Drawing.Size(42, 17)
        Me.T2FlatCap.TabIndex = 34
        Me.T2FlatCap.TabStop = True
        Me.T2FlatCap.Text = "Flat"
        Me.T2FlatCap.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.Label23)
        Me.Panel17.Controls.Add(Me.T2Angle)
        Me.Panel17.Controls.Add(Me.T2Ortho)
        Me.Panel17.Location = New System.Drawing.Point(5, 16)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(308, 24)
        Me.Panel17.TabIndex = 9
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 13)
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "Orientation"
        '
        'T2Angle
        '
        Me.T2Angle.AutoSize = True
        Me.T2Angle.Location = New System.Drawing.Point(127, 4)
        Me.T2Angle.Name = "T2Angle"
        Me.T2Angle.Size = New System.Drawing.Size(52, 17)
        Me.T2Angle.TabIndex = 33
        Me.T2Angle.TabStop = True
        Me.T2Angle.Text = "Angle"
        Me.T2Angle.UseVisualStyleBackColor = True
        '
        'T2Ortho
        '
        Me.T2Ortho.AutoSize = True
        Me.T2Ortho.Location = New System.Drawing.Point(68, 4)
        Me.T2Ortho.Name = "T2Ortho"
        Me.T2Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T2Ortho.TabIndex = 32
        Me.T2Ortho.TabStop = True
        Me.T2Ortho.Text = "Ortho"
        Me.T2Ortho.UseVisualStyleBackColor = True
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.T2Distance)
        Me.Panel18.Controls.Add(Me.T2Enabled)
        Me.Panel18.Location = New System.Drawing.Point(6, 6)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(314, 24)
        Me.Panel18.TabIndex = 16
        '
        'T2Distance
        '
        Me.T2Distance.ContextMenuStrip = Me.Nul
        Me.T2Distance.Location = New System.Drawing.Point(221, 3)
        Me.T2Distance.Name = "T2Distance"
        Me.T2Distance.Size = New System.Drawing.Size(87, 20)
        Me.T2Distance.TabIndex = 23
        Me.T2Distance.Text = "t"
        Me.T2Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T2Enabled
        '
        Me.T2Enabled.AutoSize = True
        Me.T2Enabled.Location = New System.Drawing.Point(7, 4)
        Me.T2Enabled.Name = "T2Enabled"
        Me.T2Enabled.Size = New System.Drawing.Size(189, 17)
        Me.T2Enabled.TabIndex = 22
        Me.T2Enabled.Text = "Active - Distance from Die Edge = "
        Me.T2Enabled.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.T2Signal)
        Me.Panel19.Controls.Add(Me.Label24)
        Me.Panel19.Controls.Add(Me.T2Ground)
        Me.Panel19.Controls.Add(Me.T2Power)
        Me.Panel19.Location = New System.Drawing.Point(6, 87)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(313, 24)
        Me.Panel19.TabIndex = 15
        '
        'T2Signal
        '
        Me.T2Signal.AutoSize = True
        Me.T2Signal.Location = New System.Drawing.Point(193, 3)
        Me.T2Signal.Name = "T2Signal"
        Me.T2Signal.Size = New System.Drawing.Size(54, 17)
        Me.T2Signal.TabIndex = 31
        Me.T2Signal.TabStop = True
        Me.T2Signal.Text = "Signal"
        Me.T2Signal.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 6)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(31, 13)
        Me.Label24.TabIndex = 100
        Me.Label24.Text = "Type"
        '
        'T2Ground
        '
        Me.T2Ground.AutoSize = True
        Me.T2Ground.Location = New System.Drawing.Point(127, 4)
        Me.T2Ground.Name = "T2Ground"
        Me.T2Ground.Size = New System.Drawing.Size(60, 17)
        Me.T2Ground.TabIndex = 30
        Me.T2Ground.TabStop = True
        Me.T2Ground.Text = "Ground"
        Me.T2Ground.UseVisualStyleBackColor = True
        '
        'T2Power
        '
        Me.T2Power.AutoSize = True
        Me.T2Power.Location = New System.Drawing.Point(68, 4)
        Me.T2Power.Name = "T2Power"
        Me.T2Power.Size = New System.Drawing.Size(55, 17)
        Me.T2Power.TabIndex = 29
        Me.T2Power.TabStop = True
        Me.T2Power.Text = "Power"
        Me.T2Power.UseVisualStyleBackColor = True
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.T2Bulge)
        Me.Panel20.Controls.Add(Me.Label25)
        Me.Panel20.Controls.Add(Me.T2Arc)
        Me.Panel20.Controls.Add(Me.T2Flat)
        Me.Panel20.Location = New System.Drawing.Point(6, 60)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(314, 24)
        Me.Panel20.TabIndex = 14
        '
        'T2Bulge
        '
        Me.T2Bulge.ContextMenuStrip = Me.Nul
        Me.T2Bulge.Location = New System.Drawing.Point(221, 3)
        Me.T2Bulge.Name = "T2Bulge"
        Me.T2Bulge.Size = New System.Drawing.Size(87, 20)
        Me.T2Bulge.TabIndex = 28
        Me.T2Bulge.Text = "t"
        Me.T2Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 6)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 13)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "Shape"
        '
        'T2Arc
        '
        Me.T2Arc.AutoSize = True
        Me.T2Arc.Location = New System.Drawing.Point(127, 4)
        Me.T2Arc.Name = "T2Arc"
        Me.T2Arc.Size = New System.Drawing.Size(86, 17)
        Me.T2Arc.TabIndex = 27
        Me.T2Arc.TabStop = True
        Me.T2Arc.Text = "Arc - Bulge ="
        Me.T2Arc.UseVisualStyleBackColor = True
        '
        'T2Flat
        '
        Me.T2Flat.AutoSize = True
        Me.T2Flat.Location = New System.Drawing.Point(68, 4)
        Me.T2Flat.Name = "T2Flat"
        Me.T2Flat.Size = New System.Drawing.Size(42, 17)
        Me.T2Flat.TabIndex = 26
        Me.T2Flat.TabStop = True
        Me.T2Flat.Text = "Flat"
        Me.T2Flat.UseVisualStyleBackColor = True
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.Label26)
        Me.Panel21.Controls.Add(Me.T2Ring)
        Me.Panel21.Controls.Add(Me.T2Guide)
        Me.Panel21.Location = New System.Drawing.Point(6, 33)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(313, 24)
        Me.Panel21.TabIndex = 13
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(3, 6)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(30, 13)
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "Style"
        '
        'T2Ring
        '
        Me.T2Ring.AutoSize = True
        Me.T2Ring.Location = New System.Drawing.Point(127, 4)
        Me.T2Ring.Name = "T2Ring"
        Me.T2Ring.Size = New System.Drawing.Size(47, 17)
        Me.T2Ring.TabIndex = 25
        Me.T2Ring.TabStop = True
        Me.T2Ring.Text = "Ring"
        Me.T2Ring.UseVisualStyleBackColor = True
        '
        'T2Guide
        '
        Me.T2Guide.AutoSize = True
        Me.T2Guide.Location = New System.Drawing.Point(68, 4)
        Me.T2Guide.Name = "T2Guide"
        Me.T2Guide.Size = New System.Drawing.Size(53, 17)
        Me.T2Guide.TabIndex = 24
        Me.T2Guide.TabStop = True
        Me.T2Guide.Text = "Guide"
        Me.T2Guide.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Panel22)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(330, 321)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Tier3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.GroupBox5)
        Me.Panel22.Controls.Add(Me.GroupBox6)
        Me.Panel22.Controls.Add(Me.Panel29)
        Me.Panel22.Controls.Add(Me.Panel30)
        Me.Panel22.Controls.Add(Me.Panel31)
        Me.Panel22.Controls.Add(Me.Panel32)
        Me.Panel22.Location = New System.Drawing.Point(0, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(333, 322)
        Me.Panel22.TabIndex = 1
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Panel23)
        Me.GroupBox5.Controls.Add(Me.Panel24)
        Me.GroupBox5.Controls.Add(Me.Panel25)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox5.TabIndex = 100
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "DRC "
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.T3MaxAngle)
        Me.Panel23.Controls.Add(Me.Label27)
        Me.Panel23.Controls.Add(Me.T3MaxLength)
        Me.Panel23.Controls.Add(Me.Label28)
        Me.Panel23.Location = New System.Drawing.Point(5, 70)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(308, 24)
        Me.Panel23.TabIndex = 11
        '
        'T3MaxAngle
        '
        Me.T3MaxAngle.ContextMenuStrip = Me.Nul
        Me.T3MaxAngle.Location = New System.Drawing.Point(233, 3)
        Me.T3MaxAngle.Name = "T3MaxAngle"
        Me.T3MaxAngle.Size = New System.Drawing.Size(70, 20)
        Me.T3MaxAngle.TabIndex = 65
        Me.T3MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(153, 6)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(66, 13)
        Me.Label27.TabIndex = 100
        Me.Label27.Text = "Max Angle ="
        '
        'T3MaxLength
        '
        Me.T3MaxLength.ContextMenuStrip = Me.Nul
        Me.T3MaxLength.Location = New System.Drawing.Point(78, 3)
        Me.T3MaxLength.Name = "T3MaxLength"
        Me.T3MaxLength.Size = New System.Drawing.Size(69, 20)
        Me.T3MaxLength.TabIndex = 64
        Me.T3MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 6)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(72, 13)
        Me.Label28.TabIndex = 100
        Me.Label28.Text = "Max Length ="
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.T3P2P)
        Me.Panel24.Controls.Add(Me.Label29)
        Me.Panel24.Controls.Add(Me.T3W2P)
        Me.Panel24.Controls.Add(Me.Label30)
        Me.Panel24.Location = New System.Drawing.Point(5, 43)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(308, 24)
        Me.Panel24.TabIndex = 10
        '
        'T3P2P
        '
        Me.T3P2P.ContextMenuStrip = Me.Nul
        Me.T3P2P.Location = New System.Drawing.Point(233, 3)
        Me.T3P2P.Name = "T3P2P"
        Me.T3P2P.Size = New System.Drawing.Size(70, 20)
        Me.T3P2P.TabIndex = 63
        Me.T3P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(153, 6)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 13)
        Me.Label29.TabIndex = 100
        Me.Label29.Text = "Pad toPad ="
        '
        'T3W2P
        '
        Me.T3W2P.ContextMenuStrip = Me.Nul
        Me.T3W2P.Location = New System.Drawing.Point(78, 3)
        Me.T3W2P.Name = "T3W2P"
        Me.T3W2P.Size = New System.Drawing.Size(69, 20)
        Me.T3W2P.TabIndex = 62
        Me.T3W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 6)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(72, 13)
        Me.Label30.TabIndex = 100
        Me.Label30.Text = "Wire to Pad ="
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.WWmu3)
        Me.Panel25.Controls.Add(Me.T3W2W)
        Me.Panel25.Controls.Add(Me.Label31)
        Me.Panel25.Controls.Add(Me.T3WW)
        Me.Panel25.Controls.Add(Me.Label32)
        Me.Panel25.Location = New System.Drawing.Point(5, 16)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(308, 24)
        Me.Panel25.TabIndex = 9
        '
        'WWmu3
        '
        Me.WWmu3.AutoSize = True
        Me.WWmu3.Location = New System.Drawing.Point(136, 6)
        Me.WWmu3.Name = "WWmu3"
        Me.WWmu3.Size = New System.Drawing.Size(13, 13)
        Me.WWmu3.TabIndex = 102
        Me.WWmu3.Text = "u"
        '
        'T3W2W
        '
        Me.T3W2W.ContextMenuStrip = Me.Nul
        Me.T3W2W.Location = New System.Drawing.Point(233, 3)
        Me.T3W2W.Name = "T3W2W"
        Me.T3W2W.Size = New System.Drawing.Size(70, 20)
        Me.T3W2W.TabIndex = 61
        Me.T3W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(153, 6)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 13)
        Me.Label31.TabIndex = 100
        Me.Label31.Text = "Wire to Wire ="
        '
        'T3WW
        '
        Me.T3WW.ContextMenuStrip = Me.Nul
        Me.T3WW.Location = New System.Drawing.Point(78, 3)
        Me.T3WW.Name = "T3WW"
        Me.T3WW.Size = New System.Drawing.Size(52, 20)
        Me.T3WW.TabIndex = 60
        Me.T3WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(3, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(69, 13)
        Me.Label32.TabIndex = 100
        Me.Label32.Text = "Wire Width ="
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Panel26)
        Me.GroupBox6.Controls.Add(Me.Panel27)
        Me.GroupBox6.Controls.Add(Me.Panel28)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox6.TabIndex = 100
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Pad "
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.T3Height)
        Me.Panel26.Controls.Add(Me.Label33)
        Me.Panel26.Controls.Add(Me.T3Width)
        Me.Panel26.Controls.Add(Me.Label34)
        Me.Panel26.Location = New System.Drawing.Point(5, 70)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(308, 24)
        Me.Panel26.TabIndex = 11
        '
        'T3Height
        '
        Me.T3Height.ContextMenuStrip = Me.Nul
        Me.T3Height.Location = New System.Drawing.Point(216, 3)
        Me.T3Height.Name = "T3Height"
        Me.T3Height.Size = New System.Drawing.Size(87, 20)
        Me.T3Height.TabIndex = 59
        Me.T3Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(153, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(47, 13)
        Me.Label33.TabIndex = 100
        Me.Label33.Text = "Height ="
        '
        'T3Width
        '
        Me.T3Width.ContextMenuStrip = Me.Nul
        Me.T3Width.Location = New System.Drawing.Point(60, 3)
        Me.T3Width.Name = "T3Width"
        Me.T3Width.Size = New System.Drawing.Size(87, 20)
        Me.T3Width.TabIndex = 58
        Me.T3Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(3, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(44, 13)
        Me.Label34.TabIndex = 100
        Me.Label34.Text = "Width ="
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.Label35)
        Me.Panel27.Controls.Add(Me.T3RoundCap)
        Me.Panel27.Controls.Add(Me.T3FlatCap)
        Me.Panel27.Location = New System.Drawing.Point(6, 43)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(308, 24)
        Me.Panel27.TabIndex = 10
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(3, 6)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(48, 13)
        Me.Label35.TabIndex = 100
        Me.Label35.Text = "End Cap"
        '
        'T3RoundCap
        '
        Me.T3RoundCap.AutoSize = True
        Me.T3RoundCap.Location = New System.Drawing.Point(127, 4)
        Me.T3RoundCap.Name = "T3RoundCap"
        Me.T3RoundCap.Size = New System.Drawing.Size(57, 17)
        Me.T3RoundCap.TabIndex = 57
        Me.T3RoundCap.TabStop = True
        Me.T3RoundCap.Text = "Round"
        Me.T3RoundCap.UseVisualStyleBackColor = True
        '
        'T3FlatCap
        '
        Me.T3FlatCap.AutoSize = True
        Me.T3FlatCap.Location = New System.Drawing.Point(68, 4)
        Me.T3FlatCap.Name = "T3FlatCap"
        Me.T3FlatCap.Size = New System.Drawing.Size(42, 17)
        Me.T3FlatCap.TabIndex = 56
        Me.T3FlatCap.TabStop = True
        Me.T3FlatCap.Text = "Flat"
        Me.T3FlatCap.UseVisualStyleBackColor = True
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.Label36)
        Me.Panel28.Controls.Add(Me.T3Angle)
        Me.Panel28.Controls.Add(Me.T3Ortho)
        Me.Panel28.Location = New System.Drawing.Point(5, 16)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(308, 24)
        Me.Panel28.TabIndex = 9
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(58, 13)
        Me.Label36.TabIndex = 100
        Me.Label36.Text = "Orientation"
        '
        'T3Angle
        '
        Me.T3Angle.AutoSize = True
        Me.T3Angle.Location = New System.Drawing.Point(127, 4)
        Me.T3Angle.Name = "T3Angle"
        Me.T3Angle.Size = New System.Drawing.Size(52, 17)
        Me.T3Angle.TabIndex = 55
        Me.T3Angle.TabStop = True
        Me.T3Angle.Text = "Angle"
        Me.T3Angle.UseVisualStyleBackColor = True
        '
        'T3Ortho
        '
        Me.T3Ortho.AutoSize = True
        Me.T3Ortho.Location = New System.Drawing.Point(68, 4)
        Me.T3Ortho.Name = "T3Ortho"
        Me.T3Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T3Ortho.TabIndex = 54
        Me.T3Ortho.TabStop = True
        Me.T3Ortho.Text = "Ortho"
        Me.T3Ortho.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.T3Distance)
        Me.Panel29.Controls.Add(Me.T3Enabled)
        Me.Panel29.Location = New System.Drawing.Point(6, 6)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(314, 24)
        Me.Panel29.TabIndex = 16
        '
        'T3Distance
        '
        Me.T3Distance.ContextMenuStrip = Me.Nul
        Me.T3Distance.Location = New System.Drawing.Point(221, 3)
        Me.T3Distance.Name = "T3Distance"
        Me.T3Distance.Size = New System.Drawing.Size(87, 20)
        Me.T3Distance.TabIndex = 45
        Me.T3Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T3Enabled
        '
        Me.T3Enabled.AutoSize = True
        Me.T3Enabled.Location = New System.Drawing.Point(7, 4)
        Me.T3Enabled.Name = "T3Enabled"
        Me.T3Enabled.Size = New System.Drawing.Size(189, 17)
        Me.T3Enabled.TabIndex = 44
        Me.T3Enabled.Text = "Active - Distance from Die Edge = "
        Me.T3Enabled.UseVisualStyleBackColor = True
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.T3Signal)
        Me.Panel30.Controls.Add(Me.Label37)
        Me.Panel30.Controls.Add(Me.T3Ground)
        Me.Panel30.Controls.Add(Me.T3Power)
        Me.Panel30.Location = New System.Drawing.Point(6, 87)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(313, 24)
        Me.Panel30.TabIndex = 15
        '
        'T3Signal
        '
        Me.T3Signal.AutoSize = True
        Me.T3Signal.Location = New System.Drawing.Point(193, 3)
        Me.T3Signal.Name = "T3Signal"
        Me.T3Signal.Size = New System.Drawing.Size(54, 17)
        Me.T3Signal.TabIndex = 53
        Me.T3Signal.TabStop = True
        Me.T3Signal.Text = "Signal"
        Me.T3Signal.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(3, 6)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(31, 13)
        Me.Label37.TabIndex = 100
        Me.Label37.Text = "Type"
        '
        'T3Ground
        '
        Me.T3Ground.AutoSize = True
        Me.T3Ground.Location = New System.Drawing.Point(127, 4)
        Me.T3Ground.Name = "T3Ground"
        Me.T3Ground.Size = New System.Drawing.Size(60, 17)
        Me.T3Ground.TabIndex = 52
        Me.T3Ground.TabStop = True
        Me.T3Ground.Text = "Ground"
        Me.T3Ground.UseVisualStyleBackColor = True
        '
        'T3Power
        '
        Me.T3Power.AutoSize = True
        Me.T3Power.Location = New System.Drawing.Point(68, 4)
        Me.T3Power.Name = "T3Power"
        Me.T3Power.Size = New System.Drawing.Size(55, 17)
        Me.T3Power.TabIndex = 51
        Me.T3Power.TabStop = True
        Me.T3Power.Text = "Power"
        Me.T3Power.UseVisualStyleBackColor = True
        '
        'Panel31
        '
        Me.Panel31.Controls.Add(Me.T3Bulge)
        Me.Panel31.Controls.Add(Me.Label38)
        Me.Panel31.Controls.Add(Me.T3Arc)
        Me.Panel31.Controls.Add(Me.T3Flat)
        Me.Panel31.Location = New System.Drawing.Point(6, 60)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(314, 24)
        Me.Panel31.TabIndex = 14
        '
        'T3Bulge
        '
        Me.T3Bulge.ContextMenuStrip = Me.Nul
        Me.T3Bulge.Location = New System.Drawing.Point(221, 3)
        Me.T3Bulge.Name = "T3Bulge"
        Me.T3Bulge.Size = New System.Drawing.Size(87, 20)
        Me.T3Bulge.TabIndex = 50
        Me.T3Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 6)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(38, 13)
        Me.Label38.TabIndex = 100
        Me.Label38.Text = "Shape"
        '
        'T3Arc
        '
        Me.T3Arc.AutoSize = True
        Me.T3Arc.Location = New System.Drawing.Point(127, 4)
        Me.T3Arc.Name = "T3Arc"
        Me.T3Arc.Size = New System.Drawing.Size(86, 17)
        Me.T3Arc.TabIndex = 49
        Me.T3Arc.TabStop = True
        Me.T3Arc.Text = "Arc - Bulge ="
        Me.T3Arc.UseVisualStyleBackColor = True
        '
        'T3Flat
        '
        Me.T3Flat.AutoSize = True
        Me.T3Flat.Location = New System.Drawing.Point(68, 4)
        Me.T3Flat.Name = "T3Flat"
        Me.T3Flat.Size = New System.Drawing.Size(42, 17)
        Me.T3Flat.TabIndex = 48
        Me.T3Flat.TabStop = True
        Me.T3Flat.Text = "Flat"
        Me.T3Flat.UseVisualStyleBackColor = True
        '
        'Panel32
        '
        Me.Panel32.Controls.Add(Me.Label39)
        Me.Panel32.Controls.Add(Me.T3Ring)
        Me.Panel32.Controls.Add(Me.T3Guide)
        Me.Panel32.Location = New System.Drawing.Point(6, 33)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(313, 24)
        Me.Panel32.TabIndex = 13
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(3, 6)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(30, 13)
        Me.Label39.TabIndex = 100
        Me.Label39.Text = "Style"
        '
        'T3Ring
        '
        Me.T3Ring.AutoSize = True
        Me.T3Ring.Location = New System.Drawing.Point(127, 4)
        Me.T3Ring.Name = "T3Ring"
        Me.T3Ring.Size = New System.Drawing.Size(47, 17)
        Me.T3Ring.TabIndex = 47
        Me.T3Ring.TabStop = True
        Me.T3Ring.Text = "Ring"
        Me.T3Ring.UseVisualStyleBackColor = True
        '
        'T3Guide
        '
        Me.T3Guide.AutoSize = True
        Me.T3Guide.Location = New System.Drawing.Point(68, 4)
        Me.T3Guide.Name = "T3Guide"
        Me.T3Guide.Size = New System.Drawing.Size(53, 17)
        Me.T3Guide.TabIndex = 46
        Me.T3Guide.TabStop = True
        Me.T3Guide.Text = "Guide"
        Me.T3Guide.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Panel33)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(330, 321)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Tier4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Panel33
        '
        Me.Panel33.Controls.Add(Me.GroupBox7)
        Me.Panel33.Controls.Add(Me.GroupBox8)
        Me.Panel33.Controls.Add(Me.Panel40)
        Me.Panel33.Controls.Add(Me.Panel41)
        Me.Panel33.Controls.Add(Me.Panel42)
        Me.Panel33.Controls.Add(Me.Panel43)
        Me.Panel33.Location = New System.Drawing.Point(0, 0)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(333, 322)
        Me.Panel33.TabIndex = 1
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Panel34)
        Me.GroupBox7.Controls.Add(Me.Panel35)
        Me.GroupBox7.Controls.Add(Me.Panel36)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 220)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox7.TabIndex = 100
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "DRC "
        '
        'Panel34
        '
        Me.Panel34.Controls.Add(Me.T4MaxAngle)
        Me.Panel34.Controls.Add(Me.Label40)
        Me.Panel34.Controls.Add(Me.T4MaxLength)
        Me.Panel34.Controls.Add(Me.Label41)
        Me.Panel34.Location = New System.Drawing.Point(5, 70)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(308, 24)
        Me.Panel34.TabIndex = 11
        '
        'T4MaxAngle
        '
        Me.T4MaxAngle.ContextMenuStrip = Me.Nul
        Me.T4MaxAngle.Location = New System.Drawing.Point(233, 3)
        Me.T4MaxAngle.Name = "T4MaxAngle"
        Me.T4MaxAngle.Size = New System.Drawing.Size(70, 20)
        Me.T4MaxAngle.TabIndex = 87
        Me.T4MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(153, 6)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(66, 13)
        Me.Label40.TabIndex = 100
        Me.Label40.Text = "Max Angle ="
        '
        'T4MaxLength
        '
        Me.T4MaxLength.ContextMenuStrip = Me.Nul
        Me.T4MaxLength.Location = New System.Drawing.Point(78, 3)
        Me.T4MaxLength.Name = "T4MaxLength"
        Me.T4MaxLength.Size = New System.Drawing.Size(69, 20)
        Me.T4MaxLength.TabIndex = 86
        Me.T4MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(3, 6)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(72, 13)
        Me.Label41.TabIndex = 100
        Me.Label41.Text = "Max Length ="
        '
        'Panel35
        '
        Me.Panel35.Controls.Add(Me.T4P2P)
        Me.Panel35.Controls.Add(Me.Label42)
        Me.Panel35.Controls.Add(Me.T4W2P)
        Me.Panel35.Controls.Add(Me.Label43)
        Me.Panel35.Location = New System.Drawing.Point(5, 43)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(308, 24)
        Me.Panel35.TabIndex = 10
        '
        'T4P2P
        '
        Me.T4P2P.ContextMenuStrip = Me.Nul
        Me.T4P2P.Location = New System.Drawing.Point(233, 3)
        Me.T4P2P.Name = "T4P2P"
        Me.T4P2P.Size = New System.Drawing.Size(70, 20)
        Me.T4P2P.TabIndex = 85
        Me.T4P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(153, 6)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(66, 13)
        Me.Label42.TabIndex = 100
        Me.Label42.Text = "Pad toPad ="
        '
        'T4W2P
        '
        Me.T4W2P.ContextMenuStrip = Me.Nul
        Me.T4W2P.Location = New System.Drawing.Point(78, 3)
        Me.T4W2P.Name = "T4W2P"
        Me.T4W2P.Size = New System.Drawing.Size(69, 20)
        Me.T4W2P.TabIndex = 84
        Me.T4W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(3, 6)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(72, 13)
        Me.Label43.TabIndex = 100
        Me.Label43.Text = "Wire to Pad ="
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.WWmu4)
        Me.Panel36.Controls.Add(Me.T4W2W)
        Me.Panel36.Controls.Add(Me.Label44)
        Me.Panel36.Controls.Add(Me.T4WW)
        Me.Panel36.Controls.Add(Me.Label45)
        Me.Panel36.Location = New System.Drawing.Point(5, 16)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(308, 24)
        Me.Panel36.TabIndex = 9
        '
        'WWmu4
        '
        Me.WWmu4.AutoSize = True
        Me.WWmu4.Location = New System.Drawing.Point(136, 6)
        Me.WWmu4.Name = "WWmu4"
        Me.WWmu4.Size = New System.Drawing.Size(13, 13)
        Me.WWmu4.TabIndex = 102
        Me.WWmu4.Text = "u"
        '
        'T4W2W
        '
        Me.T4W2W.ContextMenuStrip = Me.Nul
        Me.T4W2W.Location = New System.Drawing.Point(233, 3)
        Me.T4W2W.Name = "T4W2W"
        Me.T4W2W.Size = New System.Drawing.Size(70, 20)
        Me.T4W2W.TabIndex = 83
        Me.T4W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(153, 6)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(75, 13)
        Me.Label44.TabIndex = 100
        Me.Label44.Text = "Wire to Wire ="
        '
        'T4WW
        '
        Me.T4WW.ContextMenuStrip = Me.Nul
        Me.T4WW.Location = New System.Drawing.Point(78, 3)
        Me.T4WW.Name = "T4WW"
        Me.T4WW.Size = New System.Drawing.Size(52, 20)
        Me.T4WW.TabIndex = 82
        Me.T4WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(3, 6)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(69, 13)
        Me.Label45.TabIndex = 100
        Me.Label45.Text = "Wire Width ="
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Panel37)
        Me.GroupBox8.Controls.Add(Me.Panel38)
        Me.GroupBox8.Controls.Add(Me.Panel39)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 115)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(323, 100)
        Me.GroupBox8.TabIndex = 100
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Pad "
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.T4Height)
        Me.Panel37.Controls.Add(Me.Label46)
        Me.Panel37.Controls.Add(Me.T4Width)
        Me.Panel37.Controls.Add(Me.Label47)
        Me.Panel37.Location = New System.Drawing.Point(5, 70)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(308, 24)
        Me.Panel37.TabIndex = 11
        '
        'T4Height
        '
        Me.T4Height.ContextMenuStrip = Me.Nul
        Me.T4Height.Location = New System.Drawing.Point(216, 3)
        Me.T4Height.Name = "T4Height"
        Me.T4Height.Size = New System.Drawing.Size(87, 20)
        Me.T4Height.TabIndex = 81
        Me.T4Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(153, 6)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(47, 13)
        Me.Label46.TabIndex = 100
        Me.Label46.Text = "Height ="
        '
        'T4Width
        '
        Me.T4Width.ContextMenuStrip = Me.Nul
        Me.T4Width.Location = New System.Drawing.Point(60, 3)
        Me.T4Width.Name = "T4Width"
        Me.T4Width.Size = New System.Drawing.Size(87, 20)
        Me.T4Width.TabIndex = 80
        Me.T4Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(3, 6)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(44, 13)
        Me.Label47.TabIndex = 100
        Me.Label47.Text = "Width ="
        '
        'Panel38
        '
        Me.Panel38.Controls.Add(Me.Label48)
        Me.Panel38.Controls.Add(Me.T4RoundCap)
        Me.Panel38.Controls.Add(Me.T4FlatCap)
        Me.Panel38.Location = New System.Drawing.Point(6, 43)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(308, 24)
        Me.Panel38.TabIndex = 10
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(3, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(48, 13)
        Me.Label48.TabIndex = 100
        Me.Label48.Text = "End Cap"
        '
        'T4RoundCap
        '
        Me.T4RoundCap.AutoSize = True
        Me.T4RoundCap.Location = New System.Drawing.Point(127, 4)
        Me.T4RoundCap.Name = "T4RoundCap"
        Me.T4RoundCap.Size = New System.Drawing.Size(57, 17)
        Me.T4RoundCap.TabIndex = 79
        Me.T4RoundCap.TabStop = True
        Me.T4RoundCap.Text = "Round"
        Me.T4RoundCap.UseVisualStyleBackColor = True
        '
        'T4FlatCap
        '
        Me.T4FlatCap.AutoSize = True
        Me.T4FlatCap.Location = New System.Drawing.Point(68, 4)
        Me.T4FlatCap.Name = "T4FlatCap"
        Me.T4FlatCap.Size = New System.Drawing.Size(42, 17)
        Me.T4FlatCap.TabIndex = 78
        Me.T4FlatCap.TabStop = True
        Me.T4FlatCap.Text = "Flat"
        Me.T4FlatCap.UseVisualStyleBackColor = True
        '
        'Panel39
        '
        Me.Panel39.Controls.Add(Me.Label49)
        Me.Panel39.Controls.Add(Me.T4Angle)
        Me.Panel39.Controls.Add(Me.T4Ortho)
        Me.Panel39.Location = New System.Drawing.Point(5, 16)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(308, 24)
        Me.Panel39.TabIndex = 9
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(3, 6)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(58, 13)
        Me.Label49.TabIndex = 100
        Me.Label49.Text = "Orientation"
        '
        'T4Angle
        '
        Me.T4Angle.AutoSize = True
        Me.T4Angle.Location = New System.Drawing.Point(127, 4)
        Me.T4Angle.Name = "T4Angle"
        Me.T4Angle.Size = New System.Drawing.Size(52, 17)
        Me.T4Angle.TabIndex = 77
        Me.T4Angle.TabStop = True
        Me.T4Angle.Text = "Angle"
        Me.T4Angle.UseVisualStyleBackColor = True
        '
        'T4Ortho
        '
        Me.T4Ortho.AutoSize = True
        Me.T4Ortho.Location = New System.Drawing.Point(68, 4)
        Me.T4Ortho.Name = "T4Ortho"
        Me.T4Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T4Ortho.TabIndex = 76
        Me.T4Ortho.TabStop = True
        Me.T4Ortho.Text = "Ortho"
        Me.T4Ortho.UseVisualStyleBackColor = True
        '
        'Panel40
        '
        Me.Panel40.Controls.Add(Me.T4Distance)
        Me.Panel40.Controls.Add(Me.T4Enabled)
        Me.Panel40.Location = New System.Drawing.Point(6, 6)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(314, 24)
        Me.Panel40.TabIndex = 16
        '
        'T4Distance
        '
        Me.T4Distance.ContextMenuStrip = Me.Nul
        Me.T4Distance.Location = New System.Drawing.Point(221, 3)
        Me.T4Distance.Name = "T4Distance"
        Me.T4Distance.Size = New System.Drawing.Size(87, 20)
        Me.T4Distance.TabIndex = 67
        Me.T4Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'T4Enabled
        '
        Me.T4Enabled.AutoSize = True
        Me.T4Enabled.Location = New System.Drawing.Point(7, 4)
        Me.T4Enabled.Name = "T4Enabled"
        Me.T4Enabled.Size = New System.Drawing.Size(189, 17)
        Me.T4Enabled.TabIndex = 66
        Me.T4Enabled.Text = "Active - Distance from Die Edge = "
        Me.T4Enabled.UseVisualStyleBackColor = True
        '
        'Panel41
        '
        Me.Panel41.Controls.Add(Me.T4Signal)
        Me.Panel41.Controls.Add(Me.Label50)
        Me.Panel41.Controls.Add(Me.T4Ground)
        Me.Panel41.Controls.Add(Me.T4Power)
        Me.Panel41.Location = New System.Drawing.Point(6, 87)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(313, 24)
        Me.Panel41.TabIndex = 15
        '
        'T4Signal
        '
        Me.T4Signal.AutoSize = True
        Me.T4Signal.Location = New System.Drawing.Point(193, 3)
        Me.T4Signal.Name = "T4Signal"
        Me.T4Signal.Size = New System.Drawing.Size(54, 17)
        Me.T4Signal.TabIndex = 75
        Me.T4Signal.TabStop = True
        Me.T4Signal.Text = "Signal"
        Me.T4Signal.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(3, 6)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(31, 13)
        Me.Label50.TabIndex = 100
        Me.Label50.Text = "Type"
        '
        'T4Ground
        '
        Me.T4Ground.AutoSize = True
        Me.T4Ground.Location = New System.Drawing.Point(127, 4)
        Me.T4Ground.Name = "T4Ground"
        Me.T4Ground.Size = New System.Drawing.Size(60, 17)
        Me.T4Ground.TabIndex = 74
        Me.T4Ground.TabStop = True
        Me.T4Ground.Text = "Ground"
        Me.T4Ground.UseVisualStyleBackColor = True
        '
        'T4Power
        '
        Me.T4Power.AutoSize = True
        Me.T4Power.Location = New System.Drawing.Point(68, 4)
        Me.T4Power.Name = "T4Power"
        Me.T4Power.Size = New System.Drawing.Size(55, 17)
        Me.T4Power.TabIndex = 73
        Me.T4Power.TabStop = True
        Me.T4Power.Text = "Power"
        Me.T4Power.UseVisualStyleBackColor = True
        '
        'Panel42
        '
        Me.Panel42.Controls.Add(Me.T4Bulge)
        Me.Panel42.Controls.Add(Me.Label51)
        Me.Panel42.Controls.Add(Me.T4Arc)
        Me.Panel42.Controls.Add(Me.T4Flat)
        Me.Panel42.Location = New System.Drawing.Point(6, 60)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(314, 24)
        Me.Panel42.TabIndex = 14
        '
        'T4Bulge
        '
        Me.T4Bulge.ContextMenuStrip = Me.Nul
        Me.T4Bulge.Location = New System.Drawing.Point(221, 3)
        Me.T4Bulge.Name = "T4Bulge"
        Me.T4Bulge.Size = New System.Drawing.Size(87, 20)
        Me.T4Bulge.TabIndex = 72
        Me.T4Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(3, 6)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(38, 13)
        Me.Label51.TabIndex = 100
        Me.Label51.Text = "Shape"
        '
        'T4Arc
        '
        Me.T4Arc.AutoSize = True
        Me.T4Arc.Location = New System.Drawing.Point(127, 4)
        Me.T4Arc.Name = "T4Arc"
        Me.T4Arc.Size = New System.Drawing.Size(86, 17)
        Me.T4Arc.TabIndex = 71
        Me.T4Arc.TabStop = True
        Me.T4Arc.Text = "Arc - Bulge ="
        Me.T4Arc.UseVisualStyleBackColor = True
        '
        'T4Flat
        '
        Me.T4Flat.AutoSize = True
        Me.T4Flat.Location = New System.Drawing.Point(68, 4)
        Me.T4Flat.Name = "T4Flat"
        Me.T4Flat.Size = New System.Drawing.Size(42, 17)
        Me.T4Flat.TabIndex = 70
        Me.T4Flat.TabStop = True
        Me.T4Flat.Text = "Flat"
        Me.T4Flat.UseVisualStyleBackColor = True
        '
        'Panel43
        '
        Me.Panel43.Controls.Add(Me.Label52)
        Me.Panel43.Controls.Add(Me.T4Ring)
        Me.Panel43.Controls.Add(Me.T4Guide)
        Me.Panel43.Location = New System.Drawing.Point(6, 33)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(313, 24)
        Me.Panel43.TabIndex = 13
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(3, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(30, 13)
        Me.Label52.TabIndex = 100
        Me.Label52.Text = "Style"
        '
        'T4Ring
        '
        Me.T4Ring.AutoSize = True
        Me.T4Ring.Location = New System.Drawing.Point(127, 4)
        Me.T4Ring.Name = "T4Ring"
        Me.T4Ring.Size = New System.Drawing.Size(47, 17)
        Me.T4Ring.TabIndex = 69
        Me.T4Ring.TabStop = True
        Me.T4Ring.Text = "Ring"
        Me.T4Ring.UseVisualStyleBackColor = True
        '
        'T4Guide
        '
        Me.T4Guide.AutoSize = True
        Me.T4Guide.Location = New System.Drawing.Point(68, 4)
        Me.T4Guide.Name = "T4Guide"
        Me.T4Guide.Size = New System.Drawing.Size(53, 17)
        Me.T4Guide.TabIndex = 68
        Me.T4Guide.TabStop = True
        Me.T4Guide.Text = "Guide"
        Me.T4Guide.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(273, 355)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 90
        Me.Cancel_Button.TabStop = False
        Me.Cancel_Button.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(200, 355)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 89
        Me.OK_Button.TabStop = False
        Me.OK_Button.Text = "OK"
        '
        'Apply_Button
        '
        Me.Apply_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Apply_Button.Location = New System.Drawing.Point(127, 355)
        Me.Apply_Button.Name = "Apply_Button"
        Me.Apply_Button.Size = New System.Drawing.Size(67, 23)
        Me.Apply_Button.TabIndex = 88
        Me.Apply_Button.TabStop = False
        Me.Apply_Button.Text = "Apply"
        '
        'WWMils2Microns
        '
        Me.WWMils2Microns.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.WWMils2Microns.Location = New System.Drawing.Point(8, 356)
        Me.WWMils2Microns.Name = "WWMils2Microns"
        Me.WWMils2Microns.Size = New System.Drawing.Size(113, 23)
        Me.WWMils2Microns.TabIndex = 101
        Me.WWMils2Microns.TabStop = False
        Me.WWMils2Microns.Text = "Mils <> Microns"
        '
        'TierProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(344, 383)
        Me.Controls.Add(Me.WWMils2Microns)
        Me.Controls.Add(Me.Apply_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TierTabs)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TierProp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tiers"
        Me.TierTabs.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Tier1.ResumeLayout(False)
        Me.Tier1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel31.ResumeLayout(False)
        Me.Panel31.PerformLayout()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel34.PerformLayout()
        Me.Panel35.ResumeLayout(False)
        Me.Panel35.PerformLayout()
        Me.Panel36.ResumeLayout(False)
        Me.Panel36.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel37.PerformLayout()
        Me.Panel38.ResumeLayout(False)
        Me.Panel38.PerformLayout()
        Me.Panel39.ResumeLayout(False)
        Me.Panel39.PerformLayout()
        Me.Panel40.ResumeLayout(False)
        Me.Panel40.PerformLayout()
        Me.Panel41.ResumeLayout(False)
        Me.Panel41.PerformLayout()
        Me.Panel42.ResumeLayout(False)
        Me.Panel42.PerformLayout()
        Me.Panel43.ResumeLayout(False)
        Me.Panel43.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
