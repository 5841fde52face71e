' Loads and saves the form's settings in an ASCOM Profile store under the SafetyMonitor device
' type and the driver ID s_csDriverID, and moves values between that store and the form's controls
' and fields. LoadSettings fills the controls and the L1–L6 fields. SaveSettings writes the
' controls back and then redraws the planner, rise tables and altitudes. Angles are stored as
' signed decimal degrees but edited as unsigned degree, minute and second boxes plus two
' hemisphere combos, with Dbl2LatLong and LatLong2Dbl converting between the two forms.
' GetUTOffset combines the time zone and DST controls, and AddUTOffset and MoonPhase use that
' offset.
Imports ZedGraph
Imports System.Net.Mail
Imports System.Timers
Imports System.Configuration
Imports System.Net.Sockets
Imports System.Drawing.Printing
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations and Types"


#Region "Misc Declarations"


#End Region

#End Region



#Region "Common Routines"


    ''' <summary>
    ''' Order matters here: rdoDay is set from DayNight before the condition block picks the day
    ''' (C1D…) or night (C1N…) keys, and the combo items are added before their SelectedIndex is
    ''' assigned.
    ''' </summary>
    Private Sub LoadSettings()
        'Load up settings.
        If My.Settings.chkRegional Then
            chkRegion.Checked = True
        Else
            chkRegion.Checked = False
        End If

        Dim RegProfile As ASCOM.Helper.Profile
        RegProfile = New ASCOM.Helper.Profile

        ' Every Profile read below uses this SafetyMonitor device type and s_csDriverID, the same
        ' pair that SaveSettings and GetASCOMVal use.
        RegProfile.DeviceTypeV = "SafetyMonitor"


        'Load day/night choice
        If GetASCOMVal("DayNight") = True Then
            ' GetASCOMVal returns text, and comparing it to True converts that text to Boolean, so
            ' the stored value is expected to read as True or False.
            rdoDay.Checked = True
        Else
            rdoNight.Checked = True
        End If

        'Load SM tab
        If GetASCOMVal("AcceptTerms") = True Then
            ' The safety-monitor controls are enabled only when AcceptTerms is stored as true, and
            ' their saved selections are restored further down under the same test.
            chkSMEnable.Checked = True
            cmbSMSky.Enabled = True
            cmbSMRain.Enabled = True
            chkSMRelay.Enabled = True
            btnSMSave.Enabled = True
        Else
            chkSMEnable.Checked = False
            cmbSMSky.Enabled = False
            cmbSMRain.Enabled = False
            chkSMRelay.Enabled = False
            btnSMSave.Enabled = False
        End If

        'Fill comboboxes
        txtDesc1.Text = RegProfile.GetValue(s_csDriverID, "Desc1", "")
        ' Each description fills both a text box and a cmbSMSky item, so sky index 0–5 corresponds
        ' to Desc1–Desc6.
        txtDesc2.Text = RegProfile.GetValue(s_csDriverID, "Desc2", "")
        txtDesc3.Text = RegProfile.GetValue(s_csDriverID, "Desc3", "")
        txtDesc4.Text = RegProfile.GetValue(s_csDriverID, "Desc4", "")
        txtDesc5.Text = RegProfile.GetValue(s_csDriverID, "Desc5", "")
        txtDesc6.Text = RegProfile.GetValue(s_csDriverID, "Desc6", "")
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc1", ""))
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc2", ""))
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc3", ""))
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc4", ""))
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc5", ""))
        cmbSMSky.Items.Add(RegProfile.GetValue(s_csDriverID, "Desc6", ""))

        ' The position of each rain level is its index, with Dry=0, Light=1, Moderate=2 and
        ' Heavy=3, and SM_Rain holds that index.
        cmbSMRain.Items.Add("Dry")
        cmbSMRain.Items.Add("Light")
        cmbSMRain.Items.Add("Moderate")
        cmbSMRain.Items.Add("Heavy")

        If GetASCOMVal("AcceptTerms") = True Then
            ' Each stored text is converted to an integer index, which must fall in 0–3 for rain
            ' and 0–5 for sky, or the assignment raises an error.
            cmbSMRain.SelectedIndex = GetASCOMVal("SM_Rain")
            cmbSMSky.SelectedIndex = GetASCOMVal("SM_Clear")
            chkSMRelay.Checked = GetASCOMVal("SM_Relay")
        End If

        'Load condition parameters
        If rdoDay.Checked = True Then
            ' Only the set that matches the current day/night choice is loaded. SaveSettings
            ' writes the same set under the same keys.
            txtP1.Text = RegProfile.GetValue(s_csDriverID, "C1D", "")
            txtP2.Text = RegProfile.GetValue(s_csDriverID, "C2D", "")
            txtP3.Text = RegProfile.GetValue(s_csDriverID, "C3D", "")
            txtP4.Text = RegProfile.GetValue(s_csDriverID, "C4D", "")
            txtP5.Text = RegProfile.GetValue(s_csDriverID, "C5D", "")
            txtP6.Text = RegProfile.GetValue(s_csDriverID, "C6D", "")
        Else
            txtP1.Text = RegProfile.GetValue(s_csDriverID, "C1N", "")
            txtP2.Text = RegProfile.GetValue(s_csDriverID, "C2N", "")
            txtP3.Text = RegProfile.GetValue(s_csDriverID, "C3N", "")
            txtP4.Text = RegProfile.GetValue(s_csDriverID, "C4N", "")
            txtP5.Text = RegProfile.GetValue(s_csDriverID, "C5N", "")
            txtP6.Text = RegProfile.GetValue(s_csDriverID, "C6N", "")
        End If


        Dim Temp As objects.CAADMS

        Try
            ' Each text goes through CInt in order, so the first non-numeric box shows its message
            ' and leaves that field and every later L field unchanged.
            L1 = CInt(txtP1.Text)
            L2 = CInt(txtP2.Text)
            L3 = CInt(txtP3.Text)
            L4 = CInt(txtP4.Text)
            L5 = CInt(txtP5.Text)
            L6 = CInt(txtP6.Text)
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try

        'Load e-mail stuff and alert settings

        chk_alert_email.Checked = RegProfile.GetValue(s_csDriverID, "Alert_Email", "")
        ' Checked is assigned the stored text, which is converted to Boolean.
        chk_alert_clear.Checked = RegProfile.GetValue(s_csDriverID, "AlertClear", "")
        txt_alert_time.Text = RegProfile.GetValue(s_csDriverID, "AlertTime", "")
        chk_alert_cloud.Checked = RegProfile.GetValue(s_csDriverID, "AlertCloud", "")
        chk_alert_snow.Checked = RegProfile.GetValue(s_csDriverID, "Alert_Rain", "")
        chk_alert_temp.Checked = RegProfile.GetValue(s_csDriverID, "AlertTemp", "")
        ' The saved SelectedIndex comes back as text and is converted to an integer index.
        cmb_alert_temp.SelectedIndex = RegProfile.GetValue(s_csDriverID, "AlertTempIndex", "")
        txt_alert_temp.Text = RegProfile.GetValue(s_csDriverID, "AlertTempVal", "")
        txtFrom.Text = RegProfile.GetValue(s_csDriverID, "E-Mail", "")
        txtSMTP.Text = RegProfile.GetValue(s_csDriverID, "SMTP", "")
        txtPort.Text = RegProfile.GetValue(s_csDriverID, "SMTP_Port", "")
        chkAuth.Checked = RegProfile.GetValue(s_csDriverID, "SMTP_Auth", "")
        txtAuthUser.Text = RegProfile.GetValue(s_csDriverID, "SMTP_Auth_User", "")
        txtAuthPass.Text = RegProfile.GetValue(s_csDriverID, "SMTP_Auth_Pass", "")
        chkSSL.Checked = RegProfile.GetValue(s_csDriverID, "SMTP_SSL", "")

        'Load Preferences Tab
        Temp = New objects.CAADMS

        Dim lDecLatitude As Double

        Dim lDecLongitude As Double
        Try
            ' If this conversion fails, one or both values stay 0, and the hemisphere combos below
            ' then take their non-negative choices.
            lDecLatitude = GetASCOMVal("Latitude")
            lDecLongitude = GetASCOMVal("Longitude")
        Catch Ex As Exception
            MsgBox("It looks like you might be using a number format which uses a comma decimal separator.  Please enable this setting on the settings tab and restart PelmeNo", MsgBoxStyle.Exclamation, "Error")
        End Try


        Try
            ' Math.Abs is needed because Dbl2LatLong only splits non-negative angles. The sign is
            ' kept separately in cmbNS/cmbEW. A failure here leaves the six boxes as they were.
            Temp = Dbl2LatLong(Math.Abs(CDbl(GetASCOMVal("Latitude"))))
            txtLatD.Text = Temp.D.ToString
            txtLatM.Text = Temp.M.ToString
            txtLatS.Text = Temp.S.ToString
            Temp = Dbl2LatLong(Math.Abs(CDbl(GetASCOMVal("Longitude"))))
            txtLongD.Text = Temp.D.ToString
            txtLongM.Text = Temp.M.ToString
            txtLongS.Text = Temp.S.ToString
        Catch ex As System.Exception
        End Try

        ' Index 1 marks a negative latitude, and SaveSettings negates the value again when index 1
        ' is selected.
        If lDecLatitude < 0 Then
            cmbNS.SelectedIndex = 1
        Else
            cmbNS.SelectedIndex = 0
        End If

        ' The longitude combo uses the opposite mapping: index 0 marks a negative value and index
        ' 1 a non-negative one, which matches the test in SaveSettings.
        If lDecLongitude < 0 Then
            cmbEW.SelectedIndex = 0
        Else
            cmbEW.SelectedIndex = 1
        End If

        ' The stored text is converted to the numeric control's Value, and a value outside the
        ' control's range raises an error.
        numTimeZone.Value = RegProfile.GetValue(s_csDriverID, "Time_Zone", "")
        chkDST.Checked = RegProfile.GetValue(s_csDriverID, "DST", "")

        ' Any stored value other than F, including one never written, selects Celsius.
        If RegProfile.GetValue(s_csDriverID, "CorF", "") = "F" Then
            rdoF.Checked = True
        Else
            rdoC.Checked = True
        End If

        trkHeat.Value = RegProfile.GetValue(s_csDriverID, "Heater", "")

        txtDryLevel.Text = RegProfile.GetValue(s_csDriverID, "DryLevel", "")
        txtLightLevel.Text = RegProfile.GetValue(s_csDriverID, "LightLevel", "")
        txtModLevel.Text = RegProfile.GetValue(s_csDriverID, "ModerateLevel", "")
        txtHeavyLevel.Text = RegProfile.GetValue(s_csDriverID, "HeavyLevel", "")
        chkRelay.Checked = RegProfile.GetValue(s_csDriverID, "Alert_Relay", "")
        chkFile.Checked = RegProfile.GetValue(s_csDriverID, "LogData", "")
        txtFile.Text = RegProfile.GetValue(s_csDriverID, "LogFolder", "")
        ' rainhits goes through GetASCOMVal, so the regional comma swap applies to it, while
        ' txtRainVer shows the raw stored text.
        rainhits = GetASCOMVal("RainHits")
        txtRainVer.Text = RegProfile.GetValue(s_csDriverID, "RainHits", "")
        trkRange.Value = RegProfile.GetValue(s_csDriverID, "TrackRange", "")
        btnToggle.BackColor = Color.Red

    End Sub

    ''' <summary>
    ''' Values are written one by one, so a non-integer degree/minute/second box makes CInt throw
    ''' partway through. Writes made before that point stay, and the redraw at the end does not run.
    ''' Only the day or night parameter set currently shown is written.
    ''' </summary>
    Private Sub SaveSettings()
        Dim RegProfile As ASCOM.Helper.Profile
        RegProfile = New ASCOM.Helper.Profile
        RegProfile.DeviceTypeV = "SafetyMonitor"

        'Save day/night
        If rdoDay.Checked = True Then
            ' LoadSettings reads this back, and True selects rdoDay.
            RegProfile.WriteValue(s_csDriverID, "DayNight", True)
        Else
            RegProfile.WriteValue(s_csDriverID, "DayNight", False)
        End If


        'Save condition parameters
        If rdoDay.Checked = True Then
            RegProfile.WriteValue(s_csDriverID, "C1D", txtP1.Text)
            RegProfile.WriteValue(s_csDriverID, "C2D", txtP2.Text)
            RegProfile.WriteValue(s_csDriverID, "C3D", txtP3.Text)
            RegProfile.WriteValue(s_csDriverID, "C4D", txtP4.Text)
            RegProfile.WriteValue(s_csDriverID, "C5D", txtP5.Text)
            RegProfile.WriteValue(s_csDriverID, "C6D", txtP6.Text)
        Else
            RegProfile.WriteValue(s_csDriverID, "C1N", txtP1.Text)
            RegProfile.WriteValue(s_csDriverID, "C2N", txtP2.Text)
            RegProfile.WriteValue(s_csDriverID, "C3N", txtP3.Text)
            RegProfile.WriteValue(s_csDriverID, "C4N", txtP4.Text)
            RegProfile.WriteValue(s_csDriverID, "C5N", txtP5.Text)
            RegProfile.WriteValue(s_csDriverID, "C6N", txtP6.Text)
        End If

        'Save e-mail stuff and alert settings
        RegProfile.WriteValue(s_csDriverID, "Alert_Email", chk_alert_email.Checked)
        RegProfile.WriteValue(s_csDriverID, "AlertTime", txt_alert_time.Text)
        RegProfile.WriteValue(s_csDriverID, "AlertClear", chk_alert_clear.Checked)
        RegProfile.WriteValue(s_csDriverID, "AlertCloud", chk_alert_cloud.Checked)
        RegProfile.WriteValue(s_csDriverID, "Alert_Rain", chk_alert_snow.Checked)
        RegProfile.WriteValue(s_csDriverID, "AlertTemp", chk_alert_temp.Checked)
        RegProfile.WriteValue(s_csDriverID, "AlertTempIndex", cmb_alert_temp.SelectedIndex)
        RegProfile.WriteValue(s_csDriverID, "AlertTempVal", txt_alert_temp.Text)

        RegProfile.WriteValue(s_csDriverID, "E-Mail", txtFrom.Text)
        RegProfile.WriteValue(s_csDriverID, "SMTP", txtSMTP.Text)
        RegProfile.WriteValue(s_csDriverID, "SMTP_Port", txtPort.Text)
        RegProfile.WriteValue(s_csDriverID, "SMTP_Auth", chkAuth.Checked)
        RegProfile.WriteValue(s_csDriverID, "SMTP_Auth_User", txtAuthUser.Text)
        RegProfile.WriteValue(s_csDriverID, "SMTP_Auth_Pass", txtAuthPass.Text)
        RegProfile.WriteValue(s_csDriverID, "SMTP_SSL", chkSSL.Checked)
        RegProfile.WriteValue(s_csDriverID, "Alert_Relay", chkRelay.Checked)


        'Save preferences tab
        Dim Temp As objects.CAADMS
        Temp = New objects.CAADMS

        ' CInt rounds fractional text, so 45.6 becomes 46, and LatLong2Dbl then gets whole
        ' degrees, minutes and seconds.
        Temp.D = CInt(txtLatD.Text)
        Temp.M = CInt(txtLatM.Text)
        Temp.S = CInt(txtLatS.Text)
        Dim lDecLatitude As Double = LatLong2Dbl(Temp)

        Temp.D = CInt(txtLongD.Text)
        Temp.M = CInt(txtLongM.Text)
        Temp.S = CInt(txtLongS.Text)
        Dim lDecLongitude As Double = LatLong2Dbl(Temp)


        ' The sign is applied after conversion because LatLong2Dbl assumes non-negative parts.
        ' Example: 33°52'0" with index 1 gives −33.8667.
        If cmbNS.SelectedIndex = 1 Then
            lDecLatitude = lDecLatitude * -1
        End If

        If cmbEW.SelectedIndex = 0 Then
            lDecLongitude = lDecLongitude * -1
        End If


        ' ToString uses the current culture, so a comma-decimal culture stores text like 51,5125.
        ' On load, GetASCOMVal can turn any dots into commas when the regional setting is on.
        RegProfile.WriteValue(s_csDriverID, "Latitude", lDecLatitude.ToString)
        RegProfile.WriteValue(s_csDriverID, "Longitude", lDecLongitude.ToString)
        RegProfile.WriteValue(s_csDriverID, "Time_Zone", numTimeZone.Value)
        RegProfile.WriteValue(s_csDriverID, "DST", chkDST.Checked)

        If rdoF.Checked Then
            RegProfile.WriteValue(s_csDriverID, "CorF", "F")
        Else
            RegProfile.WriteValue(s_csDriverID, "CorF", "C")
        End If

        RegProfile.WriteValue(s_csDriverID, "TrackRange", trkRange.Value)
        RegProfile.WriteValue(s_csDriverID, "Heater", trkHeat.Value)
        RegProfile.WriteValue(s_csDriverID, "DryLevel", txtDryLevel.Text)
        RegProfile.WriteValue(s_csDriverID, "LightLevel", txtLightLevel.Text)
        RegProfile.WriteValue(s_csDriverID, "ModerateLevel", txtModLevel.Text)
        RegProfile.WriteValue(s_csDriverID, "HeavyLevel", txtHeavyLevel.Text)
        RegProfile.WriteValue(s_csDriverID, "LogData", chkFile.Checked)
        RegProfile.WriteValue(s_csDriverID, "LogFolder", txtFile.Text)
        RegProfile.WriteValue(s_csDriverID, "RainHits", txtRainVer.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc1", txtDesc1.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc2", txtDesc2.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc3", txtDesc3.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc4", txtDesc4.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc5", txtDesc5.Text)
        RegProfile.WriteValue(s_csDriverID, "Desc6", txtDesc6.Text)

        'try to redraw
        DrawPlanner(True)
        MoonRiseTable()
        SunRiseTable()
        SunMoonAlts()
    End Sub


    ''' <summary>
    ''' Inverse of Dbl2LatLong. For example, 51°30'45" gives 51 + 30/60 + 45/3600 = 51.5125.
    ''' </summary>
    Private Function LatLong2Dbl(dms As objects.CAADMS) As Double

        ' The / operator is floating division, so 30/60 gives 0.5 and is not truncated to 0.
        LatLong2Dbl = dms.D + dms.M / 60 + dms.S / 3600

    End Function

    ''' <summary>
    ''' Each call opens a new Profile. When the regional setting is on, every dot becomes a comma,
    ''' so 51.5125 becomes 51,5125 for comma-decimal parsing, and text without dots is unchanged.
    ''' </summary>
    Private Function GetASCOMVal(setting As String) As String
        Dim RegProfile As ASCOM.Helper.Profile
        Dim strTemp As String
        RegProfile = New ASCOM.Helper.Profile
        RegProfile.DeviceTypeV = "SafetyMonitor"
        strTemp = RegProfile.GetValue(s_csDriverID, setting, "")
        If My.Settings.chkRegional = True Then
            strTemp = Replace(strTemp, ".", ",")
        End If
        Return strTemp
    End Function

    ''' <summary>
    ''' Splits a non-negative decimal angle into whole degrees, minutes and seconds, rounded to the
    ''' nearest second. For example, 51.5125 is 185445 seconds: D=51, M=30, S=45. A negative input
    ''' would not split correctly, which is why callers pass Math.Abs of the value.
    ''' </summary>
    Private Function Dbl2LatLong(degrees As Double) As objects.CAADMS
        Dim dms As New objects.CAADMS

        ' Rounding to whole seconds before the split keeps S below 60. For example, 10.99999 is
        ' 39599.964 seconds, which rounds to 39600 and gives D=11, M=0, S=0.
        Dim seconds As Long = Math.Round(degrees * 3600)
        dms.D = seconds \ 3600
        dms.M = (seconds \ 60) Mod 60
        dms.S = seconds Mod 60

        Return dms
    End Function

    ''' <summary>
    ''' Leaving the DST box rebuilds the moon and sun rise tables with the new offset at once,
    ''' without saving it.
    ''' </summary>
    Private Sub chkDST_LostFocus(sender As Object, e As System.EventArgs) Handles chkDST.LostFocus
        MoonRiseTable()
        SunRiseTable()
    End Sub


    ''' <summary>
    ''' Leaving the time zone box rebuilds the same two tables so they use the new zone straight
    ''' away.
    ''' </summary>
    Private Sub numTimeZone_LostFocus(sender As Object, e As System.EventArgs) Handles numTimeZone.LostFocus
        MoonRiseTable()
        SunRiseTable()
    End Sub

    ''' <summary>
    ''' Returns the offset in hours as the zone plus 1 when DST is checked. For example, zone −5
    ''' with DST gives −4.
    ''' </summary>
    Private Function GetUTOffset() As Single
        Dim Temp As Single = 0
        Dim Temp2 As Single = CSng(numTimeZone.Value)
        If chkDST.Checked = True Then
            Temp += 1
        End If
        Temp += Temp2

        Return Temp
    End Function

    ''' <summary>
    ''' Adds the offset to a time held as D=hours and M=minutes, carrying minutes into hours at most
    ''' once and never wrapping hours at 24. Example: 22:50 with +5.5 gives D=27, M=80, which
    ''' becomes D=28, M=20. Example: 00:10 with −5.5 gives D=−5, M=−20, which becomes D=−6, M=40.
    ''' </summary>
    Private Function AddUTOffset(ut As objects.CAADMS) As objects.CAADMS
        Dim Offset As Single = GetUTOffset()
        ' Fix truncates toward zero, so Dec has the sign of the offset: -5.5 gives -5 and -0.5.
        Dim Whole As Integer = Fix(Offset)
        Dim Dec As Single = Offset - Whole
        ut.D = ut.D + Whole
        If Offset >= 0 Then
            ut.M = ut.M + (60 * Dec)
            If ut.M > 59 Then
                ut.M = ut.M - 60
                ut.D = ut.D + 1
            End If
        Else
            ut.M = ut.M + (60 * Dec)
            If ut.M < 0 Then
                ut.M = ut.M + 60
                ut.D = ut.D - 1
            End If
        End If
        Return ut
    End Function

#End Region




#Region "Moon Phase Tab"
    ''' <summary>
    ''' Works out the moon's illumination at the current UT and one hour later. Waxing is set to 2
    ''' when the elongation grows and 3 when it shrinks, then overridden to 0 above 0.98 illuminated
    ''' or 1 below 0.01.
    ''' </summary>
    Private Function MoonPhase() As MoonIlluminatedFraction.MoonIllumFrac
        ' The local clock less the zone and DST offset of the Settings tab, as Update converts it.
        Dim MoonDate As Date = Now.AddHours(-GetUTOffset())

        Dim MoonYear As Integer
        Dim MoonMonth As Integer
        Dim MoonDay As Integer
        Dim MoonHours As Integer
        Dim MoonMinutes As Integer
        Dim MoonSeconds As Integer

        MoonYear = MoonDate.Year
        MoonMonth = MoonDate.Month
        MoonDay = MoonDate.Day
        MoonHours = MoonDate.Hour
        MoonMinutes = MoonDate.Minute
        MoonSeconds = MoonDate.Second


        Dim lAstro As New astro
        ' Fraction of the current day
        Dim lDayFraction As Double = (MoonHours + MoonMinutes / 60.0 + MoonSeconds / 3600.0) / 24.0
        ' Moon illumination for current day and current time
        Dim lDoubleJD As Double = astro.Julday2(MoonYear, MoonMonth, MoonDay + lDayFraction, True)

        Dim lMoonFrac As MoonIlluminatedFraction.MoonIllumFrac = MoonIlluminatedFraction.GetMoonIllumination(lDoubleJD)
        ' Moon illumination one hour later
        Dim lMoonFrac2 As MoonIlluminatedFraction.MoonIllumFrac = MoonIlluminatedFraction.GetMoonIllumination(lDoubleJD + (1.0 / 24.0))
        ' Determine if the moon is waxing or waning
        If lMoonFrac2.EclipElong > lMoonFrac.EclipElong Then
            lMoonFrac.Waxing = 2
        End If
        If lMoonFrac2.EclipElong < lMoonFrac.EclipElong Then
            lMoonFrac.Waxing = 3
        End If

        ' These illumination thresholds are checked after the direction tests, so they take
        ' precedence over codes 2 and 3.
        If lMoonFrac.illuminated_fraction > 0.98 Then
            lMoonFrac.Waxing = 0
        End If

        If lMoonFrac.illuminated_fraction < 0.01 Then
            lMoonFrac.Waxing = 1
        End If

        Return lMoonFrac

    End Function


#End Region


End Class
