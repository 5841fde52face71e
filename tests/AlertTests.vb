''' <summary>
''' Alerts, the alert window, the safety monitor, logging and simulation.
''' </summary>
Public Class AlertTests

    <Theory>
    <InlineData(1, "Sky Cleared")>
    <InlineData(2, "Sky Clouded")>
    <InlineData(3, "Temp. Alert")>
    <InlineData(4, "Temp. Alert")>
    <InlineData(5, "Rain Detected")>
    Public Sub AlertWindowShowsItsCaptionFlashesAndClosingClearsRain(ByVal type As Integer, ByVal caption As String)
        Dim f As Form1 = Window.Fresh()
        f.rainalarmed = True
        Dim alert As New frmSim With {.alerttype = type}
        alert.Show()
        Assert.Equal(caption, alert.lblAlert.Text)
        Reflect(alert.tmrAlert, "OnTick", EventArgs.Empty)
        Dim first As Color = alert.BackColor
        Reflect(alert.tmrAlert, "OnTick", EventArgs.Empty)
        Assert.NotEqual(first, alert.BackColor)
        alert.Close()
        Assert.False(f.rainalarmed)
        f.rainalarmed = True
        alert = New frmSim With {.alerttype = type}
        alert.Show()
        alert.Button1.PerformClick()
        Assert.False(f.rainalarmed)
    End Sub

    <Fact>
    Public Sub TemperatureAlertIsArmedAgainByItsTimer()
        Dim f As Form1 = Window.Fresh()
        Reflect(f, "b_tempalert", False)
        f.tmr_temp.Enabled = True
        Reflect(f.tmr_temp, "OnTick", EventArgs.Empty)
        Assert.True(Reflect(f, "b_tempalert"))
        Assert.False(f.tmr_temp.Enabled)
    End Sub

    ''' <summary>
    ''' The Monitor tab's Simulate box opens the window; with a period of 10 s (two ticks) each
    ''' reading is low for one call, high for three, then low again.
    ''' </summary>
    <Fact>
    Public Sub SimulationCyclesFollowTheSimulateWindow()
        Dim f As Form1 = Window.Fresh()
        f.txt_alert_temp.Text = "5"
        f.TabControlEX1.SelectedTab = f.TabPageEX2
        f.chkSim.Checked = True
        Dim sim As frmSimulate = Shown(Of frmSimulate)()
        sim.txtSky.Text = "10" : sim.txtTemp.Text = "10" : sim.txtRain.Text = "60"
        sim.CheckBox1.Checked = True : sim.CheckBox2.Checked = True : sim.CheckBox3.Checked = True
        Dim temps, rains, skies As New List(Of Single)
        For i As Integer = 1 To 5
            temps.Add(Reflect(f, "readtemp"))
            rains.Add(Reflect(f, "GetRain"))
            skies.Add(Reflect(f, "GetSkyTemp"))
        Next
        Assert.Equal({4.0F, 6, 6, 6, 4}, temps)
        Assert.Equal({21.0F, 44, 44, 44, 21}, rains)
        Assert.All({skies(0), skies(4)}, Sub(v) Assert.InRange(v, -22, -20))
        Assert.All(skies.GetRange(1, 3), Sub(v) Assert.InRange(v, 0, 2))
        sim.Close()
        Assert.False(f.chkSim.Checked Or f.simsky Or f.simamb Or f.simrain)
    End Sub

    ''' <summary>
    ''' With only "Alert when sky clears" on, a grade rising from 4 to 5 arms the alert timer, and
    ''' the grade falling back cancels it.
    ''' </summary>
    <Fact>
    Public Sub ClearAlertArmsAloneAndIsCancelledWhenTheSkyClouds()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Reflect(f, "totalcounts", 41)
        f.chk_alert_clear.Checked = True
        f.chk_alert_cloud.Checked = False
        Tick(f, 2)
        Assert.True(f.tmr_alert.Enabled)
        Assert.Equal(5 * 60000, f.tmr_alert.Interval)
        Assert.Equal(1, Reflect(f, "alerttype"))
        Store("C5D", "40") : Store("C6D", "45")
        Tick(f)
        Assert.False(f.tmr_alert.Enabled)
        Assert.False(Reflect(f, "timerstarted"))
    End Sub

    <Fact>
    Public Sub CloudAlertArmsWhenTheSkyCloudsAndIsCancelledWhenItClears()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Reflect(f, "totalcounts", 41)
        f.chk_alert_clear.Checked = False
        f.chk_alert_cloud.Checked = True
        Tick(f, 2)
        Assert.False(f.tmr_alert.Enabled)
        Store("C5D", "40") : Store("C6D", "45")
        Tick(f)
        Assert.True(f.tmr_alert.Enabled)
        Assert.Equal(2, Reflect(f, "alerttype"))
        Store("C5D", "20") : Store("C6D", "22")
        Tick(f)
        Assert.False(f.tmr_alert.Enabled)
    End Sub

    ''' <summary>
    ''' The fired alert opens the alert window, and with Activate Relay on Alert switches the relay.
    ''' </summary>
    <Fact>
    Public Sub TemperatureAlertFiresWhenAmbientRisesPastTheValue()
        Dim f As Form1 = Polling(-18.5, 11, 20)
        Reflect(f, "totalcounts", 41)
        f.chk_alert_temp.Checked = True
        f.cmb_alert_temp.SelectedIndex = 0
        f.txt_alert_temp.Text = "12"
        f.chkRelay.Checked = True
        Tick(f)
        Assert.Null(Shown(Of frmSim)())
        Readings(-18.5, 13, 20)
        Tick(f)
        Dim alert As frmSim = Shown(Of frmSim)()
        Assert.Equal("Temp. Alert", alert.lblAlert.Text)
        Assert.Equal(4, alert.alerttype)
        Assert.True(f.tmr_temp.Enabled)
        Assert.Equal(Color.Green, f.btnToggle.BackColor)
        alert.Close()
    End Sub

    ''' <summary>
    ''' Rain 100 over Dry 19 grades 4 one rain read late; after RainHits (2) wet ticks the rain
    ''' alert opens once.
    ''' </summary>
    <Fact>
    Public Sub RainAlertFollowsRainHitsWetTicks()
        Dim f As Form1 = Polling(-18.5, 12.25, 100)
        Tick(f, 4)
        Assert.Equal(Color.Red, f.lblRain4.BackColor)
        Assert.Null(Shown(Of frmSim)())
        Tick(f)
        Dim alert As frmSim = Shown(Of frmSim)()
        Assert.Equal("Rain Detected", alert.lblAlert.Text)
        Assert.True(f.rainalarmed)
        alert.Dispose()
        Tick(f)
        Assert.Null(Shown(Of frmSim)())
    End Sub

    ''' <summary>
    ''' A single wet read between two dry ones is graphed and graded as the newer dry value.
    ''' </summary>
    <Fact>
    Public Sub RainSpikeBetweenDryReadsIsFiltered()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Tick(f, 2)
        Readings(-18.5, 12.25, 100)
        Tick(f, 2)
        Readings(-18.5, 12.25, 20)
        Tick(f, 2)
        Dim points As ZedGraph.IPointList = f.raingraph.GraphPane.CurveList(0).Points
        Assert.Equal({0.0, 1, 1}, Enumerable.Range(0, points.Count).Select(Function(i) points(i).Y))
        Assert.Equal(Color.Green, f.lblRain1.BackColor)
    End Sub

    ''' <summary>
    ''' Until the terms are accepted a fixed server string is published; then the criteria saved on
    ''' the Ascom Settings tab decide IsSafe, and an unsafe reading switches the relay on.
    ''' </summary>
    <Fact>
    Public Sub SafetyMonitorPublishesTheStateThroughTheProfile()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Dim logged As Integer = SensorLog().Length
        Tick(f)
        Assert.Equal("+99.9 99 99", Stored("ServerString"))
        Assert.Equal("Not Enabled", f.lblSMState.Text)
        f.TabControlEX1.SelectedTab = f.TabPageEX3
        f.chkSMEnable.Checked = True
        f.cmbSMSky.SelectedIndex = 3
        f.cmbSMRain.SelectedIndex = 1
        f.chkSMRelay.Checked = True
        f.btnSMSave.PerformClick()
        Assert.Equal({"True", "3", "1", "True"}, {Stored("AcceptTerms"), Stored("SM_Clear"), Stored("SM_Rain"), Stored("SM_Relay")})
        Tick(f, 2)
        Assert.Equal("+12.3 06 01 -18.5", Stored("ServerString"))
        Assert.Equal("True", Stored("IsSafe"))
        Assert.Equal("Safe", f.lblSMState.Text)
        Store("C4D", "35") : Store("C5D", "40") : Store("C6D", "45")
        Tick(f)
        Assert.Equal("+12.3 03 01 -18.5", Stored("ServerString"))
        Assert.Equal("False", Stored("IsSafe"))
        Assert.Equal("UnSafe", f.lblSMState.Text)
        Assert.True(f.relaystate)
        Assert.Contains("ROK relay on", SensorLog().Substring(logged))
        Store("C4D", "12") : Store("C5D", "20") : Store("C6D", "22")
        logged = SensorLog().Length
        Tick(f)
        Assert.Equal({"True", "Safe"}, {Stored("IsSafe"), f.lblSMState.Text})
        Assert.False(f.relaystate)
        Assert.Contains("rOK relay off", SensorLog().Substring(logged))
    End Sub

    ''' <summary>
    ''' Logging every 2nd reading writes on the 3rd and 5th tick: time, sky, ambient, difference,
    ''' rain grade and wetness. Lowered from every 3rd after two ticks, it writes at the next.
    ''' </summary>
    <Fact>
    Public Sub LogWritesEveryNthReadingToTheChosenFolder()
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        f.chkFile.Checked = True
        f.txtFile.Text = folder
        f.txtLogSkip.Text = "2"
        Tick(f, 5)
        Dim lines() As String = File.ReadAllLines(Path.Combine(folder, "weatherdata.log"))
        Assert.Equal(2, lines.Length)
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d, -18\.50, 12\.25, 30\.75, 1, 001$", lines(1))
        f.txtLogSkip.Text = "3"
        Tick(f, 2)
        f.txtLogSkip.Text = "2"
        Tick(f)
        Assert.Equal(3, File.ReadAllLines(Path.Combine(folder, "weatherdata.log")).Length)
    End Sub
End Class
