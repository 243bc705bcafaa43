<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectProp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProjectProp))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ProjectName = New System.Windows.Forms.TextBox
        Me.WorkPath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.NetList = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RotateBton = New System.Windows.Forms.Button
        Me.DeleteComponentBton = New System.Windows.Forms.Button
        Me.BackBias = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Rotation = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Part = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.DieThick = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DieZ = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.DieX = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.DieY = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.DieHeight = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.DieWidth = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PinList = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ComponentList = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ID = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.CancelBton = New System.Windows.Forms.Button
        Me.OKBton = New System.Windows.Forms.Button
        Me.ApplyBton = New System.Windows.Forms.Button
        Me.SortedID = New System.Windows.Forms.ListBox
        Me.TTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 100
        Me.Label1.Text = "Project Name"
        '
        'ProjectName
        '
        Me.ProjectName.ContextMenuStrip = Me.Nul
        Me.ProjectName.Location = New System.Drawing.Point(89, 6)
        Me.ProjectName.Name = "ProjectName"
        Me.ProjectName.ReadOnly = True
        Me.ProjectName.Size = New System.Drawing.Size(341, 20)
        Me.ProjectName.TabIndex = 0
        Me.ProjectName.TabStop = False
        Me.ProjectName.WordWrap = False
        '
        'WorkPath
        '
        Me.WorkPath.ContextMenuStrip = Me.Nul
        Me.WorkPath.Location = New System.Drawing.Point(89, 32)
        Me.WorkPath.Name = "WorkPath"
        Me.WorkPath.ReadOnly = True
        Me.WorkPath.Size = New System.Drawing.Size(341, 20)
        Me.WorkPath.TabIndex = 1
        Me.WorkPath.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 100
        Me.Label2.Text = "Work Path"
        '
        'NetList
        '
        Me.NetList.ContextMenuStrip = Me.Nul
        Me.NetList.Location = New System.Drawing.Point(89, 58)
        Me.NetList.Name = "NetList"
        Me.NetList.ReadOnly = True
        Me.NetList.Size = New System.Drawing.Size(340, 20)
        Me.NetList.TabIndex = 2
        Me.NetList.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 13)
        Me.Label12.TabIndex = 100
        Me.Label12.Text = "Net List"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RotateBton)
        Me.GroupBox1.Controls.Add(Me.DeleteComponentBton)
        Me.GroupBox1.Controls.Add(Me.BackBias)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Rotation)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Part)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.DieThick)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.DieZ)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.DieX)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.DieY)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.DieHeight)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.DieWidth)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.PinList)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ComponentList)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 93)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 154)
        Me.GroupBox1.TabIndex = 100
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Die Data "
        '
        'RotateBton
        '
        Me.RotateBton.Location = New System.Drawing.Point(302, 122)
        Me.RotateBton.Name = "RotateBton"
        Me.RotateBton.Size = New System.Drawing.Size(122, 23)
        Me.RotateBton.TabIndex = 101
        Me.RotateBton.Text = "Rotate / Update Edge"
        Me.RotateBton.UseVisualStyleBackColor = True
        '
        'DeleteComponentBton
        '
        Me.DeleteComponentBton.Location = New System.Drawing.Point(302, 43)
        Me.DeleteComponentBton.Name = "DeleteComponentBton"
        Me.DeleteComponentBton.Size = New System.Drawing.Size(122, 23)
        Me.DeleteComponentBton.TabIndex = 6
        Me.DeleteComponentBton.TabStop = False
        Me.DeleteComponentBton.Text = "Delete Component"
        Me.DeleteComponentBton.UseVisualStyleBackColor = True
        '
        'BackBias
        '
        Me.BackBias.ContextMenuStrip = Me.Nul
        Me.BackBias.Location = New System.Drawing.Point(85, 124)
        Me.BackBias.Name = "BackBias"
        Me.BackBias.Size = New System.Drawing.Size(76, 20)
        Me.BackBias.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(7, 127)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 100
        Me.Label14.Text = "Back Bias"
        '
        'Rotation
        '
        Me.Rotation.ContextMenuStrip = Me.Nul
        Me.Rotation.Location = New System.Drawing.Point(217, 124)
        Me.Rotation.Name = "Rotation"
        Me.Rotation.ReadOnly = True
        Me.Rotation.Size = New System.Drawing.Size(76, 20)
        Me.Rotation.TabIndex = 14
        Me.Rotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(168, 127)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(47, 13)
        Me.Label15.TabIndex = 100
        Me.Label15.Text = "Rotation"
        '
        'Part
        '
        Me.Part.ContextMenuStrip = Me.Nul
        Me.Part.Location = New System.Drawing.Point(217, 45)
        Me.Part.Name = "Part"
        Me.Part.ReadOnly = True
        Me.Part.Size = New System.Drawing.Size(76, 20)
        Me.Part.TabIndex = 5
        Me.Part.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(168, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 100
        Me.Label11.Text = "Part"
        '
        'DieThick
        '
        Me.DieThick.ContextMenuStrip = Me.Nul
        Me.DieThick.Location = New System.Drawing.Point(349, 72)
        Me.DieThick.Name = "DieThick"
        Me.DieThick.Size = New System.Drawing.Size(76, 20)
        Me.DieThick.TabIndex = 9
        Me.DieThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(299, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 100
        Me.Label10.Text = "Thick"
        '
        'DieZ
        '
        Me.DieZ.ContextMenuStrip = Me.Nul
        Me.DieZ.Location = New System.Drawing.Point(349, 98)
        Me.DieZ.Name = "DieZ"
        Me.DieZ.Size = New System.Drawing.Size(76, 20)
        Me.DieZ.TabIndex = 12
        Me.DieZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(299, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 100
        Me.Label9.Text = "Z Offset"
        '
        'DieX
        '
        Me.DieX.ContextMenuStrip = Me.Nul
        Me.DieX.Location = New System.Drawing.Point(85, 98)
        Me.DieX.Name = "DieX"
        Me.DieX.Size = New System.Drawing.Size(76, 20)
        Me.DieX.TabIndex = 10
        Me.DieX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 13)
        Me.Label8.TabIndex = 100
        Me.Label8.Text = "X Offset"
        '
        'DieY
        '
        Me.DieY.ContextMenuStrip = Me.Nul
        Me.DieY.Location = New System.Drawing.Point(217, 98)
        Me.DieY.Name = "DieY"
        Me.DieY.Size = New System.Drawing.Size(76, 20)
        Me.DieY.TabIndex = 11
        Me.DieY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(168, 101)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 13)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Y Offset"
        '
        'DieHeight
        '
        Me.DieHeight.ContextMenuStrip = Me.Nul
        Me.DieHeight.Location = New System.Drawing.Point(217, 72)
        Me.DieHeight.Name = "DieHeight"
        Me.DieHeight.Size = New System.Drawing.Size(76, 20)
        Me.DieHeight.TabIndex = 8
        Me.DieHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(168, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 100
        Me.Label6.Text = "Height"
        '
        'DieWidth
        '
        Me.DieWidth.ContextMenuStrip = Me.Nul
        Me.DieWidth.Location = New System.Drawing.Point(85, 72)
        Me.DieWidth.Name = "DieWidth"
        Me.DieWidth.Size = New System.Drawing.Size(76, 20)
        Me.DieWidth.TabIndex = 7
        Me.DieWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(7, 75)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "Width"
        '
        'PinList
        '
        Me.PinList.ContextMenuStrip = Me.Nul
        Me.PinList.Location = New System.Drawing.Point(85, 19)
        Me.PinList.Name = "PinList"
        Me.PinList.ReadOnly = True
        Me.PinList.Size = New System.Drawing.Size(340, 20)
        Me.PinList.TabIndex = 3
        Me.PinList.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(41, 13)
        Me.Label4.TabIndex = 100
        Me.Label4.Text = "Pin List"
        '
        'ComponentList
        '
        Me.ComponentList.ContextMenuStrip = Me.Nul
        Me.ComponentList.FormattingEnabled = True
        Me.ComponentList.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.ComponentList.Location = New System.Drawing.Point(85, 45)
        Me.ComponentList.Name = "ComponentList"
        Me.ComponentList.Size = New System.Drawing.Size(76, 21)
        Me.ComponentList.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 13)
        Me.Label3.TabIndex = 100
        Me.Label3.Text = "Component"
        '
        'ID
        '
        Me.ID.Location = New System.Drawing.Point(306, 360)
        Me.ID.Name = "ID"
        Me.ID.Size = New System.Drawing.Size(76, 20)
        Me.ID.TabIndex = 100
        Me.ID.TabStop = False
        Me.ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ID.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(256, 363)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(18, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "ID"
        Me.Label13.Visible = False
        '
        'CancelBton
        '
        Me.CancelBton.Location = New System.Drawing.Point(366, 253)
        Me.CancelBton.Name = "CancelBton"
        Me.CancelBton.Size = New System.Drawing.Size(75, 23)
        Me.CancelBton.TabIndex = 17
        Me.CancelBton.TabStop = False
        Me.CancelBton.Text = "Cancel"
        Me.CancelBton.UseVisualStyleBackColor = True
        '
        'OKBton
        '
        Me.OKBton.Location = New System.Drawing.Point(285, 253)
        Me.OKBton.Name = "OKBton"
        Me.OKBton.Size = New System.Drawing.Size(75, 23)
        Me.OKBton.TabIndex = 16
        Me.OKBton.TabStop = False
        Me.OKBton.Text = "OK"
        Me.OKBton.UseVisualStyleBackColor = True
        '
        'ApplyBton
        '
        Me.ApplyBton.Location = New System.Drawing.Point(204, 253)
        Me.ApplyBton.Name = "ApplyBton"
        Me.ApplyBton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyBton.TabIndex = 15
        Me.ApplyBton.TabStop = False
        Me.ApplyBton.Text = "Apply"
        Me.ApplyBton.UseVisualStyleBackColor = True
        '
        'SortedID
        '
        Me.SortedID.FormattingEnabled = True
        Me.SortedID.Location = New System.Drawing.Point(78, 310)
        Me.SortedID.Name = "SortedID"
        Me.SortedID.Size = New System.Drawing.Size(120, 95)
        Me.SortedID.Sorted = True
        Me.SortedID.TabIndex = 55
        Me.SortedID.TabStop = False
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'ProjectProp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 281)
        Me.Controls.Add(Me.SortedID)
        Me.Controls.Add(Me.ApplyBton)
        Me.Controls.Add(Me.OKBton)
        Me.Controls.Add(Me.CancelBton)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ID)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NetList)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.WorkPath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ProjectName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ProjectProp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project/Die Properties"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ProjectName As System.Windows.Forms.TextBox
    Friend WithEvents WorkPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NetList As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BackBias As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Rotation As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Part As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DieThick As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents DieZ As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents DieX As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DieY As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DieHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DieWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PinList As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.TextBox
    Friend WithEvents CancelBton As System.Windows.Forms.Button
    Friend WithEvents OKBton As System.Windows.Forms.Button
    Friend WithEvents ApplyBton As System.Windows.Forms.Button
    Friend WithEvents DeleteComponentBton As System.Windows.Forms.Button
    Friend WithEvents SortedID As System.Windows.Forms.ListBox
    Friend WithEvents TTip As System.Windows.Forms.ToolTip
    Public WithEvents ComponentList As System.Windows.Forms.ComboBox
    Friend WithEvents RotateBton As System.Windows.Forms.Button
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
