' Reference values from the worked examples of Meeus, Astronomical Algorithms (2nd ed.), and the
' agreement of rise, transit and set with the altitude functions.
Public Class AstroTests

    ' Boston, as in Meeus' example 15.a: longitude positive west.
    Private Const BostonLongitude As Double = 71.0833
    Private Const BostonLatitude As Double = 42.3333

    <Fact>
    Public Sub JulianDayOfExample7a()
        Assert.Equal(2436116.31, astro.Julday2(1957, 10, 4.81, True), 0.000001)
    End Sub

    <Fact>
    Public Sub SiderealTimesOfExamples12aAnd13b()
        Dim jd As Double = astro.Julday2(1987, 4, 10, True)
        AssertHms(13, 10, 46.3668, sidereal.MeanGreenwichSiderealTime(jd))
        AssertHms(13, 10, 46.1351, sidereal.ApparentGreenwichSiderealTime(jd))
        ' At 19h21m UT the apparent time is 8h34m56.853s; Washington lies at 77d03'56" west.
        Dim west As Double = coordxform.DMSToDegrees(77, 3, 56, True)
        Dim local As Double = sidereal.LocalApparentSiderealTime(astro.Julday2(1987, 4, 10 + (19 + 21 / 60) / 24, True), west)
        Assert.Equal(coordxform.DMSToDegrees(8, 34, 56.853, True) - west / 15, local, 0.001 / 3600)
    End Sub

    <Fact>
    Public Sub NutationAndObliquityOfExample22a()
        Assert.Equal(-3.788, Nutation.NutationInLongitude(2446895.5), 0.001)
        Assert.Equal(coordxform.DMSToDegrees(23, 26, 36.85, True), Nutation.TrueObliquityOfEcliptic(2446895.5), 0.001 / 3600)
    End Sub

    <Fact>
    Public Sub SunOfExample25()
        Dim jd As Double = 2448908.5
        Dim lambda As Double = Sun.ApparentEclipticLongitude(jd)
        Assert.InRange(lambda, 199.906 - 0.01, 199.909 + 0.01)
        Dim equatorial As objects.CAA2DCoordinate = coordxform.Ecliptic2Equatorial(lambda, Sun.ApparentEclipticLatitude(jd), Nutation.TrueObliquityOfEcliptic(jd))
        Assert.Equal(coordxform.DMSToDegrees(13, 13, 31, True), equatorial.X, 0.01 / 15)
        Assert.Equal(coordxform.DMSToDegrees(7, 47, 0, False), equatorial.Y, 0.01)
    End Sub

    <Fact>
    Public Sub MoonOfExample47aSeenFromTheNorthPole()
        ' At latitude 90 the altitude is the declination; at sidereal time 0 and longitude 0 the
        ' hour angle is minus the right ascension, so the azimuth from north is 180 - RA.
        Dim position As objects.CAA2DCoordinate = Moon.GetMoonAltAz(2448724.5, 0, 0, 90)
        Assert.Equal(13.768368, position.Y, 0.02)
        Assert.Equal(134.68847, coordxform.MapTo0To360Range(180 - position.X), 0.02)
    End Sub

    <Fact>
    Public Sub IlluminatedFractionOfExample48a()
        Dim now As MoonIlluminatedFraction.MoonIllumFrac = MoonIlluminatedFraction.GetMoonIllumination(2448724.5)
        Assert.Equal(0.6786, now.illuminated_fraction, 0.0002)
        ' Four days before full moon: the elongation still grows, which MoonPhase reads as waxing.
        Assert.True(MoonIlluminatedFraction.GetMoonIllumination(2448724.5 + 1 / 24).EclipElong > now.EclipElong)
    End Sub

    <Fact>
    Public Sub SunRiseTransitSetAgreeWithItsAltitude()
        Dim jd As Double = astro.Julday2(1988, 3, 20, True)
        Dim r As objects.RiseTransitSetDetails = (New Sun).GetSunRiseTransitSet(jd, BostonLongitude, BostonLatitude)
        Assert.InRange(r.dRise, 0, r.dTransit)
        Assert.InRange(r.dSet, r.dTransit, 24)
        Assert.Equal(-0.8333, SunAltitude(jd + r.dRise / 24), 0.1)
        Assert.Equal(-0.8333, SunAltitude(jd + r.dSet / 24), 0.1)
        Dim highest As Double = SunAltitude(jd + r.dTransit / 24)
        For minute As Integer = 0 To 1440 Step 10
            Assert.True(SunAltitude(jd + minute / 1440) <= highest + 0.0001)
        Next
    End Sub

    <Fact>
    Public Sub MidsummerSunAt80NorthNeverSets()
        Dim r As objects.RiseTransitSetDetails = (New Sun).GetSunRiseTransitSet(astro.Julday2(2024, 6, 21, True), 0, 80)
        For offset As Integer = -12 To 13
            Assert.False(r.dRise + offset >= 0 And r.dRise + offset < 24)
            Assert.False(r.dSet + offset >= 0 And r.dSet + offset < 24)
        Next
        Assert.InRange(r.dTransit, 11.5, 12.5)
    End Sub

    <Fact>
    Public Sub MoonRiseTransitSetAgreeWithItsAltitudeForAMonth()
        Dim m As New Moon
        Dim missing(2) As Integer
        For day As Integer = 1 To 30
            Dim jd As Double = astro.Julday2(2024, 3, day, True)
            Dim r As objects.RiseTransitSetDetails = m.GetMoonRiseTransitSet(jd, BostonLongitude, BostonLatitude)
            Dim events() As Double = {r.dRise, r.dTransit, r.dSet}
            For i As Integer = 0 To 2
                If events(i) >= 0 And events(i) < 24 Then
                    If i <> 1 Then Assert.Equal(0.13, MoonAltitude(jd + events(i) / 24), 0.3)
                Else
                    ' A date without the event: the hour stays outside 0 to 23 after any zone
                    ' offset (-12 to +13).
                    Assert.True(events(i) + 13 < 0 Or events(i) - 12 >= 24)
                    missing(i) += 1
                End If
            Next
        Next
        ' The Moon comes about 50 minutes later each day, so once a month a date misses each event.
        Assert.Equal(New Integer() {1, 1, 1}, missing)
    End Sub

    Private Shared Sub AssertHms(ByVal hours As Integer, ByVal minutes As Integer, ByVal seconds As Double, ByVal value As Double)
        Dim hms As objects.CAADMS = coordxform.DegreesToDMS(value)
        Assert.Equal(hours, hms.D)
        Assert.Equal(minutes, hms.M)
        Assert.Equal(seconds, hms.S, 0.001)
    End Sub

    Private Shared Function SunAltitude(ByVal jd As Double) As Double
        Return Sun.GetSunAltAz(jd, sidereal.MeanGreenwichSiderealTime(jd), BostonLongitude, BostonLatitude).Y
    End Function

    Private Shared Function MoonAltitude(ByVal jd As Double) As Double
        Return Moon.GetMoonAltAz(jd, sidereal.MeanGreenwichSiderealTime(jd), BostonLongitude, BostonLatitude).Y
    End Function
End Class
