Public Class AstroTabTests

    ''' <summary>
    ''' A location saved on the Settings tab (52°31' N, 13°24' E, zone +1) gives today's sun row
    ''' the times of GetSunRiseTransitSet plus the zone offset, truncated to the minute.
    ''' </summary>
    <Fact>
    Public Sub SavedLocationFillsTodaysSunRow()
        Dim f As Form1 = SettingsTab()
        f.txtLatD.Text = "52" : f.txtLatM.Text = "31" : f.txtLatS.Text = "0" : f.cmbNS.SelectedIndex = 0
        f.txtLongD.Text = "13" : f.txtLongM.Text = "24" : f.txtLongS.Text = "0" : f.cmbEW.SelectedIndex = 0
        f.numTimeZone.Value = 1
        Answering(Sub() f.btnSave.PerformClick())
        Assert.Equal("-13.4", Stored("Longitude"))

        Dim rts As objects.RiseTransitSetDetails = New Sun().GetSunRiseTransitSet(astro.Julday2(Now.Year, Now.Month, Now.Day, True), -13.4, 52 + 31 / 60)
        Assert.Equal(Local(rts.dRise), f.lblSR2.Text)
        Assert.Equal(Local(rts.dTransit), f.lblST2.Text)
        Assert.Equal(Local(rts.dSet), f.lblSS2.Text)
        Assert.Empty(Window.Messages)

        ' A zone of -5.5 puts the transit (about 11:10 UT) five and a half hours earlier.
        f.numTimeZone.Value = -5.5D
        Answering(Sub() f.btnSave.PerformClick())
        Assert.Equal(Local(rts.dTransit, -5.5), f.lblST2.Text)

        ' On the equator at 157°30' W, sunrise is near 16:30 UT, hour 24 at zone +8: no time shows.
        f.txtLatD.Text = "0" : f.txtLatM.Text = "0" : f.txtLongD.Text = "157" : f.txtLongM.Text = "30" : f.cmbEW.SelectedIndex = 1
        f.numTimeZone.Value = 8
        Answering(Sub() f.btnSave.PerformClick())
        Assert.Equal("--:--", f.lblSR2.Text)
        Assert.Empty(Window.Messages)
    End Sub

    Private Function Local(ByVal hoursUT As Double, Optional ByVal zone As Double = 1) As String
        Dim t As TimeSpan = TimeSpan.FromHours(hoursUT + zone)
        Return t.Hours.ToString("00") & ":" & t.Minutes.ToString("00")
    End Function

    ''' <summary>
    ''' Update, and Timer2's tick alike, show the local sidereal time for now (longitude 0 here),
    ''' also in a zone with half an hour.
    ''' </summary>
    <Fact>
    Public Sub UpdateShowsTheSiderealTimeOfNow()
        Dim f As Form1 = Window.Fresh()
        f.TabControlEX1.SelectedTab = f.TabPageAstro
        For Each zone As Decimal In {0D, 5.5D}
            f.numTimeZone.Value = zone
            For Each show As Action In {Sub() f.btnUpdate.PerformClick(), Sub() Reflect(f, "Timer2_Tick", f.Timer2, EventArgs.Empty)}
                show()
                Dim n As Date = Now.AddHours(-zone)
                Dim expected As Double = sidereal.LocalApparentSiderealTime(astro.Julday2(n.Year, n.Month, n.Day + n.TimeOfDay.TotalDays, True), 0)
                Dim shown As Double = TimeSpan.Parse(f.lblSide.Text).TotalHours
                Assert.InRange((shown - expected + 36) Mod 24 - 12, -0.002, 0.002)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Save Settings and Update show one sky alike: on the equator where the sun is in civil
    ''' twilight, and where the moon is a few degrees below the horizon.
    ''' </summary>
    <Fact>
    Public Sub SaveAndUpdateShowTheSameSunStateAndMoonAltitude()
        Dim f As Form1 = SettingsTab()
        f.numTimeZone.Value = 0
        Dim n As Date = Now
        Dim jd As Double = astro.Julday2(n.Year, n.Month, n.Day + n.TimeOfDay.TotalDays, True)
        Dim gmst As Double = sidereal.MeanGreenwichSiderealTime(jd)
        Dim west As IEnumerable(Of Integer) = Enumerable.Range(-179, 360)
        For Each longitude As Integer In {west.First(Function(l) Sun.GetSunAltAz(jd, gmst, l, 0).Y < -1 And Sun.GetSunAltAz(jd, gmst, l, 0).Y > -5),
                                          west.First(Function(l) Moon.GetMoonAltAz(jd, gmst, l, 0).Y < -3 And Moon.GetMoonAltAz(jd, gmst, l, 0).Y > -10)}
            f.TabControlEX1.SelectedTab = f.TabPageEX4
            f.txtLatD.Text = "0" : f.txtLatM.Text = "0" : f.txtLatS.Text = "0"
            f.txtLongD.Text = CStr(Math.Abs(longitude)) : f.txtLongM.Text = "0" : f.txtLongS.Text = "0" : f.cmbEW.SelectedIndex = If(longitude >= 0, 1, 0)
            Answering(Sub() f.btnSave.PerformClick())
            Dim saved() As String = {f.lblSunState.Text, f.lblMoonAlt.Text}
            f.TabControlEX1.SelectedTab = f.TabPageAstro
            f.btnUpdate.PerformClick()
            Assert.Equal(saved(0), f.lblSunState.Text)
            Assert.InRange(CDbl(f.lblMoonAlt.Text.TrimEnd("°"c)) - CDbl(saved(1).TrimEnd("°"c)), -0.2, 0.2)
        Next
    End Sub

    ''' <summary>
    ''' The moon's illuminated fraction is that of the local clock less the zone and DST offset.
    ''' </summary>
    <Fact>
    Public Sub MoonPhaseIsForUniversalTime()
        Dim f As Form1 = Window.Fresh()
        f.numTimeZone.Value = 10 : f.chkDST.Checked = True
        Dim ut As Date = Now.AddHours(-11)
        Dim expected As Double = MoonIlluminatedFraction.GetMoonIllumination(astro.Julday2(ut.Year, ut.Month, ut.Day + ut.TimeOfDay.TotalDays, True)).illuminated_fraction
        Dim shown As MoonIlluminatedFraction.MoonIllumFrac = Reflect(f, "MoonPhase")
        Assert.InRange(shown.illuminated_fraction - expected, -0.0001, 0.0001)
    End Sub

    <Fact>
    Public Sub PlannerSwitchesBetweenTodayAndTomorrow()
        Dim f As Form1 = Window.Fresh()
        f.TabControlEX1.SelectedTab = f.TabPageAstro
        Dim today As Image = f.picPlanner.Image
        f.btnDay.PerformClick()
        Assert.Equal("<<", f.btnDay.Text)
        Assert.NotSame(today, f.picPlanner.Image)
        f.btnDay.PerformClick()
        Assert.Equal(">>", f.btnDay.Text)
    End Sub
End Class
