Public Class Splash

#Region "Ticking"

    ''' <summary>
    ''' The timer is enabled only at the end of the load handler, so the form cannot close before
    ''' its labels are set.
    ''' </summary>
    Private Sub Tick_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tick.Tick
        Close()
    End Sub

#End Region

    Private Sub Splash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SerialNumber.Text = "SN: " & GetDriveSerialNumber()
        Version.Text = "Version: " & Me.ProductVersion
        CopyRight.Text = "Copyright 1976-" & Format(Now, "yyyy")

        Dim it As Boolean = CheckLicense()
        If it Then
            LicensedTo.Text = "Licensed to: " & System.Net.Dns.GetHostName()
            DemoCount.Text = "Full Version."
            Demo = False
        Else
            LicensedTo.Text = "Unlicensed to: " & System.Net.Dns.GetHostName()
            DemoCount.Text = "DEMO Version."
            Demo = True
        End If

        Dim digitDate As String = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", "")

        ' On first run only, the current time is stamped so that later launches measure from it.
        If digitDate = "" Then
            digitDate = System.DateTime.Now()
            digitDate = PackDate(True, digitDate)
            digitDate = ECDC(True, digitDate)
            SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", digitDate)
        End If

        ' The value is read back even when it was just written, so both paths decode the same
        ' stored text.
        digitDate = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", "")
        digitDate = ECDC(False, digitDate)
        digitDate = PackDate(False, digitDate)
        DemoExpired = False

        If Demo Then
            Dim strDate2, strDate3 As Date
            strDate3 = digitDate
            strDate2 = System.DateTime.Now()

            Dim tsTs As System.TimeSpan = strDate2.Subtract(strDate3)
            ' Days counts whole days only, so 30 days and 23 hours gives 30, which leaves 0
            ' remaining rather than expiring.
            Dim eDays As Integer = tsTs.Days            '--- no of days between dates
            If CInt(eDays) > 30 Then
                DemoExpired = True
                DemoCount.Text &= vbNewLine & "Demo has expired."
                DaysRemaining = "0"
            Else
                Dim aDays As String = Format(30 - CInt(eDays), "")
                DemoCount.Text &= vbNewLine & aDays & " Days Remaining for Demo."
                DaysRemaining = aDays
            End If
        Else
            Dim strDate2, strDate3 As Date
            strDate3 = digitDate
            strDate2 = System.DateTime.Now()

            Dim tsTs As System.TimeSpan = strDate2.Subtract(strDate3)
            Dim eDays As Integer = tsTs.Days            '--- no of days between dates
            ' This is the same test as the demo branch with a 365-day limit, and DemoExpired also
            ' marks license expiry.
            If CInt(eDays) > 365 Then
                DemoExpired = True
                DemoCount.Text &= vbNewLine & "License has expired."
                DaysRemaining = "0"
            Else
                Dim aDays As String = Format(365 - CInt(eDays), "")
                DemoCount.Text &= vbNewLine & aDays & " Days Remaining for License."
                DaysRemaining = aDays
            End If
        End If

        Tick.Enabled = True

    End Sub

    ''' <summary>
    ''' Decodes and re-encodes Key1 with ECDC, saving the same date back, and it is not called in
    ''' this class.
    ''' </summary>
    Private Sub RewriteKey1()
        Dim digitDate As String = GetSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", "")
        digitDate = ECDC(False, digitDate)
        digitDate = ECDC(True, digitDate)
        SaveSetting("DalvoLia\WireBondExplorer", "Keys", "Key1", digitDate)
    End Sub
End Class
