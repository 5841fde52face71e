' Implements the alert, settings and readout side of the main form: e-mail alerts sent through
' System.Net.Mail using SMTP settings read from the form's fields, and LostFocus checks that keep
' the threshold boxes within -140 to +140 and copy the accepted P values into L1 to L6. A timer
' tick recomputes local and Greenwich sidereal time and the Sun and Moon altitudes for display.
' Three sensor readers each either return a simulated value that cycles on a counter or, when
' connected, send a command over comm, wait a fixed time on the UI thread and decode two reply
' bytes. A reader returns -99 (rain -100) when neither simulation nor the connection is active,
' and colours lblCOM1 red when the exchange throws and green once a reply is decoded.
Imports System
Imports System.Math
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.IO.Ports


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Message box title

    'COMM Object

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting Min and Max fixes the sky graph's vertical axis at -50 to +30.
        Dim myPane As ZedGraph.GraphPane = skygraph.GraphPane
        myPane.YAxis.Scale.Max = +30
        myPane.YAxis.Scale.Min = -50
    End Sub

#Region "Send Email"

    Private Sub btn_TestEmail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TestEmail.Click
        Dim Email As System.Net.Mail.MailMessage
        ' The button shows Sending.. and is disabled while the send blocks; DoEvents lets it
        ' repaint before Send runs on the UI thread, and every exit path below puts the text back
        ' and re-enables it.
        btn_TestEmail.Text = "Sending.."
        btn_TestEmail.Enabled = False
        Application.DoEvents()
        If txtFrom.Text = vbNullString Then
            MessageBox.Show("Please enter a valid e-mail adddress to send from.", msgboxstr, MessageBoxButtons.OK)
            btn_TestEmail.Text = "Test E-Mail" : btn_TestEmail.Enabled = True
            Return
        End If

        ' The Try covers the address and port conversions too, so a malformed From or Port shows its
        ' message and restores the button.
        Try
            Dim FromAddress As New System.Net.Mail.MailAddress(txtFrom.Text, "PelmeNo Alert")
            ' From and To are both built from txtFrom, so the test message goes to the sending
            ' address itself.
            Dim [To] As New System.Net.Mail.MailAddress(txtFrom.Text, "PelmeNo Alert")
            Email = New System.Net.Mail.MailMessage(FromAddress, [To])
            Email.Body = "PelmeNo has signalled the following Conditions:" & vbNewLine & "Test E-mail"
            Email.Subject = "PelmeNo Alert - Test"
            Email.IsBodyHtml = False

            ' Credentials, host, port and SSL are taken from the form in the same order as in
            ' send_mail, so a test that succeeds here uses the same settings the alerts use.
            Dim smtp As New System.Net.Mail.SmtpClient

            'Check if server requires authentication
            If chkAuth.Checked = True Then
                'Check if both username and password are entered
                If txtAuthUser.Text = vbNullString Or txtAuthPass.Text = vbNullString Then
                    MessageBox.Show("Please enter a username and password for this SMTP server", msgboxstr, MessageBoxButtons.OK)
                    btn_TestEmail.Text = "Test E-Mail" : btn_TestEmail.Enabled = True
                    Return
                Else
                    smtp.Credentials = New System.Net.NetworkCredential(txtAuthUser.Text, txtAuthPass.Text)
                End If
            End If

            'Set SMTP server and port
            If txtSMTP.Text <> vbNullString Then
                smtp.Host = txtSMTP.Text
            Else
                MessageBox.Show("Please enter a valid SMTP server", msgboxstr, MessageBoxButtons.OK)
                btn_TestEmail.Text = "Test E-Mail" : btn_TestEmail.Enabled = True
                Return
            End If

            If txtPort.Text <> vbNullString Then
                ' The port text converts implicitly; an empty box falls back to 25, and text that
                ' is not a number throws into the Catch.
                smtp.Port = txtPort.Text
            Else : smtp.Port = 25
            End If

            'Check if SSL is enabled
            If chkSSL.Checked = True Then
                smtp.EnableSsl = True
            Else
                smtp.EnableSsl = False
            End If

            smtp.Send(Email)
            btn_TestEmail.Text = "Test E-Mail"
            btn_TestEmail.Enabled = True
            Application.DoEvents()
            MsgBox("Message sent")
        Catch ex As Exception
            btn_TestEmail.Text = "Test E-Mail"
            btn_TestEmail.Enabled = True
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Sends an alert whose body is the fixed heading followed by message, with the same address,
    ''' server, port, authentication and SSL rules as the test button but without changing the
    ''' button on the way in; a missing From, server or credential only shows a message box and
    ''' nothing is sent.
    ''' </summary>
    Private Sub send_mail(ByVal message As String)

        If txtFrom.Text = vbNullString Then
            MessageBox.Show("Please enter a valid e-mail adddress to send from.", msgboxstr, MessageBoxButtons.OK)
            Return
        End If

        Try
            Dim Sender As New System.Net.Mail.MailAddress(txtFrom.Text, "PelmeNo Alert")
            Dim [To] As New System.Net.Mail.MailAddress(txtFrom.Text, "PelmeNo Alert")
            Dim Email As New System.Net.Mail.MailMessage(Sender, [To])
            Dim SmtpMail As New System.Net.Mail.SmtpClient

            Email.Body = "PelmeNo has signalled the following Conditions:" & vbNewLine & message 'Message to be sent
            Email.Subject = "PelmeNo Alert" 'Subject
            Email.IsBodyHtml = False

            'Check if server requires authentication
            If chkAuth.Checked = True Then
                'Check if both username and password are entered
                If txtAuthUser.Text = vbNullString Or txtAuthPass.Text = vbNullString Then
                    MessageBox.Show("Please enter a username and password for this SMTP server", msgboxstr, MessageBoxButtons.OK)
                    Return
                Else
                    SmtpMail.Credentials = New System.Net.NetworkCredential(txtAuthUser.Text, txtAuthPass.Text)
                End If
            End If

            'Set SMTP server and port
            If txtSMTP.Text <> vbNullString Then
                SmtpMail.Host = txtSMTP.Text
            Else
                MessageBox.Show("Please enter a valid SMTP server", msgboxstr, MessageBoxButtons.OK)
                Return
            End If

            If txtPort.Text <> vbNullString Then
                SmtpMail.Port = txtPort.Text
            Else : SmtpMail.Port = 25
            End If

            'Check if SSL is enabled
            If chkSSL.Checked = True Then
                SmtpMail.EnableSsl = True
            Else
                SmtpMail.EnableSsl = False
            End If

            SmtpMail.Send(Email)
            Application.DoEvents()
        Catch ex As Exception
            btn_TestEmail.Text = "Test E-Mail"
            btn_TestEmail.Enabled = True
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub chkAuth_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAuth.CheckedChanged
        ' SSL can only be toggled while authentication is on; disabling chkSSL leaves its Checked
        ' value as it was, and both send methods still read it.
        If chkAuth.Checked = True Then
            txtAuthUser.Enabled = True
            txtAuthPass.Enabled = True
            chkSSL.Enabled = True
        Else
            txtAuthUser.Enabled = False
            txtAuthPass.Enabled = False
            chkSSL.Enabled = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SaveSettings()
    End Sub

    Private Sub txtFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFrom.LostFocus
        Dim regFrom As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"
        ' An empty field is accepted; on a mismatch focus returns to the box with its text
        ' selected.
        If RegExp(regFrom, txtFrom.Text) = False And txtFrom.Text <> vbNullString Then
            MsgBox("Please enter a valid e-mail address", , msgboxstr) : txtFrom.Focus() : txtFrom.SelectAll()
            Return
        End If
    End Sub

    ''' <summary>
    ''' Wraps Regex.Match; the pattern is anchored by its own ^ and $, so the whole text must match.
    ''' </summary>
    Private Function RegExp(ByVal pattern As String, ByVal checktext As String) As Boolean
        If Regex.Match(checktext, pattern).Success Then
            RegExp = True
        Else
            RegExp = False
        End If
    End Function

#End Region

#Region "Set Value"

    Private Sub txt_alert_temp_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_alert_temp.LostFocus
        ' Unlike the P boxes, an empty alert temperature is not numeric and is refused; the value
        ' is only checked here, and readtemp's simulation reads it from the box directly.
        If Not IsNumeric(Me.txt_alert_temp.Text) Then
            MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr) : txt_alert_temp.Focus() : txt_alert_temp.SelectAll() : Return
        End If

        Dim num As Single : num = CType(Me.txt_alert_temp.Text, Single)
        ' Both ends are allowed: -140 and 140 pass, 140.5 is refused.
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txt_alert_temp.Focus()
            txt_alert_temp.SelectAll()
            Return
        End If
    End Sub

    Private Sub txtP1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP1.LostFocus
        ' Text that is present but not numeric is refused; empty text passes this check and is
        ' handled by the restore below.
        If Not IsNumeric(Me.txtP1.Text) And Me.txtP1.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP1.Focus() : txtP1.SelectAll() : Return
        End If
        ' An empty field gets back the saved value of its set and returns without changing L1,
        ' so the previous value stays, also through Save.
        If Me.txtP1.Text = vbNullString Then txtP1.Text = GetASCOMVal(IIf(rdoDay.Checked, "C1D", "C1N")) : Return
        Dim num As Single : num = CType(Me.txtP1.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP1.Focus() : txtP1.SelectAll() : Return
        End If
        ' The accepted text is stored as an Integer, so decimals are rounded: 12.7 becomes 13 and
        ' -10.6 becomes -11.
        L1 = CType(txtP1.Text, Integer)
    End Sub

    ''' <summary>
    ''' Same steps as txtP1, restoring the C2D or C2N value by rdoDay and storing the result in L2.
    ''' </summary>
    Private Sub txtP2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP2.LostFocus
        If Not IsNumeric(Me.txtP2.Text) And Me.txtP2.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP2.Focus() : txtP2.SelectAll() : Return
        End If
        If Me.txtP2.Text = vbNullString Then txtP2.Text = GetASCOMVal(IIf(rdoDay.Checked, "C2D", "C2N")) : Return
        Dim num As Single : num = CType(Me.txtP2.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP2.Focus() : txtP2.SelectAll() : Return
        End If
        L2 = CType(txtP2.Text, Integer)
    End Sub

    ''' <summary>
    ''' Same steps as txtP1, with the C3D or C3N value and L3.
    ''' </summary>
    Private Sub txtP3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP3.LostFocus
        If Not IsNumeric(Me.txtP3.Text) And Me.txtP3.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP3.Focus() : txtP3.SelectAll() : Return
        End If
        If Me.txtP3.Text = vbNullString Then txtP3.Text = GetASCOMVal(IIf(rdoDay.Checked, "C3D", "C3N")) : Return
        Dim num As Single : num = CType(Me.txtP3.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP3.Focus() : txtP3.SelectAll() : Return
        End If
        L3 = CType(txtP3.Text, Integer)
    End Sub

    ''' <summary>
    ''' Same steps as txtP1, with the C4D or C4N value and L4.
    ''' </summary>
    Private Sub txtP4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP4.LostFocus
        If Not IsNumeric(Me.txtP4.Text) And Me.txtP4.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP4.Focus() : txtP4.SelectAll() : Return
        End If
        If Me.txtP4.Text = vbNullString Then txtP4.Text = GetASCOMVal(IIf(rdoDay.Checked, "C4D", "C4N")) : Return
        Dim num As Single : num = CType(Me.txtP4.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP4.Focus() : txtP4.SelectAll() : Return
        End If
        L4 = CType(txtP4.Text, Integer)
    End Sub

    ''' <summary>
    ''' Same steps as txtP1, with the C5D or C5N value and L5.
    ''' </summary>
    Private Sub txtP5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP5.LostFocus
        If Not IsNumeric(Me.txtP5.Text) And Me.txtP5.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP5.Focus() : txtP5.SelectAll() : Return
        End If
        If Me.txtP5.Text = vbNullString Then txtP5.Text = GetASCOMVal(IIf(rdoDay.Checked, "C5D", "C5N")) : Return
        Dim num As Single : num = CType(Me.txtP5.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP5.Focus() : txtP5.SelectAll() : Return
        End If
        L5 = CType(txtP5.Text, Integer)
    End Sub

    ''' <summary>
    ''' Same steps as txtP1, with the C6D or C6N value and L6.
    ''' </summary>
    Private Sub txtP6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtP6.LostFocus
        If Not IsNumeric(Me.txtP6.Text) And Me.txtP6.Text <> vbNullString Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP6.Focus() : txtP6.SelectAll() : Return
        End If
        If Me.txtP6.Text = vbNullString Then txtP6.Text = GetASCOMVal(IIf(rdoDay.Checked, "C6D", "C6N")) : Return
        Dim num As Single : num = CType(Me.txtP6.Text, Single)
        If num < -140 Or num > 140 Then : MsgBox("Enter a value between -140 and +140 (decimals allowed)", , msgboxstr)
            txtP6.Focus() : txtP6.SelectAll() : Return
        End If
        L6 = CType(txtP6.Text, Integer)
    End Sub

#End Region

#Region "Do Stuff"

    ''' <summary>
    ''' On every Timer2 tick the clock time is shifted to UT by the form's time zone and DST setting
    ''' and turned into a Julian day, from which the local and Greenwich apparent sidereal times,
    ''' the Sun's altitude and twilight state, and the Moon's altitude, illuminated percentage and
    ''' phase are shown.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim profileStore As ASCOM.Helper.Profile
        profileStore = New ASCOM.Helper.Profile()
        profileStore.DeviceTypeV = "SafetyMonitor"

        Dim sid As New sidereal

        Dim DD, greenwichsid As Double
        Dim mylong As Double
        Dim TS As String
        Dim dtUTCDate As Date

        Dim intHour, intMinute, intSecond As Integer
        Dim intYear, intMonth, intDate As Integer
        Dim dblFracDay As Double
        Dim SideL As objects.CAADMS
        Dim intTimeZone As Double
        ' Now() is local time; TS keeps that local reading for lblLocal before the shifts below.
        dtUTCDate = Now()

        ' The zone is negated so that adding it moves local time to UT, and DST takes one more
        ' hour off. For zone +2 with DST, 14:00 local becomes 13:00 and then 11:00.
        intTimeZone = numTimeZone.Value * -1

        TS = Format(dtUTCDate.Hour, "00") & ":" & Format(dtUTCDate.Minute, "00") & ":" & Format(dtUTCDate.Second, "00")

        'do we have to apply DST otherwise use standard
        If chkDST.Checked Then
            dtUTCDate = dtUTCDate.AddHours(-1)
        End If
        dtUTCDate = dtUTCDate.AddHours(intTimeZone)
        'break down the date for calculations here
        intHour = dtUTCDate.Hour
        intMinute = dtUTCDate.Minute
        intSecond = dtUTCDate.Second
        intYear = dtUTCDate.Year
        intMonth = dtUTCDate.Month
        intDate = dtUTCDate.Day
        ' Fraction of the day from the shifted time: 11:30:00 gives (11 + 0.5 + 0) / 24 =
        ' 0.479166..., which is added to the day number so Julday2 gets a fractional date.
        dblFracDay = ((intHour + intMinute / 60.0#) + (intSecond / 3600.0#)) / 24.0#
        DD = astro.Julday2(intYear, intMonth, intDate + dblFracDay, True)

        ' Longitude comes from the stored ASCOM profile values, and the same stored value is read
        ' again into Long below.
        mylong = GetASCOMVal("Longitude")

        'get sideral time at Greenwich and local
        Dim lst As Double = sid.LocalApparentSiderealTime(DD, mylong)
        greenwichsid = sid.ApparentGreenwichSiderealTime(DD)

        ' Each sidereal time is split by DegreesToDMS and shown as two-digit fields, with the
        ' seconds truncated by Int.
        SideL = coordxform.DegreesToDMS(lst)

        lblLocal.Text = TS
        lblSide.Text = Format(SideL.D, "00") & ":" & Format(SideL.M, "00") & ":" & Format(Int(SideL.S), "00")
        SideL = coordxform.DegreesToDMS(greenwichsid)
        lblSideGW.Text = Format(SideL.D, "00") & ":" & Format(SideL.M, "00") & ":" & Format(Int(SideL.S), "00")

#Region "Objects Info"
        Dim Lat, [Long], MST As Double
        Lat = GetASCOMVal("Latitude")
        [Long] = GetASCOMVal("Longitude")
        ' The Sun and Moon positions take the mean, not the apparent, Greenwich sidereal time; Y
        ' of each result is the altitude shown on the labels.
        MST = sid.MeanGreenwichSiderealTime(DD)
        Dim moonPos As objects.CAA2DCoordinate = Moon.GetMoonAltAz(DD, MST, [Long], Lat)
        Dim sunPos As objects.CAA2DCoordinate = Sun.GetSunAltAz(DD, MST, [Long], Lat)
        lblSunAlt.Text = Format(sunPos.Y, "###.0") & "°"
        ' The five ranges do not overlap and cover every altitude, so exactly one label is set per
        ' tick. An altitude of -15 shows "(Astronomical Twilight)".
        If sunPos.Y >= 0 Then
            lblSunState.Text = "(Daytime)"
        End If
        If sunPos.Y >= -6 And sunPos.Y < 0 Then
            lblSunState.Text = "(Civil Twilight)"
        End If
        If sunPos.Y >= -12 And sunPos.Y < -6 Then
            lblSunState.Text = "(Nautical Twilight)"
        End If
        If sunPos.Y >= -18 And sunPos.Y < -12 Then
            lblSunState.Text = "(Astronomical Twilight)"
        End If
        If sunPos.Y < -18 Then
            lblSunState.Text = "(No Twilight)"
        End If

        Dim moonFrac As MoonIlluminatedFraction.MoonIllumFrac
        moonFrac = MoonPhase()
        ' Int truncates, so an illuminated fraction of 0.987 shows as 98%.
        lblMoonPhase.Text = Int(moonFrac.illuminated_fraction * 100) & "%"

        Dim saemoon_refraction As Double
        ' The refraction value for the Moon's computed altitude, with 1013 and 10 as the last two
        ' arguments, is added in both branches, so lblMoonAlt shows the refracted altitude.
        saemoon_refraction = Refraction.RefractionFromTrue(moonPos.Y, 1013, 10)

        If moonPos.Y < 0 Then
            moonPos.Y += saemoon_refraction
        Else
            moonPos.Y += saemoon_refraction
        End If

        'Moon type Waxing
        '	0 = "Full Moon"
        '   1 = "New Moon"
        '	2 = "Waxing"
        '	3 = "Waning"

        Select Case moonFrac.Waxing
            ' A Waxing value outside 0 to 3 leaves lblMoonState showing its previous text.
            Case 0
                lblMoonState.Text = " (Full Moon)"
            Case 1
                lblMoonState.Text = " (New Moon)"
            Case 2
                lblMoonState.Text = " (Waxing)"
            Case 3
                lblMoonState.Text = " (Waning)"
        End Select
        lblMoonAlt.Text = Format(moonPos.Y, "###.0") & "°"

#End Region

    End Sub

#End Region

    ''' <summary>
    ''' Reads the ambient temperature: in simulation it alternates around the alert threshold,
    ''' otherwise it sends %OK, waits 800 ms and decodes a two-byte signed value in steps of 1/16;
    ''' -99 means neither source is active.
    ''' </summary>
    Private Function readtemp() As Single
        Dim high As Integer
        Dim low As Integer
        Dim positive As Boolean
        Dim whole As Integer
        Dim dec As Single
        Dim val As Single
        Dim dataout As String

        If simamb = True Then
            ' The same cycle as GetRain's: one degree below the temperature-alert value, then one
            ' degree above it.
            If simambcounter < simambmax Then
                readtemp = CSng(txt_alert_temp.Text) - 1
            Else
                readtemp = CSng(txt_alert_temp.Text) + 1
            End If
            simambcounter += 1
            If simambcounter > (simambmax * 2) Then
                simambcounter = 1
            End If
            Exit Function
        End If

        If connected = True Then

            dataout = "%OK"

            Try
                comm.ClearReadBuffer()
                comm.WriteData(dataout)
                Thread.Sleep(800)
                Dim data() As Byte = comm.ReadBytes()
                ' The first reply byte is taken 10 lower, wrapping below zero back into 0 to 255:
                ' a byte of 5 gives 251 and a byte of 14 gives 4.
                high = data(0) - 10
                If high < 0 Then : high = high + 256
                End If

                low = data(1)
                lblCOM1.BackColor = Color.Green
                Application.DoEvents()
            Catch ex As Exception
                lblCOM1.BackColor = Color.Red
                Application.DoEvents()
            End Try
            val = low + (high * 256)
            ' Bit 15 marks a two's-complement negative reading. 65536 - val turns it into its
            ' magnitude, and positive = False selects the negated result below. For 0xFE70 (65136)
            ' the magnitude is 400.
            If val And 32768 Then
                positive = False
                val = 65536 - val
            Else
                positive = True
            End If

            ' The upper bits hold the whole part and the low four bits the sixteenths: 408 gives
            ' 25 and 8/16, so 25.5, while the 400 from the example above gives 25 and 0 and is
            ' returned as -25.
            whole = val >> 4
            dec = val And 15
            dec = dec / 16

            If positive = False Then : val = (whole + dec) * -1
                readtemp = val
            Else
                val = whole + dec
                readtemp = val
            End If
        Else : readtemp = -99
        End If
    End Function


#Region "Get Sky and Temps"

    'queries the sensor over the comm port and gets sky temp
    Private Function GetSkyTemp() As Single
        Dim high As Byte
        Dim low As Byte

        ' Simulation alternates a cold sky of -22 to -20 with a warm one of 0 to 2. With simskymax
        ' 5, counter values 1 to 4 give cold readings and 5 to 10 give warm ones, after which the
        ' counter returns to 1.
        If simsky = True Then
            If simskycounter < simskymax Then
                GetSkyTemp = -22 + Int(Rnd() * 3)
            Else
                GetSkyTemp = 0 + Int(Rnd() * 3)
            End If
            simskycounter += 1
            If simskycounter > (simskymax * 2) Then
                simskycounter = 1
            End If
            Exit Function
        End If

        If connected = True Then
            Dim dataout As String
            Dim databack As String

            dataout = "*OK"
            Try
                comm.ClearReadBuffer()
                comm.WriteData(dataout)
                ' The sensor gets 400 ms to answer; the wait blocks the UI thread, and the
                ' DoEvents calls afterwards let the form catch up.
                Thread.Sleep(400)
                databack = comm.ReadData()
                ' The first two reply characters are the high and low bytes of the raw value.
                high = Asc(Strings.Left(databack, 1))
                low = Asc(Mid(databack, 2, 1))
                lblCOM1.BackColor = Color.Green
                Application.DoEvents()
            Catch ex As Exception
                lblCOM1.BackColor = Color.Red
                Application.DoEvents()
            End Try
            ' The raw value counts steps of 0.02 and is shifted by 273.7: high 58 and low 152 give
            ' 15000, so 300 - 273.7 = 26.3.
            GetSkyTemp = ((((high * 256) + low) * 0.02) - 273.7)
            Application.DoEvents()
        Else : GetSkyTemp = -99
        End If
    End Function

    ''' <summary>
    ''' Returns the rain reading and sets israining; unlike the other readers it is Public, and it
    ''' returns -100 when neither simulating nor connected.
    ''' </summary>
    Public Function GetRain() As Single
        Dim high As Byte
        Dim low As Byte
        Dim retString As String
        Dim dataout As String

        If simrain = True Then
            Dim profileStore As ASCOM.Helper.Profile
            profileStore = New ASCOM.Helper.Profile()
            profileStore.DeviceTypeV = "SafetyMonitor"
            Dim storedDry As Single

            ' The simulated values are offset by the stored Dry value: the low phase sits one
            ' below the dry level and the high phase one above the heavy level, cycling on
            ' simraincounter like the sky simulation.
            storedDry = GetASCOMVal("Dry")
            If simraincounter < simrainmax Then
                GetRain = CSng(txtDryLevel.Text) - 1 + storedDry
            Else
                GetRain = CSng(txtHeavyLevel.Text) + 1 + storedDry
            End If
            simraincounter += 1
            If simraincounter > (simrainmax * 2) Then
                simraincounter = 1
            End If
            Exit Function
        End If

        If connected = True Then

            dataout = "&OK"
            Try
                comm.ClearReadBuffer()
                comm.WriteData(dataout)
                ' The rain sensor is given 2500 ms, the longest wait of the three readers, all of
                ' it spent blocking the UI thread.
                Thread.Sleep(2500)
                retString = comm.ReadData
                If retString <> vbNullString Then
                    high = Asc(Strings.Left(retString, 1))
                    low = Asc(Mid(retString, 2, 1))
                    ' A low byte of 101 marks rain and any other value clears israining; an empty
                    ' reply leaves israining and lblCOM1 as they were.
                    If low = 101 Then
                        israining = True
                    Else
                        israining = False
                    End If
                    lblCOM1.BackColor = Color.Green
                End If
            Catch ex As Exception
                lblCOM1.BackColor = Color.Red
            End Try
            ' The 256 offset makes a high byte of 1 read as zero: high 1 and low 200 give 256 +
            ' 200 - 256 = 200. With an empty reply high and low stay 0 and the result is -256.
            GetRain = CType(high * 256 + low - 256, Single)
        Else
            GetRain = -100
        End If
    End Function

#End Region


End Class
