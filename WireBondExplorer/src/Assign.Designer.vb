<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Assign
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Assign))
        Me.List0 = New System.Windows.Forms.ListBox
        Me.Pin = New System.Windows.Forms.RadioButton
        Me.PkgPin = New System.Windows.Forms.RadioButton
        Me.Net = New System.Windows.Forms.RadioButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.T1_Split = New System.Windows.Forms.CheckBox
        Me.List1 = New System.Windows.Forms.ListBox
        Me.Split = New System.Windows.Forms.Button
        Me.T1_Back = New System.Windows.Forms.Button
        Me.T1_4 = New System.Windows.Forms.Button
        Me.T1_3 = New System.Windows.Forms.Button
        Me.T1_2 = New System.Windows.Forms.Button
        Me.T1_1 = New System.Windows.Forms.Button
        Me.CancelBton = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.T2_Split = New System.Windows.Forms.CheckBox
        Me.List2 = New System.Windows.Forms.ListBox
        Me.T2_Back = New System.Windows.Forms.Button
        Me.T2_4 = New System.Windows.Forms.Button
        Me.T2_3 = New System.Windows.Forms.Button
        Me.T2_2 = New System.Windows.Forms.Button
        Me.T2_1 = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.T3_Split = New System.Windows.Forms.CheckBox
        Me.List3 = New System.Windows.Forms.ListBox
        Me.T3_Back = New System.Windows.Forms.Button
        Me.T3_4 = New System.Windows.Forms.Button
        Me.T3_3 = New System.Windows.Forms.Button
        Me.T3_2 = New System.Windows.Forms.Button
        Me.T3_1 = New System.Windows.Forms.Button
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.T4_Split = New System.Windows.Forms.CheckBox
        Me.List4 = New System.Windows.Forms.ListBox
        Me.T4_Back = New System.Windows.Forms.Button
        Me.T4_4 = New System.Windows.Forms.Button
        Me.T4_3 = New System.Windows.Forms.Button
        Me.T4_2 = New System.Windows.Forms.Button
        Me.T4_1 = New System.Windows.Forms.Button
        Me.OKBton = New System.Windows.Forms.Button
        Me.ApplyBton = New System.Windows.Forms.Button
        Me.ResetBton = New System.Windows.Forms.Button
        Me.DieList = New System.Windows.Forms.ComboBox
        Me.L0 = New System.Windows.Forms.ListBox
        Me.L1 = New System.Windows.Forms.ListBox
        Me.L2 = New System.Windows.Forms.ListBox
        Me.L3 = New System.Windows.Forms.ListBox
        Me.L4 = New System.Windows.Forms.ListBox
        Me.Nets = New System.Windows.Forms.ComboBox
        Me.AutoApply = New System.Windows.Forms.CheckBox
        Me.SelAll = New System.Windows.Forms.Button
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'List0
        '
        Me.List0.FormattingEnabled = True
        Me.List0.Location = New System.Drawing.Point(6, 51)
        Me.List0.Name = "List0"
        Me.List0.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List0.Size = New System.Drawing.Size(100, 173)
        Me.List0.TabIndex = 0
        '
        'Pin
        '
        Me.Pin.AutoSize = True
        Me.Pin.Checked = True
        Me.Pin.Location = New System.Drawing.Point(12, 7)
        Me.Pin.Name = "Pin"
        Me.Pin.Size = New System.Drawing.Size(40, 17)
        Me.Pin.TabIndex = 1
        Me.Pin.TabStop = True
        Me.Pin.Text = "Pin"
        Me.Pin.UseVisualStyleBackColor = True
        '
        'PkgPin
        '
        Me.PkgPin.AutoSize = True
        Me.PkgPin.Location = New System.Drawing.Point(12, 28)
        Me.PkgPin.Name = "PkgPin"
        Me.PkgPin.Size = New System.Drawing.Size(59, 17)
        Me.PkgPin.TabIndex = 2
        Me.PkgPin.TabStop = True
        Me.PkgPin.Text = "PkgPin"
        Me.PkgPin.UseVisualStyleBackColor = True
        '
        'Net
        '
        Me.Net.AutoSize = True
        Me.Net.Location = New System.Drawing.Point(58, 7)
        Me.Net.Name = "Net"
        Me.Net.Size = New System.Drawing.Size(42, 17)
        Me.Net.TabIndex = 3
        Me.Net.TabStop = True
        Me.Net.Text = "Net"
        Me.Net.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.T1_Split)
        Me.Panel1.Controls.Add(Me.List1)
        Me.Panel1.Controls.Add(Me.Split)
        Me.Panel1.Controls.Add(Me.T1_Back)
        Me.Panel1.Controls.Add(Me.T1_4)
        Me.Panel1.Controls.Add(Me.T1_3)
        Me.Panel1.Controls.Add(Me.T1_2)
        Me.Panel1.Controls.Add(Me.T1_1)
        Me.Panel1.Location = New System.Drawing.Point(112, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(141, 192)
        Me.Panel1.TabIndex = 4
        '
        'T1_Split
        '
        Me.T1_Split.AutoSize = True
        Me.T1_Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_Split.Location = New System.Drawing.Point(41, 0)
        Me.T1_Split.Name = "T1_Split"
        Me.T1_Split.Size = New System.Drawing.Size(77, 17)
        Me.T1_Split.TabIndex = 7
        Me.T1_Split.Text = "Tier 1 >>"
        Me.T1_Split.UseVisualStyleBackColor = True
        '
        'List1
        '
        Me.List1.FormattingEnabled = True
        Me.List1.Location = New System.Drawing.Point(41, 19)
        Me.List1.Name = "List1"
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(100, 173)
        Me.List1.TabIndex = 6
        '
        'Split
        '
        Me.Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Split.Location = New System.Drawing.Point(0, 162)
        Me.Split.Name = "Split"
        Me.Split.Size = New System.Drawing.Size(35, 20)
        Me.Split.TabIndex = 5
        Me.Split.Text = ">>"
        Me.Split.UseVisualStyleBackColor = True
        '
        'T1_Back
        '
        Me.T1_Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_Back.Location = New System.Drawing.Point(0, 123)
        Me.T1_Back.Name = "T1_Back"
        Me.T1_Back.Size = New System.Drawing.Size(35, 20)
        Me.T1_Back.TabIndex = 4
        Me.T1_Back.Text = "<<"
        Me.T1_Back.UseVisualStyleBackColor = True
        '
        'T1_4
        '
        Me.T1_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_4.Location = New System.Drawing.Point(0, 97)
        Me.T1_4.Name = "T1_4"
        Me.T1_4.Size = New System.Drawing.Size(35, 20)
        Me.T1_4.TabIndex = 3
        Me.T1_4.Text = "4>"
        Me.T1_4.UseVisualStyleBackColor = True
        '
        'T1_3
        '
        Me.T1_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_3.Location = New System.Drawing.Point(0, 71)
        Me.T1_3.Name = "T1_3"
        Me.T1_3.Size = New System.Drawing.Size(35, 20)
        Me.T1_3.TabIndex = 2
        Me.T1_3.Text = "3>"
        Me.T1_3.UseVisualStyleBackColor = True
        '
        'T1_2
        '
        Me.T1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_2.Location = New System.Drawing.Point(0, 45)
        Me.T1_2.Name = "T1_2"
        Me.T1_2.Size = New System.Drawing.Size(35, 20)
        Me.T1_2.TabIndex = 1
        Me.T1_2.Text = "2>"
        Me.T1_2.UseVisualStyleBackColor = True
        '
        'T1_1
        '
        Me.T1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T1_1.Location = New System.Drawing.Point(0, 19)
        Me.T1_1.Name = "T1_1"
        Me.T1_1.Size = New System.Drawing.Size(35, 20)
        Me.T1_1.TabIndex = 0
        Me.T1_1.Text = "1>"
        Me.T1_1.UseVisualStyleBackColor = True
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(641, 4)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(50, 23)
        Me.CancelBton.TabIndex = 5
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.T2_Split)
        Me.Panel2.Controls.Add(Me.List2)
        Me.Panel2.Controls.Add(Me.T2_Back)
        Me.Panel2.Controls.Add(Me.T2_4)
        Me.Panel2.Controls.Add(Me.T2_3)
        Me.Panel2.Controls.Add(Me.T2_2)
        Me.Panel2.Controls.Add(Me.T2_1)
        Me.Panel2.Location = New System.Drawing.Point(259, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(141, 192)
        Me.Panel2.TabIndex = 6
        '
        'T2_Split
        '
        Me.T2_Split.AutoSize = True
        Me.T2_Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_Split.Location = New System.Drawing.Point(41, 0)
        Me.T2_Split.Name = "T2_Split"
        Me.T2_Split.Size = New System.Drawing.Size(77, 17)
        Me.T2_Split.TabIndex = 7
        Me.T2_Split.Text = "Tier 2 >>"
        Me.T2_Split.UseVisualStyleBackColor = True
        '
        'List2
        '
        Me.List2.FormattingEnabled = True
        Me.List2.Location = New System.Drawing.Point(41, 19)
        Me.List2.Name = "List2"
        Me.List2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List2.Size = New System.Drawing.Size(100, 173)
        Me.List2.TabIndex = 6
        '
        'T2_Back
        '
        Me.T2_Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_Back.Location = New System.Drawing.Point(0, 123)
        Me.T2_Back.Name = "T2_Back"
        Me.T2_Back.Size = New System.Drawing.Size(35, 20)
        Me.T2_Back.TabIndex = 4
        Me.T2_Back.Text = "<<"
        Me.T2_Back.UseVisualStyleBackColor = True
        '
        'T2_4
        '
        Me.T2_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_4.Location = New System.Drawing.Point(0, 97)
        Me.T2_4.Name = "T2_4"
        Me.T2_4.Size = New System.Drawing.Size(35, 20)
        Me.T2_4.TabIndex = 3
        Me.T2_4.Text = "4>"
        Me.T2_4.UseVisualStyleBackColor = True
        '
        'T2_3
        '
        Me.T2_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_3.Location = New System.Drawing.Point(0, 71)
        Me.T2_3.Name = "T2_3"
        Me.T2_3.Size = New System.Drawing.Size(35, 20)
        Me.T2_3.TabIndex = 2
        Me.T2_3.Text = "3>"
        Me.T2_3.UseVisualStyleBackColor = True
        '
        'T2_2
        '
        Me.T2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_2.Location = New System.Drawing.Point(0, 45)
        Me.T2_2.Name = "T2_2"
        Me.T2_2.Size = New System.Drawing.Size(35, 20)
        Me.T2_2.TabIndex = 1
        Me.T2_2.Text = "2>"
        Me.T2_2.UseVisualStyleBackColor = True
        '
        'T2_1
        '
        Me.T2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T2_1.Location = New System.Drawing.Point(0, 19)
        Me.T2_1.Name = "T2_1"
        Me.T2_1.Size = New System.Drawing.Size(35, 20)
        Me.T2_1.TabIndex = 0
        Me.T2_1.Text = "<1"
        Me.T2_1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.T3_Split)
        Me.Panel3.Controls.Add(Me.List3)
        Me.Panel3.Controls.Add(Me.T3_Back)
        Me.Panel3.Controls.Add(Me.T3_4)
        Me.Panel3.Controls.Add(Me.T3_3)
        Me.Panel3.Controls.Add(Me.T3_2)
        Me.Panel3.Controls.Add(Me.T3_1)
        Me.Panel3.Location = New System.Drawing.Point(406, 32)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(141, 192)
        Me.Panel3.TabIndex = 7
        '
        'T3_Split
        '
        Me.T3_Split.AutoSize = True
        Me.T3_Split.Checked = True
        Me.T3_Split.CheckState = System.Windows.Forms.CheckState.Checked
        Me.T3_Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_Split.Location = New System.Drawing.Point(41, 0)
        Me.T3_Split.Name = "T3_Split"
        Me.T3_Split.Size = New System.Drawing.Size(77, 17)
        Me.T3_Split.TabIndex = 7
        Me.T3_Split.Text = "Tier 3 >>"
        Me.T3_Split.UseVisualStyleBackColor = True
        '
        'List3
        '
        Me.List3.FormattingEnabled = True
        Me.List3.Location = New System.Drawing.Point(41, 19)
        Me.List3.Name = "List3"
        Me.List3.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List3.Size = New System.Drawing.Size(100, 173)
        Me.List3.TabIndex = 6
        '
        'T3_Back
        '
        Me.T3_Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_Back.Location = New System.Drawing.Point(0, 123)
        Me.T3_Back.Name = "T3_Back"
        Me.T3_Back.Size = New System.Drawing.Size(35, 20)
        Me.T3_Back.TabIndex = 4
        Me.T3_Back.Text = "<<"
        Me.T3_Back.UseVisualStyleBackColor = True
        '
        'T3_4
        '
        Me.T3_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_4.Location = New System.Drawing.Point(0, 97)
        Me.T3_4.Name = "T3_4"
        Me.T3_4.Size = New System.Drawing.Size(35, 20)
        Me.T3_4.TabIndex = 3
        Me.T3_4.Text = "4>"
        Me.T3_4.UseVisualStyleBackColor = True
        '
        'T3_3
        '
        Me.T3_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_3.Location = New System.Drawing.Point(0, 71)
        Me.T3_3.Name = "T3_3"
        Me.T3_3.Size = New System.Drawing.Size(35, 20)
        Me.T3_3.TabIndex = 2
        Me.T3_3.Text = "3>"
        Me.T3_3.UseVisualStyleBackColor = True
        '
        'T3_2
        '
        Me.T3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_2.Location = New System.Drawing.Point(0, 45)
        Me.T3_2.Name = "T3_2"
        Me.T3_2.Size = New System.Drawing.Size(35, 20)
        Me.T3_2.TabIndex = 1
        Me.T3_2.Text = "<2"
        Me.T3_2.UseVisualStyleBackColor = True
        '
        'T3_1
        '
        Me.T3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T3_1.Location = New System.Drawing.Point(0, 19)
        Me.T3_1.Name = "T3_1"
        Me.T3_1.Size = New System.Drawing.Size(35, 20)
        Me.T3_1.TabIndex = 0
        Me.T3_1.Text = "<1"
        Me.T3_1.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.T4_Split)
        Me.Panel4.Controls.Add(Me.List4)
        Me.Panel4.Controls.Add(Me.T4_Back)
        Me.Panel4.Controls.Add(Me.T4_4)
        Me.Panel4.Controls.Add(Me.T4_3)
        Me.Panel4.Controls.Add(Me.T4_2)
        Me.Panel4.Controls.Add(Me.T4_1)
        Me.Panel4.Location = New System.Drawing.Point(553, 32)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(141, 192)
        Me.Panel4.TabIndex = 8
        '
        'T4_Split
        '
        Me.T4_Split.AutoSize = True
        Me.T4_Split.Checked = True
        Me.T4_Split.CheckState = System.Windows.Forms.CheckState.Checked
        Me.T4_Split.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_Split.Location = New System.Drawing.Point(41, 0)
        Me.T4_Split.Name = "T4_Split"
        Me.T4_Split.Size = New System.Drawing.Size(77, 17)
        Me.T4_Split.TabIndex = 7
        Me.T4_Split.Text = "Tier 4 >>"
        Me.T4_Split.UseVisualStyleBackColor = True
        '
        'List4
        '
        Me.List4.FormattingEnabled = True
        Me.List4.Location = New System.Drawing.Point(41, 19)
        Me.List4.Name = "List4"
        Me.List4.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List4.Size = New System.Drawing.Size(100, 173)
        Me.List4.TabIndex = 6
        '
        'T4_Back
        '
        Me.T4_Back.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_Back.Location = New System.Drawing.Point(0, 123)
        Me.T4_Back.Name = "T4_Back"
        Me.T4_Back.Size = New System.Drawing.Size(35, 20)
        Me.T4_Back.TabIndex = 4
        Me.T4_Back.Text = "<<"
        Me.T4_Back.UseVisualStyleBackColor = True
        '
        'T4_4
        '
        Me.T4_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_4.Location = New System.Drawing.Point(0, 97)
        Me.T4_4.Name = "T4_4"
        Me.T4_4.Size = New System.Drawing.Size(35, 20)
        Me.T4_4.TabIndex = 3
        Me.T4_4.Text = "4>"
        Me.T4_4.UseVisualStyleBackColor = True
        '
        'T4_3
        '
        Me.T4_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_3.Location = New System.Drawing.Point(0, 71)
        Me.T4_3.Name = "T4_3"
        Me.T4_3.Size = New System.Drawing.Size(35, 20)
        Me.T4_3.TabIndex = 2
        Me.T4_3.Text = "<3"
        Me.T4_3.UseVisualStyleBackColor = True
        '
        'T4_2
        '
        Me.T4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_2.Location = New System.Drawing.Point(0, 45)
        Me.T4_2.Name = "T4_2"
        Me.T4_2.Size = New System.Drawing.Size(35, 20)
        Me.T4_2.TabIndex = 1
        Me.T4_2.Text = "<2"
        Me.T4_2.UseVisualStyleBackColor = True
        '
        'T4_1
        '
        Me.T4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.T4_1.Location = New System.Drawing.Point(0, 19)
        Me.T4_1.Name = "T4_1"
        Me.T4_1.Size = New System.Drawing.Size(35, 20)
        Me.T4_1.TabIndex = 0
        Me.T4_1.Text = "<1"
        Me.T4_1.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(589, 4)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(50, 23)
        Me.OKBton.TabIndex = 9
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(537, 4)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(50, 23)
        Me.ApplyBton.TabIndex = 10
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'ResetBton
        '
        Me.ResetBton.Location = New System.Drawing.Point(485, 4)
        Me.ResetBton.Name = "ResetBton"
        Me.ResetBton.Size = New System.Drawing.Size(50, 23)
        Me.ResetBton.TabIndex = 11
        Me.ResetBton.Text = "Reset"
        Me.ResetBton.UseVisualStyleBackColor = True
        '
        'DieList
        '
        Me.DieList.ContextMenuStrip = Me.Nul
        Me.DieList.FormattingEnabled = True
        Me.DieList.Location = New System.Drawing.Point(259, 5)
        Me.DieList.Name = "DieList"
        Me.DieList.Size = New System.Drawing.Size(141, 21)
        Me.DieList.TabIndex = 13
        '
        'L0
        '
        Me.L0.FormattingEnabled = True
        Me.L0.Location = New System.Drawing.Point(6, 251)
        Me.L0.Name = "L0"
        Me.L0.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.L0.Size = New System.Drawing.Size(100, 173)
        Me.L0.Sorted = True
        Me.L0.TabIndex = 14
        '
        'L1
        '
        Me.L1.FormattingEnabled = True
        Me.L1.Location = New System.Drawing.Point(153, 251)
        Me.L1.Name = "L1"
        Me.L1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.L1.Size = New System.Drawing.Size(100, 173)
        Me.L1.Sorted = True
        Me.L1.TabIndex = 15
        '
        'L2
        '
        Me.L2.FormattingEnabled = True
        Me.L2.Location = New System.Drawing.Point(300, 251)
        Me.L2.Name = "L2"
        Me.L2.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.L2.Size = New System.Drawing.Size(100, 173)
        Me.L2.Sorted = True
        Me.L2.TabIndex = 16
        '
        'L3
        '
        Me.L3.FormattingEnabled = True
        Me.L3.Location = New System.Drawing.Point(447, 251)
        Me.L3.Name = "L3"
        Me.L3.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.L3.Size = New System.Drawing.Size(100, 173)
        Me.L3.Sorted = True
        Me.L3.TabIndex = 17
        '
        'L4
        '
        Me.L4.FormattingEnabled = True
        Me.L4.Location = New System.Drawing.Point(594, 251)
        Me.L4.Name = "L4"
        Me.L4.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.L4.Size = New System.Drawing.Size(100, 173)
        Me.L4.Sorted = True
        Me.L4.TabIndex = 18
        '
        'Nets
        '
        Me.Nets.ContextMenuStrip = Me.Nul
        Me.Nets.FormattingEnabled = True
        Me.Nets.Location = New System.Drawing.Point(112, 6)
        Me.Nets.Name = "Nets"
        Me.Nets.Size = New System.Drawing.Size(121, 21)
        Me.Nets.TabIndex = 19
        Me.Nets.Visible = False
        '
        'AutoApply
        '
        Me.AutoApply.AutoSize = True
        Me.AutoApply.Checked = True
        Me.AutoApply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoApply.Location = New System.Drawing.Point(406, 8)
        Me.AutoApply.Name = "AutoApply"
        Me.AutoApply.Size = New System.Drawing.Size(77, 17)
        Me.AutoApply.TabIndex = 20
        Me.AutoApply.Text = "Auto Apply"
        Me.AutoApply.UseVisualStyleBackColor = True
        '
        'SelAll
        '
        Me.SelAll.Location = New System.Drawing.Point(72, 25)
        Me.SelAll.Name = "SelAll"
        Me.SelAll.Size = New System.Drawing.Size(34, 23)
        Me.SelAll.TabIndex = 21
        Me.SelAll.Text = "All"
        Me.SelAll.UseVisualStyleBackColor = True
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'Assign
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(697, 228)
        Me.Controls.Add(Me.SelAll)
        Me.Controls.Add(Me.AutoApply)
        Me.Controls.Add(Me.Nets)
        Me.Controls.Add(Me.L4)
        Me.Controls.Add(Me.L3)
        Me.Controls.Add(Me.L2)
        Me.Controls.Add(Me.L1)
        Me.Controls.Add(Me.L0)
        Me.Controls.Add(Me.DieList)
        Me.Controls.Add(Me.ResetBton)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Net)
        Me.Controls.Add(Me.PkgPin)
        Me.Controls.Add(Me.Pin)
        Me.Controls.Add(Me.List0)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Assign"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tier Assignment"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents List0 As System.Windows.Forms.ListBox
    Friend WithEvents Pin As System.Windows.Forms.RadioButton
    Friend WithEvents PkgPin As System.Windows.Forms.RadioButton
    Friend WithEvents Net As System.Windows.Forms.RadioButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents T1_1 As System.Windows.Forms.Button
    Friend WithEvents Split As System.Windows.Forms.Button
    Friend WithEvents T1_Back As System.Windows.Forms.Button
    Friend WithEvents T1_4 As System.Windows.Forms.Button
    Friend WithEvents T1_3 As System.Windows.Forms.Button
    Friend WithEvents T1_2 As System.Windows.Forms.Button
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents T1_Split As System.Windows.Forms.CheckBox
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents T2_Split As System.Windows.Forms.CheckBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents T2_Back As System.Windows.Forms.Button
    Friend WithEvents T2_4 As System.Windows.Forms.Button
    Friend WithEvents T2_3 As System.Windows.Forms.Button
    Friend WithEvents T2_2 As System.Windows.Forms.Button
    Friend WithEvents T2_1 As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents T3_Split As System.Windows.Forms.CheckBox
    Friend WithEvents List3 As System.Windows.Forms.ListBox
    Friend WithEvents T3_Back As System.Windows.Forms.Button
    Friend WithEvents T3_4 As System.Windows.Forms.Button
    Friend WithEvents T3_3 As System.Windows.Forms.Button
    Friend WithEvents T3_2 As System.Windows.Forms.Button
    Friend WithEvents T3_1 As System.Windows.Forms.Button
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents T4_Split As System.Windows.Forms.CheckBox
    Friend WithEvents List4 As System.Windows.Forms.ListBox
    Friend WithEvents T4_Back As System.Windows.Forms.Button
    Friend WithEvents T4_4 As System.Windows.Forms.Button
    Friend WithEvents T4_3 As System.Windows.Forms.Button
    Friend WithEvents T4_2 As System.Windows.Forms.Button
    Friend WithEvents T4_1 As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents ResetBton As System.Windows.Forms.Button
    Friend WithEvents DieList As System.Windows.Forms.ComboBox
    Friend WithEvents L0 As System.Windows.Forms.ListBox
    Friend WithEvents L1 As System.Windows.Forms.ListBox
    Friend WithEvents L2 As System.Windows.Forms.ListBox
    Friend WithEvents L3 As System.Windows.Forms.ListBox
    Friend WithEvents L4 As System.Windows.Forms.ListBox
    Friend WithEvents Nets As System.Windows.Forms.ComboBox
    Friend WithEvents AutoApply As System.Windows.Forms.CheckBox
    Friend WithEvents SelAll As System.Windows.Forms.Button
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
