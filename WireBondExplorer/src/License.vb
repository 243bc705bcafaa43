' Runs a dialog for licensing and contact messages. On load it fills in the serial, the license
' status and the saved contact details from per-user settings, then shows the licensing panel or
' the contact panel depending on LicMode. Each edit to a watched field re-runs ChkEmail, which
' enables or disables the send button. Sending builds a plain-text body of key=value lines
' separated by asterisk lines and mails it over SMTP with SSL. Contact details live in the Info
' settings section, and key codes live in the Keys section, where CheckLicense re-checks them
' after entry.
Imports System.IO
Imports System.IO.Directory
Imports System.Net
Imports System.Net.Mail

Public Class License
    ''' <summary>
    ''' ChkEmail reads this during Load, so set it before the form is shown. True selects panel P1
    ''' with the address fields and the Opt1/Opt2 action; False selects panel P2 with Email2 and
    ''' Comment.
    ''' </summary>
    Public LicMode As Boolean
    ''' <summary>
    ''' The body always ends with the serial, license and key block, whichever mode built its first
    ''' part. Settings are saved only after a successful send.
    ''' </summary>
    Private Sub SendEmail()
        Dim body As String = ""
        Dim output As String = ""
        ' 64 is MsgBoxStyle.Information.
        Dim buttons As Long = 64
        Dim title As String = ""
        If LicMode = True Then
            ' The date is day, abbreviated month and year, then 12-hour time with AM/PM, for
            ' example "05,Mar,2024  -  03:07:09 PM".
            body = "Date=" & Format(Now, "dd,MMM,yyyy") & "  -  " & Format(Now, "hh:mm:ss tt") & vbNewLine
            body += "*" & vbNewLine
            body += "Name=" & CName.Text & vbNewLine
            body += "Address1=" & CAddress1.Text & vbNewLine
            body += "Address2=" & CAddress2.Text & vbNewLine
            body += "City=" & CCity.Text & vbNewLine
            body += "State=" & CState.Text & vbNewLine
            body += "Country=" & CCountry.Text & vbNewLine
            body += "ZipCode=" & CZipCode.Text & vbNewLine
            body += "Email=" & CEmail.Text & vbNewLine
            body += "PhoneNumber=" & CPhone.Text & vbNewLine
            ' Opt1 requests a new key. Any other choice, meaning Opt2, is sent as a database
            ' update.
            If Opt1.Checked = True Then
                body += "*" & vbNewLine
                body += "Action=NewKey" & vbNewLine
                title = "Request New Key"
            Else
                body += "*" & vbNewLine
                body += "Action=UpdateDB" & vbNewLine
                title = "Update Database"
            End If
        Else
            body = "Date=" & Format(Now, "dd,MMM,yyyy") & "  -  " & Format(Now, "hh:mm:ss tt") & vbNewLine
            body += "*" & vbNewLine
            body += Email2.Text & vbNewLine
            body += "*" & vbNewLine
            body += Comment.Text & vbNewLine
            title = "Contact Message"
        End If
        ' This tail is shared by both modes, so the recipient always gets the machine's status
        ' fields.
        body += "*" & vbNewLine
        body += "SerialNumber=" & SerialNumber.Text & vbNewLine
        body += "LicensedTo=" & LicensedTo.Text & vbNewLine
        body += "KeyCode=" & KeyCode.Text & vbNewLine
        body += "DemoCount=" & DemoCount.Text & vbNewLine
        Try
            ' A malformed sender address makes the MailAddress constructor throw, and that ends in
            ' the same Catch as a failed Send.
            Dim mail As New MailMessage()
            mail.Subject = "WireBondExplorer"
            mail.To.Add("licensing@vendor.example")
            If LicMode = True Then
                mail.From = New MailAddress(CEmail.Text)
            Else
                mail.From = New MailAddress(Email2.Text)
            End If
            mail.Body = body
            Dim smtp As New SmtpClient(My.Settings.SmtpHost)
            smtp.EnableSsl = True
            smtp.Credentials = New System.Net.NetworkCredential("licensing@vendor.example", "<SMTP_PASSWORD>")
            smtp.Port = My.Settings.SmtpPort
            Me.Cursor = Cursors.WaitCursor
            smtp.Send(mail)
            output = "Your email was successfully sent to DraneVia."
            ' This is reached only if Send returned without throwing.
            SaveRegDat()
        Catch ex As Exception
            output = "There was a problem in sending your email. Try again later."
        End Try
        ' The cursor is reset after either outcome because it is set before Send inside the Try.
        Me.Cursor = Cursors.Default
        MsgBox(output, buttons, title)
    End Sub
    ''' <summary>
    ''' Writes every contact field to the Info section, empty ones included, under the key names
    ''' that GetRegDat reads back.
    ''' </summary>
    Private Sub SaveRegDat()
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Name", CName.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Address1", CAddress1.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Address2", CAddress2.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "City", CCity.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "State", CState.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Country", CCountry.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "ZipCode", CZipCode.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Email", CEmail.Text)
        SaveSetting("DalvoLia\WireBondExplorer", "Info", "Phone", CPhone.Text)
    End Sub
    ''' <summary>
    ''' Prefers Key2 and falls back to Key3. Settings that are missing come back as "". Each Text
    ''' assignment raises TextChanged, so ChkEmail runs again here.
    ''' </summary>
    Private Sub GetRegDat()
        KeyCode.Text = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "")
        If KeyCode.Text = "" Then KeyCode.Text = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key3", "")
        CName.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Name", "")
        CAddress1.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Address1", "")
        CAddress2.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Address2", "")
        CCity.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "City", "")
        CState.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "State", "")
        CCountry.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Country", "")
        CZipCode.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "ZipCode", "")
        CEmail.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Email", "")
        ' Prefills contact mode with the saved licensing email.
        Email2.Text = CEmail.Text
        CPhone.Text = GetSetting("DalvoLia\WireBondExplorer", "Info", "Phone", "")
    End Sub
    ''' <summary>
    ''' Enables the button first, then disables it at the first empty required field. Address2 and
    ''' phone are optional in licensing mode.
    ''' </summary>
    Private Sub ChkEmail()
        SendEmailBton.Enabled = True
        EnterKeyCodeBton.Visible = True
        If LicMode = True Then
            P1.BringToFront()
            ' When the key field holds this fixed marker, no new key can be entered.
            If KeyCode.Text = "EDWin Enabled" Then
                EnterKeyCodeBton.Enabled = False
            Else
                EnterKeyCodeBton.Enabled = True
            End If
            Me.Text = "License Manager"
            If CName.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CAddress1.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CCity.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CState.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CCountry.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CZipCode.Text = "" Then
                SendEmailBton.Enabled = False
                Exit Sub
            ElseIf CEmail.Text = "" Then
                SendEmailBton.Enabled = False
            Else
            End If
        Else
            P2.BringToFront()
            Me.Text = "Contact Message"
            ' Both fields are checked separately, so either one being empty blocks sending.
            If Email2.Text = "" Then SendEmailBton.Enabled = False
            If Comment.Text = "" Then SendEmailBton.Enabled = False
            EnterKeyCodeBton.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Saves on every close, so partly typed details persist even when nothing was sent.
    ''' </summary>
    Private Sub License_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveRegDat()
    End Sub
    ''' <summary>
    ''' The order matters. LoadText sets KeyCode before ChkEmail reads it. The country list is
    ''' filled before GetRegDat assigns CCountry.Text. The option buttons are set last, using the
    ''' key GetRegDat loaded.
    ''' </summary>
    Private Sub License_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim t As Integer = 0
        Dim item As String = ""
        P2.Left = 12
        LoadText()
        ChkEmail()
        CCountry.Items.Clear()
        ' The file is optional and holds one country per line. Without it the combo box stays
        ' empty but still accepts typed text.
        If System.IO.File.Exists(App_Path() & "Countries.dat") = True Then
            Dim objreader As New StreamReader(App_Path() & "Countries.dat")
            Do While objreader.Peek() <> -1
                item = objreader.ReadLine()
                CCountry.Items.Add(item)
            Loop
            objreader.Close()
            objreader.Dispose()
        End If
        GetRegDat()
        ' With the marker present, only the database-update action is offered.
        If KeyCode.Text = "EDWin Enabled" Then
            Opt1.Enabled = False
            Opt2.Checked = True
        Else
            Opt1.Enabled = True
            Opt1.Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Fills the serial and status labels. In demo mode it clears the marker from both key slots,
    ''' so a marker left in Key2 cannot survive a failed license check.
    ''' </summary>
    Private Sub LoadText()
        SerialNumber.Text = "SN: " & GetDriveSerialNumber()
        If CheckLicense() = True Then
            LicensedTo.Text = "Licensed to: " & Dns.GetHostName
            DemoCount.Text = "Full Version."
            KeyCode.Text = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "")
            If KeyCode.Text = "" Then SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key3", "")
            DemoExpired = False
        Else
            LicensedTo.Text = "Unlicensed to: " & Dns.GetHostName
            DemoCount.Text = "DEMO Version."
            If GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "") = "EDWin Enabled" Then
                KeyCode.Text = ""
                SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key2", "")
                SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key3", "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Key3 is written before CheckLicense runs so the check can see it. A rejected code is cleared
    ''' again, and the form is then refreshed from settings.
    ''' </summary>
    Private Sub EnterKeyCodeBton_Click(sender As Object, e As EventArgs) Handles EnterKeyCodeBton.Click
        Dim Ans As Long = 0
        Dim t As String = InputBox("Enter the KeyCode", "Software Validation")
        ' An empty entry, including Cancel on the InputBox, leaves the settings untouched.
        If t = "" Then Exit Sub
        SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key3", t)
        If CheckLicense() = True Then
            Ans = MsgBox("Software is Registered to " & Dns.GetHostName, MsgBoxStyle.Information, "License Status")
        Else
            Ans = MsgBox("Key Code Invalid", MsgBoxStyle.Information, "License Status")
            SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key3", "")
        End If
        GetRegDat()
        UpdateDaysRemaining()
        LoadText()
    End Sub
    ''' <summary>
    ''' Key1 passes through ECDC and PackDate, and the result is converted to a date. For example, a
    ''' date 100 days ago gives k=100 and DaysRemaining "265". A date 400 days ago sets DemoExpired
    ''' and gives "0". Exactly 365 days still gives "0" through the Else branch without setting
    ''' DemoExpired.
    ''' </summary>
    Private Sub UpdateDaysRemaining()
        Dim t As String = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", "")
        ' With no Key1 stored, DemoExpired and DaysRemaining keep whatever values they already
        ' had.
        If t = "" Then Exit Sub
        t = ECDC(False, t)
        t = PackDate(False, t)
        Dim i As Date = CType(t, Date)
        Dim j As TimeSpan = Date.Now.Subtract(i)
        Dim k As Integer = j.Days
        If k > 365 Then
            DemoExpired = True
            DaysRemaining = "0"
        Else
            Dim d As String = Format(365 - k, "")
            DaysRemaining = d
        End If
    End Sub
    Private Sub CloseBton_Click(sender As Object, e As EventArgs) Handles CloseBton.Click
        Me.Close()
    End Sub
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint
    End Sub
    ''' <summary>
    ''' Checks the sender address for the active mode before anything is sent. A failure jumps to
    ''' Nope, which reports it and refocuses the offending field.
    ''' </summary>
    Private Sub SendEmailBton_Click(sender As Object, e As EventArgs) Handles SendEmailBton.Click
        If LicMode = True Then
            If ValidEmail(CEmail.Text) = False Then GoTo Nope
            ' For the update action the details are saved before sending, so they persist even if
            ' the send fails.
            If Opt2.Checked Then
                SaveRegDat()
            End If
        Else
            If ValidEmail(Email2.Text) = False Then GoTo Nope
        End If
        SendEmail()
        Exit Sub
Nope:
        Dim msg As String = "Invalid email address. Please correct and try again."
        ' 48 is MsgBoxStyle.Exclamation.
        Dim buttons As Long = 48
        Dim title As String = "Email Error"
        MsgBox(msg, buttons, title)
        If LicMode = True Then CEmail.Focus() Else Email2.Focus()

    End Sub
    ''' <summary>
    ''' These handlers re-run ChkEmail for each watched field. CCountry, CAddress2 and CPhone have
    ''' no handler here, so changing them does not re-evaluate the button.
    ''' </summary>
    Private Sub CName_TextChanged(sender As Object, e As EventArgs) Handles CName.TextChanged
        ChkEmail()
    End Sub
    Private Sub CAddress1_TextChanged(sender As Object, e As EventArgs) Handles CAddress1.TextChanged
        ChkEmail()
    End Sub
    Private Sub CCity_TextChanged(sender As Object, e As EventArgs) Handles CCity.TextChanged
        ChkEmail()
    End Sub
    Private Sub CState_TextChanged(sender As Object, e As EventArgs) Handles CState.TextChanged
        ChkEmail()
    End Sub
    Private Sub CZipCode_TextChanged(sender As Object, e As EventArgs) Handles CZipCode.TextChanged
        ChkEmail()
    End Sub
    Private Sub CEmail_TextChanged(sender As Object, e As EventArgs) Handles CEmail.TextChanged
        ChkEmail()
    End Sub
    Private Sub Email2_TextChanged(sender As Object, e As EventArgs) Handles Email2.TextChanged
        ChkEmail()
    End Sub
    Private Sub Comment_TextChanged(sender As Object, e As EventArgs) Handles Comment.TextChanged
        ChkEmail()
    End Sub
End Class
