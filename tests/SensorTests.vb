Imports System.Diagnostics

''' <summary>
''' Connecting, polling, heater, relay and calibration, against the sensor stand-in on COM5.
''' </summary>
Public Class SensorTests

    ''' <summary>
    ''' COM5, COMM5 and a bare 5 must all reach the same port; a second Connect on a connected
    ''' window disconnects it, which is why it then returns False.
    ''' </summary>
    <Theory>
    <InlineData("COM5")>
    <InlineData("COMM5")>
    <InlineData("5")>
    Public Sub ConnectStartsPollingAndConnectAgainStops(ByVal port As String)
        Dim f As Form1 = Window.Fresh()
        Assert.True(Connect(f, port))
        Assert.Equal("Connected", f.btnConnect.Text)
        Assert.Equal(Color.Green, f.lblCOM1.BackColor)
        ' Heater, relay and calibration controls are enabled only while connected.
        Assert.True(f.trkHeat.Enabled And f.btnToggle.Enabled And f.btn_Calibrate.Enabled)
        Assert.False(Connect(f, port))
        Assert.Equal("Connect", f.btnConnect.Text)
        Assert.False(f.trkHeat.Enabled)
        Assert.Empty(Window.Messages)
    End Sub

    <Fact>
    Public Sub TextThatIsNoPortIsRefused()
        Dim f As Form1 = Window.Fresh()
        Assert.False(Connect(f, "USB"))
        Assert.Equal({"Cannot determine communications port"}, Window.Messages)
    End Sub

    <Fact>
    Public Sub PortThatCannotBeOpenedIsReported()
        Dim f As Form1 = Window.Fresh()
        Assert.False(Connect(f, "COM9"))
        ' The typed COM9 is reported as COMM9 twice: once for the port that will not open, once
        ' for the device that then cannot be reached.
        Assert.Equal({"Cannot Connect to COMM9. Is another program connected?", "Cannot Connect to device on COMM9"}, Window.Messages)
        Assert.Equal(Color.Red, f.lblCOM1.BackColor)
    End Sub

    ''' <summary>
    ''' A port that opens but never answers: Connect reports it, and reads come back empty
    ''' instead of waiting (an empty rain reply gives -256, a short ambient reply 0).
    ''' </summary>
    <Fact>
    Public Sub SilentPortIsNoSensorAndItsReadsDoNotWait()
        ' socat makes a pseudo-terminal linked as COM6 in the working folder, joined to a process
        ' that sleeps and never writes, so the port opens but stays silent; the loop waits for the
        ' link to appear.
        Using silent As Process = Process.Start(New ProcessStartInfo("socat", "PTY,link=COM6,rawer,echo=0 EXEC:""sleep 60""") With {.UseShellExecute = False})
            While Not File.Exists("COM6")
                Threading.Thread.Sleep(50)
            End While
            Dim f As Form1 = Window.Fresh()
            Assert.False(Connect(f, "COM6"))
            Assert.Equal({"Cannot connect to PelmeNo"}, Window.Messages)
            ' Connect left the private connected flag false; setting it lets the read methods run
            ' against the silent port.
            Reflect(f, "connected", True)
            Assert.Equal(-256.0F, Reflect(f, "GetRain"))
            Assert.Equal(0.0F, Reflect(f, "readtemp"))
            Assert.Equal(Color.Red, f.lblCOM1.BackColor)
            ' Disposing the Process object does not end the child, so it is killed rather than
            ' left sleeping.
            silent.Kill()
        End Using
    End Sub

    ''' <summary>
    ''' Sky -18.5 (bytes 49, 216) and ambient 12.25 differ by 30.75: after ten readings the
    ''' clarity average holds ten of them and the grade is Clear; the Fahrenheit scale converts.
    ''' </summary>
    <Fact>
    Public Sub PollingShowsTheReadingsAndGradesTheSky()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Tick(f, 10)
        ' Clarity is ambient minus sky: 12.25 - (-18.5) = 30.75.
        Assert.Equal({"-18.50C", "12.25C", "30.75C", "Clear"}, {f.lblSkySumm.Text, f.lblSummTemp.Text, f.lblClarity.Text, f.lblStat.Text})
        Assert.Equal(Color.Green, f.lblRain1.BackColor)
        Assert.Equal(Color.Black, f.lblRain2.BackColor)
        ' Each tick adds a sky point; over the same ten ticks the rain graph gains five.
        Assert.Equal(10, f.skygraph.GraphPane.CurveList(0).Points.Count)
        Assert.Equal(5, f.raingraph.GraphPane.CurveList(0).Points.Count)
        Assert.Contains("!<20>OK", SensorLog())
        ' Fahrenheit is C × 9/5 + 32: -18.5 gives -33.3 + 32 = -1.30 and 12.25 gives 22.05 + 32 =
        ' 54.05, padded to two integer digits.
        f.rdoF.Checked = True
        Tick(f)
        Assert.Equal({"-01.30F", "54.05F"}, {f.lblSkySumm.Text, f.lblSummTemp.Text})
        Assert.Empty(Window.Messages)
    End Sub

    ''' <summary>
    ''' While the ten-reading window fills, the clarity is the average of the readings so far.
    ''' </summary>
    <Fact>
    Public Sub ClarityAveragesTheReadingsTakenSoFar()
        Dim f As Form1 = Polling(-18.5, 12.25, 20)
        Tick(f)
        Assert.Equal({"30.75C", "Clear"}, {f.lblClarity.Text, f.lblStat.Text})
        ' This sky of -8.5 gives clarity 20.75, and the average of 30.75 and 20.75 is 25.75.
        Readings(-8.5, 12.25, 20)
        Tick(f)
        Assert.Equal("25.75C", f.lblClarity.Text)
    End Sub

    ''' <summary>
    ''' Below 2 °C ambient, rain shows the snow picture, from the same graphics folder.
    ''' </summary>
    <Fact>
    Public Sub NegativeAmbientAndHighSkyBytesDecode()
        Dim f As Form1 = Polling(-25.3, -3.5, 20)
        Tick(f)
        Assert.Equal({"-25.30C", "-03.50C"}, {f.lblSkySumm.Text, f.lblSummTemp.Text})
        Reflect(f, "rainlevel", 3)
        Assert.Equal("graphics\C5_F0_R0_S1.bmp", Reflect(f, "ChoosePic", -3.5F, 1))
    End Sub

    <Fact>
    Public Sub HeaterSliderSendsItsLevelAndIsSaved()
        Dim f As Form1 = Window.Fresh()
        Connect(f)
        ' Setting Value raises no mouse event, so the protected OnMouseUp is invoked to run the
        ' send-and-save path; the pause lets the reply reach the log.
        f.trkHeat.Value = 3
        Reflect(f.trkHeat, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Threading.Thread.Sleep(300)
        Assert.EndsWith("!<30>OK heater level 3" & vbLf, SensorLog())
        Assert.Equal("3", Stored("Heater"))
    End Sub

    <Fact>
    Public Sub RelayToggleSwitchesOnAndOff()
        Dim f As Form1 = Window.Fresh()
        Connect(f)
        ' Each click flips the relay; the log marks on with R and off with r.
        f.btnToggle.PerformClick()
        Assert.Equal(Color.Green, f.btnToggle.BackColor)
        Assert.EndsWith("ROK relay on" & vbLf, SensorLog())
        f.btnToggle.PerformClick()
        Assert.Equal(Color.Red, f.btnToggle.BackColor)
        Assert.EndsWith("rOK relay off" & vbLf, SensorLog())
    End Sub

    <Fact>
    Public Sub CalibrationStoresTheAverageRainReadingAsDry()
        Dim f As Form1 = Polling(-18.5, 12.25, 37)
        f.TabControlEX1.SelectedTab = f.Rain
        Dim shown As String = Nothing
        ' The calibration dialog comes up inside the click below, so this timer drives it,
        ' stopping itself first so it cannot fire again mid-step; the first Next takes the
        ' measurement and the second completes it.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each open As Form In Application.OpenForms
                                   Dim calib As frmRainCalib = TryCast(open, frmRainCalib)
                                   If calib IsNot Nothing Then
                                       t.Stop()
                                       calib.btnNext.PerformClick()
                                       shown = calib.lblInstruction.Text
                                       calib.btnNext.PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        f.btn_Calibrate.PerformClick()
        t.Dispose()
        Assert.Equal("Measured, DRY value is 37.0", shown)
        Assert.Equal("37", Stored("Dry"))
        ' Calibration leaves the polling timer running; it is stopped so it does not tick on after
        ' the test.
        Assert.True(f.Timer1.Enabled)
        f.Timer1.Enabled = False
    End Sub
End Class
