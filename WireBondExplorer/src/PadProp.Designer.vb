<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PadProp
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBPpad = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBPtype = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.CBPx = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CBPy = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CBPwidth = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.CBPheight = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.CBPedge = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.CBPnet = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.SBPpin = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.SBPtier = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.SBPx = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.SBPy = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.SBPwidth = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.SBPheight = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.SBPedge = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.SBProt = New System.Windows.Forms.TextBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.WirePic = New System.Windows.Forms.PictureBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.CBPoffx = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.WireLength = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CBPoffy = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.WireWidth = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.SBPoffx = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.WireAngle = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.SBPoffy = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.StitchPic = New System.Windows.Forms.PictureBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.P1offx = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.P2offx = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.P1offy = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.P2offy = New System.Windows.Forms.TextBox
        Me.StitchApplyBton = New System.Windows.Forms.Button
        Me.StitchOKBton = New System.Windows.Forms.Button
        Me.ApplyBton = New System.Windows.Forms.Button
        Me.OKBton = New System.Windows.Forms.Button
        Me.CancelBton = New System.Windows.Forms.Button
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.WirePic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StitchPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBPpad)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.CBPtype)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.CBPx)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.CBPy)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.CBPwidth)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.CBPheight)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.CBPedge)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.CBPnet)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(270, 126)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Chip Bond Pad (CBP)"
        '
        'CBPpad
        '
        Me.CBPpad.ContextMenuStrip = Me.Nul
        Me.CBPpad.Location = New System.Drawing.Point(62, 19)
        Me.CBPpad.Name = "CBPpad"
        Me.CBPpad.Size = New System.Drawing.Size(68, 20)
        Me.CBPpad.TabIndex = 0
        Me.CBPpad.Tag = "CBPPad"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Pad"
        '
        'CBPtype
        '
        Me.CBPtype.ContextMenuStrip = Me.Nul
        Me.CBPtype.Location = New System.Drawing.Point(194, 19)
        Me.CBPtype.Name = "CBPtype"
        Me.CBPtype.Size = New System.Drawing.Size(68, 20)
        Me.CBPtype.TabIndex = 1
        Me.CBPtype.Tag = "CBPtype"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(138, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Type"
        '
        'CBPx
        '
        Me.CBPx.ContextMenuStrip = Me.Nul
        Me.CBPx.Location = New System.Drawing.Point(62, 45)
        Me.CBPx.Name = "CBPx"
        Me.CBPx.Size = New System.Drawing.Size(68, 20)
        Me.CBPx.TabIndex = 2
        Me.CBPx.Tag = "CBPx"
        Me.CBPx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "X"
        '
        'CBPy
        '
        Me.CBPy.ContextMenuStrip = Me.Nul
        Me.CBPy.Location = New System.Drawing.Point(194, 45)
        Me.CBPy.Name = "CBPy"
        Me.CBPy.Size = New System.Drawing.Size(68, 20)
        Me.CBPy.TabIndex = 3
        Me.CBPy.Tag = "CBPy"
        Me.CBPy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(138, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Y"
        '
        'CBPwidth
        '
        Me.CBPwidth.ContextMenuStrip = Me.Nul
        Me.CBPwidth.Location = New System.Drawing.Point(62, 71)
        Me.CBPwidth.Name = "CBPwidth"
        Me.CBPwidth.Size = New System.Drawing.Size(68, 20)
        Me.CBPwidth.TabIndex = 4
        Me.CBPwidth.Tag = "CBPWidth"
        Me.CBPwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Width"
        '
        'CBPheight
        '
        Me.CBPheight.ContextMenuStrip = Me.Nul
        Me.CBPheight.Location = New System.Drawing.Point(194, 71)
        Me.CBPheight.Name = "CBPheight"
        Me.CBPheight.Size = New System.Drawing.Size(68, 20)
        Me.CBPheight.TabIndex = 5
        Me.CBPheight.Tag = "CBPHeight"
        Me.CBPheight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(138, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Height"
        '
        'CBPedge
        '
        Me.CBPedge.ContextMenuStrip = Me.Nul
        Me.CBPedge.Location = New System.Drawing.Point(62, 97)
        Me.CBPedge.Name = "CBPedge"
        Me.CBPedge.Size = New System.Drawing.Size(68, 20)
        Me.CBPedge.TabIndex = 6
        Me.CBPedge.Tag = "CBPEdge"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Edge"
        '
        'CBPnet
        '
        Me.CBPnet.ContextMenuStrip = Me.Nul
        Me.CBPnet.Location = New System.Drawing.Point(194, 97)
        Me.CBPnet.Name = "CBPnet"
        Me.CBPnet.Size = New System.Drawing.Size(68, 20)
        Me.CBPnet.TabIndex = 7
        Me.CBPnet.Tag = "CBPNet"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(138, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "Net"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.SBPpin)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.SBPtier)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.SBPx)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.SBPy)
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.SBPwidth)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.SBPheight)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.SBPedge)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.SBProt)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Location = New System.Drawing.Point(280, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(270, 126)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Substrate Bond Pad (SBP)"
        '
        'SBPpin
        '
        Me.SBPpin.ContextMenuStrip = Me.Nul
        Me.SBPpin.Location = New System.Drawing.Point(62, 19)
        Me.SBPpin.Name = "SBPpin"
        Me.SBPpin.Size = New System.Drawing.Size(68, 20)
        Me.SBPpin.TabIndex = 0
        Me.SBPpin.Tag = "SBPPin"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Pin"
        '
        'SBPtier
        '
        Me.SBPtier.ContextMenuStrip = Me.Nul
        Me.SBPtier.Location = New System.Drawing.Point(194, 19)
        Me.SBPtier.Name = "SBPtier"
        Me.SBPtier.Size = New System.Drawing.Size(68, 20)
        Me.SBPtier.TabIndex = 1
        Me.SBPtier.Tag = "SBPTier"
        Me.SBPtier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(138, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Tier"
        '
        'SBPx
        '
        Me.SBPx.ContextMenuStrip = Me.Nul
        Me.SBPx.Location = New System.Drawing.Point(62, 45)
        Me.SBPx.Name = "SBPx"
        Me.SBPx.Size = New System.Drawing.Size(68, 20)
        Me.SBPx.TabIndex = 2
        Me.SBPx.Tag = "SBPx"
        Me.SBPx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "X"
        '
        'SBPy
        '
        Me.SBPy.ContextMenuStrip = Me.Nul
        Me.SBPy.Location = New System.Drawing.Point(194, 45)
        Me.SBPy.Name = "SBPy"
        Me.SBPy.Size = New System.Drawing.Size(68, 20)
        Me.SBPy.TabIndex = 3
        Me.SBPy.Tag = "SBPy"
        Me.SBPy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(138, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "Y"
        '
        'SBPwidth
        '
        Me.SBPwidth.ContextMenuStrip = Me.Nul
        Me.SBPwidth.Location = New System.Drawing.Point(62, 71)
        Me.SBPwidth.Name = "SBPwidth"
        Me.SBPwidth.ReadOnly = True
        Me.SBPwidth.Size = New System.Drawing.Size(68, 20)
        Me.SBPwidth.TabIndex = 100
        Me.SBPwidth.TabStop = False
        Me.SBPwidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.TabIndex = 100
        Me.Label13.Text = "Width"
        '
        'SBPheight
        '
        Me.SBPheight.ContextMenuStrip = Me.Nul
        Me.SBPheight.Location = New System.Drawing.Point(194, 71)
        Me.SBPheight.Name = "SBPheight"
        Me.SBPheight.ReadOnly = True
        Me.SBPheight.Size = New System.Drawing.Size(68, 20)
        Me.SBPheight.TabIndex = 100
        Me.SBPheight.TabStop = False
        Me.SBPheight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(138, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "Height"
        '
        'SBPedge
        '
        Me.SBPedge.ContextMenuStrip = Me.Nul
        Me.SBPedge.Location = New System.Drawing.Point(62, 97)
        Me.SBPedge.Name = "SBPedge"
        Me.SBPedge.Size = New System.Drawing.Size(68, 20)
        Me.SBPedge.TabIndex = 4
        Me.SBPedge.Tag = "SBPEdge"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "Edge"
        '
        'SBProt
        '
        Me.SBProt.ContextMenuStrip = Me.Nul
        Me.SBProt.Location = New System.Drawing.Point(194, 97)
        Me.SBProt.Name = "SBProt"
        Me.SBProt.ReadOnly = True
        Me.SBProt.Size = New System.Drawing.Size(68, 20)
        Me.SBProt.TabIndex = 100
        Me.SBProt.TabStop = False
        Me.SBProt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(138, 100)
        Me.Label16.Name = "Label16"
        Me.Label16.TabIndex = 100
        Me.Label16.Text = "Rotation"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.WirePic)
        Me.GroupBox3.Controls.Add(Me.CBPoffx)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.WireLength)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.CBPoffy)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.WireWidth)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.SBPoffx)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.WireAngle)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.SBPoffy)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Location = New System.Drawing.Point(4, 134)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(270, 232)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Wire"
        '
        'WirePic
        '
        Me.WirePic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.WirePic.Image = My.Resources.Resources.WireOffsets
        Me.WirePic.Location = New System.Drawing.Point(6, 19)
        Me.WirePic.Name = "WirePic"
        Me.WirePic.Size = New System.Drawing.Size(258, 100)
        Me.WirePic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.WirePic.TabIndex = 100
        Me.WirePic.TabStop = False
        '
        'CBPoffx
        '
        Me.CBPoffx.ContextMenuStrip = Me.Nul
        Me.CBPoffx.Location = New System.Drawing.Point(62, 125)
        Me.CBPoffx.Name = "CBPoffx"
        Me.CBPoffx.Size = New System.Drawing.Size(68, 20)
        Me.CBPoffx.TabIndex = 0
        Me.CBPoffx.Tag = "WireCBPx"
        Me.CBPoffx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 128)
        Me.Label17.Name = "Label17"
        Me.Label17.TabIndex = 100
        Me.Label17.Text = "CBP X Off"
        '
        'WireLength
        '
        Me.WireLength.ContextMenuStrip = Me.Nul
        Me.WireLength.Location = New System.Drawing.Point(194, 125)
        Me.WireLength.Name = "WireLength"
        Me.WireLength.ReadOnly = True
        Me.WireLength.Size = New System.Drawing.Size(68, 20)
        Me.WireLength.TabIndex = 100
        Me.WireLength.TabStop = False
        Me.WireLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(138, 128)
        Me.Label18.Name = "Label18"
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "Length"
        '
        'CBPoffy
        '
        Me.CBPoffy.ContextMenuStrip = Me.Nul
        Me.CBPoffy.Location = New System.Drawing.Point(62, 151)
        Me.CBPoffy.Name = "CBPoffy"
        Me.CBPoffy.Size = New System.Drawing.Size(68, 20)
        Me.CBPoffy.TabIndex = 1
        Me.CBPoffy.Tag = "WireCBPy"
        Me.CBPoffy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.TabIndex = 100
        Me.Label19.Text = "CBP Y Off"
        '
        'WireWidth
        '
        Me.WireWidth.ContextMenuStrip = Me.Nul
        Me.WireWidth.Location = New System.Drawing.Point(194, 151)
        Me.WireWidth.Name = "WireWidth"
        Me.WireWidth.ReadOnly = True
        Me.WireWidth.Size = New System.Drawing.Size(68, 20)
        Me.WireWidth.TabIndex = 100
        Me.WireWidth.TabStop = False
        Me.WireWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(138, 154)
        Me.Label20.Name = "Label20"
        Me.Label20.TabIndex = 100
        Me.Label20.Text = "Width"
        '
        'SBPoffx
        '
        Me.SBPoffx.ContextMenuStrip = Me.Nul
        Me.SBPoffx.Location = New System.Drawing.Point(62, 177)
        Me.SBPoffx.Name = "SBPoffx"
        Me.SBPoffx.Size = New System.Drawing.Size(68, 20)
        Me.SBPoffx.TabIndex = 2
        Me.SBPoffx.Tag = "WireSBPx"
        Me.SBPoffx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 180)
        Me.Label21.Name = "Label21"
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "SBP X Off"
        '
        'WireAngle
        '
        Me.WireAngle.ContextMenuStrip = Me.Nul
        Me.WireAngle.Location = New System.Drawing.Point(194, 177)
        Me.WireAngle.Name = "WireAngle"
        Me.WireAngle.ReadOnly = True
        Me.WireAngle.Size = New System.Drawing.Size(68, 20)
        Me.WireAngle.TabIndex = 100
        Me.WireAngle.TabStop = False
        Me.WireAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(138, 180)
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 100
        Me.Label22.Text = "Angle"
        '
        'SBPoffy
        '
        Me.SBPoffy.ContextMenuStrip = Me.Nul
        Me.SBPoffy.Location = New System.Drawing.Point(62, 203)
        Me.SBPoffy.Name = "SBPoffy"
        Me.SBPoffy.Size = New System.Drawing.Size(68, 20)
        Me.SBPoffy.TabIndex = 3
        Me.SBPoffy.Tag = "WireSBPy"
        Me.SBPoffy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 206)
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 100
        Me.Label23.Text = "SBP Y Off"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.StitchPic)
        Me.GroupBox4.Controls.Add(Me.P1offx)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.P2offx)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.P1offy)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.Controls.Add(Me.P2offy)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.StitchApplyBton)
        Me.GroupBox4.Controls.Add(Me.StitchOKBton)
        Me.GroupBox4.Location = New System.Drawing.Point(280, 134)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(270, 232)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Stitch"
        '
        'StitchPic
        '
        Me.StitchPic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.StitchPic.Image = My.Resources.Resources.StitchOffsets
        Me.StitchPic.Location = New System.Drawing.Point(6, 19)
        Me.StitchPic.Name = "StitchPic"
        Me.StitchPic.Size = New System.Drawing.Size(258, 100)
        Me.StitchPic.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.StitchPic.TabIndex = 100
        Me.StitchPic.TabStop = False
        '
        'P1offx
        '
        Me.P1offx.ContextMenuStrip = Me.Nul
        Me.P1offx.Location = New System.Drawing.Point(62, 125)
        Me.P1offx.Name = "P1offx"
        Me.P1offx.Size = New System.Drawing.Size(68, 20)
        Me.P1offx.TabIndex = 0
        Me.P1offx.Tag = "P1offx"
        Me.P1offx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 128)
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 100
        Me.Label24.Text = "P1 X Off"
        '
        'P2offx
        '
        Me.P2offx.ContextMenuStrip = Me.Nul
        Me.P2offx.Location = New System.Drawing.Point(194, 125)
        Me.P2offx.Name = "P2offx"
        Me.P2offx.Size = New System.Drawing.Size(68, 20)
        Me.P2offx.TabIndex = 2
        Me.P2offx.Tag = "P2offx"
        Me.P2offx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(138, 128)
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "P2 X Off"
        '
        'P1offy
        '
        Me.P1offy.ContextMenuStrip = Me.Nul
        Me.P1offy.Location = New System.Drawing.Point(62, 151)
        Me.P1offy.Name = "P1offy"
        Me.P1offy.Size = New System.Drawing.Size(68, 20)
        Me.P1offy.TabIndex = 1
        Me.P1offy.Tag = "P1offy"
        Me.P1offy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 154)
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 100
        Me.Label26.Text = "P1 Y Off"
        '
        'P2offy
        '
        Me.P2offy.ContextMenuStrip = Me.Nul
        Me.P2offy.Location = New System.Drawing.Point(194, 151)
        Me.P2offy.Name = "P2offy"
        Me.P2offy.Size = New System.Drawing.Size(68, 20)
        Me.P2offy.TabIndex = 3
        Me.P2offy.Tag = "P2offy"
        Me.P2offy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(138, 154)
        Me.Label27.Name = "Label27"
        Me.Label27.TabIndex = 100
        Me.Label27.Text = "P2 Y Off"
        '
        'StitchApplyBton
        '
        Me.StitchApplyBton.Location = New System.Drawing.Point(108, 199)
        Me.StitchApplyBton.Name = "StitchApplyBton"
        Me.StitchApplyBton.Size = New System.Drawing.Size(75, 23)
        Me.StitchApplyBton.TabIndex = 4
        Me.StitchApplyBton.TabStop = False
        Me.StitchApplyBton.Text = "Apply"
        Me.StitchApplyBton.UseVisualStyleBackColor = True
        '
        'StitchOKBton
        '
        Me.StitchOKBton.Location = New System.Drawing.Point(189, 199)
        Me.StitchOKBton.Name = "StitchOKBton"
        Me.StitchOKBton.Size = New System.Drawing.Size(75, 23)
        Me.StitchOKBton.TabIndex = 5
        Me.StitchOKBton.TabStop = False
        Me.StitchOKBton.Text = "OK"
        Me.StitchOKBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(313, 372)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBton.TabIndex = 4
        Me.ApplyBton.TabStop = False
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(394, 372)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(75, 23)
        Me.OKBton.TabIndex = 5
        Me.OKBton.TabStop = False
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(475, 372)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(75, 23)
        Me.CancelBton.TabIndex = 6
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'PadProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(554, 400)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PadProp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "CBP/SBP/Wire Properties"
        CType(Me.WirePic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StitchPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBPpad As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBPtype As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CBPx As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CBPy As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBPwidth As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents CBPheight As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CBPedge As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CBPnet As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SBPpin As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SBPtier As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents SBPx As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents SBPy As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SBPwidth As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents SBPheight As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents SBPedge As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents SBProt As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents WirePic As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CBPoffx As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents WireLength As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents CBPoffy As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents WireWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents SBPoffx As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents WireAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents SBPoffy As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents StitchPic As System.Windows.Forms.PictureBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents P1offx As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents P2offx As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents P1offy As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents P2offy As System.Windows.Forms.TextBox
    Friend WithEvents StitchApplyBton As System.Windows.Forms.Button
    Friend WithEvents StitchOKBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
