''' <summary>
''' Exercises the Settings tab: values typed into its boxes are saved through the Save button with
''' message boxes answered, then read back from the ASCOM profile or reloaded through the private
''' LoadSettings. Threshold boxes are validated on lost focus, day and night threshold sets are kept
''' apart, the sky range slider saves its position and trims the graph lists, and closing hides the
''' window to the tray.
''' </summary>
Public Class SettingsTests

    ''' <summary>
    ''' Saving can raise message boxes, which would block the click unless answered.
    ''' </summary>
    Private Shared Sub Save(ByVal f As Form1)
        Answering(Sub() f.btnSave.PerformClick())
    End Sub

    <Fact>
    Public Sub RainVerificationIsShownAndSaved()
        Dim f As Form1 = SettingsTab()
        Assert.Equal("2", f.txtRainVer.Text)
        f.txtRainVer.Text = "5"
        Save(f)
        Assert.Equal("5", Stored("RainHits"))
    End Sub

    <Fact>
    Public Sub SkyGraphRangeStartsFromTheProfile()
        Assert.Equal(2, Window.Fresh().trkRange.Value)
    End Sub

    <Fact>
    Public Sub CloudDescriptionsAreSavedAndLoaded()
        Dim f As Form1 = SettingsTab()
        f.txtDesc6.Text = "Stars"
        Save(f)
        Assert.Equal("Stars", Stored("Desc6"))
        ' The box is cleared so only a reload from the profile can bring the text back.
        f.txtDesc6.Text = ""
        Reflect(f, "LoadSettings")
        Assert.Equal("Stars", f.txtDesc6.Text)
        Assert.Contains("Stars", f.cmbSMSky.Items.Cast(Of String)())
    End Sub

    ''' <summary>
    ''' Choosing E stores the longitude negative and S the latitude negative; D/M/S come back.
    ''' </summary>
    <Fact>
    Public Sub LocationIsStoredSignedAndLoadedBack()
        Dim f As Form1 = SettingsTab()
        f.txtLatD.Text = "33" : f.txtLatM.Text = "52" : f.txtLatS.Text = "12" : f.cmbNS.SelectedIndex = 1
        f.txtLongD.Text = "151" : f.txtLongM.Text = "12" : f.txtLongS.Text = "36" : f.cmbEW.SelectedIndex = 0
        Save(f)
        ' 33 + 52/60 + 12/3600 = 33.87 and 151 + 12/60 + 36/3600 = 151.21, both stored negative
        ' and compared to nine decimal places.
        Assert.Equal(-(33 + 52 / 60 + 12 / 3600), CDbl(Stored("Latitude")), 9)
        Assert.Equal(-151.21, CDbl(Stored("Longitude")), 9)
        ' Both selections are flipped and a box emptied so the reload must restore each field.
        f.cmbNS.SelectedIndex = 0 : f.cmbEW.SelectedIndex = 1 : f.txtLongD.Text = ""
        Reflect(f, "LoadSettings")
        Assert.Equal({"33", "52", "12", "S", "151", "12", "36", "E"}, {f.txtLatD.Text, f.txtLatM.Text, f.txtLatS.Text, f.cmbNS.Text, f.txtLongD.Text, f.txtLongM.Text, f.txtLongS.Text, f.cmbEW.Text})
    End Sub

    ''' <summary>
    ''' Covers a value above the range, one that is not a number, and one below the range in the
    ''' alert box.
    ''' </summary>
    <Theory>
    <InlineData("txtP3", "141")>
    <InlineData("txtP3", "cloud")>
    <InlineData("txt_alert_temp", "-141")>
    Public Sub ThresholdAndAlertValuesOutsideTheRangeAreRefused(ByVal box As String, ByVal value As String)
        Dim f As Form1 = SettingsTab()
        Dim t As TextBox = Reflect(f, box)
        t.Text = value
        ' Validation runs on lost focus, invoked directly here rather than by moving focus.
        Answering(Sub() Reflect(t, "OnLostFocus", EventArgs.Empty))
        Assert.Equal({"Enter a value between -140 and +140 (decimals allowed)"}, Window.Messages)
        t.Text = "0"
    End Sub

    <Fact>
    Public Sub ThresholdWithinRangeSetsTheGradeLevel()
        Dim f As Form1 = SettingsTab()
        f.txtP5.Text = "17.5"
        Answering(Sub() Reflect(f.txtP5, "OnLostFocus", EventArgs.Empty))
        Assert.Empty(Window.Messages)
        ' The grade level comes back whole: 17.5 becomes 18.
        Assert.Equal(18.0F, Reflect(f, "L5"))
    End Sub

    ''' <summary>
    ''' An emptied threshold box gets back the saved value of its set, so Save never stores it empty.
    ''' </summary>
    <Fact>
    Public Sub EmptiedThresholdKeepsTheSavedValue()
        Dim f As Form1 = SettingsTab()
        f.rdoNight.Checked = True
        ' Switching to the night set first makes the box hold the C3N value, which Save must keep.
        Dim night As String = f.txtP3.Text
        f.txtP3.Text = ""
        Answering(Sub() Reflect(f.txtP3, "OnLostFocus", EventArgs.Empty))
        Save(f)
        Assert.Equal({night, night}, {f.txtP3.Text, Stored("C3N")})
        Assert.Empty(Window.Messages)
    End Sub

    ''' <summary>
    ''' The scale under the Sky Graph Range slider reads the hours of its positions, 0.5 to 10.
    ''' </summary>
    <Fact>
    Public Sub SkyGraphRangeScaleReadsTheSliderPositions()
        Dim f As Form1 = Window.Fresh()
        Dim scale = f.GroupBox12.Controls.OfType(Of Label)().Where(Function(l) l.Text <> "hrs").OrderBy(Function(l) l.Left)
        ' Range takes a start and a count, so from a minimum of 1 it gives 1 to Maximum; halving
        ' gives the hours, 1 to 20 becoming 0.5 to 10.0, formatted with a point whatever the
        ' culture.
        Assert.Equal(Enumerable.Range(f.trkRange.Minimum, f.trkRange.Maximum).Select(Function(v) (v / 2).ToString("0.0", Globalization.CultureInfo.InvariantCulture)), scale.Select(Function(l) l.Text))
    End Sub

    <Fact>
    Public Sub ClosingHidesToTrayOpenShowsAndExitEnds()
        Dim f As Form1 = Window.Fresh()
        ' Close only hides the window; the tray Exit item is what disposes it.
        f.Close()
        Assert.False(f.Visible)
        Assert.False(f.IsDisposed)
        f.tsmOpen.PerformClick()
        Assert.True(f.Visible)
        f.tsmExit.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub NightThresholdsAreShownAndSavedApart()
        Dim f As Form1 = SettingsTab()
        f.rdoNight.Checked = True
        f.txtP1.Text = "2"
        Answering(Sub() f.btnSave.PerformClick())
        ' Night was selected, so C1N gets 2, C1D keeps its default 1 and DayNight records False.
        Assert.Equal({"2", "1", "False"}, {Stored("C1N"), Stored("C1D"), Stored("DayNight")})
        f.rdoDay.Checked = True
        Assert.Equal("1", f.txtP1.Text)
    End Sub

    <Fact>
    Public Sub CommaDecimalOptionSwapsTheSeparatorOfStoredValues()
        Dim f As Form1 = SettingsTab()
        Store("Latitude", "52.5")
        f.chkRegion.Checked = True
        Try
            Assert.Equal("52,5", Reflect(f, "GetASCOMVal", "Latitude"))
        Finally
            ' The option is turned off even if the assertion fails.
            f.chkRegion.Checked = False
        End Try
    End Sub

    ''' <summary>
    ''' The range slider, saved on mouse-up, keeps half an hour (360 readings) a step on the graphs.
    ''' </summary>
    <Fact>
    Public Sub SkyGraphRangeIsSavedAndTrimsTheGraphs()
        Dim f As Form1 = Window.Fresh()
        f.trkRange.Value = 1
        Reflect(f.trkRange, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal("1", Stored("TrackRange"))
        Dim sky As ZedGraph.PointPairList = Reflect(f, "pointp")
        For i As Integer = 1 To 400
            sky.Add(i, i)
        Next
        Reflect(f, "ScrollList")
        ' The 400 points are cut to 359 by dropping the oldest 41, so the first one left has X 42.
        Assert.Equal(359, sky.Count)
        Assert.Equal(42.0, sky(0).X)
    End Sub
End Class
