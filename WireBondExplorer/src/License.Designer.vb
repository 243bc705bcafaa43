<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class License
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SendEmailBton = New System.Windows.Forms.Button()
        Me.CloseBton = New System.Windows.Forms.Button()
        Me.EnterKeyCodeBton = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DemoCount = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.KeyCode = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LicensedTo = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SerialNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.P1 = New System.Windows.Forms.Panel()
        Me.Opt2 = New System.Windows.Forms.RadioButton()
        Me.Opt1 = New System.Windows.Forms.RadioButton()
        Me.CCountry = New System.Windows.Forms.ComboBox()
        Me.Nul = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CState = New System.Windows.Forms.TextBox()
        Me.CZipCode = New System.Windows.Forms.TextBox()
        Me.CPhone = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CEmail = New System.Windows.Forms.TextBox()
        Me.CCity = New System.Windows.Forms.TextBox()
        Me.CAddress2 = New System.Windows.Forms.TextBox()
        Me.CAddress1 = New System.Windows.Forms.TextBox()
        Me.CName = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.P2 = New System.Windows.Forms.Panel()
        Me.Email2 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Comment = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.P1.SuspendLayout()
        Me.P2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.SendEmailBton, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.CloseBton, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.EnterKeyCodeBton, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 331)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(336, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SendEmailBton
        '
        Me.SendEmailBton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SendEmailBton.Location = New System.Drawing.Point(11, 3)
        Me.SendEmailBton.Name = "SendEmailBton"
        Me.SendEmailBton.Size = New System.Drawing.Size(90, 23)
        Me.SendEmailBton.TabIndex = 11
        Me.SendEmailBton.Text = "Send Email"
        '
        'CloseBton
        '
        Me.CloseBton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CloseBton.Location = New System.Drawing.Point(235, 3)
        Me.CloseBton.Name = "CloseBton"
        Me.CloseBton.Size = New System.Drawing.Size(90, 23)
        Me.CloseBton.TabIndex = 13
        Me.CloseBton.TabStop = False
        Me.CloseBton.Text = "Close"
        '
        'EnterKeyCodeBton
        '
        Me.EnterKeyCodeBton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.EnterKeyCodeBton.Location = New System.Drawing.Point(123, 3)
        Me.EnterKeyCodeBton.Name = "EnterKeyCodeBton"
        Me.EnterKeyCodeBton.Size = New System.Drawing.Size(90, 23)
        Me.EnterKeyCodeBton.TabIndex = 12
        Me.EnterKeyCodeBton.TabStop = False
        Me.EnterKeyCodeBton.Text = "Enter KeyCode"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.DemoCount)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.KeyCode)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.LicensedTo)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.SerialNumber)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(336, 92)
        Me.Panel1.TabIndex = 9
        '
        'DemoCount
        '
        Me.DemoCount.AutoSize = True
        Me.DemoCount.Location = New System.Drawing.Point(100, 70)
        Me.DemoCount.Name = "DemoCount"
        Me.DemoCount.Size = New System.Drawing.Size(39, 13)
        Me.DemoCount.TabIndex = 16
        Me.DemoCount.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Status"
        '
        'KeyCode
        '
        Me.KeyCode.AutoSize = True
        Me.KeyCode.Location = New System.Drawing.Point(100, 50)
        Me.KeyCode.Name = "KeyCode"
        Me.KeyCode.Size = New System.Drawing.Size(39, 13)
        Me.KeyCode.TabIndex = 14
        Me.KeyCode.Text = "Label5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 50)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "KeyCode"
        '
        'LicensedTo
        '
        Me.LicensedTo.AutoSize = True
        Me.LicensedTo.Location = New System.Drawing.Point(100, 30)
        Me.LicensedTo.Name = "LicensedTo"
        Me.LicensedTo.Size = New System.Drawing.Size(39, 13)
        Me.LicensedTo.TabIndex = 12
        Me.LicensedTo.Text = "Label3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 30)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "User"
        '
        'SerialNumber
        '
        Me.SerialNumber.AutoSize = True
        Me.SerialNumber.Location = New System.Drawing.Point(100, 10)
        Me.SerialNumber.Name = "SerialNumber"
        Me.SerialNumber.Size = New System.Drawing.Size(39, 13)
        Me.SerialNumber.TabIndex = 10
        Me.SerialNumber.Text = "Label2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Serial Number"
        '
        'P1
        '
        Me.P1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P1.Controls.Add(Me.Opt2)
        Me.P1.Controls.Add(Me.Opt1)
        Me.P1.Controls.Add(Me.CCountry)
        Me.P1.Controls.Add(Me.CState)
        Me.P1.Controls.Add(Me.CZipCode)
        Me.P1.Controls.Add(Me.CPhone)
        Me.P1.Controls.Add(Me.Label13)
        Me.P1.Controls.Add(Me.CEmail)
        Me.P1.Controls.Add(Me.CCity)
        Me.P1.Controls.Add(Me.CAddress2)
        Me.P1.Controls.Add(Me.CAddress1)
        Me.P1.Controls.Add(Me.CName)
        Me.P1.Controls.Add(Me.Label12)
        Me.P1.Controls.Add(Me.Label11)
        Me.P1.Controls.Add(Me.Label10)
        Me.P1.Controls.Add(Me.Label9)
        Me.P1.Controls.Add(Me.Label7)
        Me.P1.Controls.Add(Me.Label5)
        Me.P1.Controls.Add(Me.Label3)
        Me.P1.Controls.Add(Me.Label2)
        Me.P1.Location = New System.Drawing.Point(12, 110)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(333, 215)
        Me.P1.TabIndex = 10
        '
        'Opt2
        '
        Me.Opt2.AutoSize = True
        Me.Opt2.Location = New System.Drawing.Point(211, 191)
        Me.Opt2.Name = "Opt2"
        Me.Opt2.Size = New System.Drawing.Size(109, 17)
        Me.Opt2.TabIndex = 10
        Me.Opt2.Text = "Update Database"
        Me.Opt2.UseVisualStyleBackColor = True
        '
        'Opt1
        '
        Me.Opt1.AutoSize = True
        Me.Opt1.Checked = True
        Me.Opt1.Location = New System.Drawing.Point(13, 191)
        Me.Opt1.Name = "Opt1"
        Me.Opt1.Size = New System.Drawing.Size(143, 17)
        Me.Opt1.TabIndex = 9
        Me.Opt1.TabStop = True
        Me.Opt1.Text = "Request Activation Code"
        Me.Opt1.UseVisualStyleBackColor = True
        '
        'CCountry
        '
        Me.CCountry.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.CCountry.ContextMenuStrip = Me.Nul
        Me.CCountry.FormattingEnabled = True
        Me.CCountry.Location = New System.Drawing.Point(105, 107)
        Me.CCountry.Name = "CCountry"
        Me.CCountry.Size = New System.Drawing.Size(215, 21)
        Me.CCountry.Sorted = True
        Me.CCountry.TabIndex = 5
        '
        'Nul
        '
        Me.Nul.Name = "Nul"
        Me.Nul.Size = New System.Drawing.Size(61, 4)
        '
        'CState
        '
        Me.CState.ContextMenuStrip = Me.Nul
        Me.CState.Location = New System.Drawing.Point(105, 87)
        Me.CState.Name = "CState"
        Me.CState.Size = New System.Drawing.Size(215, 20)
        Me.CState.TabIndex = 4
        '
        'CZipCode
        '
        Me.CZipCode.ContextMenuStrip = Me.Nul
        Me.CZipCode.Location = New System.Drawing.Point(105, 127)
        Me.CZipCode.Name = "CZipCode"
        Me.CZipCode.Size = New System.Drawing.Size(215, 20)
        Me.CZipCode.TabIndex = 6
        '
        'CPhone
        '
        Me.CPhone.ContextMenuStrip = Me.Nul
        Me.CPhone.Location = New System.Drawing.Point(105, 167)
        Me.CPhone.Name = "CPhone"
        Me.CPhone.Size = New System.Drawing.Size(215, 20)
        Me.CPhone.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 170)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Phone No."
        '
        'CEmail
        '
        Me.CEmail.ContextMenuStrip = Me.Nul
        Me.CEmail.Location = New System.Drawing.Point(105, 147)
        Me.CEmail.Name = "CEmail"
        Me.CEmail.Size = New System.Drawing.Size(215, 20)
        Me.CEmail.TabIndex = 7
        '
        'CCity
        '
        Me.CCity.ContextMenuStrip = Me.Nul
        Me.CCity.Location = New System.Drawing.Point(105, 67)
        Me.CCity.Name = "CCity"
        Me.CCity.Size = New System.Drawing.Size(215, 20)
        Me.CCity.TabIndex = 3
        '
        'CAddress2
        '
        Me.CAddress2.ContextMenuStrip = Me.Nul
        Me.CAddress2.Location = New System.Drawing.Point(105, 47)
        Me.CAddress2.Name = "CAddress2"
        Me.CAddress2.Size = New System.Drawing.Size(215, 20)
        Me.CAddress2.TabIndex = 2
        '
        'CAddress1
        '
        Me.CAddress1.ContextMenuStrip = Me.Nul
        Me.CAddress1.Location = New System.Drawing.Point(105, 27)
        Me.CAddress1.Name = "CAddress1"
        Me.CAddress1.Size = New System.Drawing.Size(215, 20)
        Me.CAddress1.TabIndex = 1
        '
        'CName
        '
        Me.CName.ContextMenuStrip = Me.Nul
        Me.CName.Location = New System.Drawing.Point(105, 7)
        Me.CName.Name = "CName"
        Me.CName.Size = New System.Drawing.Size(215, 20)
        Me.CName.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 150)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(32, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Email"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(12, 110)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Country"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 90)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "State/Province"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 70)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "City"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(12, 50)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Address 2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 30)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Address 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 130)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Zip Code"
        '
        'P2
        '
        Me.P2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.P2.Controls.Add(Me.Email2)
        Me.P2.Controls.Add(Me.Label14)
        Me.P2.Controls.Add(Me.Comment)
        Me.P2.Location = New System.Drawing.Point(369, 110)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(333, 215)
        Me.P2.TabIndex = 11
        '
        'Email2
        '
        Me.Email2.Location = New System.Drawing.Point(105, 7)
        Me.Email2.Name = "Email2"
        Me.Email2.Size = New System.Drawing.Size(215, 20)
        Me.Email2.TabIndex = 26
        Me.Email2.TabStop = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(12, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Email"
        '
        'Comment
        '
        Me.Comment.Location = New System.Drawing.Point(7, 33)
        Me.Comment.Multiline = True
        Me.Comment.Name = "Comment"
        Me.Comment.Size = New System.Drawing.Size(314, 175)
        Me.Comment.TabIndex = 0
        Me.Comment.TabStop = False
        '
        'License
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(358, 372)
        Me.Controls.Add(Me.P2)
        Me.Controls.Add(Me.P1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "License"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "License manager"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.P1.ResumeLayout(False)
        Me.P1.PerformLayout()
        Me.P2.ResumeLayout(False)
        Me.P2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CloseBton As System.Windows.Forms.Button
    Friend WithEvents EnterKeyCodeBton As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DemoCount As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents KeyCode As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LicensedTo As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents SerialNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents P1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents CName As System.Windows.Forms.TextBox
    Friend WithEvents CEmail As System.Windows.Forms.TextBox
    Friend WithEvents CZipCode As System.Windows.Forms.TextBox
    Friend WithEvents CState As System.Windows.Forms.TextBox
    Friend WithEvents CCity As System.Windows.Forms.TextBox
    Friend WithEvents CAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents CPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents SendEmailBton As System.Windows.Forms.Button
    Friend WithEvents CCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents P2 As System.Windows.Forms.Panel
    Friend WithEvents Comment As System.Windows.Forms.TextBox
    Friend WithEvents Email2 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Nul As System.Windows.Forms.ContextMenuStrip
End Class
