Partial Class Defaults
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Defaults))
        Me.Def = New System.Windows.Forms.TabControl()
        Me.ExternalTools = New System.Windows.Forms.TabPage()
        Me.AutoFindBton = New System.Windows.Forms.Button()
        Me.Abort = New System.Windows.Forms.Button()
        Me.Prog = New System.Windows.Forms.ProgressBar()
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label74 = New System.Windows.Forms.Label()
        Me.WordPath = New System.Windows.Forms.TextBox()
        Me.WordBton = New System.Windows.Forms.Button()
        Me.ExcelPath = New System.Windows.Forms.TextBox()
        Me.ExcelBton = New System.Windows.Forms.Button()
        Me.Tiers = New System.Windows.Forms.TabPage()
        Me.TiersTab = New System.Windows.Forms.TabControl()
        Me.Tier1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WWMils2Microns1 = New System.Windows.Forms.Button()
        Me.WWmu1 = New System.Windows.Forms.Label()
        Me.T1MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.T1MaxLength = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.T1P2P = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.T1W2P = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.T1W2W = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.T1WW = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.T1EndCapRound = New System.Windows.Forms.RadioButton()
        Me.T1EndCapFlat = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.T1Height = New System.Windows.Forms.TextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.T1Arc = New System.Windows.Forms.RadioButton()
        Me.T1Flat = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.T1Width = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.T1Angle = New System.Windows.Forms.RadioButton()
        Me.T1Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.T1Signal = New System.Windows.Forms.RadioButton()
        Me.T1Ground = New System.Windows.Forms.RadioButton()
        Me.T1Power = New System.Windows.Forms.RadioButton()
        Me.T1Bulge = New System.Windows.Forms.TextBox()
        Me.L2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.T1Guide = New System.Windows.Forms.RadioButton()
        Me.T1Ring = New System.Windows.Forms.RadioButton()
        Me.T1Distance = New System.Windows.Forms.TextBox()
        Me.L4 = New System.Windows.Forms.Label()
        Me.T1Active = New System.Windows.Forms.CheckBox()
        Me.Tier2 = New System.Windows.Forms.TabPage()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.WWMils2Microns2 = New System.Windows.Forms.Button()
        Me.WWmu2 = New System.Windows.Forms.Label()
        Me.T2MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.T2MaxLength = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.T2P2P = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.T2W2P = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.T2W2W = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.T2WW = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.T2EndCapRound = New System.Windows.Forms.RadioButton()
        Me.T2EndCapFlat = New System.Windows.Forms.RadioButton()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.T2Height = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.T2Arc = New System.Windows.Forms.RadioButton()
        Me.T2Flat = New System.Windows.Forms.RadioButton()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.T2Width = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.T2Angle = New System.Windows.Forms.RadioButton()
        Me.T2Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.T2Signal = New System.Windows.Forms.RadioButton()
        Me.T2Ground = New System.Windows.Forms.RadioButton()
        Me.T2Power = New System.Windows.Forms.RadioButton()
        Me.T2Bulge = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.T2Guide = New System.Windows.Forms.RadioButton()
        Me.T2Ring = New System.Windows.Forms.RadioButton()
        Me.T2Distance = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.T2Active = New System.Windows.Forms.CheckBox()
        Me.Tier3 = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.WWMils2Microns3 = New System.Windows.Forms.Button()
        Me.WWmu3 = New System.Windows.Forms.Label()
        Me.T3MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.T3MaxLength = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.T3P2P = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.T3W2P = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.T3W2W = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.T3WW = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.T3EndCapRound = New System.Windows.Forms.RadioButton()
        Me.T3EndCapFlat = New System.Windows.Forms.RadioButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.T3Height = New System.Windows.Forms.TextBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.T3Arc = New System.Windows.Forms.RadioButton()
        Me.T3Flat = New System.Windows.Forms.RadioButton()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.T3Width = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.T3Angle = New System.Windows.Forms.RadioButton()
        Me.T3Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.T3Signal = New System.Windows.Forms.RadioButton()
        Me.T3Ground = New System.Windows.Forms.RadioButton()
        Me.T3Power = New System.Windows.Forms.RadioButton()
        Me.T3Bulge = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.T3Guide = New System.Windows.Forms.RadioButton()
        Me.T3Ring = New System.Windows.Forms.RadioButton()
        Me.T3Distance = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.T3Active = New System.Windows.Forms.CheckBox()
        Me.Tier4 = New System.Windows.Forms.TabPage()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.WWMils2Microns4 = New System.Windows.Forms.Button()
        Me.WWmu4 = New System.Windows.Forms.Label()
        Me.T4MaxAngle = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.T4MaxLength = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.T4P2P = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.T4W2P = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.T4W2W = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.T4WW = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.T4EndCapRound = New System.Windows.Forms.RadioButton()
        Me.T4EndCapFlat = New System.Windows.Forms.RadioButton()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.T4Height = New System.Windows.Forms.TextBox()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.T4Arc = New System.Windows.Forms.RadioButton()
        Me.T4Flat = New System.Windows.Forms.RadioButton()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.T4Width = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.T4Angle = New System.Windows.Forms.RadioButton()
        Me.T4Ortho = New System.Windows.Forms.RadioButton()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.T4Signal = New System.Windows.Forms.RadioButton()
        Me.T4Ground = New System.Windows.Forms.RadioButton()
        Me.T4Power = New System.Windows.Forms.RadioButton()
        Me.T4Bulge = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.T4Guide = New System.Windows.Forms.RadioButton()
        Me.T4Ring = New System.Windows.Forms.RadioButton()
        Me.T4Distance = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.T4Active = New System.Windows.Forms.CheckBox()
        Me.Options = New System.Windows.Forms.TabPage()
        Me.OptMouseWheel = New System.Windows.Forms.CheckBox()
        Me.OptDieOnly = New System.Windows.Forms.CheckBox()
        Me.OptToolTips = New System.Windows.Forms.CheckBox()
        Me.OptDieOrigin = New System.Windows.Forms.CheckBox()
        Me.OptAttach = New System.Windows.Forms.CheckBox()
        Me.OptWires = New System.Windows.Forms.CheckBox()
        Me.OptPadText = New System.Windows.Forms.CheckBox()
        Me.OptFill = New System.Windows.Forms.CheckBox()
        Me.Attach = New System.Windows.Forms.TabPage()
        Me.AttachWidth = New System.Windows.Forms.TextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.L5 = New System.Windows.Forms.Label()
        Me.Panel27 = New System.Windows.Forms.Panel()
        Me.RingRadial = New System.Windows.Forms.RadioButton()
        Me.RingOrtho = New System.Windows.Forms.RadioButton()
        Me.RingWidth = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.RingCount = New System.Windows.Forms.TextBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.RingNone = New System.Windows.Forms.RadioButton()
        Me.RingBoth = New System.Windows.Forms.RadioButton()
        Me.RingSide = New System.Windows.Forms.RadioButton()
        Me.RingCorner = New System.Windows.Forms.RadioButton()
        Me.AttachMargin = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.AttachNone = New System.Windows.Forms.RadioButton()
        Me.AttachHatch = New System.Windows.Forms.RadioButton()
        Me.AttachSolid = New System.Windows.Forms.RadioButton()
        Me.AttachColumns = New System.Windows.Forms.TextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.AttachRows = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.FanOut = New System.Windows.Forms.TabPage()
        Me.FOUntangle = New System.Windows.Forms.CheckBox()
        Me.FOCKDRC = New System.Windows.Forms.CheckBox()
        Me.FOKeepGroups = New System.Windows.Forms.CheckBox()
        Me.Panel30 = New System.Windows.Forms.Panel()
        Me.FOPrecision2 = New System.Windows.Forms.RadioButton()
        Me.FOPrecision1 = New System.Windows.Forms.RadioButton()
        Me.FOPrecision0 = New System.Windows.Forms.RadioButton()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.FOPushPull = New System.Windows.Forms.CheckBox()
        Me.FOEffort = New System.Windows.Forms.TextBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.FOOverrun = New System.Windows.Forms.TextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.FOKeepEdges = New System.Windows.Forms.CheckBox()
        Me.FOKeepOrder = New System.Windows.Forms.CheckBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Panel28 = New System.Windows.Forms.Panel()
        Me.FOSelected = New System.Windows.Forms.RadioButton()
        Me.FOAll = New System.Windows.Forms.RadioButton()
        Me.FOTop = New System.Windows.Forms.CheckBox()
        Me.FORight = New System.Windows.Forms.CheckBox()
        Me.FOBottom = New System.Windows.Forms.CheckBox()
        Me.FOLeft = New System.Windows.Forms.CheckBox()
        Me.FOCenter = New System.Windows.Forms.CheckBox()
        Me.FOClear = New System.Windows.Forms.CheckBox()
        Me.SaveBton = New System.Windows.Forms.Button()
        Me.LoadBton = New System.Windows.Forms.Button()
        Me.CancelBton = New System.Windows.Forms.Button()
        Me.ApplyBton = New System.Windows.Forms.Button()
        Me.RefreshBton = New System.Windows.Forms.Button()
        Me.OKBton = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Panel29 = New System.Windows.Forms.Panel()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.OpenFiln = New System.Windows.Forms.OpenFileDialog()
        Me.OptSound = New System.Windows.Forms.CheckBox()
        Me.Def.SuspendLayout()
        Me.ExternalTools.SuspendLayout()
        Me.Tiers.SuspendLayout()
        Me.TiersTab.SuspendLayout()
        Me.Tier1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Tier2.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Tier3.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel14.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel16.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Tier4.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Options.SuspendLayout()
        Me.Attach.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.FanOut.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.SuspendLayout()
        '
        'Def
        '
        Me.Def.Controls.Add(Me.ExternalTools)
        Me.Def.Controls.Add(Me.Tiers)
        Me.Def.Controls.Add(Me.Options)
        Me.Def.Controls.Add(Me.Attach)
        Me.Def.Controls.Add(Me.FanOut)
        Me.Def.Location = New System.Drawing.Point(3, 6)
        Me.Def.Name = "Def"
        Me.Def.SelectedIndex = 0
        Me.Def.Size = New System.Drawing.Size(498, 279)
        Me.Def.TabIndex = 0
        Me.Def.TabStop = False
        '
        'ExternalTools
        '
        Me.ExternalTools.Controls.Add(Me.AutoFindBton)
        Me.ExternalTools.Controls.Add(Me.Abort)
        Me.ExternalTools.Controls.Add(Me.Prog)
        Me.ExternalTools.Controls.Add(Me.Label74)
        Me.ExternalTools.Controls.Add(Me.WordPath)
        Me.ExternalTools.Controls.Add(Me.WordBton)
        Me.ExternalTools.Controls.Add(Me.ExcelPath)
        Me.ExternalTools.Controls.Add(Me.ExcelBton)
        Me.ExternalTools.Location = New System.Drawing.Point(4, 22)
        Me.ExternalTools.Name = "ExternalTools"
        Me.ExternalTools.Padding = New System.Windows.Forms.Padding(3)
        Me.ExternalTools.Size = New System.Drawing.Size(490, 253)
        Me.ExternalTools.TabIndex = 0
        Me.ExternalTools.Text = "External Tools"
        Me.ExternalTools.UseVisualStyleBackColor = True
        '
        'AutoFindBton
        '
        Me.AutoFindBton.Location = New System.Drawing.Point(8, 57)
        Me.AutoFindBton.Margin = New System.Windows.Forms.Padding(1)
        Me.AutoFindBton.Name = "AutoFindBton"
        Me.AutoFindBton.Size = New System.Drawing.Size(65, 22)
        Me.AutoFindBton.TabIndex = 7
        Me.AutoFindBton.Text = "Auto Find"
        Me.AutoFindBton.UseVisualStyleBackColor = True
        '
        'Abort
        '
        Me.Abort.Location = New System.Drawing.Point(8, 81)
        Me.Abort.Margin = New System.Windows.Forms.Padding(1)
        Me.Abort.Name = "Abort"
        Me.Abort.Size = New System.Drawing.Size(65, 22)
        Me.Abort.TabIndex = 6
        Me.Abort.Text = "Abort"
        Me.Abort.UseVisualStyleBackColor = True
        Me.Abort.Visible = False
        '
        'Prog
        '
        Me.Prog.ContextMenuStrip = Me.Nul
        Me.Prog.Location = New System.Drawing.Point(183, 81)
        Me.Prog.Name = "Prog"
        Me.Prog.Size = New System.Drawing.Size(245, 23)
        Me.Prog.TabIndex = 5
        Me.Prog.Visible = False
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'Label74
        '
        Me.Label74.Location = New System.Drawing.Point(77, 86)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(100, 23)
        Me.Label74.TabIndex = 4
        Me.Label74.Text = "Label74"
        Me.Label74.Visible = False
        '
        'WordPath
        '
        Me.WordPath.ContextMenuStrip = Me.Nul
        Me.WordPath.Location = New System.Drawing.Point(75, 35)
        Me.WordPath.Margin = New System.Windows.Forms.Padding(1)
        Me.WordPath.Name = "WordPath"
        Me.WordPath.Size = New System.Drawing.Size(349, 20)
        Me.WordPath.TabIndex = 3
        '
        'WordBton
        '
        Me.WordBton.Location = New System.Drawing.Point(8, 33)
        Me.WordBton.Margin = New System.Windows.Forms.Padding(1)
        Me.WordBton.Name = "WordBton"
        Me.WordBton.Size = New System.Drawing.Size(65, 22)
        Me.WordBton.TabIndex = 2
        Me.WordBton.Text = "Word ..."
        Me.WordBton.UseVisualStyleBackColor = True
        '
        'ExcelPath
        '
        Me.ExcelPath.ContextMenuStrip = Me.Nul
        Me.ExcelPath.Location = New System.Drawing.Point(75, 9)
        Me.ExcelPath.Margin = New System.Windows.Forms.Padding(1)
        Me.ExcelPath.Name = "ExcelPath"
        Me.ExcelPath.Size = New System.Drawing.Size(349, 20)
        Me.ExcelPath.TabIndex = 1
        '
        'ExcelBton
        '
        Me.ExcelBton.Location = New System.Drawing.Point(8, 9)
        Me.ExcelBton.Margin = New System.Windows.Forms.Padding(1)
        Me.ExcelBton.Name = "ExcelBton"
        Me.ExcelBton.Size = New System.Drawing.Size(65, 22)
        Me.ExcelBton.TabIndex = 0
        Me.ExcelBton.Text = "Excel ..."
        Me.ExcelBton.UseVisualStyleBackColor = True
        '
        'Tiers
        '
        Me.Tiers.Controls.Add(Me.TiersTab)
        Me.Tiers.Location = New System.Drawing.Point(4, 22)
        Me.Tiers.Name = "Tiers"
        Me.Tiers.Size = New System.Drawing.Size(490, 253)
        Me.Tiers.TabIndex = 2
        Me.Tiers.Text = "Tiers"
        Me.Tiers.UseVisualStyleBackColor = True
        '
        'TiersTab
        '
        Me.TiersTab.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TiersTab.Controls.Add(Me.Tier1)
        Me.TiersTab.Controls.Add(Me.Tier2)
        Me.TiersTab.Controls.Add(Me.Tier3)
        Me.TiersTab.Controls.Add(Me.Tier4)
        Me.TiersTab.Location = New System.Drawing.Point(0, 0)
        Me.TiersTab.Multiline = True
        Me.TiersTab.Name = "TiersTab"
        Me.TiersTab.SelectedIndex = 0
        Me.TiersTab.Size = New System.Drawing.Size(489, 249)
        Me.TiersTab.TabIndex = 0
        Me.TiersTab.TabStop = False
        '
        'Tier1
        '
        Me.Tier1.Controls.Add(Me.Panel1)
        Me.Tier1.Location = New System.Drawing.Point(4, 4)
        Me.Tier1.Name = "Tier1"
        Me.Tier1.Padding = New System.Windows.Forms.Padding(3)
        Me.Tier1.Size = New System.Drawing.Size(481, 223)
        Me.Tier1.TabIndex = 0
        Me.Tier1.Text = "Tier1"
        Me.Tier1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.WWMils2Microns1)
        Me.Panel1.Controls.Add(Me.WWmu1)
        Me.Panel1.Controls.Add(Me.T1MaxAngle)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.T1MaxLength)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.T1P2P)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.T1W2P)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.T1W2W)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.T1WW)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Panel6)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.T1Height)
        Me.Panel1.Controls.Add(Me.Panel3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.T1Width)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Panel5)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.T1Bulge)
        Me.Panel1.Controls.Add(Me.L2)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.T1Distance)
        Me.Panel1.Controls.Add(Me.L4)
        Me.Panel1.Controls.Add(Me.T1Active)
        Me.Panel1.Location = New System.Drawing.Point(0, 3)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(483, 218)
        Me.Panel1.TabIndex = 1
        '
        'WWMils2Microns1
        '
        Me.WWMils2Microns1.Location = New System.Drawing.Point(295, 44)
        Me.WWMils2Microns1.Name = "WWMils2Microns1"
        Me.WWMils2Microns1.Size = New System.Drawing.Size(180, 23)
        Me.WWMils2Microns1.TabIndex = 2
        Me.WWMils2Microns1.Text = "Mils <> Microns"
        Me.WWMils2Microns1.UseVisualStyleBackColor = True
        '
        'WWmu1
        '
        Me.WWmu1.AutoSize = True
        Me.WWmu1.Location = New System.Drawing.Point(462, 27)
        Me.WWmu1.Name = "WWmu1"
        Me.WWmu1.Size = New System.Drawing.Size(13, 13)
        Me.WWmu1.TabIndex = 2
        Me.WWmu1.Text = "u"
        '
        'T1MaxAngle
        '
        Me.T1MaxAngle.ContextMenuStrip = Me.Nul
        Me.T1MaxAngle.Location = New System.Drawing.Point(377, 151)
        Me.T1MaxAngle.Name = "T1MaxAngle"
        Me.T1MaxAngle.Size = New System.Drawing.Size(98, 20)
        Me.T1MaxAngle.TabIndex = 30
        Me.T1MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(292, 154)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(60, 13)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Max. Angle"
        '
        'T1MaxLength
        '
        Me.T1MaxLength.ContextMenuStrip = Me.Nul
        Me.T1MaxLength.Location = New System.Drawing.Point(377, 130)
        Me.T1MaxLength.Name = "T1MaxLength"
        Me.T1MaxLength.Size = New System.Drawing.Size(98, 20)
        Me.T1MaxLength.TabIndex = 28
        Me.T1MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(292, 133)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Max. Length"
        '
        'T1P2P
        '
        Me.T1P2P.ContextMenuStrip = Me.Nul
        Me.T1P2P.Location = New System.Drawing.Point(377, 109)
        Me.T1P2P.Name = "T1P2P"
        Me.T1P2P.Size = New System.Drawing.Size(98, 20)
        Me.T1P2P.TabIndex = 26
        Me.T1P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(292, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(60, 13)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Pad to Pad"
        '
        'T1W2P
        '
        Me.T1W2P.ContextMenuStrip = Me.Nul
        Me.T1W2P.Location = New System.Drawing.Point(377, 88)
        Me.T1W2P.Name = "T1W2P"
        Me.T1W2P.Size = New System.Drawing.Size(98, 20)
        Me.T1W2P.TabIndex = 24
        Me.T1W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(292, 91)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "Wire to Pad"
        '
        'T1W2W
        '
        Me.T1W2W.ContextMenuStrip = Me.Nul
        Me.T1W2W.Location = New System.Drawing.Point(377, 67)
        Me.T1W2W.Name = "T1W2W"
        Me.T1W2W.Size = New System.Drawing.Size(98, 20)
        Me.T1W2W.TabIndex = 22
        Me.T1W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(292, 70)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Wire to Wire"
        '
        'T1WW
        '
        Me.T1WW.ContextMenuStrip = Me.Nul
        Me.T1WW.Location = New System.Drawing.Point(377, 24)
        Me.T1WW.Name = "T1WW"
        Me.T1WW.Size = New System.Drawing.Size(80, 20)
        Me.T1WW.TabIndex = 20
        Me.T1WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(292, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Wire Width"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "SBP End Cap"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.T1EndCapRound)
        Me.Panel6.Controls.Add(Me.T1EndCapFlat)
        Me.Panel6.Location = New System.Drawing.Point(91, 191)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(128, 21)
        Me.Panel6.TabIndex = 17
        '
        'T1EndCapRound
        '
        Me.T1EndCapRound.AutoSize = True
        Me.T1EndCapRound.Location = New System.Drawing.Point(60, 2)
        Me.T1EndCapRound.Name = "T1EndCapRound"
        Me.T1EndCapRound.Size = New System.Drawing.Size(57, 17)
        Me.T1EndCapRound.TabIndex = 1
        Me.T1EndCapRound.TabStop = True
        Me.T1EndCapRound.Text = "Round"
        Me.T1EndCapRound.UseVisualStyleBackColor = True
        '
        'T1EndCapFlat
        '
        Me.T1EndCapFlat.AutoSize = True
        Me.T1EndCapFlat.Location = New System.Drawing.Point(3, 3)
        Me.T1EndCapFlat.Name = "T1EndCapFlat"
        Me.T1EndCapFlat.Size = New System.Drawing.Size(42, 17)
        Me.T1EndCapFlat.TabIndex = 0
        Me.T1EndCapFlat.TabStop = True
        Me.T1EndCapFlat.Text = "Flat"
        Me.T1EndCapFlat.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "SBP Orientation"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Tier Type"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Tier Shape"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Tier Style"
        '
        'T1Height
        '
        Me.T1Height.ContextMenuStrip = Me.Nul
        Me.T1Height.Location = New System.Drawing.Point(91, 171)
        Me.T1Height.Name = "T1Height"
        Me.T1Height.Size = New System.Drawing.Size(98, 20)
        Me.T1Height.TabIndex = 12
        Me.T1Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.T1Arc)
        Me.Panel3.Controls.Add(Me.T1Flat)
        Me.Panel3.Location = New System.Drawing.Point(91, 65)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(128, 21)
        Me.Panel3.TabIndex = 4
        '
        'T1Arc
        '
        Me.T1Arc.AutoSize = True
        Me.T1Arc.Location = New System.Drawing.Point(60, 3)
        Me.T1Arc.Name = "T1Arc"
        Me.T1Arc.Size = New System.Drawing.Size(41, 17)
        Me.T1Arc.TabIndex = 1
        Me.T1Arc.TabStop = True
        Me.T1Arc.Text = "Arc"
        Me.T1Arc.UseVisualStyleBackColor = True
        '
        'T1Flat
        '
        Me.T1Flat.AutoSize = True
        Me.T1Flat.Location = New System.Drawing.Point(3, 3)
        Me.T1Flat.Name = "T1Flat"
        Me.T1Flat.Size = New System.Drawing.Size(42, 17)
        Me.T1Flat.TabIndex = 0
        Me.T1Flat.TabStop = True
        Me.T1Flat.Text = "Flat"
        Me.T1Flat.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 174)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "SBP Height"
        '
        'T1Width
        '
        Me.T1Width.ContextMenuStrip = Me.Nul
        Me.T1Width.Location = New System.Drawing.Point(91, 150)
        Me.T1Width.Name = "T1Width"
        Me.T1Width.Size = New System.Drawing.Size(98, 20)
        Me.T1Width.TabIndex = 10
        Me.T1Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 153)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "SBP Width"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.T1Angle)
        Me.Panel5.Controls.Add(Me.T1Ortho)
        Me.Panel5.Location = New System.Drawing.Point(91, 128)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(128, 21)
        Me.Panel5.TabIndex = 8
        '
        'T1Angle
        '
        Me.T1Angle.AutoSize = True
        Me.T1Angle.Location = New System.Drawing.Point(60, 3)
        Me.T1Angle.Name = "T1Angle"
        Me.T1Angle.Size = New System.Drawing.Size(52, 17)
        Me.T1Angle.TabIndex = 1
        Me.T1Angle.TabStop = True
        Me.T1Angle.Text = "Angle"
        Me.T1Angle.UseVisualStyleBackColor = True
        '
        'T1Ortho
        '
        Me.T1Ortho.AutoSize = True
        Me.T1Ortho.Location = New System.Drawing.Point(3, 3)
        Me.T1Ortho.Name = "T1Ortho"
        Me.T1Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T1Ortho.TabIndex = 0
        Me.T1Ortho.TabStop = True
        Me.T1Ortho.Text = "Ortho"
        Me.T1Ortho.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.T1Signal)
        Me.Panel4.Controls.Add(Me.T1Ground)
        Me.Panel4.Controls.Add(Me.T1Power)
        Me.Panel4.Location = New System.Drawing.Point(91, 107)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(183, 21)
        Me.Panel4.TabIndex = 7
        '
        'T1Signal
        '
        Me.T1Signal.AutoSize = True
        Me.T1Signal.Location = New System.Drawing.Point(122, 3)
        Me.T1Signal.Name = "T1Signal"
        Me.T1Signal.Size = New System.Drawing.Size(54, 17)
        Me.T1Signal.TabIndex = 2
        Me.T1Signal.TabStop = True
        Me.T1Signal.Text = "Signal"
        Me.T1Signal.UseVisualStyleBackColor = True
        '
        'T1Ground
        '
        Me.T1Ground.AutoSize = True
        Me.T1Ground.Location = New System.Drawing.Point(60, 3)
        Me.T1Ground.Name = "T1Ground"
        Me.T1Ground.Size = New System.Drawing.Size(60, 17)
        Me.T1Ground.TabIndex = 1
        Me.T1Ground.TabStop = True
        Me.T1Ground.Text = "Ground"
        Me.T1Ground.UseVisualStyleBackColor = True
        '
        'T1Power
        '
        Me.T1Power.AutoSize = True
        Me.T1Power.Location = New System.Drawing.Point(3, 3)
        Me.T1Power.Name = "T1Power"
        Me.T1Power.Size = New System.Drawing.Size(55, 17)
        Me.T1Power.TabIndex = 0
        Me.T1Power.TabStop = True
        Me.T1Power.Text = "Power"
        Me.T1Power.UseVisualStyleBackColor = True
        '
        'T1Bulge
        '
        Me.T1Bulge.ContextMenuStrip = Me.Nul
        Me.T1Bulge.Location = New System.Drawing.Point(91, 87)
        Me.T1Bulge.Name = "T1Bulge"
        Me.T1Bulge.Size = New System.Drawing.Size(98, 20)
        Me.T1Bulge.TabIndex = 6
        Me.T1Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L2
        '
        Me.L2.AutoSize = True
        Me.L2.Location = New System.Drawing.Point(6, 90)
        Me.L2.Name = "L2"
        Me.L2.Size = New System.Drawing.Size(74, 13)
        Me.L2.TabIndex = 5
        Me.L2.Text = "Tier Arc Bulge"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.T1Guide)
        Me.Panel2.Controls.Add(Me.T1Ring)
        Me.Panel2.Location = New System.Drawing.Point(91, 44)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(128, 21)
        Me.Panel2.TabIndex = 3
        '
        'T1Guide
        '
        Me.T1Guide.AutoSize = True
        Me.T1Guide.Location = New System.Drawing.Point(60, 3)
        Me.T1Guide.Name = "T1Guide"
        Me.T1Guide.Size = New System.Drawing.Size(53, 17)
        Me.T1Guide.TabIndex = 1
        Me.T1Guide.TabStop = True
        Me.T1Guide.Text = "Guide"
        Me.T1Guide.UseVisualStyleBackColor = True
        '
        'T1Ring
        '
        Me.T1Ring.AutoSize = True
        Me.T1Ring.Location = New System.Drawing.Point(3, 3)
        Me.T1Ring.Name = "T1Ring"
        Me.T1Ring.Size = New System.Drawing.Size(47, 17)
        Me.T1Ring.TabIndex = 0
        Me.T1Ring.TabStop = True
        Me.T1Ring.Text = "Ring"
        Me.T1Ring.UseVisualStyleBackColor = True
        '
        'T1Distance
        '
        Me.T1Distance.ContextMenuStrip = Me.Nul
        Me.T1Distance.Location = New System.Drawing.Point(91, 24)
        Me.T1Distance.Name = "T1Distance"
        Me.T1Distance.Size = New System.Drawing.Size(98, 20)
        Me.T1Distance.TabIndex = 2
        Me.T1Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'L4
        '
        Me.L4.AutoSize = True
        Me.L4.Location = New System.Drawing.Point(6, 27)
        Me.L4.Name = "L4"
        Me.L4.Size = New System.Drawing.Size(70, 13)
        Me.L4.TabIndex = 1
        Me.L4.Text = "Tier Distance"
        '
        'T1Active
        '
        Me.T1Active.AutoSize = True
        Me.T1Active.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.T1Active.Location = New System.Drawing.Point(9, 3)
        Me.T1Active.Name = "T1Active"
        Me.T1Active.Size = New System.Drawing.Size(62, 18)
        Me.T1Active.TabIndex = 0
        Me.T1Active.Text = "Active"
        Me.T1Active.UseVisualStyleBackColor = True
        '
        'Tier2
        '
        Me.Tier2.Controls.Add(Me.Panel7)
        Me.Tier2.Location = New System.Drawing.Point(4, 4)
        Me.Tier2.Name = "Tier2"
        Me.Tier2.Padding = New System.Windows.Forms.Padding(3)
        Me.Tier2.Size = New System.Drawing.Size(481, 223)
        Me.Tier2.TabIndex = 1
        Me.Tier2.Text = "Tier 2"
        Me.Tier2.UseVisualStyleBackColor = True
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.WWMils2Microns2)
        Me.Panel7.Controls.Add(Me.WWmu2)
        Me.Panel7.Controls.Add(Me.T2MaxAngle)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.T2MaxLength)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.T2P2P)
        Me.Panel7.Controls.Add(Me.Label16)
        Me.Panel7.Controls.Add(Me.T2W2P)
        Me.Panel7.Controls.Add(Me.Label17)
        Me.Panel7.Controls.Add(Me.T2W2W)
        Me.Panel7.Controls.Add(Me.Label18)
        Me.Panel7.Controls.Add(Me.T2WW)
        Me.Panel7.Controls.Add(Me.Label19)
        Me.Panel7.Controls.Add(Me.Label20)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label21)
        Me.Panel7.Controls.Add(Me.Label22)
        Me.Panel7.Controls.Add(Me.Label23)
        Me.Panel7.Controls.Add(Me.Label24)
        Me.Panel7.Controls.Add(Me.T2Height)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Label25)
        Me.Panel7.Controls.Add(Me.T2Width)
        Me.Panel7.Controls.Add(Me.Label26)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Controls.Add(Me.Panel11)
        Me.Panel7.Controls.Add(Me.T2Bulge)
        Me.Panel7.Controls.Add(Me.Label27)
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.T2Distance)
        Me.Panel7.Controls.Add(Me.Label28)
        Me.Panel7.Controls.Add(Me.T2Active)
        Me.Panel7.Location = New System.Drawing.Point(0, 3)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(483, 218)
        Me.Panel7.TabIndex = 2
        '
        'WWMils2Microns2
        '
        Me.WWMils2Microns2.Location = New System.Drawing.Point(295, 44)
        Me.WWMils2Microns2.Name = "WWMils2Microns2"
        Me.WWMils2Microns2.Size = New System.Drawing.Size(180, 23)
        Me.WWMils2Microns2.TabIndex = 32
        Me.WWMils2Microns2.Text = "Mils <> Microns"
        Me.WWMils2Microns2.UseVisualStyleBackColor = True
        '
        'WWmu2
        '
        Me.WWmu2.AutoSize = True
        Me.WWmu2.Location = New System.Drawing.Point(462, 27)
        Me.WWmu2.Name = "WWmu2"
        Me.WWmu2.Size = New System.Drawing.Size(13, 13)
        Me.WWmu2.TabIndex = 31
        Me.WWmu2.Text = "u"
        '
        'T2MaxAngle
        '
        Me.T2MaxAngle.ContextMenuStrip = Me.Nul
        Me.T2MaxAngle.Location = New System.Drawing.Point(377, 151)
        Me.T2MaxAngle.Name = "T2MaxAngle"
        Me.T2MaxAngle.Size = New System.Drawing.Size(98, 20)
        Me.T2MaxAngle.TabIndex = 30
        Me.T2MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(292, 154)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Max. Angle"
        '
        'T2MaxLength
        '
        Me.T2MaxLength.ContextMenuStrip = Me.Nul
        Me.T2MaxLength.Location = New System.Drawing.Point(377, 130)
        Me.T2MaxLength.Name = "T2MaxLength"
        Me.T2MaxLength.Size = New System.Drawing.Size(98, 20)
        Me.T2MaxLength.TabIndex = 28
        Me.T2MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(292, 133)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(66, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Max. Length"
        '
        'T2P2P
        '
        Me.T2P2P.ContextMenuStrip = Me.Nul
        Me.T2P2P.Location = New System.Drawing.Point(377, 109)
        Me.T2P2P.Name = "T2P2P"
        Me.T2P2P.Size = New System.Drawing.Size(98, 20)
        Me.T2P2P.TabIndex = 26
        Me.T2P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(292, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Pad to Pad"
        '
        'T2W2P
        '
        Me.T2W2P.ContextMenuStrip = Me.Nul
        Me.T2W2P.Location = New System.Drawing.Point(377, 88)
        Me.T2W2P.Name = "T2W2P"
        Me.T2W2P.Size = New System.Drawing.Size(98, 20)
        Me.T2W2P.TabIndex = 24
        Me.T2W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(292, 91)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 13)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = "Wire to Pad"
        '
        'T2W2W
        '
        Me.T2W2W.ContextMenuStrip = Me.Nul
        Me.T2W2W.Location = New System.Drawing.Point(377, 67)
        Me.T2W2W.Name = "T2W2W"
        Me.T2W2W.Size = New System.Drawing.Size(98, 20)
        Me.T2W2W.TabIndex = 22
        Me.T2W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(292, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(66, 13)
        Me.Label18.TabIndex = 21
        Me.Label18.Text = "Wire to Wire"
        '
        'T2WW
        '
        Me.T2WW.ContextMenuStrip = Me.Nul
        Me.T2WW.Location = New System.Drawing.Point(377, 24)
        Me.T2WW.Name = "T2WW"
        Me.T2WW.Size = New System.Drawing.Size(80, 20)
        Me.T2WW.TabIndex = 20
        Me.T2WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(292, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "Wire Width"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 195)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(72, 13)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "SBP End Cap"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.T2EndCapRound)
        Me.Panel8.Controls.Add(Me.T2EndCapFlat)
        Me.Panel8.Location = New System.Drawing.Point(91, 191)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(128, 21)
        Me.Panel8.TabIndex = 17
        '
        'T2EndCapRound
        '
        Me.T2EndCapRound.AutoSize = True
        Me.T2EndCapRound.Location = New System.Drawing.Point(60, 2)
        Me.T2EndCapRound.Name = "T2EndCapRound"
        Me.T2EndCapRound.Size = New System.Drawing.Size(57, 17)
        Me.T2EndCapRound.TabIndex = 1
        Me.T2EndCapRound.TabStop = True
        Me.T2EndCapRound.Text = "Round"
        Me.T2EndCapRound.UseVisualStyleBackColor = True
        '
        'T2EndCapFlat
        '
        Me.T2EndCapFlat.AutoSize = True
        Me.T2EndCapFlat.Location = New System.Drawing.Point(3, 3)
        Me.T2EndCapFlat.Name = "T2EndCapFlat"
        Me.T2EndCapFlat.Size = New System.Drawing.Size(42, 17)
        Me.T2EndCapFlat.TabIndex = 0
        Me.T2EndCapFlat.TabStop = True
        Me.T2EndCapFlat.Text = "Flat"
        Me.T2EndCapFlat.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 132)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 13)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "SBP Orientation"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(52, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Tier Type"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 69)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(59, 13)
        Me.Label23.TabIndex = 14
        Me.Label23.Text = "Tier Shape"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(51, 13)
        Me.Label24.TabIndex = 13
        Me.Label24.Text = "Tier Style"
        '
        'T2Height
        '
        Me.T2Height.ContextMenuStrip = Me.Nul
        Me.T2Height.Location = New System.Drawing.Point(91, 171)
        Me.T2Height.Name = "T2Height"
        Me.T2Height.Size = New System.Drawing.Size(98, 20)
        Me.T2Height.TabIndex = 12
        Me.T2Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.T2Arc)
        Me.Panel9.Controls.Add(Me.T2Flat)
        Me.Panel9.Location = New System.Drawing.Point(91, 65)
        Me.Panel9.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(128, 21)
        Me.Panel9.TabIndex = 4
        '
        'T2Arc
        '
        Me.T2Arc.AutoSize = True
        Me.T2Arc.Location = New System.Drawing.Point(60, 3)
        Me.T2Arc.Name = "T2Arc"
        Me.T2Arc.Size = New System.Drawing.Size(41, 17)
        Me.T2Arc.TabIndex = 1
        Me.T2Arc.TabStop = True
        Me.T2Arc.Text = "Arc"
        Me.T2Arc.UseVisualStyleBackColor = True
        '
        'T2Flat
        '
        Me.T2Flat.AutoSize = True
        Me.T2Flat.Location = New System.Drawing.Point(3, 3)
        Me.T2Flat.Name = "T2Flat"
        Me.T2Flat.Size = New System.Drawing.Size(42, 17)
        Me.T2Flat.TabIndex = 0
        Me.T2Flat.TabStop = True
        Me.T2Flat.Text = "Flat"
        Me.T2Flat.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 174)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(62, 13)
        Me.Label25.TabIndex = 11
        Me.Label25.Text = "SBP Height"
        '
        'T2Width
        '
        Me.T2Width.ContextMenuStrip = Me.Nul
        Me.T2Width.Location = New System.Drawing.Point(91, 150)
        Me.T2Width.Name = "T2Width"
        Me.T2Width.Size = New System.Drawing.Size(98, 20)
        Me.T2Width.TabIndex = 10
        Me.T2Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 153)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "SBP Width"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.T2Angle)
        Me.Panel10.Controls.Add(Me.T2Ortho)
        Me.Panel10.Location = New System.Drawing.Point(91, 128)
        Me.Panel10.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(128, 21)
        Me.Panel10.TabIndex = 8
        '
        'T2Angle
        '
        Me.T2Angle.AutoSize = True
        Me.T2Angle.Location = New System.Drawing.Point(60, 3)
        Me.T2Angle.Name = "T2Angle"
        Me.T2Angle.Size = New System.Drawing.Size(52, 17)
        Me.T2Angle.TabIndex = 1
        Me.T2Angle.TabStop = True
        Me.T2Angle.Text = "Angle"
        Me.T2Angle.UseVisualStyleBackColor = True
        '
        'T2Ortho
        '
        Me.T2Ortho.AutoSize = True
        Me.T2Ortho.Location = New System.Drawing.Point(3, 3)
        Me.T2Ortho.Name = "T2Ortho"
        Me.T2Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T2Ortho.TabIndex = 0
        Me.T2Ortho.TabStop = True
        Me.T2Ortho.Text = "Ortho"
        Me.T2Ortho.UseVisualStyleBackColor = True
        '
        'Panel11
        '
        Me.Panel11.Controls.Add(Me.T2Signal)
        Me.Panel11.Controls.Add(Me.T2Ground)
        Me.Panel11.Controls.Add(Me.T2Power)
        Me.Panel11.Location = New System.Drawing.Point(91, 107)
        Me.Panel11.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(183, 21)
        Me.Panel11.TabIndex = 7
        '
        'T2Signal
        '
        Me.T2Signal.AutoSize = True
        Me.T2Signal.Location = New System.Drawing.Point(122, 3)
        Me.T2Signal.Name = "T2Signal"
        Me.T2Signal.Size = New System.Drawing.Size(54, 17)
        Me.T2Signal.TabIndex = 2
        Me.T2Signal.TabStop = True
        Me.T2Signal.Text = "Signal"
        Me.T2Signal.UseVisualStyleBackColor = True
        '
        'T2Ground
        '
        Me.T2Ground.AutoSize = True
        Me.T2Ground.Location = New System.Drawing.Point(60, 3)
        Me.T2Ground.Name = "T2Ground"
        Me.T2Ground.Size = New System.Drawing.Size(60, 17)
        Me.T2Ground.TabIndex = 1
        Me.T2Ground.TabStop = True
        Me.T2Ground.Text = "Ground"
        Me.T2Ground.UseVisualStyleBackColor = True
        '
        'T2Power
        '
        Me.T2Power.AutoSize = True
        Me.T2Power.Location = New System.Drawing.Point(3, 3)
        Me.T2Power.Name = "T2Power"
        Me.T2Power.Size = New System.Drawing.Size(55, 17)
        Me.T2Power.TabIndex = 0
        Me.T2Power.TabStop = True
        Me.T2Power.Text = "Power"
        Me.T2Power.UseVisualStyleBackColor = True
        '
        'T2Bulge
        '
        Me.T2Bulge.ContextMenuStrip = Me.Nul
        Me.T2Bulge.Location = New System.Drawing.Point(91, 87)
        Me.T2Bulge.Name = "T2Bulge"
        Me.T2Bulge.Size = New System.Drawing.Size(98, 20)
        Me.T2Bulge.TabIndex = 6
        Me.T2Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(6, 90)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 13)
        Me.Label27.TabIndex = 5
        Me.Label27.Text = "Tier Arc Bulge"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.T2Guide)
        Me.Panel12.Controls.Add(Me.T2Ring)
        Me.Panel12.Location = New System.Drawing.Point(91, 44)
        Me.Panel12.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(128, 21)
        Me.Panel12.TabIndex = 3
        '
        'T2Guide
        '
        Me.T2Guide.AutoSize = True
        Me.T2Guide.Location = New System.Drawing.Point(60, 3)
        Me.T2Guide.Name = "T2Guide"
        Me.T2Guide.Size = New System.Drawing.Size(53, 17)
        Me.T2Guide.TabIndex = 1
        Me.T2Guide.TabStop = True
        Me.T2Guide.Text = "Guide"
        Me.T2Guide.UseVisualStyleBackColor = True
        '
        'T2Ring
        '
        Me.T2Ring.AutoSize = True
        Me.T2Ring.Location = New System.Drawing.Point(3, 3)
        Me.T2Ring.Name = "T2Ring"
        Me.T2Ring.Size = New System.Drawing.Size(47, 17)
        Me.T2Ring.TabIndex = 0
        Me.T2Ring.TabStop = True
        Me.T2Ring.Text = "Ring"
        Me.T2Ring.UseVisualStyleBackColor = True
        '
        'T2Distance
        '
        Me.T2Distance.ContextMenuStrip = Me.Nul
        Me.T2Distance.Location = New System.Drawing.Point(91, 24)
        Me.T2Distance.Name = "T2Distance"
        Me.T2Distance.Size = New System.Drawing.Size(98, 20)
        Me.T2Distance.TabIndex = 2
        Me.T2Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 27)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 13)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Tier Distance"
        '
        'T2Active
        '
        Me.T2Active.AutoSize = True
        Me.T2Active.Location = New System.Drawing.Point(9, 3)
        Me.T2Active.Name = "T2Active"
        Me.T2Active.Size = New System.Drawing.Size(56, 17)
        Me.T2Active.TabIndex = 0
        Me.T2Active.Text = "Active"
        Me.T2Active.UseVisualStyleBackColor = True
        '
        'Tier3
        '
        Me.Tier3.Controls.Add(Me.Panel13)
        Me.Tier3.Location = New System.Drawing.Point(4, 4)
        Me.Tier3.Name = "Tier3"
        Me.Tier3.Size = New System.Drawing.Size(481, 223)
        Me.Tier3.TabIndex = 2
        Me.Tier3.Text = "Tier 3"
        Me.Tier3.UseVisualStyleBackColor = True
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.WWMils2Microns3)
        Me.Panel13.Controls.Add(Me.WWmu3)
        Me.Panel13.Controls.Add(Me.T3MaxAngle)
        Me.Panel13.Controls.Add(Me.Label29)
        Me.Panel13.Controls.Add(Me.T3MaxLength)
        Me.Panel13.Controls.Add(Me.Label30)
        Me.Panel13.Controls.Add(Me.T3P2P)
        Me.Panel13.Controls.Add(Me.Label31)
        Me.Panel13.Controls.Add(Me.T3W2P)
        Me.Panel13.Controls.Add(Me.Label32)
        Me.Panel13.Controls.Add(Me.T3W2W)
        Me.Panel13.Controls.Add(Me.Label33)
        Me.Panel13.Controls.Add(Me.T3WW)
        Me.Panel13.Controls.Add(Me.Label34)
        Me.Panel13.Controls.Add(Me.Label35)
        Me.Panel13.Controls.Add(Me.Panel14)
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Panel13.Controls.Add(Me.Label37)
        Me.Panel13.Controls.Add(Me.Label38)
        Me.Panel13.Controls.Add(Me.Label39)
        Me.Panel13.Controls.Add(Me.T3Height)
        Me.Panel13.Controls.Add(Me.Panel15)
        Me.Panel13.Controls.Add(Me.Label40)
        Me.Panel13.Controls.Add(Me.T3Width)
        Me.Panel13.Controls.Add(Me.Label41)
        Me.Panel13.Controls.Add(Me.Panel16)
        Me.Panel13.Controls.Add(Me.Panel17)
        Me.Panel13.Controls.Add(Me.T3Bulge)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Panel18)
        Me.Panel13.Controls.Add(Me.T3Distance)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.T3Active)
        Me.Panel13.Location = New System.Drawing.Point(0, 3)
        Me.Panel13.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(483, 218)
        Me.Panel13.TabIndex = 2
        '
        'WWMils2Microns3
        '
        Me.WWMils2Microns3.Location = New System.Drawing.Point(295, 44)
        Me.WWMils2Microns3.Name = "WWMils2Microns3"
        Me.WWMils2Microns3.Size = New System.Drawing.Size(180, 23)
        Me.WWMils2Microns3.TabIndex = 32
        Me.WWMils2Microns3.Text = "Mils <> Microns"
        Me.WWMils2Microns3.UseVisualStyleBackColor = True
        '
        'WWmu3
        '
        Me.WWmu3.AutoSize = True
        Me.WWmu3.Location = New System.Drawing.Point(462, 27)
        Me.WWmu3.Name = "WWmu3"
        Me.WWmu3.Size = New System.Drawing.Size(13, 13)
        Me.WWmu3.TabIndex = 31
        Me.WWmu3.Text = "u"
        '
        'T3MaxAngle
        '
        Me.T3MaxAngle.ContextMenuStrip = Me.Nul
        Me.T3MaxAngle.Location = New System.Drawing.Point(377, 151)
        Me.T3MaxAngle.Name = "T3MaxAngle"
        Me.T3MaxAngle.Size = New System.Drawing.Size(98, 20)
        Me.T3MaxAngle.TabIndex = 30
        Me.T3MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(292, 154)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(60, 13)
        Me.Label29.TabIndex = 29
        Me.Label29.Text = "Max. Angle"
        '
        'T3MaxLength
        '
        Me.T3MaxLength.ContextMenuStrip = Me.Nul
        Me.T3MaxLength.Location = New System.Drawing.Point(377, 130)
        Me.T3MaxLength.Name = "T3MaxLength"
        Me.T3MaxLength.Size = New System.Drawing.Size(98, 20)
        Me.T3MaxLength.TabIndex = 28
        Me.T3MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(292, 133)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 13)
        Me.Label30.TabIndex = 27
        Me.Label30.Text = "Max. Length"
        '
        'T3P2P
        '
        Me.T3P2P.ContextMenuStrip = Me.Nul
        Me.T3P2P.Location = New System.Drawing.Point(377, 109)
        Me.T3P2P.Name = "T3P2P"
        Me.T3P2P.Size = New System.Drawing.Size(98, 20)
        Me.T3P2P.TabIndex = 26
        Me.T3P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(292, 112)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(60, 13)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Pad to Pad"
        '
        'T3W2P
        '
        Me.T3W2P.ContextMenuStrip = Me.Nul
        Me.T3W2P.Location = New System.Drawing.Point(377, 88)
        Me.T3W2P.Name = "T3W2P"
        Me.T3W2P.Size = New System.Drawing.Size(98, 20)
        Me.T3W2P.TabIndex = 24
        Me.T3W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(292, 91)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 13)
        Me.Label32.TabIndex = 23
        Me.Label32.Text = "Wire to Pad"
        '
        'T3W2W
        '
        Me.T3W2W.ContextMenuStrip = Me.Nul
        Me.T3W2W.Location = New System.Drawing.Point(377, 67)
        Me.T3W2W.Name = "T3W2W"
        Me.T3W2W.Size = New System.Drawing.Size(98, 20)
        Me.T3W2W.TabIndex = 22
        Me.T3W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(292, 70)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(66, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "Wire to Wire"
        '
        'T3WW
        '
        Me.T3WW.ContextMenuStrip = Me.Nul
        Me.T3WW.Location = New System.Drawing.Point(377, 24)
        Me.T3WW.Name = "T3WW"
        Me.T3WW.Size = New System.Drawing.Size(80, 20)
        Me.T3WW.TabIndex = 20
        Me.T3WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(292, 27)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(60, 13)
        Me.Label34.TabIndex = 19
        Me.Label34.Text = "Wire Width"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 195)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(72, 13)
        Me.Label35.TabIndex = 18
        Me.Label35.Text = "SBP End Cap"
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.T3EndCapRound)
        Me.Panel14.Controls.Add(Me.T3EndCapFlat)
        Me.Panel14.Location = New System.Drawing.Point(91, 191)
        Me.Panel14.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(128, 21)
        Me.Panel14.TabIndex = 17
        '
        'T3EndCapRound
        '
        Me.T3EndCapRound.AutoSize = True
        Me.T3EndCapRound.Location = New System.Drawing.Point(60, 2)
        Me.T3EndCapRound.Name = "T3EndCapRound"
        Me.T3EndCapRound.Size = New System.Drawing.Size(57, 17)
        Me.T3EndCapRound.TabIndex = 1
        Me.T3EndCapRound.TabStop = True
        Me.T3EndCapRound.Text = "Round"
        Me.T3EndCapRound.UseVisualStyleBackColor = True
        '
        'T3EndCapFlat
        '
        Me.T3EndCapFlat.AutoSize = True
        Me.T3EndCapFlat.Location = New System.Drawing.Point(3, 3)
        Me.T3EndCapFlat.Name = "T3EndCapFlat"
        Me.T3EndCapFlat.Size = New System.Drawing.Size(42, 17)
        Me.T3EndCapFlat.TabIndex = 0
        Me.T3EndCapFlat.TabStop = True
        Me.T3EndCapFlat.Text = "Flat"
        Me.T3EndCapFlat.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(6, 132)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 16
        Me.Label36.Text = "SBP Orientation"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(6, 111)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(52, 13)
        Me.Label37.TabIndex = 15
        Me.Label37.Text = "Tier Type"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 69)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(59, 13)
        Me.Label38.TabIndex = 14
        Me.Label38.Text = "Tier Shape"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 48)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(51, 13)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "Tier Style"
        '
        'T3Height
        '
        Me.T3Height.ContextMenuStrip = Me.Nul
        Me.T3Height.Location = New System.Drawing.Point(91, 171)
        Me.T3Height.Name = "T3Height"
        Me.T3Height.Size = New System.Drawing.Size(98, 20)
        Me.T3Height.TabIndex = 12
        Me.T3Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.T3Arc)
        Me.Panel15.Controls.Add(Me.T3Flat)
        Me.Panel15.Location = New System.Drawing.Point(91, 65)
        Me.Panel15.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(128, 21)
        Me.Panel15.TabIndex = 4
        '
        'T3Arc
        '
        Me.T3Arc.AutoSize = True
        Me.T3Arc.Location = New System.Drawing.Point(60, 3)
        Me.T3Arc.Name = "T3Arc"
        Me.T3Arc.Size = New System.Drawing.Size(41, 17)
        Me.T3Arc.TabIndex = 1
        Me.T3Arc.TabStop = True
        Me.T3Arc.Text = "Arc"
        Me.T3Arc.UseVisualStyleBackColor = True
        '
        'T3Flat
        '
        Me.T3Flat.AutoSize = True
        Me.T3Flat.Location = New System.Drawing.Point(3, 3)
        Me.T3Flat.Name = "T3Flat"
        Me.T3Flat.Size = New System.Drawing.Size(42, 17)
        Me.T3Flat.TabIndex = 0
        Me.T3Flat.TabStop = True
        Me.T3Flat.Text = "Flat"
        Me.T3Flat.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 174)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(62, 13)
        Me.Label40.TabIndex = 11
        Me.Label40.Text = "SBP Height"
        '
        'T3Width
        '
        Me.T3Width.ContextMenuStrip = Me.Nul
        Me.T3Width.Location = New System.Drawing.Point(91, 150)
        Me.T3Width.Name = "T3Width"
        Me.T3Width.Size = New System.Drawing.Size(98, 20)
        Me.T3Width.TabIndex = 10
        Me.T3Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 153)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(59, 13)
        Me.Label41.TabIndex = 9
        Me.Label41.Text = "SBP Width"
        '
        'Panel16
        '
        Me.Panel16.Controls.Add(Me.T3Angle)
        Me.Panel16.Controls.Add(Me.T3Ortho)
        Me.Panel16.Location = New System.Drawing.Point(91, 128)
        Me.Panel16.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(128, 21)
        Me.Panel16.TabIndex = 8
        '
        'T3Angle
        '
        Me.T3Angle.AutoSize = True
        Me.T3Angle.Location = New System.Drawing.Point(60, 3)
        Me.T3Angle.Name = "T3Angle"
        Me.T3Angle.Size = New System.Drawing.Size(52, 17)
        Me.T3Angle.TabIndex = 1
        Me.T3Angle.TabStop = True
        Me.T3Angle.Text = "Angle"
        Me.T3Angle.UseVisualStyleBackColor = True
        '
        'T3Ortho
        '
        Me.T3Ortho.AutoSize = True
        Me.T3Ortho.Location = New System.Drawing.Point(3, 3)
        Me.T3Ortho.Name = "T3Ortho"
        Me.T3Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T3Ortho.TabIndex = 0
        Me.T3Ortho.TabStop = True
        Me.T3Ortho.Text = "Ortho"
        Me.T3Ortho.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.Controls.Add(Me.T3Signal)
        Me.Panel17.Controls.Add(Me.T3Ground)
        Me.Panel17.Controls.Add(Me.T3Power)
        Me.Panel17.Location = New System.Drawing.Point(91, 107)
        Me.Panel17.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(183, 21)
        Me.Panel17.TabIndex = 7
        '
        'T3Signal
        '
        Me.T3Signal.AutoSize = True
        Me.T3Signal.Location = New System.Drawing.Point(122, 3)
        Me.T3Signal.Name = "T3Signal"
        Me.T3Signal.Size = New System.Drawing.Size(54, 17)
        Me.T3Signal.TabIndex = 2
        Me.T3Signal.TabStop = True
        Me.T3Signal.Text = "Signal"
        Me.T3Signal.UseVisualStyleBackColor = True
        '
        'T3Ground
        '
        Me.T3Ground.AutoSize = True
        Me.T3Ground.Location = New System.Drawing.Point(60, 3)
        Me.T3Ground.Name = "T3Ground"
        Me.T3Ground.Size = New System.Drawing.Size(60, 17)
        Me.T3Ground.TabIndex = 1
        Me.T3Ground.TabStop = True
        Me.T3Ground.Text = "Ground"
        Me.T3Ground.UseVisualStyleBackColor = True
        '
        'T3Power
        '
        Me.T3Power.AutoSize = True
        Me.T3Power.Location = New System.Drawing.Point(3, 3)
        Me.T3Power.Name = "T3Power"
        Me.T3Power.Size = New System.Drawing.Size(55, 17)
        Me.T3Power.TabIndex = 0
        Me.T3Power.TabStop = True
        Me.T3Power.Text = "Power"
        Me.T3Power.UseVisualStyleBackColor = True
        '
        'T3Bulge
        '
        Me.T3Bulge.ContextMenuStrip = Me.Nul
        Me.T3Bulge.Location = New System.Drawing.Point(91, 87)
        Me.T3Bulge.Name = "T3Bulge"
        Me.T3Bulge.Size = New System.Drawing.Size(98, 20)
        Me.T3Bulge.TabIndex = 6
        Me.T3Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 90)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(74, 13)
        Me.Label42.TabIndex = 5
        Me.Label42.Text = "Tier Arc Bulge"
        '
        'Panel18
        '
        Me.Panel18.Controls.Add(Me.T3Guide)
        Me.Panel18.Controls.Add(Me.T3Ring)
        Me.Panel18.Location = New System.Drawing.Point(91, 44)
        Me.Panel18.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(128, 21)
        Me.Panel18.TabIndex = 3
        '
        'T3Guide
        '
        Me.T3Guide.AutoSize = True
        Me.T3Guide.Location = New System.Drawing.Point(60, 3)
        Me.T3Guide.Name = "T3Guide"
        Me.T3Guide.Size = New System.Drawing.Size(53, 17)
        Me.T3Guide.TabIndex = 1
        Me.T3Guide.TabStop = True
        Me.T3Guide.Text = "Guide"
        Me.T3Guide.UseVisualStyleBackColor = True
        '
        'T3Ring
        '
        Me.T3Ring.AutoSize = True
        Me.T3Ring.Location = New System.Drawing.Point(3, 3)
        Me.T3Ring.Name = "T3Ring"
        Me.T3Ring.Size = New System.Drawing.Size(47, 17)
        Me.T3Ring.TabIndex = 0
        Me.T3Ring.TabStop = True
        Me.T3Ring.Text = "Ring"
        Me.T3Ring.UseVisualStyleBackColor = True
        '
        'T3Distance
        '
        Me.T3Distance.ContextMenuStrip = Me.Nul
        Me.T3Distance.Location = New System.Drawing.Point(91, 24)
        Me.T3Distance.Name = "T3Distance"
        Me.T3Distance.Size = New System.Drawing.Size(98, 20)
        Me.T3Distance.TabIndex = 2
        Me.T3Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 27)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 13)
        Me.Label43.TabIndex = 1
        Me.Label43.Text = "Tier Distance"
        '
        'T3Active
        '
        Me.T3Active.AutoSize = True
        Me.T3Active.Location = New System.Drawing.Point(9, 3)
        Me.T3Active.Name = "T3Active"
        Me.T3Active.Size = New System.Drawing.Size(56, 17)
        Me.T3Active.TabIndex = 0
        Me.T3Active.Text = "Active"
        Me.T3Active.UseVisualStyleBackColor = True
        '
        'Tier4
        '
        Me.Tier4.Controls.Add(Me.Panel19)
        Me.Tier4.Location = New System.Drawing.Point(4, 4)
        Me.Tier4.Name = "Tier4"
        Me.Tier4.Size = New System.Drawing.Size(481, 223)
        Me.Tier4.TabIndex = 3
        Me.Tier4.Text = "Tier 4"
        Me.Tier4.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.Controls.Add(Me.WWMils2Microns4)
        Me.Panel19.Controls.Add(Me.WWmu4)
        Me.Panel19.Controls.Add(Me.T4MaxAngle)
        Me.Panel19.Controls.Add(Me.Label44)
        Me.Panel19.Controls.Add(Me.T4MaxLength)
        Me.Panel19.Controls.Add(Me.Label45)
        Me.Panel19.Controls.Add(Me.T4P2P)
        Me.Panel19.Controls.Add(Me.Label46)
        Me.Panel19.Controls.Add(Me.T4W2P)
        Me.Panel19.Controls.Add(Me.Label47)
        Me.Panel19.Controls.Add(Me.T4W2W)
        Me.Panel19.Controls.Add(Me.Label48)
        Me.Panel19.Controls.Add(Me.T4WW)
        Me.Panel19.Controls.Add(Me.Label49)
        Me.Panel19.Controls.Add(Me.Label50)
        Me.Panel19.Controls.Add(Me.Panel20)
        Me.Panel19.Controls.Add(Me.Label51)
        Me.Panel19.Controls.Add(Me.Label52)
        Me.Panel19.Controls.Add(Me.Label53)
        Me.Panel19.Controls.Add(Me.Label54)
        Me.Panel19.Controls.Add(Me.T4Height)
        Me.Panel19.Controls.Add(Me.Panel21)
        Me.Panel19.Controls.Add(Me.Label55)
        Me.Panel19.Controls.Add(Me.T4Width)
        Me.Panel19.Controls.Add(Me.Label56)
        Me.Panel19.Controls.Add(Me.Panel22)
        Me.Panel19.Controls.Add(Me.Panel23)
        Me.Panel19.Controls.Add(Me.T4Bulge)
        Me.Panel19.Controls.Add(Me.Label57)
        Me.Panel19.Controls.Add(Me.Panel24)
        Me.Panel19.Controls.Add(Me.T4Distance)
        Me.Panel19.Controls.Add(Me.Label58)
        Me.Panel19.Controls.Add(Me.T4Active)
        Me.Panel19.Location = New System.Drawing.Point(0, 3)
        Me.Panel19.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(483, 218)
        Me.Panel19.TabIndex = 2
        '
        'WWMils2Microns4
        '
        Me.WWMils2Microns4.Location = New System.Drawing.Point(295, 43)
        Me.WWMils2Microns4.Name = "WWMils2Microns4"
        Me.WWMils2Microns4.Size = New System.Drawing.Size(180, 23)
        Me.WWMils2Microns4.TabIndex = 32
        Me.WWMils2Microns4.Text = "Mils <> Microns"
        Me.WWMils2Microns4.UseVisualStyleBackColor = True
        '
        'WWmu4
        '
        Me.WWmu4.AutoSize = True
        Me.WWmu4.Location = New System.Drawing.Point(462, 27)
        Me.WWmu4.Name = "WWmu4"
        Me.WWmu4.Size = New System.Drawing.Size(13, 13)
        Me.WWmu4.TabIndex = 31
        Me.WWmu4.Text = "u"
        '
        'T4MaxAngle
        '
        Me.T4MaxAngle.ContextMenuStrip = Me.Nul
        Me.T4MaxAngle.Location = New System.Drawing.Point(377, 151)
        Me.T4MaxAngle.Name = "T4MaxAngle"
        Me.T4MaxAngle.Size = New System.Drawing.Size(98, 20)
        Me.T4MaxAngle.TabIndex = 30
        Me.T4MaxAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(292, 154)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(60, 13)
        Me.Label44.TabIndex = 29
        Me.Label44.Text = "Max. Angle"
        '
        'T4MaxLength
        '
        Me.T4MaxLength.ContextMenuStrip = Me.Nul
        Me.T4MaxLength.Location = New System.Drawing.Point(377, 130)
        Me.T4MaxLength.Name = "T4MaxLength"
        Me.T4MaxLength.Size = New System.Drawing.Size(98, 20)
        Me.T4MaxLength.TabIndex = 28
        Me.T4MaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(292, 133)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(66, 13)
        Me.Label45.TabIndex = 27
        Me.Label45.Text = "Max. Length"
        '
        'T4P2P
        '
        Me.T4P2P.ContextMenuStrip = Me.Nul
        Me.T4P2P.Location = New System.Drawing.Point(377, 109)
        Me.T4P2P.Name = "T4P2P"
        Me.T4P2P.Size = New System.Drawing.Size(98, 20)
        Me.T4P2P.TabIndex = 26
        Me.T4P2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(292, 112)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(60, 13)
        Me.Label46.TabIndex = 25
        Me.Label46.Text = "Pad to Pad"
        '
        'T4W2P
        '
        Me.T4W2P.ContextMenuStrip = Me.Nul
        Me.T4W2P.Location = New System.Drawing.Point(377, 88)
        Me.T4W2P.Name = "T4W2P"
        Me.T4W2P.Size = New System.Drawing.Size(98, 20)
        Me.T4W2P.TabIndex = 24
        Me.T4W2P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(292, 91)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(63, 13)
        Me.Label47.TabIndex = 23
        Me.Label47.Text = "Wire to Pad"
        '
        'T4W2W
        '
        Me.T4W2W.ContextMenuStrip = Me.Nul
        Me.T4W2W.Location = New System.Drawing.Point(377, 67)
        Me.T4W2W.Name = "T4W2W"
        Me.T4W2W.Size = New System.Drawing.Size(98, 20)
        Me.T4W2W.TabIndex = 22
        Me.T4W2W.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(292, 70)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(66, 13)
        Me.Label48.TabIndex = 21
        Me.Label48.Text = "Wire to Wire"
        '
        'T4WW
        '
        Me.T4WW.ContextMenuStrip = Me.Nul
        Me.T4WW.Location = New System.Drawing.Point(377, 24)
        Me.T4WW.Name = "T4WW"
        Me.T4WW.Size = New System.Drawing.Size(80, 20)
        Me.T4WW.TabIndex = 20
        Me.T4WW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(292, 27)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(60, 13)
        Me.Label49.TabIndex = 19
        Me.Label49.Text = "Wire Width"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(6, 195)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(72, 13)
        Me.Label50.TabIndex = 18
        Me.Label50.Text = "SBP End Cap"
        '
        'Panel20
        '
        Me.Panel20.Controls.Add(Me.T4EndCapRound)
        Me.Panel20.Controls.Add(Me.T4EndCapFlat)
        Me.Panel20.Location = New System.Drawing.Point(91, 191)
        Me.Panel20.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(128, 21)
        Me.Panel20.TabIndex = 17
        '
        'T4EndCapRound
        '
        Me.T4EndCapRound.AutoSize = True
        Me.T4EndCapRound.Location = New System.Drawing.Point(60, 2)
        Me.T4EndCapRound.Name = "T4EndCapRound"
        Me.T4EndCapRound.Size = New System.Drawing.Size(57, 17)
        Me.T4EndCapRound.TabIndex = 1
        Me.T4EndCapRound.TabStop = True
        Me.T4EndCapRound.Text = "Round"
        Me.T4EndCapRound.UseVisualStyleBackColor = True
        '
        'T4EndCapFlat
        '
        Me.T4EndCapFlat.AutoSize = True
        Me.T4EndCapFlat.Location = New System.Drawing.Point(3, 3)
        Me.T4EndCapFlat.Name = "T4EndCapFlat"
        Me.T4EndCapFlat.Size = New System.Drawing.Size(42, 17)
        Me.T4EndCapFlat.TabIndex = 0
        Me.T4EndCapFlat.TabStop = True
        Me.T4EndCapFlat.Text = "Flat"
        Me.T4EndCapFlat.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(6, 132)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 16
        Me.Label51.Text = "SBP Orientation"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(6, 111)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(52, 13)
        Me.Label52.TabIndex = 15
        Me.Label52.Text = "Tier Type"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(6, 69)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(59, 13)
        Me.Label53.TabIndex = 14
        Me.Label53.Text = "Tier Shape"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(6, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(51, 13)
        Me.Label54.TabIndex = 13
        Me.Label54.Text = "Tier Style"
        '
        'T4Height
        '
        Me.T4Height.ContextMenuStrip = Me.Nul
        Me.T4Height.Location = New System.Drawing.Point(91, 171)
        Me.T4Height.Name = "T4Height"
        Me.T4Height.Size = New System.Drawing.Size(98, 20)
        Me.T4Height.TabIndex = 12
        Me.T4Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.T4Arc)
        Me.Panel21.Controls.Add(Me.T4Flat)
        Me.Panel21.Location = New System.Drawing.Point(91, 65)
        Me.Panel21.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(128, 21)
        Me.Panel21.TabIndex = 4
        '
        'T4Arc
        '
        Me.T4Arc.AutoSize = True
        Me.T4Arc.Location = New System.Drawing.Point(60, 3)
        Me.T4Arc.Name = "T4Arc"
        Me.T4Arc.Size = New System.Drawing.Size(41, 17)
        Me.T4Arc.TabIndex = 1
        Me.T4Arc.TabStop = True
        Me.T4Arc.Text = "Arc"
        Me.T4Arc.UseVisualStyleBackColor = True
        '
        'T4Flat
        '
        Me.T4Flat.AutoSize = True
        Me.T4Flat.Location = New System.Drawing.Point(3, 3)
        Me.T4Flat.Name = "T4Flat"
        Me.T4Flat.Size = New System.Drawing.Size(42, 17)
        Me.T4Flat.TabIndex = 0
        Me.T4Flat.TabStop = True
        Me.T4Flat.Text = "Flat"
        Me.T4Flat.UseVisualStyleBackColor = True
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(6, 174)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(62, 13)
        Me.Label55.TabIndex = 11
        Me.Label55.Text = "SBP Height"
        '
        'T4Width
        '
        Me.T4Width.ContextMenuStrip = Me.Nul
        Me.T4Width.Location = New System.Drawing.Point(91, 150)
        Me.T4Width.Name = "T4Width"
        Me.T4Width.Size = New System.Drawing.Size(98, 20)
        Me.T4Width.TabIndex = 10
        Me.T4Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 153)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(59, 13)
        Me.Label56.TabIndex = 9
        Me.Label56.Text = "SBP Width"
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.T4Angle)
        Me.Panel22.Controls.Add(Me.T4Ortho)
        Me.Panel22.Location = New System.Drawing.Point(91, 128)
        Me.Panel22.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(128, 21)
        Me.Panel22.TabIndex = 8
        '
        'T4Angle
        '
        Me.T4Angle.AutoSize = True
        Me.T4Angle.Location = New System.Drawing.Point(60, 3)
        Me.T4Angle.Name = "T4Angle"
        Me.T4Angle.Size = New System.Drawing.Size(52, 17)
        Me.T4Angle.TabIndex = 1
        Me.T4Angle.TabStop = True
        Me.T4Angle.Text = "Angle"
        Me.T4Angle.UseVisualStyleBackColor = True
        '
        'T4Ortho
        '
        Me.T4Ortho.AutoSize = True
        Me.T4Ortho.Location = New System.Drawing.Point(3, 3)
        Me.T4Ortho.Name = "T4Ortho"
        Me.T4Ortho.Size = New System.Drawing.Size(51, 17)
        Me.T4Ortho.TabIndex = 0
        Me.T4Ortho.TabStop = True
        Me.T4Ortho.Text = "Ortho"
        Me.T4Ortho.UseVisualStyleBackColor = True
        '
        'Panel23
        '
        Me.Panel23.Controls.Add(Me.T4Signal)
        Me.Panel23.Controls.Add(Me.T4Ground)
        Me.Panel23.Controls.Add(Me.T4Power)
        Me.Panel23.Location = New System.Drawing.Point(91, 107)
        Me.Panel23.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(183, 21)
        Me.Panel23.TabIndex = 7
        '
        'T4Signal
        '
        Me.T4Signal.AutoSize = True
        Me.T4Signal.Location = New System.Drawing.Point(122, 3)
        Me.T4Signal.Name = "T4Signal"
        Me.T4Signal.Size = New System.Drawing.Size(54, 17)
        Me.T4Signal.TabIndex = 2
        Me.T4Signal.TabStop = True
        Me.T4Signal.Text = "Signal"
        Me.T4Signal.UseVisualStyleBackColor = True
        '
        'T4Ground
        '
        Me.T4Ground.AutoSize = True
        Me.T4Ground.Location = New System.Drawing.Point(60, 3)
        Me.T4Ground.Name = "T4Ground"
        Me.T4Ground.Size = New System.Drawing.Size(60, 17)
        Me.T4Ground.TabIndex = 1
        Me.T4Ground.TabStop = True
        Me.T4Ground.Text = "Ground"
        Me.T4Ground.UseVisualStyleBackColor = True
        '
        'T4Power
        '
        Me.T4Power.AutoSize = True
        Me.T4Power.Location = New System.Drawing.Point(3, 3)
        Me.T4Power.Name = "T4Power"
        Me.T4Power.Size = New System.Drawing.Size(55, 17)
        Me.T4Power.TabIndex = 0
        Me.T4Power.TabStop = True
        Me.T4Power.Text = "Power"
        Me.T4Power.UseVisualStyleBackColor = True
        '
        'T4Bulge
        '
        Me.T4Bulge.ContextMenuStrip = Me.Nul
        Me.T4Bulge.Location = New System.Drawing.Point(91, 87)
        Me.T4Bulge.Name = "T4Bulge"
        Me.T4Bulge.Size = New System.Drawing.Size(98, 20)
        Me.T4Bulge.TabIndex = 6
        Me.T4Bulge.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 90)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(74, 13)
        Me.Label57.TabIndex = 5
        Me.Label57.Text = "Tier Arc Bulge"
        '
        'Panel24
        '
        Me.Panel24.Controls.Add(Me.T4Guide)
        Me.Panel24.Controls.Add(Me.T4Ring)
        Me.Panel24.Location = New System.Drawing.Point(91, 44)
        Me.Panel24.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(128, 21)
        Me.Panel24.TabIndex = 3
        '
        'T4Guide
        '
        Me.T4Guide.AutoSize = True
        Me.T4Guide.Location = New System.Drawing.Point(60, 3)
        Me.T4Guide.Name = "T4Guide"
        Me.T4Guide.Size = New System.Drawing.Size(53, 17)
        Me.T4Guide.TabIndex = 1
        Me.T4Guide.TabStop = True
        Me.T4Guide.Text = "Guide"
        Me.T4Guide.UseVisualStyleBackColor = True
        '
        'T4Ring
        '
        Me.T4Ring.AutoSize = True
        Me.T4Ring.Location = New System.Drawing.Point(3, 3)
        Me.T4Ring.Name = "T4Ring"
        Me.T4Ring.Size = New System.Drawing.Size(47, 17)
        Me.T4Ring.TabIndex = 0
        Me.T4Ring.TabStop = True
        Me.T4Ring.Text = "Ring"
        Me.T4Ring.UseVisualStyleBackColor = True
        '
        'T4Distance
        '
        Me.T4Distance.ContextMenuStrip = Me.Nul
        Me.T4Distance.Location = New System.Drawing.Point(91, 24)
        Me.T4Distance.Name = "T4Distance"
        Me.T4Distance.Size = New System.Drawing.Size(98, 20)
        Me.T4Distance.TabIndex = 2
        Me.T4Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(6, 27)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 13)
        Me.Label58.TabIndex = 1
        Me.Label58.Text = "Tier Distance"
        '
        'T4Active
        '
        Me.T4Active.AutoSize = True
        Me.T4Active.Location = New System.Drawing.Point(9, 3)
        Me.T4Active.Name = "T4Active"
        Me.T4Active.Size = New System.Drawing.Size(56, 17)
        Me.T4Active.TabIndex = 0
        Me.T4Active.Text = "Active"
        Me.T4Active.UseVisualStyleBackColor = True
        '
        'Options
        '
        Me.Options.Controls.Add(Me.OptSound)
        Me.Options.Controls.Add(Me.OptMouseWheel)
        Me.Options.Controls.Add(Me.OptDieOnly)
        Me.Options.Controls.Add(Me.OptToolTips)
        Me.Options.Controls.Add(Me.OptDieOrigin)
        Me.Options.Controls.Add(Me.OptAttach)
        Me.Options.Controls.Add(Me.OptWires)
        Me.Options.Controls.Add(Me.OptPadText)
        Me.Options.Controls.Add(Me.OptFill)
        Me.Options.Location = New System.Drawing.Point(4, 22)
        Me.Options.Name = "Options"
        Me.Options.Padding = New System.Windows.Forms.Padding(3)
        Me.Options.Size = New System.Drawing.Size(490, 253)
        Me.Options.TabIndex = 1
        Me.Options.Text = "Options"
        Me.Options.UseVisualStyleBackColor = True
        '
        'OptMouseWheel
        '
        Me.OptMouseWheel.AutoSize = True
        Me.OptMouseWheel.Location = New System.Drawing.Point(13, 159)
        Me.OptMouseWheel.Name = "OptMouseWheel"
        Me.OptMouseWheel.Size = New System.Drawing.Size(135, 17)
        Me.OptMouseWheel.TabIndex = 8
        Me.OptMouseWheel.Text = "Reverse Mouse Wheel"
        Me.OptMouseWheel.UseVisualStyleBackColor = True
        '
        'OptDieOnly
        '
        Me.OptDieOnly.AutoSize = True
        Me.OptDieOnly.Location = New System.Drawing.Point(13, 136)
        Me.OptDieOnly.Name = "OptDieOnly"
        Me.OptDieOnly.Size = New System.Drawing.Size(103, 17)
        Me.OptDieOnly.TabIndex = 7
        Me.OptDieOnly.Text = "Display Die Only"
        Me.OptDieOnly.UseVisualStyleBackColor = True
        '
        'OptToolTips
        '
        Me.OptToolTips.AutoSize = True
        Me.OptToolTips.Location = New System.Drawing.Point(13, 115)
        Me.OptToolTips.Name = "OptToolTips"
        Me.OptToolTips.Size = New System.Drawing.Size(107, 17)
        Me.OptToolTips.TabIndex = 6
        Me.OptToolTips.Text = "Display Tool Tips"
        Me.OptToolTips.UseVisualStyleBackColor = True
        '
        'OptDieOrigin
        '
        Me.OptDieOrigin.AutoSize = True
        Me.OptDieOrigin.Location = New System.Drawing.Point(13, 94)
        Me.OptDieOrigin.Name = "OptDieOrigin"
        Me.OptDieOrigin.Size = New System.Drawing.Size(110, 17)
        Me.OptDieOrigin.TabIndex = 5
        Me.OptDieOrigin.Text = "Die Origon Center"
        Me.OptDieOrigin.UseVisualStyleBackColor = True
        '
        'OptAttach
        '
        Me.OptAttach.AutoSize = True
        Me.OptAttach.Location = New System.Drawing.Point(13, 73)
        Me.OptAttach.Name = "OptAttach"
        Me.OptAttach.Size = New System.Drawing.Size(135, 17)
        Me.OptAttach.TabIndex = 4
        Me.OptAttach.Text = "Display Die Attach Pad"
        Me.OptAttach.UseVisualStyleBackColor = True
        '
        'OptWires
        '
        Me.OptWires.AutoSize = True
        Me.OptWires.Location = New System.Drawing.Point(13, 52)
        Me.OptWires.Name = "OptWires"
        Me.OptWires.Size = New System.Drawing.Size(90, 17)
        Me.OptWires.TabIndex = 3
        Me.OptWires.Text = "Display Wires"
        Me.OptWires.UseVisualStyleBackColor = True
        '
        'OptPadText
        '
        Me.OptPadText.AutoSize = True
        Me.OptPadText.Location = New System.Drawing.Point(13, 31)
        Me.OptPadText.Name = "OptPadText"
        Me.OptPadText.Size = New System.Drawing.Size(106, 17)
        Me.OptPadText.TabIndex = 2
        Me.OptPadText.Text = "Display Pad Text"
        Me.OptPadText.UseVisualStyleBackColor = True
        '
        'OptFill
        '
        Me.OptFill.AutoSize = True
        Me.OptFill.Location = New System.Drawing.Point(13, 10)
        Me.OptFill.Name = "OptFill"
        Me.OptFill.Size = New System.Drawing.Size(138, 17)
        Me.OptFill.TabIndex = 1
        Me.OptFill.Text = "Fill CBP with Type Color"
        Me.OptFill.UseVisualStyleBackColor = True
        '
        'Attach
        '
        Me.Attach.Controls.Add(Me.AttachWidth)
        Me.Attach.Controls.Add(Me.Label66)
        Me.Attach.Controls.Add(Me.L5)
        Me.Attach.Controls.Add(Me.Panel27)
        Me.Attach.Controls.Add(Me.RingWidth)
        Me.Attach.Controls.Add(Me.Label64)
        Me.Attach.Controls.Add(Me.RingCount)
        Me.Attach.Controls.Add(Me.Label65)
        Me.Attach.Controls.Add(Me.Label63)
        Me.Attach.Controls.Add(Me.Panel26)
        Me.Attach.Controls.Add(Me.AttachMargin)
        Me.Attach.Controls.Add(Me.Label62)
        Me.Attach.Controls.Add(Me.Label61)
        Me.Attach.Controls.Add(Me.Panel25)
        Me.Attach.Controls.Add(Me.AttachColumns)
        Me.Attach.Controls.Add(Me.Label60)
        Me.Attach.Controls.Add(Me.AttachRows)
        Me.Attach.Controls.Add(Me.Label59)
        Me.Attach.Location = New System.Drawing.Point(4, 22)
        Me.Attach.Name = "Attach"
        Me.Attach.Padding = New System.Windows.Forms.Padding(3)
        Me.Attach.Size = New System.Drawing.Size(490, 253)
        Me.Attach.TabIndex = 3
        Me.Attach.Text = "Attach"
        Me.Attach.UseVisualStyleBackColor = True
        '
        'AttachWidth
        '
        Me.AttachWidth.ContextMenuStrip = Me.Nul
        Me.AttachWidth.Location = New System.Drawing.Point(134, 72)
        Me.AttachWidth.Name = "AttachWidth"
        Me.AttachWidth.Size = New System.Drawing.Size(98, 20)
        Me.AttachWidth.TabIndex = 29
        Me.AttachWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(10, 76)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(67, 13)
        Me.Label66.TabIndex = 28
        Me.Label66.Text = "Hatch Width"
        '
        'L5
        '
        Me.L5.AutoSize = True
        Me.L5.Location = New System.Drawing.Point(10, 118)
        Me.L5.Name = "L5"
        Me.L5.Size = New System.Drawing.Size(116, 13)
        Me.L5.TabIndex = 27
        Me.L5.Text = "Ring Attach Point Style"
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.RingRadial)
        Me.Panel27.Controls.Add(Me.RingOrtho)
        Me.Panel27.Location = New System.Drawing.Point(134, 113)
        Me.Panel27.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(128, 21)
        Me.Panel27.TabIndex = 26
        '
        'RingRadial
        '
        Me.RingRadial.AutoSize = True
        Me.RingRadial.Location = New System.Drawing.Point(60, 3)
        Me.RingRadial.Name = "RingRadial"
        Me.RingRadial.Size = New System.Drawing.Size(55, 17)
        Me.RingRadial.TabIndex = 1
        Me.RingRadial.TabStop = True
        Me.RingRadial.Text = "Radial"
        Me.RingRadial.UseVisualStyleBackColor = True
        '
        'RingOrtho
        '
        Me.RingOrtho.AutoSize = True
        Me.RingOrtho.Location = New System.Drawing.Point(3, 3)
        Me.RingOrtho.Name = "RingOrtho"
        Me.RingOrtho.Size = New System.Drawing.Size(51, 17)
        Me.RingOrtho.TabIndex = 0
        Me.RingOrtho.TabStop = True
        Me.RingOrtho.Text = "Ortho"
        Me.RingOrtho.UseVisualStyleBackColor = True
        '
        'RingWidth
        '
        Me.RingWidth.ContextMenuStrip = Me.Nul
        Me.RingWidth.Location = New System.Drawing.Point(134, 177)
        Me.RingWidth.Name = "RingWidth"
        Me.RingWidth.Size = New System.Drawing.Size(98, 20)
        Me.RingWidth.TabIndex = 25
        Me.RingWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(10, 181)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(96, 13)
        Me.Label64.TabIndex = 24
        Me.Label64.Text = "Attach Point Width"
        '
        'RingCount
        '
        Me.RingCount.ContextMenuStrip = Me.Nul
        Me.RingCount.Location = New System.Drawing.Point(134, 156)
        Me.RingCount.Name = "RingCount"
        Me.RingCount.Size = New System.Drawing.Size(98, 20)
        Me.RingCount.TabIndex = 23
        Me.RingCount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(10, 160)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(96, 13)
        Me.Label65.TabIndex = 22
        Me.Label65.Text = "Attach Point Count"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(10, 139)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(90, 13)
        Me.Label63.TabIndex = 21
        Me.Label63.Text = "Ring Attach Point"
        '
        'Panel26
        '
        Me.Panel26.Controls.Add(Me.RingNone)
        Me.Panel26.Controls.Add(Me.RingBoth)
        Me.Panel26.Controls.Add(Me.RingSide)
        Me.Panel26.Controls.Add(Me.RingCorner)
        Me.Panel26.Location = New System.Drawing.Point(134, 134)
        Me.Panel26.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(244, 21)
        Me.Panel26.TabIndex = 20
        '
        'RingNone
        '
        Me.RingNone.AutoSize = True
        Me.RingNone.Location = New System.Drawing.Point(174, 3)
        Me.RingNone.Name = "RingNone"
        Me.RingNone.Size = New System.Drawing.Size(51, 17)
        Me.RingNone.TabIndex = 3
        Me.RingNone.TabStop = True
        Me.RingNone.Text = "None"
        Me.RingNone.UseVisualStyleBackColor = True
        '
        'RingBoth
        '
        Me.RingBoth.AutoSize = True
        Me.RingBoth.Location = New System.Drawing.Point(117, 3)
        Me.RingBoth.Name = "RingBoth"
        Me.RingBoth.Size = New System.Drawing.Size(47, 17)
        Me.RingBoth.TabIndex = 2
        Me.RingBoth.TabStop = True
        Me.RingBoth.Text = "Both"
        Me.RingBoth.UseVisualStyleBackColor = True
        '
        'RingSide
        '
        Me.RingSide.AutoSize = True
        Me.RingSide.Location = New System.Drawing.Point(60, 3)
        Me.RingSide.Name = "RingSide"
        Me.RingSide.Size = New System.Drawing.Size(46, 17)
        Me.RingSide.TabIndex = 1
        Me.RingSide.TabStop = True
        Me.RingSide.Text = "Side"
        Me.RingSide.UseVisualStyleBackColor = True
        '
        'RingCorner
        '
        Me.RingCorner.AutoSize = True
        Me.RingCorner.Location = New System.Drawing.Point(3, 3)
        Me.RingCorner.Name = "RingCorner"
        Me.RingCorner.Size = New System.Drawing.Size(56, 17)
        Me.RingCorner.TabIndex = 0
        Me.RingCorner.TabStop = True
        Me.RingCorner.Text = "Corner"
        Me.RingCorner.UseVisualStyleBackColor = True
        '
        'AttachMargin
        '
        Me.AttachMargin.ContextMenuStrip = Me.Nul
        Me.AttachMargin.Location = New System.Drawing.Point(134, 93)
        Me.AttachMargin.Name = "AttachMargin"
        Me.AttachMargin.Size = New System.Drawing.Size(98, 20)
        Me.AttachMargin.TabIndex = 19
        Me.AttachMargin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(10, 97)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(73, 13)
        Me.Label62.TabIndex = 18
        Me.Label62.Text = "Attach Margin"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(10, 13)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(64, 13)
        Me.Label61.TabIndex = 17
        Me.Label61.Text = "Attach Style"
        '
        'Panel25
        '
        Me.Panel25.Controls.Add(Me.AttachNone)
        Me.Panel25.Controls.Add(Me.AttachHatch)
        Me.Panel25.Controls.Add(Me.AttachSolid)
        Me.Panel25.Location = New System.Drawing.Point(134, 8)
        Me.Panel25.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(185, 21)
        Me.Panel25.TabIndex = 16
        '
        'AttachNone
        '
        Me.AttachNone.AutoSize = True
        Me.AttachNone.Location = New System.Drawing.Point(117, 3)
        Me.AttachNone.Name = "AttachNone"
        Me.AttachNone.Size = New System.Drawing.Size(51, 17)
        Me.AttachNone.TabIndex = 2
        Me.AttachNone.TabStop = True
        Me.AttachNone.Text = "None"
        Me.AttachNone.UseVisualStyleBackColor = True
        '
        'AttachHatch
        '
        Me.AttachHatch.AutoSize = True
        Me.AttachHatch.Location = New System.Drawing.Point(60, 3)
        Me.AttachHatch.Name = "AttachHatch"
        Me.AttachHatch.Size = New System.Drawing.Size(54, 17)
        Me.AttachHatch.TabIndex = 1
        Me.AttachHatch.TabStop = True
        Me.AttachHatch.Text = "Hatch"
        Me.AttachHatch.UseVisualStyleBackColor = True
        '
        'AttachSolid
        '
        Me.AttachSolid.AutoSize = True
        Me.AttachSolid.Location = New System.Drawing.Point(3, 3)
        Me.AttachSolid.Name = "AttachSolid"
        Me.AttachSolid.Size = New System.Drawing.Size(48, 17)
        Me.AttachSolid.TabIndex = 0
        Me.AttachSolid.TabStop = True
        Me.AttachSolid.Text = "Solid"
        Me.AttachSolid.UseVisualStyleBackColor = True
        '
        'AttachColumns
        '
        Me.AttachColumns.ContextMenuStrip = Me.Nul
        Me.AttachColumns.Location = New System.Drawing.Point(134, 51)
        Me.AttachColumns.Name = "AttachColumns"
        Me.AttachColumns.Size = New System.Drawing.Size(98, 20)
        Me.AttachColumns.TabIndex = 6
        Me.AttachColumns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(10, 55)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(79, 13)
        Me.Label60.TabIndex = 5
        Me.Label60.Text = "Hatch Columns"
        '
        'AttachRows
        '
        Me.AttachRows.ContextMenuStrip = Me.Nul
        Me.AttachRows.Location = New System.Drawing.Point(134, 30)
        Me.AttachRows.Name = "AttachRows"
        Me.AttachRows.Size = New System.Drawing.Size(98, 20)
        Me.AttachRows.TabIndex = 4
        Me.AttachRows.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(10, 34)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(66, 13)
        Me.Label59.TabIndex = 3
        Me.Label59.Text = "Hatch Rows"
        '
        'FanOut
        '
        Me.FanOut.Controls.Add(Me.FOUntangle)
        Me.FanOut.Controls.Add(Me.FOCKDRC)
        Me.FanOut.Controls.Add(Me.FOKeepGroups)
        Me.FanOut.Controls.Add(Me.Panel30)
        Me.FanOut.Controls.Add(Me.Label73)
        Me.FanOut.Controls.Add(Me.FOPushPull)
        Me.FanOut.Controls.Add(Me.FOEffort)
        Me.FanOut.Controls.Add(Me.Label69)
        Me.FanOut.Controls.Add(Me.FOOverrun)
        Me.FanOut.Controls.Add(Me.Label68)
        Me.FanOut.Controls.Add(Me.FOKeepEdges)
        Me.FanOut.Controls.Add(Me.FOKeepOrder)
        Me.FanOut.Controls.Add(Me.Label67)
        Me.FanOut.Controls.Add(Me.Panel28)
        Me.FanOut.Controls.Add(Me.FOTop)
        Me.FanOut.Controls.Add(Me.FORight)
        Me.FanOut.Controls.Add(Me.FOBottom)
        Me.FanOut.Controls.Add(Me.FOLeft)
        Me.FanOut.Controls.Add(Me.FOCenter)
        Me.FanOut.Controls.Add(Me.FOClear)
        Me.FanOut.Location = New System.Drawing.Point(4, 22)
        Me.FanOut.Name = "FanOut"
        Me.FanOut.Size = New System.Drawing.Size(490, 253)
        Me.FanOut.TabIndex = 4
        Me.FanOut.Text = "Fanout"
        Me.FanOut.UseVisualStyleBackColor = True
        '
        'FOUntangle
        '
        Me.FOUntangle.AutoSize = True
        Me.FOUntangle.Location = New System.Drawing.Point(377, 73)
        Me.FOUntangle.Name = "FOUntangle"
        Me.FOUntangle.Size = New System.Drawing.Size(69, 17)
        Me.FOUntangle.TabIndex = 30
        Me.FOUntangle.Text = "Untangle"
        Me.FOUntangle.UseVisualStyleBackColor = True
        '
        'FOCKDRC
        '
        Me.FOCKDRC.AutoSize = True
        Me.FOCKDRC.Location = New System.Drawing.Point(377, 53)
        Me.FOCKDRC.Name = "FOCKDRC"
        Me.FOCKDRC.Size = New System.Drawing.Size(83, 17)
        Me.FOCKDRC.TabIndex = 29
        Me.FOCKDRC.Text = "Check DRC"
        Me.FOCKDRC.UseVisualStyleBackColor = True
        '
        'FOKeepGroups
        '
        Me.FOKeepGroups.AutoSize = True
        Me.FOKeepGroups.Location = New System.Drawing.Point(155, 31)
        Me.FOKeepGroups.Name = "FOKeepGroups"
        Me.FOKeepGroups.Size = New System.Drawing.Size(88, 17)
        Me.FOKeepGroups.TabIndex = 28
        Me.FOKeepGroups.Text = "Keep Groups"
        Me.FOKeepGroups.UseVisualStyleBackColor = True
        '
        'Panel30
        '
        Me.Panel30.Controls.Add(Me.FOPrecision2)
        Me.Panel30.Controls.Add(Me.FOPrecision1)
        Me.Panel30.Controls.Add(Me.FOPrecision0)
        Me.Panel30.Location = New System.Drawing.Point(63, 49)
        Me.Panel30.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(144, 21)
        Me.Panel30.TabIndex = 27
        '
        'FOPrecision2
        '
        Me.FOPrecision2.AutoSize = True
        Me.FOPrecision2.Location = New System.Drawing.Point(90, 2)
        Me.FOPrecision2.Name = "FOPrecision2"
        Me.FOPrecision2.Size = New System.Drawing.Size(46, 17)
        Me.FOPrecision2.TabIndex = 2
        Me.FOPrecision2.Text = ".000"
        Me.FOPrecision2.UseVisualStyleBackColor = True
        '
        'FOPrecision1
        '
        Me.FOPrecision1.AutoSize = True
        Me.FOPrecision1.Location = New System.Drawing.Point(45, 3)
        Me.FOPrecision1.Name = "FOPrecision1"
        Me.FOPrecision1.Size = New System.Drawing.Size(40, 17)
        Me.FOPrecision1.TabIndex = 1
        Me.FOPrecision1.Text = ".00"
        Me.FOPrecision1.UseVisualStyleBackColor = True
        '
        'FOPrecision0
        '
        Me.FOPrecision0.AutoSize = True
        Me.FOPrecision0.Checked = True
        Me.FOPrecision0.Location = New System.Drawing.Point(3, 3)
        Me.FOPrecision0.Name = "FOPrecision0"
        Me.FOPrecision0.Size = New System.Drawing.Size(34, 17)
        Me.FOPrecision0.TabIndex = 0
        Me.FOPrecision0.TabStop = True
        Me.FOPrecision0.Text = ".0"
        Me.FOPrecision0.UseVisualStyleBackColor = True
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(10, 51)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(50, 13)
        Me.Label73.TabIndex = 26
        Me.Label73.Text = "Precision"
        '
        'FOPushPull
        '
        Me.FOPushPull.AutoSize = True
        Me.FOPushPull.Location = New System.Drawing.Point(13, 220)
        Me.FOPushPull.Name = "FOPushPull"
        Me.FOPushPull.Size = New System.Drawing.Size(147, 17)
        Me.FOPushPull.TabIndex = 25
        Me.FOPushPull.Text = "Push Pull Fanout Process"
        Me.FOPushPull.UseVisualStyleBackColor = True
        '
        'FOEffort
        '
        Me.FOEffort.ContextMenuStrip = Me.Nul
        Me.FOEffort.Location = New System.Drawing.Point(377, 32)
        Me.FOEffort.Name = "FOEffort"
        Me.FOEffort.Size = New System.Drawing.Size(98, 20)
        Me.FOEffort.TabIndex = 24
        Me.FOEffort.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(292, 35)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(73, 13)
        Me.Label69.TabIndex = 23
        Me.Label69.Text = "Process Effort"
        '
        'FOOverrun
        '
        Me.FOOverrun.ContextMenuStrip = Me.Nul
        Me.FOOverrun.Location = New System.Drawing.Point(377, 11)
        Me.FOOverrun.Name = "FOOverrun"
        Me.FOOverrun.Size = New System.Drawing.Size(98, 20)
        Me.FOOverrun.TabIndex = 22
        Me.FOOverrun.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(292, 14)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(77, 13)
        Me.Label68.TabIndex = 21
        Me.Label68.Text = "Tier Overrun %"
        '
        'FOKeepEdges
        '
        Me.FOKeepEdges.AutoSize = True
        Me.FOKeepEdges.Location = New System.Drawing.Point(13, 199)
        Me.FOKeepEdges.Name = "FOKeepEdges"
        Me.FOKeepEdges.Size = New System.Drawing.Size(221, 17)
        Me.FOKeepEdges.TabIndex = 20
        Me.FOKeepEdges.Text = "Keep Edge Information When Processing"
        Me.FOKeepEdges.UseVisualStyleBackColor = True
        '
        'FOKeepOrder
        '
        Me.FOKeepOrder.AutoSize = True
        Me.FOKeepOrder.Location = New System.Drawing.Point(13, 178)
        Me.FOKeepOrder.Name = "FOKeepOrder"
        Me.FOKeepOrder.Size = New System.Drawing.Size(185, 17)
        Me.FOKeepOrder.TabIndex = 19
        Me.FOKeepOrder.Text = "Keep Pin Order When Processing"
        Me.FOKeepOrder.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(10, 160)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(40, 13)
        Me.Label67.TabIndex = 18
        Me.Label67.Text = "Fanout"
        '
        'Panel28
        '
        Me.Panel28.Controls.Add(Me.FOSelected)
        Me.Panel28.Controls.Add(Me.FOAll)
        Me.Panel28.Location = New System.Drawing.Point(95, 156)
        Me.Panel28.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(128, 21)
        Me.Panel28.TabIndex = 17
        '
        'FOSelected
        '
        Me.FOSelected.AutoSize = True
        Me.FOSelected.Location = New System.Drawing.Point(60, 3)
        Me.FOSelected.Name = "FOSelected"
        Me.FOSelected.Size = New System.Drawing.Size(67, 17)
        Me.FOSelected.TabIndex = 1
        Me.FOSelected.Text = "Selected"
        Me.FOSelected.UseVisualStyleBackColor = True
        '
        'FOAll
        '
        Me.FOAll.AutoSize = True
        Me.FOAll.Checked = True
        Me.FOAll.Location = New System.Drawing.Point(3, 3)
        Me.FOAll.Name = "FOAll"
        Me.FOAll.Size = New System.Drawing.Size(36, 17)
        Me.FOAll.TabIndex = 0
        Me.FOAll.TabStop = True
        Me.FOAll.Text = "All"
        Me.FOAll.UseVisualStyleBackColor = True
        '
        'FOTop
        '
        Me.FOTop.AutoSize = True
        Me.FOTop.Location = New System.Drawing.Point(13, 136)
        Me.FOTop.Name = "FOTop"
        Me.FOTop.Size = New System.Drawing.Size(109, 17)
        Me.FOTop.TabIndex = 8
        Me.FOTop.Text = "Fanout Top Edge"
        Me.FOTop.UseVisualStyleBackColor = True
        '
        'FORight
        '
        Me.FORight.AutoSize = True
        Me.FORight.Location = New System.Drawing.Point(13, 115)
        Me.FORight.Name = "FORight"
        Me.FORight.Size = New System.Drawing.Size(115, 17)
        Me.FORight.TabIndex = 7
        Me.FORight.Text = "Fanout Right Edge"
        Me.FORight.UseVisualStyleBackColor = True
        '
        'FOBottom
        '
        Me.FOBottom.AutoSize = True
        Me.FOBottom.Location = New System.Drawing.Point(13, 94)
        Me.FOBottom.Name = "FOBottom"
        Me.FOBottom.Size = New System.Drawing.Size(123, 17)
        Me.FOBottom.TabIndex = 6
        Me.FOBottom.Text = "Fanout Bottom Edge"
        Me.FOBottom.UseVisualStyleBackColor = True
        '
        'FOLeft
        '
        Me.FOLeft.AutoSize = True
        Me.FOLeft.Location = New System.Drawing.Point(13, 73)
        Me.FOLeft.Name = "FOLeft"
        Me.FOLeft.Size = New System.Drawing.Size(108, 17)
        Me.FOLeft.TabIndex = 5
        Me.FOLeft.Text = "Fanout Left Edge"
        Me.FOLeft.UseVisualStyleBackColor = True
        '
        'FOCenter
        '
        Me.FOCenter.AutoSize = True
        Me.FOCenter.Location = New System.Drawing.Point(13, 31)
        Me.FOCenter.Name = "FOCenter"
        Me.FOCenter.Size = New System.Drawing.Size(130, 17)
        Me.FOCenter.TabIndex = 3
        Me.FOCenter.Text = "Center Fanout Groups"
        Me.FOCenter.UseVisualStyleBackColor = True
        '
        'FOClear
        '
        Me.FOClear.AutoSize = True
        Me.FOClear.Location = New System.Drawing.Point(13, 10)
        Me.FOClear.Name = "FOClear"
        Me.FOClear.Size = New System.Drawing.Size(175, 17)
        Me.FOClear.TabIndex = 2
        Me.FOClear.Text = "Clear Fanout Before Processing"
        Me.FOClear.UseVisualStyleBackColor = True
        '
        'SaveBton
        '
        Me.SaveBton.Location = New System.Drawing.Point(177, 291)
        Me.SaveBton.Name = "SaveBton"
        Me.SaveBton.Size = New System.Drawing.Size(75, 23)
        Me.SaveBton.TabIndex = 1
        Me.SaveBton.TabStop = False
        Me.SaveBton.Text = "Save"
        Me.SaveBton.UseVisualStyleBackColor = True
        '
        'LoadBton
        '
        Me.LoadBton.Location = New System.Drawing.Point(96, 291)
        Me.LoadBton.Name = "LoadBton"
        Me.LoadBton.Size = New System.Drawing.Size(75, 23)
        Me.LoadBton.TabIndex = 2
        Me.LoadBton.TabStop = False
        Me.LoadBton.Text = "Load"
        Me.LoadBton.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(422, 291)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(75, 23)
        Me.CancelBton.TabIndex = 3
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(258, 291)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBton.TabIndex = 4
        Me.ApplyBton.TabStop = False
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'RefreshBton
        '
        Me.RefreshBton.Location = New System.Drawing.Point(15, 291)
        Me.RefreshBton.Name = "RefreshBton"
        Me.RefreshBton.Size = New System.Drawing.Size(75, 23)
        Me.RefreshBton.TabIndex = 5
        Me.RefreshBton.TabStop = False
        Me.RefreshBton.Text = "Refresh"
        Me.RefreshBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(341, 291)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(75, 23)
        Me.OKBton.TabIndex = 6
        Me.OKBton.TabStop = False
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(13, 220)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(147, 17)
        Me.CheckBox1.TabIndex = 25
        Me.CheckBox1.Text = "Push Pull Fanout Process"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(377, 32)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(98, 20)
        Me.TextBox1.TabIndex = 24
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(292, 35)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(73, 13)
        Me.Label70.TabIndex = 23
        Me.Label70.Text = "Process Effort"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(377, 11)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(98, 20)
        Me.TextBox2.TabIndex = 22
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(292, 14)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(77, 13)
        Me.Label71.TabIndex = 21
        Me.Label71.Text = "Tier Overrun %"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(13, 199)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(221, 17)
        Me.CheckBox2.TabIndex = 20
        Me.CheckBox2.Text = "Keep Edge Information When Processing"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(13, 178)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(185, 17)
        Me.CheckBox3.TabIndex = 19
        Me.CheckBox3.Text = "Keep Pin Order When Processing"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(10, 160)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(40, 13)
        Me.Label72.TabIndex = 18
        Me.Label72.Text = "Fanout"
        '
        'Panel29
        '
        Me.Panel29.Controls.Add(Me.RadioButton1)
        Me.Panel29.Controls.Add(Me.RadioButton2)
        Me.Panel29.Location = New System.Drawing.Point(95, 156)
        Me.Panel29.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(128, 21)
        Me.Panel29.TabIndex = 17
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(60, 3)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(67, 17)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Selected"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(3, 3)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton2.TabIndex = 0
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "All"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(13, 136)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(109, 17)
        Me.CheckBox4.TabIndex = 8
        Me.CheckBox4.Text = "Fanout Top Edge"
        Me.CheckBox4.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(13, 115)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox5.TabIndex = 7
        Me.CheckBox5.Text = "Fanout Right Edge"
        Me.CheckBox5.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(13, 94)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox6.TabIndex = 6
        Me.CheckBox6.Text = "Fanout Bottom Edge"
        Me.CheckBox6.UseVisualStyleBackColor = True
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.Location = New System.Drawing.Point(13, 73)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(108, 17)
        Me.CheckBox7.TabIndex = 5
        Me.CheckBox7.Text = "Fanout Left Edge"
        Me.CheckBox7.UseVisualStyleBackColor = True
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.Location = New System.Drawing.Point(13, 31)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(130, 17)
        Me.CheckBox8.TabIndex = 3
        Me.CheckBox8.Text = "Center Fanout Groups"
        Me.CheckBox8.UseVisualStyleBackColor = True
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.Location = New System.Drawing.Point(13, 10)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(175, 17)
        Me.CheckBox9.TabIndex = 2
        Me.CheckBox9.Text = "Clear Fanout Before Processing"
        Me.CheckBox9.UseVisualStyleBackColor = True
        '
        'OptSound
        '
        Me.OptSound.AutoSize = True
        Me.OptSound.Location = New System.Drawing.Point(13, 182)
        Me.OptSound.Name = "OptSound"
        Me.OptSound.Size = New System.Drawing.Size(57, 17)
        Me.OptSound.TabIndex = 9
        Me.OptSound.Text = "Sound"
        Me.OptSound.UseVisualStyleBackColor = True
        '
        'Defaults
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(504, 317)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.RefreshBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.LoadBton)
        Me.Controls.Add(Me.SaveBton)
        Me.Controls.Add(Me.Def)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Defaults"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Defaults"
        Me.Def.ResumeLayout(False)
        Me.ExternalTools.ResumeLayout(False)
        Me.ExternalTools.PerformLayout()
        Me.Tiers.ResumeLayout(False)
        Me.TiersTab.ResumeLayout(False)
        Me.Tier1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Tier2.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Tier3.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Tier4.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Options.ResumeLayout(False)
        Me.Options.PerformLayout()
        Me.Attach.ResumeLayout(False)
        Me.Attach.PerformLayout()
        Me.Panel27.ResumeLayout(False)
        Me.Panel27.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.FanOut.ResumeLayout(False)
        Me.FanOut.PerformLayout()
        Me.Panel30.ResumeLayout(False)
        Me.Panel30.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.Panel29.ResumeLayout(False)
        Me.Panel29.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
