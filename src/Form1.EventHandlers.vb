' Event handlers and helpers for the main window of a sky and rain monitor that talks to a device
' over a serial link through comm. Serial commands are short strings ending in OK. setheat sends
' the heater level. togglerelay sends ROK or rOK, reads back RONOK or ROFOK, and pauses Timer1
' during the exchange. Settings go to the ASCOM profile under s_csDriverID with device type
' SafetyMonitor, and each handler creates its own Profile. btnUpdate_Click turns the clock into
' universal time and a Julian day, then shows sidereal times and sun and moon positions. The alert
' routines share relaystate, alerttype and the relay and email checkboxes. Closing the form hides
' it to the tray unless the Exit menu item has set reallyclosing.
Option Explicit On

Imports System.Threading
Imports System.Timers
Imports System.Drawing.Drawing2D
Imports ZedGraph

Imports ASCOM

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Variables for RS232 port
    'Class level variables
    ' The ASCOM Device Name, used to display the drivers friendly name to the end user in the GUI


    '*** Set heater value ***
    Private Sub setheat()
        Dim sentval As Integer
        ' Encode heater value in the format !xxOK
        Try
            sentval = trkHeat.Value * 10
        Catch ex As Exception
            MsgBox("Heat value is not valid", , msgboxstr)
        End Try

        ' The frame is "!", then one character whose code is the slider value times ten, then
        ' "OK". For example, slider 5 gives character code 50.
        TXSTRING = "!" + Chr(sentval) + "OK"
        Try
            comm.WriteData(TXSTRING)
        Catch ex As Exception
            ' On a write failure the red COM label and the stopped Timer1 are applied once;
            ' timermessage stays True, so later failures don't repeat it.
            If timermessage = False Then
                timermessage = True
                Timer1.Enabled = False
                lblCOM1.BackColor = System.Drawing.Color.Red
            End If
        End Try


    End Sub

    Private Sub btnConnect_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        'Open connection
        Dim strCom As String = ""


        ' Accepts "COM3", "COMM3" or a bare "3". For "COMM3" the first check leaves "M3" and the
        ' second overrides it with "3"; a bare number replaces whatever came before.
        If (Microsoft.VisualBasic.Left(cmbComm.Text, 3) = "COM") Then
            strCom = Microsoft.VisualBasic.Right(cmbComm.Text, Microsoft.VisualBasic.Len(cmbComm.Text) - 3)
        End If
        If (Microsoft.VisualBasic.Left(cmbComm.Text, 4) = "COMM") Then
            strCom = Microsoft.VisualBasic.Right(cmbComm.Text, Microsoft.VisualBasic.Len(cmbComm.Text) - 4)
        End If
        If IsNumeric(cmbComm.Text) Then
            strCom = cmbComm.Text
        End If
        ' Text that doesn't reduce to a number ends here with a message and no connection attempt.
        If IsNumeric(strCom) Then
            Dim comport As Integer = CInt(strCom)

            ' Connect sets connected. The form then either enables the device controls and starts
            ' Timer1, or disables them, marks the port red and keeps Timer1 off.
            Connect(comport)
            If connected = True Then
                btnConnect.Text = "Connected"
                EnableFormControls()
                Timer1.Enabled = True
            Else

                btnConnect.Text = "Connect"
                DisableFormControls()
                lblCOM1.BackColor = System.Drawing.Color.Red
                Timer1.Enabled = False

            End If
        Else
            MsgBox("Cannot determine communications port", , msgboxstr)
        End If

    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'Used to update the time readings from the mount when it is already connected.

        Dim localtime As String = ""
        Dim greenwichsid As Double
        Dim norm_time As Double
        Dim JD As Double
        Dim hour As Integer
        Dim minute As Integer
        Dim second As Integer
        Dim DONE As Boolean
        Dim outp As objects.CAADMS
        Dim mylong As Double
        DONE = False

        Dim pProfile As ASCOM.Helper.Profile
        pProfile = New ASCOM.Helper.Profile()
        pProfile.DeviceTypeV = "SafetyMonitor"
        Dim sid As New sidereal

        ' Get current time and convert to universal
        Dim time_now As Date
        Dim time_zone As Double
        time_now = Now()
        ' The spinner value is negated and added. Example: value 2 with DST checked turns local
        ' 14:00 into 13:00 and then 11:00 universal time.
        time_zone = CType(numTimeZone.Value * -1, Double)
        ' The local clock text is captured before any adjustment is made.
        localtime = Format(time_now.Hour, "00") + ":" + Format(time_now.Minute, "00") + ":" + Format(time_now.Second, "00")
        If chkDST.Checked = True Then
            time_now = time_now.AddHours(-1)
        End If
        time_now = time_now.AddHours(time_zone)

        hour = time_now.Hour
        minute = time_now.Minute
        second = time_now.Second

        ' Year, month and day are read after the shift, so a conversion that crosses midnight
        ' lands on the shifted date.
        Dim Year As Integer = time_now.Year 'Year 
        Dim Month As Integer = time_now.Month ' Month 
        Dim Day As Integer = time_now.Day ' Day 

        ' This is the fraction of the day for the universal time, e.g. 11:00:00 gives 11/24 =
        ' 0.4583. It is added to the day number so Julday2 receives a fractional day.
        norm_time = (hour + ((minute / 60) + (second / 3600))) / 24

        JD = astro.Julday2(Year, Month, Day + norm_time, True)


        mylong = GetASCOMVal("Longitude")

        Dim local As Double
        Dim temp As Double
        ' Local sidereal time uses the profile longitude; Greenwich sidereal time needs only the
        ' Julian day.
        local = sidereal.LocalApparentSiderealTime(JD, mylong)
        greenwichsid = sidereal.ApparentGreenwichSiderealTime(JD)

        'Display local sidereal time
        outp = coordxform.DegreesToDMS(local)
        'Display Greenwich sidereal time
        lblLocal.Text = localtime
        ' Seconds are truncated, not rounded, before two-digit formatting.
        lblSide.Text = Format(outp.D, "00") + ":" + Format(outp.M, "00") + ":" + Format(Int(outp.S), "00")
        outp = coordxform.DegreesToDMS(greenwichsid)

        lblSideGW.Text = Format(outp.D, "00") + ":" + Format(outp.M, "00") + ":" + Format(Int(outp.S), "00")


        'Retrieve moon ephemeris variables 
        Dim latitude As Double
        Dim longitude As Double
        Dim greenwichMST As Double
        Dim moona As objects.CAA2DCoordinate 'Variable to retrieve moon cordinates
        Dim suna As objects.CAA2DCoordinate ' Variable to retrieve sun coordinates
        latitude = GetASCOMVal("Latitude")
        longitude = GetASCOMVal("Longitude")
        ' The moon and sun positions use the mean Greenwich sidereal time, not the apparent value
        ' displayed above. Y of each result is the altitude.
        greenwichMST = sidereal.MeanGreenwichSiderealTime(JD)
        moona = Moon.GetMoonAltAz(JD, greenwichMST, longitude, latitude)
        suna = Sun.GetSunAltAz(JD, greenwichMST, longitude, latitude)
        'Display sun altitude
        lblSunAlt.Text = Format(suna.Y, "###.0") + "°"

        'Display twilights



        If suna.Y >= 0 Then
            lblSunState.Text = "(Daytime)"
        End If

        ' The bands are 6 degrees wide and together cover every altitude without overlap, so
        ' exactly one label is set. For example, altitude -8 falls in -12 to -6 and shows Nautical
        ' Twilight.
        If suna.Y >= -6 And suna.Y < 0 Then
            lblSunState.Text = "(Civil Twilight)"
        End If
        If suna.Y >= -12 And suna.Y < -6 Then
            lblSunState.Text = "(Nautical Twilight)"
        End If
        If suna.Y >= -18 And suna.Y < -12 Then
            lblSunState.Text = "(Astronomical Twilight)"
        End If

        If suna.Y < -18 Then
            lblSunState.Text = "(No Twilight)"
        End If


        Dim moonp As MoonIlluminatedFraction.MoonIllumFrac
        moonp = MoonPhase()
        ' The illuminated fraction is scaled to a percent and truncated, so 0.996 shows 99%.
        lblMoonPhase.Text = Int(moonp.illuminated_fraction * 100) & "%"

        Dim refa As Double
        ' Refraction is computed for 1013 hPa and 10 °C. It raises the altitude, above the horizon
        ' and below.
        refa = Refraction.RefractionFromTrue(moona.Y, 1013, 10)
        If moona.Y < 0 Then
            moona.Y += refa
        Else
            moona.Y += refa
        End If


        ' Any Waxing code other than 0 to 3 leaves the label's previous text in place.
        Select Case moonp.Waxing
            Case 0 'Full moon
                lblMoonState.Text = " (Full Moon)"
            Case 1 ' new moon
                lblMoonState.Text = " (New Moon)"
            Case 2 'waxing
                lblMoonState.Text = " (Waxing)"
            Case 3 ' waning
                lblMoonState.Text = " (Waning)"
        End Select
        ' The displayed moon altitude includes the refraction added above, while the sun altitude
        ' is shown without it.
        lblMoonAlt.Text = Format(moona.Y, "###.0") + "°"
    End Sub

    '*** Save range setting ***
    Private Sub trkRange_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trkRange.MouseUp
        ' Saved on mouse release, so the profile gets the final slider position rather than every
        ' intermediate step.
        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"

        Profile.WriteValue(s_csDriverID, "TrackRange", CStr(trkRange.Value))

    End Sub

    '*** Save heat setting ***
    Private Sub trkHeat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trkHeat.MouseUp
        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"

        ' The new level is sent to the device before it is written to the profile. The profile
        ' write still happens if sending failed, because setheat catches its own errors.
        setheat()

        Profile.WriteValue(s_csDriverID, "Heater", CStr(trkHeat.Value))
    End Sub

    Private Sub btn_Calibrate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Calibrate.Click
        Dim frmCal As New frmRainCalib
        frmCal.ShowDialog()
    End Sub

    '***********************
    '***Choose Sky Picture*
    '***********************
    Private Function ChoosePic(ByVal amb As Single, ByVal status As Integer) As String
        Dim boolstate As Boolean
        Dim pic As String
        pic = "graphics\C"
        ' Name parts: C is 6 minus status, F is 1 when amb is below 2, then the rain and last
        ' parts. Example: status 1, amb 5 and rainlevel 3 give graphics\C5_F0_R2_S0.bmp.
        pic = pic + (6 - status).ToString + "_F"
        If amb < 2 Then
            pic += "1"
        Else
            pic += "0"
        End If
        Select Case rainlevel
            Case 1
                'Its dry
                pic += "_R0_S0.bmp"
            Case 2 'Drizzle
                ' An amb of exactly 2 gives F0 but still takes the fixed name, because this test
                ' is a strict greater-than.
                If amb > 2 Then
                    pic = pic + "_R1_S0.bmp"
                Else
                    ' When amb is 2 or less, rain levels 2 to 4 replace the whole name with one
                    ' fixed name in the same folder.
                    pic = "graphics\C5_F0_R0_S1.bmp"
                End If

            Case 3
                'Light rain 
                If amb > 2 Then
                    pic = pic + "_R2_S0.bmp"
                Else
                    pic = "graphics\C5_F0_R0_S1.bmp"
                End If
            Case 4
                'Heavy rain
                If amb > 2 Then
                    pic = pic + "_R3_S0.bmp"
                Else
                    pic = "graphics\C5_F0_R0_S1.bmp"
                End If
            ' Rain levels outside 2 to 4 get the same dry ending as level 1.
            Case Else
                'Its dry
                pic = pic + "_R0_S0.bmp"
        End Select
        ChoosePic = (pic)
    End Function

    Sub togglerelay(ByVal boolstate As Boolean)
        Dim s As String
        ' Timer1 stays off for the whole write, 300 ms wait and read, and is turned back on at the
        ' end whether or not the exchange failed.
        Timer1.Enabled = False
        If boolstate = True Then
            TXSTRING = "ROK"
        Else
            TXSTRING = "rOK"
        End If
        Try 'Send command then read stream to ensure missed serial data is flushed
            comm.ClearReadBuffer()
            comm.WriteData(TXSTRING)
            Thread.Sleep(300)
            s = comm.ReadData()

            ' Only the replies RONOK and ROFOK change relaystate and the button colour. Any other
            ' reply leaves both as they were but still marks the port green.
            If s = "RONOK" Then
                btnToggle.BackColor = System.Drawing.Color.Green
                relaystate = True
            End If
            If s = "ROFOK" Then
                btnToggle.BackColor = System.Drawing.Color.Red
                relaystate = False
            End If

            lblCOM1.BackColor = System.Drawing.Color.Green
            ' DoEvents lets the label colour repaint before the handler returns.
            Application.DoEvents()
        Catch ex As Exception
            lblCOM1.BackColor = System.Drawing.Color.Red
            Application.DoEvents()
            MessageBox.Show("Cannot Connect to device.", msgboxstr, MessageBoxButtons.OK)
        End Try

        Timer1.Enabled = True
    End Sub

    Private Sub btnToggle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnToggle.Click
        ' The button sends the opposite of the last confirmed state, so after an unrecognised
        ' reply the next click repeats the same command.
        If relaystate = True Then
            togglerelay(False)
        Else
            togglerelay(True)
        End If
    End Sub



    'Temperature alert
    Private Sub temp_alert()
        Dim frmAlert As New frmSim
        If chkRelay.Checked = True Then
            ' relaystate is set before sending, and togglerelay overwrites it only on a recognised
            ' reply.
            relaystate = True
            togglerelay(True)
        End If
        If chk_alert_email.Checked = True Then
            send_mail("Temperature has reached the defined criteria.")
        End If
        ' frmSim shows whatever alerttype holds at this moment.
        frmAlert.alerttype = alerttype
        frmAlert.Show()
    End Sub

    'Rain alert
    Private Sub RAINALERT() ' Rain has been detected
        Dim frmAlert As New frmSim
        If chkRelay.Checked = True Then
            relaystate = True
            togglerelay(True)
        End If
        If chk_alert_email.Checked = True Then
            send_mail("RAIN has been detected.")
        End If
        frmAlert.alerttype = alerttype
        frmAlert.Show()
    End Sub

    ''' <summary>
    ''' Fires when the clear or cloudy countdown ends. alerttype 1 and 2 choose the email text;
    ''' other values send no mail but still show the alert window.
    ''' </summary>
    Private Sub tmr_alert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_alert.Tick
        Dim frmAlert As New frmSim
        If chkRelay.Checked = True Then
            relaystate = True
            togglerelay(True)
        End If
        If chk_alert_email.Checked = True Then
            If alerttype = 1 Then
                send_mail("Sky has remained clear for " & txt_alert_time.Text & " minutes.")
            End If
            If alerttype = 2 Then
                send_mail("Sky has been cloudy for " & txt_alert_time.Text & " minutes.")
            End If

        End If
        ' Disabling the timer and clearing timerstarted make this alert fire once per countdown.
        tmr_alert.Enabled = False
        timerstarted = False
        frmAlert.alerttype = alerttype
        frmAlert.Show()
    End Sub

    ''' <summary>
    ''' Ten minutes after a temperature alert, the next one may fire.
    ''' </summary>
    Private Sub tmr_temp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr_temp.Tick
        b_tempalert = True
        ' The timer turns itself off, so each start sets the flag only once.
        tmr_temp.Enabled = False
    End Sub

    Private Sub chkSim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSim.CheckedChanged
        If chkSim.Checked = True Then
            ' Each check opens a new simulation window, and unchecking closes none.
            Dim frmsim As New frmSimulate
            frmsim.Show()
        End If
    End Sub

    'Directory browser for log file
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim FolderDsp As New FolderBrowserDialog
        FolderDsp.RootFolder = Environment.SpecialFolder.Desktop
        ' The dialog opens at the root of C:, and the chosen path goes to txtFile only when OK is
        ' pressed.
        FolderDsp.SelectedPath = "c:\"
        FolderDsp.Description = "Select the folder for the log file."
        If FolderDsp.ShowDialog() = DialogResult.OK Then
            txtFile.Text = FolderDsp.SelectedPath
        End If
        FolderDsp = Nothing
    End Sub


    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Show and Normal undo the hide and minimise done in Form1_FormClosing.
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Focus()
    End Sub

    Private Sub tsmOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOpen.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Activate()
        Me.Focus()
    End Sub

    Private Sub tsmExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmExit.Click
        ' Setting the flag first lets Form1_FormClosing allow the close instead of hiding to the
        ' tray.
        reallyclosing = True
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Any close while the flag is False, such as from the window's close box, is cancelled.
        ' The form is then minimised and hidden, leaving the tray icon as the way back.
        If reallyclosing = False Then
            Me.WindowState = FormWindowState.Minimized
            Me.Visible = False
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The checks run in order so a carry can cascade. For example, 23:59 with 60 seconds carries
    ''' to 23:60:00, then to 24:00:00, and then wraps the hour to 0.
    ''' </summary>
    Private Function CheckValidTime(ByVal chkTime As objects.CAADMS) As objects.CAADMS

        If chkTime.S >= 60 Then
            chkTime.S -= 60
            chkTime.M += 1
        End If
        If chkTime.M >= 60 Then
            chkTime.M -= 60
            chkTime.D = chkTime.D + 1
        End If
        ' An hour of 24 or more becomes 0 rather than being reduced by 24.
        If chkTime.D >= 24 Then
            chkTime.D = 0
        End If
        Return chkTime

    End Function

    ''' <summary>
    ''' These four controls are usable only after a successful connect, and DisableFormControls
    ''' turns off the same set.
    ''' </summary>
    Private Sub EnableFormControls()
        'Enable all the controls so the end user can access them.
        trkHeat.Enabled = True
        trkRange.Enabled = True
        btnToggle.Enabled = True
        btn_Calibrate.Enabled = True
    End Sub

    Private Sub DisableFormControls()
        trkHeat.Enabled = False
        trkRange.Enabled = False
        btnToggle.Enabled = False
        btn_Calibrate.Enabled = False
    End Sub


    ''' <summary>
    ''' rdoDay and rdoNight both handle the switch, and each loads the set that matches the button
    ''' now checked. The six boxes end with C1D to C6D for day and C1N to C6N for night.
    ''' </summary>
    Private Sub rdoDay_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoDay.CheckedChanged
        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"
        If rdoDay.Checked Then
            txtP1.Text = Profile.GetValue(s_csDriverID, "C1D")
            txtP2.Text = Profile.GetValue(s_csDriverID, "C2D")
            txtP3.Text = Profile.GetValue(s_csDriverID, "C3D")
            txtP4.Text = Profile.GetValue(s_csDriverID, "C4D")
            txtP5.Text = Profile.GetValue(s_csDriverID, "C5D")
            txtP6.Text = Profile.GetValue(s_csDriverID, "C6D")
        Else
            txtP1.Text = Profile.GetValue(s_csDriverID, "C1N")
            txtP2.Text = Profile.GetValue(s_csDriverID, "C2N")
            txtP3.Text = Profile.GetValue(s_csDriverID, "C3N")
            txtP4.Text = Profile.GetValue(s_csDriverID, "C4N")
            txtP5.Text = Profile.GetValue(s_csDriverID, "C5N")
            txtP6.Text = Profile.GetValue(s_csDriverID, "C6N")
        End If
    End Sub

    ''' <summary>
    ''' This mirrors rdoDay_CheckedChanged with the branches swapped, so whichever handler runs last
    ''' leaves the same values.
    ''' </summary>
    Private Sub rdoNight_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoNight.CheckedChanged
        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"

        If rdoNight.Checked Then
            txtP1.Text = Profile.GetValue(s_csDriverID, "C1N")
            txtP2.Text = Profile.GetValue(s_csDriverID, "C2N")
            txtP3.Text = Profile.GetValue(s_csDriverID, "C3N")
            txtP4.Text = Profile.GetValue(s_csDriverID, "C4N")
            txtP5.Text = Profile.GetValue(s_csDriverID, "C5N")
            txtP6.Text = Profile.GetValue(s_csDriverID, "C6N")
        Else
            txtP1.Text = Profile.GetValue(s_csDriverID, "C1D")
            txtP2.Text = Profile.GetValue(s_csDriverID, "C2D")
            txtP3.Text = Profile.GetValue(s_csDriverID, "C3D")
            txtP4.Text = Profile.GetValue(s_csDriverID, "C4D")
            txtP5.Text = Profile.GetValue(s_csDriverID, "C5D")
            txtP6.Text = Profile.GetValue(s_csDriverID, "C6D")
        End If
    End Sub

    Private Sub chkSMEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSMEnable.CheckedChanged
        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"
        ' The checkbox state is stored as the text True or False under AcceptTerms, and the four
        ' safety-monitor controls follow it.
        If chkSMEnable.Checked = True Then
            Profile.WriteValue(s_csDriverID, "AcceptTerms", "True")
            cmbSMSky.Enabled = True
            cmbSMRain.Enabled = True
            chkSMRelay.Enabled = True
            btnSMSave.Enabled = True
        Else
            Profile.WriteValue(s_csDriverID, "AcceptTerms", "False")
            cmbSMSky.Enabled = False
            cmbSMRain.Enabled = False
            chkSMRelay.Enabled = False
            btnSMSave.Enabled = False
        End If
    End Sub

    Private Sub btnSMSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMSave.Click

        Dim Profile As New ASCOM.Helper.Profile
        Profile.DeviceTypeV = "SafetyMonitor"
        ' Combo selections are saved as index numbers, so -1 is stored when nothing is selected.
        ' The relay choice is saved as the Boolean's text.
        Profile.WriteValue(s_csDriverID, "SM_Clear", CStr(cmbSMSky.SelectedIndex))
        Profile.WriteValue(s_csDriverID, "SM_Rain", CStr(cmbSMRain.SelectedIndex))
        Profile.WriteValue(s_csDriverID, "SM_Clear", CStr(cmbSMSky.SelectedIndex))
        Profile.WriteValue(s_csDriverID, "SM_Relay", CStr(chkSMRelay.Checked))
    End Sub


    Private Sub chkRegion_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRegion.CheckedChanged
        If chkRegion.Checked = True Then
            ' The regional option goes to application settings, not the ASCOM profile.
            My.Settings.chkRegional = True
        Else
            My.Settings.chkRegional = False
        End If
    End Sub

End Class
