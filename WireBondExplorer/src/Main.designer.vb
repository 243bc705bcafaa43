Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.SB = New System.Windows.Forms.Panel
        Me.FL = New System.Windows.Forms.Panel
        Me.FL2 = New System.Windows.Forms.Label
        Me.FL4 = New System.Windows.Forms.Label
        Me.FL3 = New System.Windows.Forms.Label
        Me.FL1 = New System.Windows.Forms.Label
        Me.ToolBox = New System.Windows.Forms.Panel
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.TsOptions = New System.Windows.Forms.ToolStrip
        Me.Nav = New System.Windows.Forms.Panel
        Me.Menu1 = New System.Windows.Forms.MenuStrip
        Me.DoFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.DoExport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.DoImport = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.DoProject1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoProject2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoProject3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoProject4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.DoFillPads = New System.Windows.Forms.ToolStripMenuItem
        Me.DoPadText = New System.Windows.Forms.ToolStripMenuItem
        Me.DoWires = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieAttachPad = New System.Windows.Forms.ToolStripMenuItem
        Me.DoToolTips = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieOnly = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieOriginCenter = New System.Windows.Forms.ToolStripMenuItem
        Me.DoMouseWheel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSound = New System.Windows.Forms.ToolStripMenuItem
        Me.DoProperties = New System.Windows.Forms.ToolStripMenuItem
        Me.DoTools = New System.Windows.Forms.ToolStripMenuItem
        Me.DoToolsSpacer = New System.Windows.Forms.ToolStripSeparator
        Me.DoHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ManageLicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContactToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator
        Me.DoView = New System.Windows.Forms.ToolStripMenuItem
        Me.DoViewPDFFile = New System.Windows.Forms.ToolStripMenuItem
        Me.DoViewKMDFile = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator
        Me.DoResetToInitialState = New System.Windows.Forms.ToolStripMenuItem
        Me.DoCleanUpKmdFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator
        Me.DoAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.Fopen = New System.Windows.Forms.OpenFileDialog
        Me.Stat = New System.Windows.Forms.StatusStrip
        Me.X = New System.Windows.Forms.ToolStripStatusLabel
        Me.Y = New System.Windows.Forms.ToolStripStatusLabel
        Me.misc = New System.Windows.Forms.ToolStripStatusLabel
        Me.Fsave = New System.Windows.Forms.SaveFileDialog
        Me.IL1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MainTools = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.Cmd = New System.Windows.Forms.TextBox
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Log = New System.Windows.Forms.ComboBox
        Me.PDoc1 = New System.Drawing.Printing.PrintDocument
        Me.PDoc0 = New System.Windows.Forms.PrintDialog
        Me.PSetup = New System.Windows.Forms.PageSetupDialog
        Me.T = New System.Windows.Forms.Label
        Me.TailTick = New System.Windows.Forms.Timer(Me.components)
        Me.KMD = New System.Windows.Forms.TextBox
        Me.MTbNew = New System.Windows.Forms.ToolStripButton
        Me.MTbOpen = New System.Windows.Forms.ToolStripButton
        Me.MTbSave = New System.Windows.Forms.ToolStripButton
        Me.MTbPrint = New System.Windows.Forms.ToolStripButton
        Me.MTbDefaultProp = New System.Windows.Forms.ToolStripButton
        Me.MTbDieProp = New System.Windows.Forms.ToolStripButton
        Me.MTbTierProp = New System.Windows.Forms.ToolStripButton
        Me.MTbCBPProp = New System.Windows.Forms.ToolStripButton
        Me.MTbDieAttach = New System.Windows.Forms.ToolStripButton
        Me.MTbTierAssignment = New System.Windows.Forms.ToolStripButton
        Me.MTbRuler = New System.Windows.Forms.ToolStripButton
        Me.MTbFanout = New System.Windows.Forms.ToolStripButton
        Me.MTbSelect = New System.Windows.Forms.ToolStripButton
        Me.MTbSplit = New System.Windows.Forms.ToolStripButton
        Me.MTbStitch = New System.Windows.Forms.ToolStripButton
        Me.TB3DView = New System.Windows.Forms.ToolStripDropDownButton
        Me.TBWireBonSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.TBView3D = New System.Windows.Forms.ToolStripMenuItem
        Me.MTbRun = New System.Windows.Forms.ToolStripButton
        Me.MTbPause = New System.Windows.Forms.ToolStripButton
        Me.MTbStep = New System.Windows.Forms.ToolStripButton
        Me.MTbStop = New System.Windows.Forms.ToolStripButton
        Me.DP = New System.Windows.Forms.PictureBox
        Me.TbTier1 = New System.Windows.Forms.ToolStripButton
        Me.TbTier2 = New System.Windows.Forms.ToolStripButton
        Me.TbTier3 = New System.Windows.Forms.ToolStripButton
        Me.TbTier4 = New System.Windows.Forms.ToolStripButton
        Me.TbAll = New System.Windows.Forms.ToolStripButton
        Me.TbSelected = New System.Windows.Forms.ToolStripButton
        Me.TbMove = New System.Windows.Forms.ToolStripButton
        Me.TbMove2Tier = New System.Windows.Forms.ToolStripButton
        Me.TbDie2Excel = New System.Windows.Forms.ToolStripButton
        Me.TbDelete = New System.Windows.Forms.ToolStripButton
        Me.TbFillPads = New System.Windows.Forms.ToolStripButton
        Me.TbPadText = New System.Windows.Forms.ToolStripButton
        Me.TbWires = New System.Windows.Forms.ToolStripButton
        Me.TbDieAttachPad = New System.Windows.Forms.ToolStripButton
        Me.TbToolTips = New System.Windows.Forms.ToolStripButton
        Me.TbDieOnly = New System.Windows.Forms.ToolStripButton
        Me.TbDieOriginCenter = New System.Windows.Forms.ToolStripButton
        Me.TbMouseWheel = New System.Windows.Forms.ToolStripButton
        Me.TbSound = New System.Windows.Forms.ToolStripButton
        Me.TbEscape = New System.Windows.Forms.ToolStripButton
        Me.World = New System.Windows.Forms.PictureBox
        Me.NavWindow = New System.Windows.Forms.Button
        Me.NavPan = New System.Windows.Forms.Button
        Me.NavZall = New System.Windows.Forms.Button
        Me.NavDown = New System.Windows.Forms.Button
        Me.NavUp = New System.Windows.Forms.Button
        Me.NavLeft = New System.Windows.Forms.Button
        Me.NavRight = New System.Windows.Forms.Button
        Me.NavZout = New System.Windows.Forms.Button
        Me.NavZin = New System.Windows.Forms.Button
        Me.DoNew = New System.Windows.Forms.ToolStripMenuItem
        Me.DoOpenProject = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLoadPinList = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLoadLIQ = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLoadDefaults = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSave = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveProject = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveProjectAs = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.DoSavePinList = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSavePinList1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSavePinList2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSavePinList3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSavePinList4 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveLIQ = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveDefaults = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveWirelist = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSaveWireBondFiles = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieExportToExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Excel1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Excel2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Excel3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Excel4 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSBPExportToExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieExportToWord = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Word1 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Word2 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Word3 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDie2Word4 = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSBPExportSBPsToWord = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLIQExportShortFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.DoExportDXF = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieImportFromExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSBPImportFromExcel = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieImportFromWord = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSBPImportFromWord = New System.Windows.Forms.ToolStripMenuItem
        Me.DoLIQImportShortFormat = New System.Windows.Forms.ToolStripMenuItem
        Me.DoImportPadRingExplorerLIQ = New System.Windows.Forms.ToolStripMenuItem
        Me.DoPageSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.DoPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.ToPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToFileAndViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoViewEditAFile = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDefaults = New System.Windows.Forms.ToolStripMenuItem
        Me.DoProjectProp = New System.Windows.Forms.ToolStripMenuItem
        Me.DoTiers = New System.Windows.Forms.ToolStripMenuItem
        Me.DoPadProp = New System.Windows.Forms.ToolStripMenuItem
        Me.DoDieAttach = New System.Windows.Forms.ToolStripMenuItem
        Me.DoAssign = New System.Windows.Forms.ToolStripMenuItem
        Me.RulerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DoFanout = New System.Windows.Forms.ToolStripMenuItem
        Me.DoSelect = New System.Windows.Forms.ToolStripMenuItem
        Me.DoCBPSplitManager = New System.Windows.Forms.ToolStripMenuItem
        Me.DoStitchManager = New System.Windows.Forms.ToolStripMenuItem
        Me.Do3DView = New System.Windows.Forms.ToolStripMenuItem
        Me.DoWireBondSetup = New System.Windows.Forms.ToolStripMenuItem
        Me.DoView3D = New System.Windows.Forms.ToolStripMenuItem
        Me.SB.SuspendLayout()
        Me.FL.SuspendLayout()
        Me.ToolBox.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.TsOptions.SuspendLayout()
        Me.Nav.SuspendLayout()
        Me.Menu1.SuspendLayout()
        Me.Stat.SuspendLayout()
        Me.MainTools.SuspendLayout()
        CType(Me.DP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.World, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SB
        '
        Me.SB.BackColor = System.Drawing.Color.Silver
        Me.SB.Controls.Add(Me.FL)
        Me.SB.Controls.Add(Me.ToolBox)
        Me.SB.Controls.Add(Me.World)
        Me.SB.Controls.Add(Me.Nav)
        Me.SB.Location = New System.Drawing.Point(10, 48)
        Me.SB.Name = "SB"
        Me.SB.Size = New System.Drawing.Size(90, 444)
        Me.SB.TabIndex = 2
        '
        'FL
        '
        Me.FL.Controls.Add(Me.FL2)
        Me.FL.Controls.Add(Me.FL4)
        Me.FL.Controls.Add(Me.FL3)
        Me.FL.Controls.Add(Me.FL1)
        Me.FL.Location = New System.Drawing.Point(3, 370)
        Me.FL.Name = "FL"
        Me.FL.Size = New System.Drawing.Size(84, 74)
        Me.FL.TabIndex = 26
        '
        'FL2
        '
        Me.FL2.AutoSize = True
        Me.FL2.Location = New System.Drawing.Point(3, 20)
        Me.FL2.Name = "FL2"
        Me.FL2.Size = New System.Drawing.Size(25, 13)
        Me.FL2.TabIndex = 4
        Me.FL2.Text = "FL2"
        Me.FL2.Visible = False
        '
        'FL4
        '
        Me.FL4.AutoSize = True
        Me.FL4.Location = New System.Drawing.Point(3, 54)
        Me.FL4.Name = "FL4"
        Me.FL4.Size = New System.Drawing.Size(25, 13)
        Me.FL4.TabIndex = 3
        Me.FL4.Text = "FL4"
        Me.FL4.Visible = False
        '
        'FL3
        '
        Me.FL3.AutoSize = True
        Me.FL3.Location = New System.Drawing.Point(3, 37)
        Me.FL3.Name = "FL3"
        Me.FL3.Size = New System.Drawing.Size(25, 13)
        Me.FL3.TabIndex = 2
        Me.FL3.Text = "FL3"
        Me.FL3.Visible = False
        '
        'FL1
        '
        Me.FL1.AutoSize = True
        Me.FL1.Location = New System.Drawing.Point(3, 3)
        Me.FL1.Name = "FL1"
        Me.FL1.Size = New System.Drawing.Size(25, 13)
        Me.FL1.TabIndex = 0
        Me.FL1.Text = "FL1"
        Me.FL1.Visible = False
        '
        'ToolBox
        '
        Me.ToolBox.Controls.Add(Me.ToolStrip3)
        Me.ToolBox.Controls.Add(Me.ToolStrip2)
        Me.ToolBox.Controls.Add(Me.TsOptions)
        Me.ToolBox.Location = New System.Drawing.Point(6, 4)
        Me.ToolBox.Name = "ToolBox"
        Me.ToolBox.Size = New System.Drawing.Size(78, 214)
        Me.ToolBox.TabIndex = 27
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbTier1, Me.TbTier2, Me.TbTier3, Me.TbTier4, Me.TbAll, Me.TbSelected})
        Me.ToolStrip3.Location = New System.Drawing.Point(48, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.Size = New System.Drawing.Size(24, 214)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbMove, Me.TbMove2Tier, Me.TbDie2Excel, Me.TbDelete})
        Me.ToolStrip2.Location = New System.Drawing.Point(24, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.Size = New System.Drawing.Size(24, 214)
        Me.ToolStrip2.TabIndex = 1
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'TsOptions
        '
        Me.TsOptions.AllowMerge = False
        Me.TsOptions.CanOverflow = False
        Me.TsOptions.Dock = System.Windows.Forms.DockStyle.Left
        Me.TsOptions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TsOptions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TbFillPads, Me.TbPadText, Me.TbWires, Me.TbDieAttachPad, Me.TbToolTips, Me.TbDieOnly, Me.TbDieOriginCenter, Me.TbMouseWheel, Me.TbSound, Me.TbEscape})
        Me.TsOptions.Location = New System.Drawing.Point(0, 0)
        Me.TsOptions.Name = "TsOptions"
        Me.TsOptions.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TsOptions.Size = New System.Drawing.Size(24, 214)
        Me.TsOptions.TabIndex = 0
        '
        'Nav
        '
        Me.Nav.Controls.Add(Me.NavWindow)
        Me.Nav.Controls.Add(Me.NavPan)
        Me.Nav.Controls.Add(Me.NavZall)
        Me.Nav.Controls.Add(Me.NavDown)
        Me.Nav.Controls.Add(Me.NavUp)
        Me.Nav.Controls.Add(Me.NavLeft)
        Me.Nav.Controls.Add(Me.NavRight)
        Me.Nav.Controls.Add(Me.NavZout)
        Me.Nav.Controls.Add(Me.NavZin)
        Me.Nav.Enabled = False
        Me.Nav.Location = New System.Drawing.Point(6, 244)
        Me.Nav.Name = "Nav"
        Me.Nav.Size = New System.Drawing.Size(72, 72)
        Me.Nav.TabIndex = 7
        '
        'Menu1
        '
        Me.Menu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoFiles, Me.DoOptions, Me.DoProperties, Me.DoTools, Me.DoHelp})
        Me.Menu1.Location = New System.Drawing.Point(0, 0)
        Me.Menu1.Name = "Menu1"
        Me.Menu1.Size = New System.Drawing.Size(727, 24)
        Me.Menu1.TabIndex = 4
        Me.Menu1.Text = "MenuStrip1"
        '
        'DoFiles
        '
        Me.DoFiles.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoNew, Me.DoOpenProject, Me.ToolStripSeparator4, Me.DoLoad, Me.DoSave, Me.ToolStripSeparator1, Me.DoExport, Me.DoImport, Me.ToolStripSeparator8, Me.DoPageSetup, Me.DoPrint, Me.ToolStripMenuItem2, Me.DoViewEditAFile, Me.ToolStripMenuItem1, Me.DoProject1, Me.DoProject2, Me.DoProject3, Me.DoProject4, Me.ToolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.DoFiles.Name = "DoFiles"
        Me.DoFiles.Size = New System.Drawing.Size(37, 20)
        Me.DoFiles.Text = "File"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'DoExport
        '
        Me.DoExport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDieExportToExcel, Me.DoSBPExportToExcel, Me.ToolStripMenuItem3, Me.DoDieExportToWord, Me.DoSBPExportSBPsToWord, Me.ToolStripMenuItem4, Me.DoLIQExportShortFormat, Me.ToolStripSeparator9, Me.DoExportDXF})
        Me.DoExport.Image = My.Resources.Resources.Export
        Me.DoExport.Name = "DoExport"
        Me.DoExport.Size = New System.Drawing.Size(187, 22)
        Me.DoExport.Text = "Export"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(170, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(170, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(170, 6)
        '
        'DoImport
        '
        Me.DoImport.BackColor = System.Drawing.SystemColors.Control
        Me.DoImport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDieImportFromExcel, Me.DoSBPImportFromExcel, Me.ToolStripMenuItem5, Me.DoDieImportFromWord, Me.DoSBPImportFromWord, Me.ToolStripMenuItem6, Me.DoLIQImportShortFormat, Me.DoImportPadRingExplorerLIQ})
        Me.DoImport.Image = My.Resources.Resources.Import
        Me.DoImport.Name = "DoImport"
        Me.DoImport.Size = New System.Drawing.Size(187, 22)
        Me.DoImport.Text = "Import"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(225, 6)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(184, 6)
        '
        'DoProject1
        '
        Me.DoProject1.Name = "DoProject1"
        Me.DoProject1.Size = New System.Drawing.Size(187, 22)
        Me.DoProject1.Text = "Project 1"
        Me.DoProject1.Visible = False
        '
        'DoProject2
        '
        Me.DoProject2.Name = "DoProject2"
        Me.DoProject2.Size = New System.Drawing.Size(187, 22)
        Me.DoProject2.Text = "Project 2"
        Me.DoProject2.Visible = False
        '
        'DoProject3
        '
        Me.DoProject3.Name = "DoProject3"
        Me.DoProject3.Size = New System.Drawing.Size(187, 22)
        Me.DoProject3.Text = "Project 3"
        Me.DoProject3.Visible = False
        '
        'DoProject4
        '
        Me.DoProject4.Name = "DoProject4"
        Me.DoProject4.Size = New System.Drawing.Size(187, 22)
        Me.DoProject4.Text = "Project 4"
        Me.DoProject4.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(184, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'DoOptions
        '
        Me.DoOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoFillPads, Me.DoPadText, Me.DoWires, Me.DoDieAttachPad, Me.DoToolTips, Me.DoDieOnly, Me.DoDieOriginCenter, Me.DoMouseWheel, Me.DoSound})
        Me.DoOptions.Name = "DoOptions"
        Me.DoOptions.Size = New System.Drawing.Size(61, 20)
        Me.DoOptions.Text = "Options"
        '
        'DoFillPads
        '
        Me.DoFillPads.Checked = True
        Me.DoFillPads.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoFillPads.Name = "DoFillPads"
        Me.DoFillPads.Size = New System.Drawing.Size(189, 22)
        Me.DoFillPads.Text = "Fill Pads"
        '
        'DoPadText
        '
        Me.DoPadText.Checked = True
        Me.DoPadText.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoPadText.Name = "DoPadText"
        Me.DoPadText.Size = New System.Drawing.Size(189, 22)
        Me.DoPadText.Text = "Pad Text"
        '
        'DoWires
        '
        Me.DoWires.Checked = True
        Me.DoWires.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoWires.Name = "DoWires"
        Me.DoWires.Size = New System.Drawing.Size(189, 22)
        Me.DoWires.Text = "Wires"
        '
        'DoDieAttachPad
        '
        Me.DoDieAttachPad.Checked = True
        Me.DoDieAttachPad.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoDieAttachPad.Name = "DoDieAttachPad"
        Me.DoDieAttachPad.Size = New System.Drawing.Size(189, 22)
        Me.DoDieAttachPad.Text = "Die Attach Pad"
        '
        'DoToolTips
        '
        Me.DoToolTips.Checked = True
        Me.DoToolTips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoToolTips.Name = "DoToolTips"
        Me.DoToolTips.Size = New System.Drawing.Size(189, 22)
        Me.DoToolTips.Text = "Tool Tips"
        '
        'DoDieOnly
        '
        Me.DoDieOnly.Name = "DoDieOnly"
        Me.DoDieOnly.Size = New System.Drawing.Size(189, 22)
        Me.DoDieOnly.Text = "Die Only"
        '
        'DoDieOriginCenter
        '
        Me.DoDieOriginCenter.Checked = True
        Me.DoDieOriginCenter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DoDieOriginCenter.Name = "DoDieOriginCenter"
        Me.DoDieOriginCenter.Padding = New System.Windows.Forms.Padding(0)
        Me.DoDieOriginCenter.Size = New System.Drawing.Size(189, 20)
        Me.DoDieOriginCenter.Text = "Die Origin Center"
        '
        'DoMouseWheel
        '
        Me.DoMouseWheel.Name = "DoMouseWheel"
        Me.DoMouseWheel.Size = New System.Drawing.Size(189, 22)
        Me.DoMouseWheel.Text = "Reverse Mouse Wheel"
        '
        'DoSound
        '
        Me.DoSound.Name = "DoSound"
        Me.DoSound.Size = New System.Drawing.Size(189, 22)
        Me.DoSound.Text = "Play Sound on  Finish"
        '
        'DoProperties
        '
        Me.DoProperties.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDefaults, Me.DoProjectProp, Me.DoTiers, Me.DoPadProp})
        Me.DoProperties.Name = "DoProperties"
        Me.DoProperties.Size = New System.Drawing.Size(72, 20)
        Me.DoProperties.Text = "Properties"
        '
        'DoTools
        '
        Me.DoTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDieAttach, Me.DoAssign, Me.RulerToolStripMenuItem, Me.DoFanout, Me.DoSelect, Me.DoCBPSplitManager, Me.DoStitchManager, Me.DoToolsSpacer, Me.Do3DView})
        Me.DoTools.Name = "DoTools"
        Me.DoTools.Size = New System.Drawing.Size(48, 20)
        Me.DoTools.Text = "Tools"
        '
        'DoToolsSpacer
        '
        Me.DoToolsSpacer.Name = "DoToolsSpacer"
        Me.DoToolsSpacer.Size = New System.Drawing.Size(181, 6)
        '
        'DoHelp
        '
        Me.DoHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ManageLicenseToolStripMenuItem, Me.ContactToolStripMenuItem, Me.ToolStripMenuItem7, Me.DoView, Me.ToolStripMenuItem9, Me.DoResetToInitialState, Me.DoCleanUpKmdFiles, Me.ToolStripMenuItem8, Me.DoAbout})
        Me.DoHelp.Name = "DoHelp"
        Me.DoHelp.Size = New System.Drawing.Size(44, 20)
        Me.DoHelp.Text = "Help"
        '
        'ManageLicenseToolStripMenuItem
        '
        Me.ManageLicenseToolStripMenuItem.Name = "ManageLicenseToolStripMenuItem"
        Me.ManageLicenseToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ManageLicenseToolStripMenuItem.Text = "Manage License ..."
        '
        'ContactToolStripMenuItem
        '
        Me.ContactToolStripMenuItem.Name = "ContactToolStripMenuItem"
        Me.ContactToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ContactToolStripMenuItem.Text = "Contact ..."
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(258, 6)
        '
        'DoView
        '
        Me.DoView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoViewPDFFile, Me.DoViewKMDFile})
        Me.DoView.Name = "DoView"
        Me.DoView.Size = New System.Drawing.Size(261, 22)
        Me.DoView.Text = "View"
        '
        'DoViewPDFFile
        '
        Me.DoViewPDFFile.Name = "DoViewPDFFile"
        Me.DoViewPDFFile.Size = New System.Drawing.Size(133, 22)
        Me.DoViewPDFFile.Text = "PDF File ..."
        '
        'DoViewKMDFile
        '
        Me.DoViewKMDFile.Name = "DoViewKMDFile"
        Me.DoViewKMDFile.Size = New System.Drawing.Size(133, 22)
        Me.DoViewKMDFile.Text = "KMD File ..."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(258, 6)
        '
        'DoResetToInitialState
        '
        Me.DoResetToInitialState.Name = "DoResetToInitialState"
        Me.DoResetToInitialState.Size = New System.Drawing.Size(261, 22)
        Me.DoResetToInitialState.Text = "Restore to Install State"
        '
        'DoCleanUpKmdFiles
        '
        Me.DoCleanUpKmdFiles.Name = "DoCleanUpKmdFiles"
        Me.DoCleanUpKmdFiles.Size = New System.Drawing.Size(261, 22)
        Me.DoCleanUpKmdFiles.Text = "Cleanup kmd files"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(258, 6)
        '
        'DoAbout
        '
        Me.DoAbout.Name = "DoAbout"
        Me.DoAbout.Size = New System.Drawing.Size(261, 22)
        Me.DoAbout.Text = "About DraneVia Wire Bond Explorer"
        '
        'Fopen
        '
        Me.Fopen.FileName = "OpenFileDialog1"
        '
        'Stat
        '
        Me.Stat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X, Me.Y, Me.misc})
        Me.Stat.Location = New System.Drawing.Point(0, 546)
        Me.Stat.Name = "Stat"
        Me.Stat.Size = New System.Drawing.Size(727, 22)
        Me.Stat.TabIndex = 5
        Me.Stat.Text = "StatusStrip1"
        '
        'X
        '
        Me.X.AutoSize = False
        Me.X.Name = "X"
        Me.X.Size = New System.Drawing.Size(130, 17)
        Me.X.Text = "X ="
        Me.X.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Y
        '
        Me.Y.AutoSize = False
        Me.Y.Name = "Y"
        Me.Y.Size = New System.Drawing.Size(130, 17)
        Me.Y.Text = "Y ="
        Me.Y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'misc
        '
        Me.misc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.misc.Name = "misc"
        Me.misc.Size = New System.Drawing.Size(452, 17)
        Me.misc.Spring = True
        Me.misc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IL1
        '
        Me.IL1.ImageStream = CType(resources.GetObject("IL1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL1.TransparentColor = System.Drawing.Color.Transparent
        Me.IL1.Images.SetKeyName(0, "Colors")
        Me.IL1.Images.SetKeyName(1, "PadText")
        Me.IL1.Images.SetKeyName(2, "Wires")
        Me.IL1.Images.SetKeyName(3, "DieAttach")
        Me.IL1.Images.SetKeyName(4, "DieOnly")
        Me.IL1.Images.SetKeyName(5, "DieOrigin")
        Me.IL1.Images.SetKeyName(6, "ToolTips")
        Me.IL1.Images.SetKeyName(7, "Move")
        Me.IL1.Images.SetKeyName(8, "Move2Tier")
        Me.IL1.Images.SetKeyName(9, "Tier1")
        Me.IL1.Images.SetKeyName(10, "Tier2")
        Me.IL1.Images.SetKeyName(11, "Tier3")
        Me.IL1.Images.SetKeyName(12, "Tier4")
        Me.IL1.Images.SetKeyName(13, "XL")
        Me.IL1.Images.SetKeyName(14, "All")
        Me.IL1.Images.SetKeyName(15, "Selected")
        Me.IL1.Images.SetKeyName(16, "New")
        Me.IL1.Images.SetKeyName(17, "Open")
        Me.IL1.Images.SetKeyName(18, "SAVE")
        Me.IL1.Images.SetKeyName(19, "RULER")
        Me.IL1.Images.SetKeyName(20, "Print")
        Me.IL1.Images.SetKeyName(21, "DownArrow")
        Me.IL1.Images.SetKeyName(22, "LeftArrow")
        Me.IL1.Images.SetKeyName(23, "Minus")
        Me.IL1.Images.SetKeyName(24, "Plus")
        Me.IL1.Images.SetKeyName(25, "RightArrow")
        Me.IL1.Images.SetKeyName(26, "UpArrow")
        Me.IL1.Images.SetKeyName(27, "Zall")
        Me.IL1.Images.SetKeyName(28, "Zwindow")
        Me.IL1.Images.SetKeyName(29, "ZwindowActive")
        Me.IL1.Images.SetKeyName(30, "Pan")
        Me.IL1.Images.SetKeyName(31, "PanActive")
        Me.IL1.Images.SetKeyName(32, "Cancel")
        Me.IL1.Images.SetKeyName(33, "WiresActive")
        Me.IL1.Images.SetKeyName(34, "PadTextActive")
        Me.IL1.Images.SetKeyName(35, "ColorsActive")
        Me.IL1.Images.SetKeyName(36, "DieAttachActive")
        Me.IL1.Images.SetKeyName(37, "ToolTipsActive")
        Me.IL1.Images.SetKeyName(38, "DieOnlyActive")
        Me.IL1.Images.SetKeyName(39, "DieOriginActive")
        Me.IL1.Images.SetKeyName(40, "MoveActive")
        Me.IL1.Images.SetKeyName(41, "Move2TierActive")
        Me.IL1.Images.SetKeyName(42, "XLActive")
        Me.IL1.Images.SetKeyName(43, "CBPProp")
        Me.IL1.Images.SetKeyName(44, "DieProp")
        Me.IL1.Images.SetKeyName(45, "TierProp")
        Me.IL1.Images.SetKeyName(46, "DefaultProp")
        Me.IL1.Images.SetKeyName(47, "DELETE")
        Me.IL1.Images.SetKeyName(48, "LSTBlue")
        Me.IL1.Images.SetKeyName(49, "LSTGreen")
        Me.IL1.Images.SetKeyName(50, "LSTRed")
        Me.IL1.Images.SetKeyName(51, "LSTWhite")
        Me.IL1.Images.SetKeyName(52, "LSTYellow")
        Me.IL1.Images.SetKeyName(53, "DefaultProp")
        Me.IL1.Images.SetKeyName(54, "DieProp")
        Me.IL1.Images.SetKeyName(55, "TierProp")
        Me.IL1.Images.SetKeyName(56, "CBPProp")
        Me.IL1.Images.SetKeyName(57, "DieAttachTool")
        Me.IL1.Images.SetKeyName(58, "TierAssignmentTool")
        Me.IL1.Images.SetKeyName(59, "FanOutTool")
        Me.IL1.Images.SetKeyName(60, "SelectTool")
        Me.IL1.Images.SetKeyName(61, "RunKmd")
        Me.IL1.Images.SetKeyName(62, "StopKmd")
        Me.IL1.Images.SetKeyName(63, "MouseWheel")
        Me.IL1.Images.SetKeyName(64, "MouseWheelActive")
        Me.IL1.Images.SetKeyName(65, "RULERActive")
        Me.IL1.Images.SetKeyName(66, "NOTE")
        Me.IL1.Images.SetKeyName(67, "NOTEActive")
        '
        'MainTools
        '
        Me.MainTools.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MTbNew, Me.MTbOpen, Me.MTbSave, Me.MTbPrint, Me.ToolStripSeparator6, Me.MTbDefaultProp, Me.MTbDieProp, Me.MTbTierProp, Me.MTbCBPProp, Me.ToolStripSeparator3, Me.MTbDieAttach, Me.MTbTierAssignment, Me.MTbRuler, Me.MTbFanout, Me.MTbSelect, Me.MTbSplit, Me.MTbStitch, Me.TB3DView, Me.ToolStripSeparator7, Me.MTbRun, Me.MTbPause, Me.MTbStep, Me.MTbStop})
        Me.MainTools.Location = New System.Drawing.Point(0, 24)
        Me.MainTools.Name = "MainTools"
        Me.MainTools.Size = New System.Drawing.Size(727, 25)
        Me.MainTools.TabIndex = 7
        Me.MainTools.Text = "ToolStrip1"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'Cmd
        '
        Me.Cmd.ContextMenuStrip = Me.Nul
        Me.Cmd.Location = New System.Drawing.Point(0, 523)
        Me.Cmd.Multiline = True
        Me.Cmd.Name = "Cmd"
        Me.Cmd.Size = New System.Drawing.Size(100, 20)
        Me.Cmd.TabIndex = 0
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'Log
        '
        Me.Log.ContextMenuStrip = Me.Nul
        Me.Log.FormattingEnabled = True
        Me.Log.Items.AddRange(New Object() {"Item1", "Item2", "Item3", "item4", "Item5", "Item6"})
        Me.Log.Location = New System.Drawing.Point(138, 500)
        Me.Log.Name = "Log"
        Me.Log.Size = New System.Drawing.Size(121, 21)
        Me.Log.TabIndex = 1
        Me.Log.TabStop = False
        '
        'PDoc0
        '
        Me.PDoc0.UseEXDialog = True
        '
        'T
        '
        Me.T.AutoSize = True
        Me.T.Location = New System.Drawing.Point(395, 6)
        Me.T.Name = "T"
        Me.T.Size = New System.Drawing.Size(39, 13)
        Me.T.TabIndex = 14
        Me.T.Text = "Label1"
        Me.T.Visible = False
        '
        'TailTick
        '
        Me.TailTick.Interval = 1
        '
        'KMD
        '
        Me.KMD.Location = New System.Drawing.Point(533, 27)
        Me.KMD.Name = "KMD"
        Me.KMD.Size = New System.Drawing.Size(100, 20)
        Me.KMD.TabIndex = 0
        Me.KMD.TabStop = False
        '
        'MTbNew
        '
        Me.MTbNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbNew.Image = My.Resources.Resources.NewX
        Me.MTbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbNew.Name = "MTbNew"
        Me.MTbNew.Size = New System.Drawing.Size(23, 22)
        '
        'MTbOpen
        '
        Me.MTbOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbOpen.Image = My.Resources.Resources.Open
        Me.MTbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbOpen.Name = "MTbOpen"
        Me.MTbOpen.Size = New System.Drawing.Size(23, 22)
        '
        'MTbSave
        '
        Me.MTbSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbSave.Image = My.Resources.Resources.SAVE
        Me.MTbSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbSave.Name = "MTbSave"
        Me.MTbSave.Size = New System.Drawing.Size(23, 22)
        '
        'MTbPrint
        '
        Me.MTbPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbPrint.Image = My.Resources.Resources.Print
        Me.MTbPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbPrint.Name = "MTbPrint"
        Me.MTbPrint.Size = New System.Drawing.Size(23, 22)
        '
        'MTbDefaultProp
        '
        Me.MTbDefaultProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbDefaultProp.Image = My.Resources.Resources.Prop16
        Me.MTbDefaultProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbDefaultProp.Name = "MTbDefaultProp"
        Me.MTbDefaultProp.Size = New System.Drawing.Size(23, 22)
        '
        'MTbDieProp
        '
        Me.MTbDieProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbDieProp.Image = My.Resources.Resources.DieProp
        Me.MTbDieProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbDieProp.Name = "MTbDieProp"
        Me.MTbDieProp.Size = New System.Drawing.Size(23, 22)
        '
        'MTbTierProp
        '
        Me.MTbTierProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbTierProp.Image = My.Resources.Resources.TierProp
        Me.MTbTierProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbTierProp.Name = "MTbTierProp"
        Me.MTbTierProp.Size = New System.Drawing.Size(23, 22)
        '
        'MTbCBPProp
        '
        Me.MTbCBPProp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbCBPProp.Image = My.Resources.Resources.CBPProp
        Me.MTbCBPProp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbCBPProp.Name = "MTbCBPProp"
        Me.MTbCBPProp.Size = New System.Drawing.Size(23, 22)
        '
        'MTbDieAttach
        '
        Me.MTbDieAttach.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbDieAttach.Image = My.Resources.Resources.DieAttach16X
        Me.MTbDieAttach.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbDieAttach.Name = "MTbDieAttach"
        Me.MTbDieAttach.Size = New System.Drawing.Size(23, 22)
        '
        'MTbTierAssignment
        '
        Me.MTbTierAssignment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbTierAssignment.Image = My.Resources.Resources.TierAssignment
        Me.MTbTierAssignment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbTierAssignment.Name = "MTbTierAssignment"
        Me.MTbTierAssignment.Size = New System.Drawing.Size(23, 22)
        '
        'MTbRuler
        '
        Me.MTbRuler.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbRuler.Image = My.Resources.Resources.RULERS16
        Me.MTbRuler.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbRuler.Name = "MTbRuler"
        Me.MTbRuler.Size = New System.Drawing.Size(23, 22)
        '
        'MTbFanout
        '
        Me.MTbFanout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbFanout.Image = My.Resources.Resources.DoFanOut16
        Me.MTbFanout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbFanout.Name = "MTbFanout"
        Me.MTbFanout.Size = New System.Drawing.Size(23, 22)
        '
        'MTbSelect
        '
        Me.MTbSelect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbSelect.Image = CType(resources.GetObject("MTbSelect.Image"), System.Drawing.Image)
        Me.MTbSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbSelect.Name = "MTbSelect"
        Me.MTbSelect.Size = New System.Drawing.Size(23, 22)
        Me.MTbSelect.ToolTipText = " "
        '
        'MTbSplit
        '
        Me.MTbSplit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbSplit.Image = My.Resources.Resources.Split
        Me.MTbSplit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbSplit.Name = "MTbSplit"
        Me.MTbSplit.Size = New System.Drawing.Size(23, 22)
        Me.MTbSplit.Text = "ToolStripButton1"
        '
        'MTbStitch
        '
        Me.MTbStitch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbStitch.Image = My.Resources.Resources.Stitch
        Me.MTbStitch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbStitch.Name = "MTbStitch"
        Me.MTbStitch.Size = New System.Drawing.Size(23, 22)
        Me.MTbStitch.Text = "ToolStripButton1"
        '
        'TB3DView
        '
        Me.TB3DView.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TB3DView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBWireBonSetup, Me.TBView3D})
        Me.TB3DView.Image = My.Resources.Resources.x3D
        Me.TB3DView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TB3DView.Name = "TB3DView"
        Me.TB3DView.Size = New System.Drawing.Size(29, 22)
        Me.TB3DView.Text = "ToolStripDropDownButton1"
        '
        'TBWireBonSetup
        '
        Me.TBWireBonSetup.Image = My.Resources.Resources.Prop16
        Me.TBWireBonSetup.Name = "TBWireBonSetup"
        Me.TBWireBonSetup.Size = New System.Drawing.Size(174, 22)
        Me.TBWireBonSetup.Text = "Wire Bond Setup ..."
        '
        'TBView3D
        '
        Me.TBView3D.Image = My.Resources.Resources.x3Ddie
        Me.TBView3D.Name = "TBView3D"
        Me.TBView3D.Size = New System.Drawing.Size(174, 22)
        Me.TBView3D.Text = "View ..."
        '
        'MTbRun
        '
        Me.MTbRun.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbRun.Image = My.Resources.Resources.Run
        Me.MTbRun.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbRun.Name = "MTbRun"
        Me.MTbRun.Size = New System.Drawing.Size(23, 22)
        '
        'MTbPause
        '
        Me.MTbPause.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbPause.Image = My.Resources.Resources.Pause
        Me.MTbPause.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbPause.Name = "MTbPause"
        Me.MTbPause.Size = New System.Drawing.Size(23, 22)
        Me.MTbPause.Text = "ToolStripButton1"
        '
        'MTbStep
        '
        Me.MTbStep.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbStep.Image = My.Resources.Resources.Step1
        Me.MTbStep.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbStep.Name = "MTbStep"
        Me.MTbStep.Size = New System.Drawing.Size(23, 22)
        Me.MTbStep.Text = "ToolStripButton1"
        '
        'MTbStop
        '
        Me.MTbStop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.MTbStop.Image = My.Resources.Resources.StopX
        Me.MTbStop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.MTbStop.Name = "MTbStop"
        Me.MTbStop.Size = New System.Drawing.Size(23, 22)
        '
        'DP
        '
        Me.DP.BackColor = System.Drawing.Color.Black
        Me.DP.Location = New System.Drawing.Point(173, 85)
        Me.DP.Name = "DP"
        Me.DP.Size = New System.Drawing.Size(100, 50)
        Me.DP.TabIndex = 6
        Me.DP.TabStop = False
        '
        'TbTier1
        '
        Me.TbTier1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbTier1.Image = My.Resources.Resources.Tier1
        Me.TbTier1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbTier1.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTier1.Name = "TbTier1"
        Me.TbTier1.Size = New System.Drawing.Size(21, 20)
        Me.TbTier1.Visible = False
        '
        'TbTier2
        '
        Me.TbTier2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbTier2.Image = My.Resources.Resources.Tier2
        Me.TbTier2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbTier2.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTier2.Name = "TbTier2"
        Me.TbTier2.Size = New System.Drawing.Size(21, 20)
        Me.TbTier2.Visible = False
        '
        'TbTier3
        '
        Me.TbTier3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbTier3.Image = My.Resources.Resources.Tier3
        Me.TbTier3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbTier3.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTier3.Name = "TbTier3"
        Me.TbTier3.Size = New System.Drawing.Size(21, 20)
        Me.TbTier3.Visible = False
        '
        'TbTier4
        '
        Me.TbTier4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbTier4.Image = My.Resources.Resources.Tier4
        Me.TbTier4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbTier4.Margin = New System.Windows.Forms.Padding(0)
        Me.TbTier4.Name = "TbTier4"
        Me.TbTier4.Size = New System.Drawing.Size(21, 20)
        Me.TbTier4.Visible = False
        '
        'TbAll
        '
        Me.TbAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbAll.Image = My.Resources.Resources.All
        Me.TbAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbAll.Margin = New System.Windows.Forms.Padding(0)
        Me.TbAll.Name = "TbAll"
        Me.TbAll.Size = New System.Drawing.Size(21, 20)
        '
        'TbSelected
        '
        Me.TbSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbSelected.Image = My.Resources.Resources.Selected
        Me.TbSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbSelected.Margin = New System.Windows.Forms.Padding(0)
        Me.TbSelected.Name = "TbSelected"
        Me.TbSelected.Size = New System.Drawing.Size(21, 20)
        '
        'TbMove
        '
        Me.TbMove.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbMove.Image = My.Resources.Resources.Move
        Me.TbMove.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbMove.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMove.Name = "TbMove"
        Me.TbMove.Size = New System.Drawing.Size(21, 20)
        Me.TbMove.ToolTipText = "Move Selected"
        '
        'TbMove2Tier
        '
        Me.TbMove2Tier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbMove2Tier.Image = My.Resources.Resources.Move2Tier
        Me.TbMove2Tier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbMove2Tier.Margin = New System.Windows.Forms.Padding(0)
        Me.TbMove2Tier.Name = "TbMove2Tier"
        Me.TbMove2Tier.Size = New System.Drawing.Size(21, 20)
        '
        'TbDie2Excel
        '
        Me.TbDie2Excel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbDie2Excel.Image = My.Resources.Resources.XL
        Me.TbDie2Excel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbDie2Excel.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDie2Excel.Name = "TbDie2Excel"
        Me.TbDie2Excel.Size = New System.Drawing.Size(21, 20)
        '
        'TbDelete
        '
        Me.TbDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbDelete.Image = My.Resources.Resources.DELETE
        Me.TbDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbDelete.Name = "TbDelete"
        Me.TbDelete.Size = New System.Drawing.Size(21, 20)
        '
        'TbFillPads
        '
        Me.TbFillPads.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbFillPads.Image = My.Resources.Resources.Colors16
        Me.TbFillPads.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbFillPads.Margin = New System.Windows.Forms.Padding(0)
        Me.TbFillPads.Name = "TbFillPads"
        Me.TbFillPads.Size = New System.Drawing.Size(21, 20)
        Me.TbFillPads.ToolTipText = "Fill Pads"
        '
        'TbPadText
        '
        Me.TbPadText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbPadText.Image = My.Resources.Resources.PadText16
        Me.TbPadText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbPadText.Margin = New System.Windows.Forms.Padding(0)
        Me.TbPadText.Name = "TbPadText"
        Me.TbPadText.Size = New System.Drawing.Size(21, 20)
        Me.TbPadText.ToolTipText = "Pad Text"
        '
        'TbWires
        '
        Me.TbWires.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbWires.Image = My.Resources.Resources.Wires16
        Me.TbWires.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbWires.Margin = New System.Windows.Forms.Padding(0)
        Me.TbWires.Name = "TbWires"
        Me.TbWires.Size = New System.Drawing.Size(21, 20)
        Me.TbWires.ToolTipText = "Wires"
        '
        'TbDieAttachPad
        '
        Me.TbDieAttachPad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbDieAttachPad.Image = My.Resources.Resources.DieAttach16X
        Me.TbDieAttachPad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbDieAttachPad.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDieAttachPad.Name = "TbDieAttachPad"
        Me.TbDieAttachPad.Size = New System.Drawing.Size(21, 20)
        Me.TbDieAttachPad.ToolTipText = "Die Attach Pad"
        '
        'TbToolTips
        '
        Me.TbToolTips.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbToolTips.Image = My.Resources.Resources.HELP2
        Me.TbToolTips.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbToolTips.Name = "TbToolTips"
        Me.TbToolTips.Size = New System.Drawing.Size(21, 20)
        Me.TbToolTips.ToolTipText = "Tool Tips"
        '
        'TbDieOnly
        '
        Me.TbDieOnly.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbDieOnly.Image = My.Resources.Resources.Die16
        Me.TbDieOnly.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbDieOnly.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDieOnly.Name = "TbDieOnly"
        Me.TbDieOnly.Size = New System.Drawing.Size(21, 20)
        Me.TbDieOnly.ToolTipText = "Die Only"
        '
        'TbDieOriginCenter
        '
        Me.TbDieOriginCenter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbDieOriginCenter.Image = My.Resources.Resources.Origin16
        Me.TbDieOriginCenter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbDieOriginCenter.Margin = New System.Windows.Forms.Padding(0)
        Me.TbDieOriginCenter.Name = "TbDieOriginCenter"
        Me.TbDieOriginCenter.Size = New System.Drawing.Size(21, 20)
        Me.TbDieOriginCenter.ToolTipText = "Die Origin Center"
        '
        'TbMouseWheel
        '
        Me.TbMouseWheel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbMouseWheel.Image = My.Resources.Resources.MouseWheel
        Me.TbMouseWheel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbMouseWheel.Name = "TbMouseWheel"
        Me.TbMouseWheel.Size = New System.Drawing.Size(21, 20)
        Me.TbMouseWheel.Text = "ToolStripButton1"
        Me.TbMouseWheel.ToolTipText = " "
        '
        'TbSound
        '
        Me.TbSound.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbSound.Image = My.Resources.Resources.NOTE
        Me.TbSound.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbSound.Name = "TbSound"
        Me.TbSound.Size = New System.Drawing.Size(21, 20)
        Me.TbSound.Text = "ToolStripButton1"
        '
        'TbEscape
        '
        Me.TbEscape.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TbEscape.Image = My.Resources.Resources.Cancel16
        Me.TbEscape.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TbEscape.Name = "TbEscape"
        Me.TbEscape.Size = New System.Drawing.Size(21, 20)
        '
        'World
        '
        Me.World.BackColor = System.Drawing.Color.Black
        Me.World.Cursor = System.Windows.Forms.Cursors.Hand
        Me.World.Location = New System.Drawing.Point(0, 312)
        Me.World.Name = "World"
        Me.World.Size = New System.Drawing.Size(72, 52)
        Me.World.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.World.TabIndex = 25
        Me.World.TabStop = False
        Me.World.Visible = False
        '
        'NavWindow
        '
        Me.NavWindow.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavWindow.Image = My.Resources.Resources.Zwindow
        Me.NavWindow.Location = New System.Drawing.Point(0, 48)
        Me.NavWindow.Margin = New System.Windows.Forms.Padding(0)
        Me.NavWindow.Name = "NavWindow"
        Me.NavWindow.Size = New System.Drawing.Size(24, 24)
        Me.NavWindow.TabIndex = 24
        Me.NavWindow.TabStop = False
        Me.NavWindow.UseVisualStyleBackColor = True
        '
        'NavPan
        '
        Me.NavPan.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavPan.Image = My.Resources.Resources.Pan
        Me.NavPan.Location = New System.Drawing.Point(48, 48)
        Me.NavPan.Margin = New System.Windows.Forms.Padding(0)
        Me.NavPan.Name = "NavPan"
        Me.NavPan.Size = New System.Drawing.Size(24, 24)
        Me.NavPan.TabIndex = 23
        Me.NavPan.TabStop = False
        Me.NavPan.UseVisualStyleBackColor = True
        '
        'NavZall
        '
        Me.NavZall.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavZall.Image = My.Resources.Resources.Zall
        Me.NavZall.Location = New System.Drawing.Point(24, 24)
        Me.NavZall.Margin = New System.Windows.Forms.Padding(0)
        Me.NavZall.Name = "NavZall"
        Me.NavZall.Size = New System.Drawing.Size(24, 24)
        Me.NavZall.TabIndex = 22
        Me.NavZall.TabStop = False
        Me.NavZall.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.NavZall.UseVisualStyleBackColor = True
        '
        'NavDown
        '
        Me.NavDown.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavDown.Image = My.Resources.Resources.DownArrow
        Me.NavDown.Location = New System.Drawing.Point(24, 48)
        Me.NavDown.Margin = New System.Windows.Forms.Padding(0)
        Me.NavDown.Name = "NavDown"
        Me.NavDown.Size = New System.Drawing.Size(24, 24)
        Me.NavDown.TabIndex = 21
        Me.NavDown.TabStop = False
        Me.NavDown.UseVisualStyleBackColor = True
        '
        'NavUp
        '
        Me.NavUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavUp.Image = My.Resources.Resources.UpArrow
        Me.NavUp.Location = New System.Drawing.Point(24, 0)
        Me.NavUp.Margin = New System.Windows.Forms.Padding(0)
        Me.NavUp.Name = "NavUp"
        Me.NavUp.Size = New System.Drawing.Size(24, 24)
        Me.NavUp.TabIndex = 20
        Me.NavUp.TabStop = False
        Me.NavUp.UseVisualStyleBackColor = True
        '
        'NavLeft
        '
        Me.NavLeft.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavLeft.Image = My.Resources.Resources.LeftArrow
        Me.NavLeft.Location = New System.Drawing.Point(0, 24)
        Me.NavLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.NavLeft.Name = "NavLeft"
        Me.NavLeft.Size = New System.Drawing.Size(24, 24)
        Me.NavLeft.TabIndex = 19
        Me.NavLeft.TabStop = False
        Me.NavLeft.UseVisualStyleBackColor = True
        '
        'NavRight
        '
        Me.NavRight.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavRight.Image = My.Resources.Resources.RightArrow
        Me.NavRight.Location = New System.Drawing.Point(48, 24)
        Me.NavRight.Margin = New System.Windows.Forms.Padding(0)
        Me.NavRight.Name = "NavRight"
        Me.NavRight.Size = New System.Drawing.Size(24, 24)
        Me.NavRight.TabIndex = 18
        Me.NavRight.TabStop = False
        Me.NavRight.UseVisualStyleBackColor = True
        '
        'NavZout
        '
        Me.NavZout.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavZout.Image = My.Resources.Resources.Minus
        Me.NavZout.Location = New System.Drawing.Point(48, 0)
        Me.NavZout.Margin = New System.Windows.Forms.Padding(0)
        Me.NavZout.Name = "NavZout"
        Me.NavZout.Size = New System.Drawing.Size(24, 24)
        Me.NavZout.TabIndex = 17
        Me.NavZout.TabStop = False
        Me.NavZout.Text = "-"
        Me.NavZout.UseVisualStyleBackColor = True
        '
        'NavZin
        '
        Me.NavZin.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.NavZin.Image = My.Resources.Resources.Plus
        Me.NavZin.Location = New System.Drawing.Point(0, 0)
        Me.NavZin.Margin = New System.Windows.Forms.Padding(0)
        Me.NavZin.Name = "NavZin"
        Me.NavZin.Size = New System.Drawing.Size(24, 24)
        Me.NavZin.TabIndex = 16
        Me.NavZin.TabStop = False
        Me.NavZin.UseCompatibleTextRendering = True
        Me.NavZin.UseVisualStyleBackColor = True
        '
        'DoNew
        '
        Me.DoNew.Image = My.Resources.Resources.NewX
        Me.DoNew.Name = "DoNew"
        Me.DoNew.Size = New System.Drawing.Size(187, 22)
        Me.DoNew.Text = "New"
        '
        'DoOpenProject
        '
        Me.DoOpenProject.Image = My.Resources.Resources.Open
        Me.DoOpenProject.Name = "DoOpenProject"
        Me.DoOpenProject.Size = New System.Drawing.Size(187, 22)
        Me.DoOpenProject.Text = "Open Project ..."
        '
        'DoLoad
        '
        Me.DoLoad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoLoadPinList, Me.DoLoadLIQ, Me.DoLoadDefaults})
        Me.DoLoad.Image = My.Resources.Resources.Open
        Me.DoLoad.Name = "DoLoad"
        Me.DoLoad.Size = New System.Drawing.Size(187, 22)
        Me.DoLoad.Text = "Load ..."
        '
        'DoLoadPinList
        '
        Me.DoLoadPinList.Image = My.Resources.Resources.LST1Blue
        Me.DoLoadPinList.Name = "DoLoadPinList"
        Me.DoLoadPinList.Size = New System.Drawing.Size(170, 22)
        Me.DoLoadPinList.Text = "Pin List ..."
        '
        'DoLoadLIQ
        '
        Me.DoLoadLIQ.Image = My.Resources.Resources.LST1Yellow
        Me.DoLoadLIQ.Name = "DoLoadLIQ"
        Me.DoLoadLIQ.Size = New System.Drawing.Size(170, 22)
        Me.DoLoadLIQ.Text = "LIQ long format ..."
        '
        'DoLoadDefaults
        '
        Me.DoLoadDefaults.Image = My.Resources.Resources.LST1Green
        Me.DoLoadDefaults.Name = "DoLoadDefaults"
        Me.DoLoadDefaults.Size = New System.Drawing.Size(170, 22)
        Me.DoLoadDefaults.Text = "Defaults ..."
        '
        'DoSave
        '
        Me.DoSave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoSaveProject, Me.DoSaveProjectAs, Me.ToolStripSeparator5, Me.DoSavePinList, Me.DoSaveLIQ, Me.DoSaveDefaults, Me.DoSaveWirelist, Me.DoSaveWireBondFiles})
        Me.DoSave.Image = My.Resources.Resources.SAVE
        Me.DoSave.Name = "DoSave"
        Me.DoSave.Size = New System.Drawing.Size(187, 22)
        Me.DoSave.Text = "Save"
        '
        'DoSaveProject
        '
        Me.DoSaveProject.Image = My.Resources.Resources.SAVE
        Me.DoSaveProject.Name = "DoSaveProject"
        Me.DoSaveProject.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveProject.Text = "Project"
        '
        'DoSaveProjectAs
        '
        Me.DoSaveProjectAs.Image = My.Resources.Resources.SAVE
        Me.DoSaveProjectAs.Name = "DoSaveProjectAs"
        Me.DoSaveProjectAs.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveProjectAs.Text = "Project As ..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(167, 6)
        '
        'DoSavePinList
        '
        Me.DoSavePinList.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoSavePinList1, Me.DoSavePinList2, Me.DoSavePinList3, Me.DoSavePinList4})
        Me.DoSavePinList.Image = My.Resources.Resources.LST1Blue
        Me.DoSavePinList.Name = "DoSavePinList"
        Me.DoSavePinList.Size = New System.Drawing.Size(170, 22)
        Me.DoSavePinList.Text = "PinList ..."
        '
        'DoSavePinList1
        '
        Me.DoSavePinList1.Name = "DoSavePinList1"
        Me.DoSavePinList1.Size = New System.Drawing.Size(115, 22)
        Me.DoSavePinList1.Text = "PinList1"
        Me.DoSavePinList1.Visible = False
        '
        'DoSavePinList2
        '
        Me.DoSavePinList2.Name = "DoSavePinList2"
        Me.DoSavePinList2.Size = New System.Drawing.Size(115, 22)
        Me.DoSavePinList2.Text = "PinList2"
        Me.DoSavePinList2.Visible = False
        '
        'DoSavePinList3
        '
        Me.DoSavePinList3.Name = "DoSavePinList3"
        Me.DoSavePinList3.Size = New System.Drawing.Size(115, 22)
        Me.DoSavePinList3.Text = "PinList3"
        '
        'DoSavePinList4
        '
        Me.DoSavePinList4.Name = "DoSavePinList4"
        Me.DoSavePinList4.Size = New System.Drawing.Size(115, 22)
        Me.DoSavePinList4.Text = "PinList4"
        '
        'DoSaveLIQ
        '
        Me.DoSaveLIQ.Image = My.Resources.Resources.LST1Yellow
        Me.DoSaveLIQ.Name = "DoSaveLIQ"
        Me.DoSaveLIQ.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveLIQ.Text = "LIQ long format ..."
        '
        'DoSaveDefaults
        '
        Me.DoSaveDefaults.Image = My.Resources.Resources.LST1Green
        Me.DoSaveDefaults.Name = "DoSaveDefaults"
        Me.DoSaveDefaults.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveDefaults.Text = "Defaults ..."
        '
        'DoSaveWirelist
        '
        Me.DoSaveWirelist.Image = My.Resources.Resources.LST1White
        Me.DoSaveWirelist.Name = "DoSaveWirelist"
        Me.DoSaveWirelist.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveWirelist.Text = "WireList ..."
        '
        'DoSaveWireBondFiles
        '
        Me.DoSaveWireBondFiles.Image = My.Resources.Resources.LST1Red
        Me.DoSaveWireBondFiles.Name = "DoSaveWireBondFiles"
        Me.DoSaveWireBondFiles.Size = New System.Drawing.Size(170, 22)
        Me.DoSaveWireBondFiles.Text = "Wire Bond Files ..."
        '
        'DoDieExportToExcel
        '
        Me.DoDieExportToExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDie2Excel1, Me.DoDie2Excel2, Me.DoDie2Excel3, Me.DoDie2Excel4})
        Me.DoDieExportToExcel.Image = My.Resources.Resources.XL
        Me.DoDieExportToExcel.Name = "DoDieExportToExcel"
        Me.DoDieExportToExcel.Size = New System.Drawing.Size(173, 22)
        Me.DoDieExportToExcel.Text = "Die to Excel"
        '
        'DoDie2Excel1
        '
        Me.DoDie2Excel1.Name = "DoDie2Excel1"
        Me.DoDie2Excel1.Size = New System.Drawing.Size(129, 22)
        Me.DoDie2Excel1.Text = "Die2Excel1"
        '
        'DoDie2Excel2
        '
        Me.DoDie2Excel2.Name = "DoDie2Excel2"
        Me.DoDie2Excel2.Size = New System.Drawing.Size(129, 22)
        Me.DoDie2Excel2.Text = "Die2Excel2"
        '
        'DoDie2Excel3
        '
        Me.DoDie2Excel3.Name = "DoDie2Excel3"
        Me.DoDie2Excel3.Size = New System.Drawing.Size(129, 22)
        Me.DoDie2Excel3.Text = "Die2Excel3"
        '
        'DoDie2Excel4
        '
        Me.DoDie2Excel4.Name = "DoDie2Excel4"
        Me.DoDie2Excel4.Size = New System.Drawing.Size(129, 22)
        Me.DoDie2Excel4.Text = "Die2Excel4"
        '
        'DoSBPExportToExcel
        '
        Me.DoSBPExportToExcel.Image = My.Resources.Resources.XL
        Me.DoSBPExportToExcel.Name = "DoSBPExportToExcel"
        Me.DoSBPExportToExcel.Size = New System.Drawing.Size(173, 22)
        Me.DoSBPExportToExcel.Text = "SBPs to Excel"
        '
        'DoDieExportToWord
        '
        Me.DoDieExportToWord.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoDie2Word1, Me.DoDie2Word2, Me.DoDie2Word3, Me.DoDie2Word4})
        Me.DoDieExportToWord.Image = My.Resources.Resources.Word
        Me.DoDieExportToWord.Name = "DoDieExportToWord"
        Me.DoDieExportToWord.Size = New System.Drawing.Size(173, 22)
        Me.DoDieExportToWord.Text = "Die to Word"
        '
        'DoDie2Word1
        '
        Me.DoDie2Word1.Name = "DoDie2Word1"
        Me.DoDie2Word1.Size = New System.Drawing.Size(132, 22)
        Me.DoDie2Word1.Text = "Die2Word1"
        '
        'DoDie2Word2
        '
        Me.DoDie2Word2.Name = "DoDie2Word2"
        Me.DoDie2Word2.Size = New System.Drawing.Size(132, 22)
        Me.DoDie2Word2.Text = "Die2Word2"
        '
        'DoDie2Word3
        '
        Me.DoDie2Word3.Name = "DoDie2Word3"
        Me.DoDie2Word3.Size = New System.Drawing.Size(132, 22)
        Me.DoDie2Word3.Text = "Die2Word3"
        '
        'DoDie2Word4
        '
        Me.DoDie2Word4.Name = "DoDie2Word4"
        Me.DoDie2Word4.Size = New System.Drawing.Size(132, 22)
        Me.DoDie2Word4.Text = "Die2Word4"
        '
        'DoSBPExportSBPsToWord
        '
        Me.DoSBPExportSBPsToWord.Image = My.Resources.Resources.Word
        Me.DoSBPExportSBPsToWord.Name = "DoSBPExportSBPsToWord"
        Me.DoSBPExportSBPsToWord.Size = New System.Drawing.Size(173, 22)
        Me.DoSBPExportSBPsToWord.Text = "SBPs to Word"
        '
        'DoLIQExportShortFormat
        '
        Me.DoLIQExportShortFormat.Image = My.Resources.Resources.LST1YellowShort
        Me.DoLIQExportShortFormat.Name = "DoLIQExportShortFormat"
        Me.DoLIQExportShortFormat.Size = New System.Drawing.Size(173, 22)
        Me.DoLIQExportShortFormat.Text = "LIQ short format ..."
        '
        'DoExportDXF
        '
        Me.DoExportDXF.Image = My.Resources.Resources.DXF
        Me.DoExportDXF.Name = "DoExportDXF"
        Me.DoExportDXF.Size = New System.Drawing.Size(173, 22)
        Me.DoExportDXF.Text = "DXF ..."
        '
        'DoDieImportFromExcel
        '
        Me.DoDieImportFromExcel.Image = My.Resources.Resources.XL
        Me.DoDieImportFromExcel.Name = "DoDieImportFromExcel"
        Me.DoDieImportFromExcel.Size = New System.Drawing.Size(228, 22)
        Me.DoDieImportFromExcel.Text = "Die from Excel ..."
        '
        'DoSBPImportFromExcel
        '
        Me.DoSBPImportFromExcel.Image = My.Resources.Resources.XL
        Me.DoSBPImportFromExcel.Name = "DoSBPImportFromExcel"
        Me.DoSBPImportFromExcel.Size = New System.Drawing.Size(228, 22)
        Me.DoSBPImportFromExcel.Text = "SBP from Excel"
        '
        'DoDieImportFromWord
        '
        Me.DoDieImportFromWord.Image = My.Resources.Resources.Word
        Me.DoDieImportFromWord.Name = "DoDieImportFromWord"
        Me.DoDieImportFromWord.Size = New System.Drawing.Size(228, 22)
        Me.DoDieImportFromWord.Text = "Die from Word ..."
        '
        'DoSBPImportFromWord
        '
        Me.DoSBPImportFromWord.Image = My.Resources.Resources.Word
        Me.DoSBPImportFromWord.Name = "DoSBPImportFromWord"
        Me.DoSBPImportFromWord.Size = New System.Drawing.Size(228, 22)
        Me.DoSBPImportFromWord.Text = "SBP from Word ..."
        '
        'DoLIQImportShortFormat
        '
        Me.DoLIQImportShortFormat.Image = My.Resources.Resources.LST1YellowShort
        Me.DoLIQImportShortFormat.Name = "DoLIQImportShortFormat"
        Me.DoLIQImportShortFormat.Size = New System.Drawing.Size(228, 22)
        Me.DoLIQImportShortFormat.Text = "LIQ short format ..."
        '
        'DoImportPadRingExplorerLIQ
        '
        Me.DoImportPadRingExplorerLIQ.Image = My.Resources.Resources.LST1YellowShort
        Me.DoImportPadRingExplorerLIQ.Name = "DoImportPadRingExplorerLIQ"
        Me.DoImportPadRingExplorerLIQ.Size = New System.Drawing.Size(228, 22)
        Me.DoImportPadRingExplorerLIQ.Text = "LIQ from Pad Ring Explorer ..."
        '
        'DoPageSetup
        '
        Me.DoPageSetup.Image = My.Resources.Resources.PageSetup
        Me.DoPageSetup.Name = "DoPageSetup"
        Me.DoPageSetup.Size = New System.Drawing.Size(187, 22)
        Me.DoPageSetup.Text = "Page Setup ..."
        '
        'DoPrint
        '
        Me.DoPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToPrinterToolStripMenuItem, Me.ToFileToolStripMenuItem, Me.ToFileAndViewToolStripMenuItem})
        Me.DoPrint.Image = My.Resources.Resources.Print
        Me.DoPrint.Name = "DoPrint"
        Me.DoPrint.Size = New System.Drawing.Size(187, 22)
        Me.DoPrint.Text = "Print Screen Image to"
        '
        'ToPrinterToolStripMenuItem
        '
        Me.ToPrinterToolStripMenuItem.Image = My.Resources.Resources.Print
        Me.ToPrinterToolStripMenuItem.Name = "ToPrinterToolStripMenuItem"
        Me.ToPrinterToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ToPrinterToolStripMenuItem.Text = "Printer"
        '
        'ToFileToolStripMenuItem
        '
        Me.ToFileToolStripMenuItem.Image = My.Resources.Resources.SAVE
        Me.ToFileToolStripMenuItem.Name = "ToFileToolStripMenuItem"
        Me.ToFileToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ToFileToolStripMenuItem.Text = "File"
        '
        'ToFileAndViewToolStripMenuItem
        '
        Me.ToFileAndViewToolStripMenuItem.Image = My.Resources.Resources.EditView
        Me.ToFileAndViewToolStripMenuItem.Name = "ToFileAndViewToolStripMenuItem"
        Me.ToFileAndViewToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.ToFileAndViewToolStripMenuItem.Text = "File and View ..."
        '
        'DoViewEditAFile
        '
        Me.DoViewEditAFile.Image = My.Resources.Resources.EditView
        Me.DoViewEditAFile.Name = "DoViewEditAFile"
        Me.DoViewEditAFile.Size = New System.Drawing.Size(187, 22)
        Me.DoViewEditAFile.Text = "View/Edit a File ..."
        '
        'DoDefaults
        '
        Me.DoDefaults.Image = My.Resources.Resources.Prop16
        Me.DoDefaults.Name = "DoDefaults"
        Me.DoDefaults.Size = New System.Drawing.Size(177, 22)
        Me.DoDefaults.Text = "Defaults ..."
        '
        'DoProjectProp
        '
        Me.DoProjectProp.Image = My.Resources.Resources.DieProp
        Me.DoProjectProp.Name = "DoProjectProp"
        Me.DoProjectProp.Size = New System.Drawing.Size(177, 22)
        Me.DoProjectProp.Text = "Project/Die ..."
        '
        'DoTiers
        '
        Me.DoTiers.Image = My.Resources.Resources.TierProp
        Me.DoTiers.Name = "DoTiers"
        Me.DoTiers.Size = New System.Drawing.Size(177, 22)
        Me.DoTiers.Text = "Tiers ..."
        '
        'DoPadProp
        '
        Me.DoPadProp.Image = My.Resources.Resources.CBPProp
        Me.DoPadProp.Name = "DoPadProp"
        Me.DoPadProp.Size = New System.Drawing.Size(177, 22)
        Me.DoPadProp.Text = "CBPs/SBPs/Wires ..."
        '
        'DoDieAttach
        '
        Me.DoDieAttach.Image = My.Resources.Resources.DieAttach16X
        Me.DoDieAttach.Name = "DoDieAttach"
        Me.DoDieAttach.Size = New System.Drawing.Size(184, 22)
        Me.DoDieAttach.Text = "Die Attach Pad ..."
        '
        'DoAssign
        '
        Me.DoAssign.Image = My.Resources.Resources.TierAssignment
        Me.DoAssign.Name = "DoAssign"
        Me.DoAssign.Size = New System.Drawing.Size(184, 22)
        Me.DoAssign.Text = "Tier Assignment ..."
        '
        'RulerToolStripMenuItem
        '
        Me.RulerToolStripMenuItem.Image = My.Resources.Resources.RULERS16
        Me.RulerToolStripMenuItem.Name = "RulerToolStripMenuItem"
        Me.RulerToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.RulerToolStripMenuItem.Text = "Ruler"
        '
        'DoFanout
        '
        Me.DoFanout.Image = My.Resources.Resources.DoFanOut16
        Me.DoFanout.Name = "DoFanout"
        Me.DoFanout.Size = New System.Drawing.Size(184, 22)
        Me.DoFanout.Text = "Fanout ..."
        '
        'DoSelect
        '
        Me.DoSelect.Image = CType(resources.GetObject("DoSelect.Image"), System.Drawing.Image)
        Me.DoSelect.Name = "DoSelect"
        Me.DoSelect.Size = New System.Drawing.Size(184, 22)
        Me.DoSelect.Text = "Select ..."
        '
        'DoCBPSplitManager
        '
        Me.DoCBPSplitManager.Image = My.Resources.Resources.Split
        Me.DoCBPSplitManager.Name = "DoCBPSplitManager"
        Me.DoCBPSplitManager.Size = New System.Drawing.Size(184, 22)
        Me.DoCBPSplitManager.Text = "CBP Split Manager ..."
        '
        'DoStitchManager
        '
        Me.DoStitchManager.Image = My.Resources.Resources.Stitch
        Me.DoStitchManager.Name = "DoStitchManager"
        Me.DoStitchManager.Size = New System.Drawing.Size(184, 22)
        Me.DoStitchManager.Text = "Stitch Manager ..."
        '
        'Do3DView
        '
        Me.Do3DView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DoWireBondSetup, Me.DoView3D})
        Me.Do3DView.Image = My.Resources.Resources.x3D
        Me.Do3DView.Name = "Do3DView"
        Me.Do3DView.Size = New System.Drawing.Size(184, 22)
        Me.Do3DView.Text = "3D"
        '
        'DoWireBondSetup
        '
        Me.DoWireBondSetup.Image = My.Resources.Resources.Prop16
        Me.DoWireBondSetup.Name = "DoWireBondSetup"
        Me.DoWireBondSetup.Size = New System.Drawing.Size(174, 22)
        Me.DoWireBondSetup.Text = "Wire Bond Setup ..."
        '
        'DoView3D
        '
        Me.DoView3D.Image = My.Resources.Resources.x3Ddie
        Me.DoView3D.Name = "DoView3D"
        Me.DoView3D.Size = New System.Drawing.Size(174, 22)
        Me.DoView3D.Text = "View ..."
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(727, 568)
        Me.Controls.Add(Me.KMD)
        Me.Controls.Add(Me.T)
        Me.Controls.Add(Me.Log)
        Me.Controls.Add(Me.Cmd)
        Me.Controls.Add(Me.MainTools)
        Me.Controls.Add(Me.DP)
        Me.Controls.Add(Me.Stat)
        Me.Controls.Add(Me.SB)
        Me.Controls.Add(Me.Menu1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.Menu1
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DraneVia Wire Bond Explorer"
        Me.SB.ResumeLayout(False)
        Me.FL.ResumeLayout(False)
        Me.FL.PerformLayout()
        Me.ToolBox.ResumeLayout(False)
        Me.ToolBox.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.TsOptions.ResumeLayout(False)
        Me.TsOptions.PerformLayout()
        Me.Nav.ResumeLayout(False)
        Me.Menu1.ResumeLayout(False)
        Me.Menu1.PerformLayout()
        Me.Stat.ResumeLayout(False)
        Me.Stat.PerformLayout()
        Me.MainTools.ResumeLayout(False)
        Me.MainTools.PerformLayout()
        CType(Me.DP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.World, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
