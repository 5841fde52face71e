' The program's astronomy classes, after Meeus, Astronomical Algorithms (2nd ed.). JD is used as
' both UT and dynamical time (Delta T is ignored). Longitude is positive west, latitude positive
' north, angles are in degrees and right ascension and sidereal time in hours.
Public Class astro
    Private Const Rad As Double = PI / 180

    ' Julian day (ch. 7). Day may carry the time of day as a fraction: 4.81 is 19:26:24.
    Public Shared Function Julday2(ByVal Year As Double, ByVal Month As Double, ByVal Day As Double, ByVal Gregorian As Boolean) As Double
        If Month <= 2 Then
            Year -= 1
            Month += 12
        End If
        Dim B As Double = 0
        If Gregorian Then B = 2 - Int(Year / 100) + Int(Int(Year / 100) / 4)
        Return Int(365.25 * (Year + 4716)) + Int(30.6001 * (Month + 1)) + Day + B - 1524.5
    End Function

    ' The hour returned for an event that does not happen on the date: outside 0 to 23 after any
    ' time-zone offset.
    Friend Const NoEvent As Double = -99

    ' Rising, transit and setting (ch. 15) on the date whose 0h UT is JD, for a body whose
    ' apparent right ascension (hours) and declination Position gives, with standard altitude h0.
    ' Hours UT of that date, or NoEvent.
    Friend Shared Function RiseTransitSet(ByVal JD As Double, ByVal Longitude As Double, ByVal Latitude As Double, ByVal h0 As Double, ByVal Position As Func(Of Double, objects.CAA2DCoordinate)) As objects.RiseTransitSetDetails
        Dim ra(2), dec(2), times(2) As Double
        For i As Integer = 0 To 2
            Dim p As objects.CAA2DCoordinate = Position(JD + i - 1)
            ra(i) = p.X * 15
            dec(i) = p.Y
        Next
        ' Keep the right ascensions continuous across 0h.
        For i As Integer = 0 To 2 Step 2
            If ra(i) - ra(1) > 180 Then ra(i) -= 360
            If ra(1) - ra(i) > 180 Then ra(i) += 360
        Next
        Dim theta0 As Double = sidereal.ApparentGreenwichSiderealTime(JD) * 15
        Dim phi As Double = Latitude * Rad
        Dim m0 As Double = (ra(1) + Longitude - theta0) / 360
        ' Outside -1 to 1 the body stays below or above h0 all day at declination dec(1); the
        ' Moon's declination moves fast enough to change that, so the iteration decides.
        Dim cosH0 As Double = Max(-1, Min(1, (Sin(h0 * Rad) - Sin(phi) * Sin(dec(1) * Rad)) / (Cos(phi) * Cos(dec(1) * Rad))))
        For k As Integer = 0 To 2 ' transit, rise, set
            Dim m As Double = m0
            If k = 1 Then m -= Acos(cosH0) / (2 * PI)
            If k = 2 Then m += Acos(cosH0) / (2 * PI)
            m -= Floor(m)
            Dim dm As Double = 1, H As Double = 0
            For iteration As Integer = 1 To 20
                Dim alpha As Double = Interpolate.FromThree(m, ra(0), ra(1), ra(2))
                Dim delta As Double = Interpolate.FromThree(m, dec(0), dec(1), dec(2)) * Rad
                H = coordxform.MapTo0To360Range(theta0 + 360.985647 * m - Longitude - alpha)
                If H > 180 Then H -= 360
                If k = 0 Then
                    dm = -H / 360
                Else
                    Dim Altitude As Double = Asin(Sin(phi) * Sin(delta) + Cos(phi) * Cos(delta) * Cos(H * Rad)) / Rad
                    dm = (Altitude - h0) / (360 * Cos(delta) * Cos(phi) * Sin(H * Rad))
                End If
                m += dm
                If Abs(dm) < 0.0000001 Then Exit For
            Next
            ' A converged rise lies east of the meridian (H < 0), a set west of it.
            times(k) = NoEvent
            If Abs(dm) < 0.0000001 AndAlso m >= 0 AndAlso m < 1 AndAlso (k = 0 OrElse H * (2 * k - 3) > 0) Then times(k) = m * 24
        Next
        Dim result As objects.RiseTransitSetDetails
        result.dTransit = times(0)
        result.dRise = times(1)
        result.dSet = times(2)
        Return result
    End Function
End Class

Public Class objects
    Public Structure CAADMS
        Public D As Integer
        Public M As Integer
        Public S As Double
    End Structure
    Public Structure CAA2DCoordinate
        Public X As Double
        Public Y As Double
    End Structure
    Public Structure RiseTransitSetDetails
        Public dRise As Double
        Public dTransit As Double
        Public dSet As Double
    End Structure
End Class

Public Class coordxform
    Private Const Rad As Double = PI / 180

    Public Shared Function DegreesToRadians(ByVal Degrees As Double) As Double
        Return Degrees * Rad
    End Function

    Public Shared Function MapTo0To360Range(ByVal Degrees As Double) As Double
        Return Degrees - 360 * Floor(Degrees / 360)
    End Function

    Public Shared Function DMSToDegrees(ByVal D As Double, ByVal M As Double, ByVal S As Double, ByVal Positive As Boolean) As Double
        Dim Degrees As Double = D + M / 60 + S / 3600
        If Positive Then Return Degrees
        Return -Degrees
    End Function

    ' Whole degrees (or hours), whole minutes and seconds: 6.75 gives 6, 45, 0.
    Public Shared Function DegreesToDMS(ByVal Degrees As Double) As objects.CAADMS
        Dim dms As objects.CAADMS
        dms.D = Fix(Degrees)
        Dim Minutes As Double = Abs(Degrees - dms.D) * 60
        dms.M = Fix(Minutes)
        dms.S = (Minutes - dms.M) * 60
        Return dms
    End Function

    ' Ch. 13: X = right ascension in hours, Y = declination.
    Public Shared Function Ecliptic2Equatorial(ByVal Lambda As Double, ByVal Beta As Double, ByVal Epsilon As Double) As objects.CAA2DCoordinate
        Dim l As Double = Lambda * Rad, b As Double = Beta * Rad, e As Double = Epsilon * Rad
        Dim result As objects.CAA2DCoordinate
        result.X = MapTo0To360Range(Atan2(Sin(l) * Cos(e) - Tan(b) * Sin(e), Cos(l)) / Rad) / 15
        result.Y = Asin(Sin(b) * Cos(e) + Cos(b) * Sin(e) * Sin(l)) / Rad
        Return result
    End Function

    ' Ch. 13, from right ascension (hours) and declination at Greenwich sidereal time
    ' SiderealTime (hours): X = azimuth from north through east, Y = altitude, no refraction.
    Friend Shared Function Equatorial2Horizontal(ByVal Equatorial As objects.CAA2DCoordinate, ByVal SiderealTime As Double, ByVal Longitude As Double, ByVal Latitude As Double) As objects.CAA2DCoordinate
        Dim H As Double = (SiderealTime * 15 - Longitude - Equatorial.X * 15) * Rad
        Dim d As Double = Equatorial.Y * Rad, phi As Double = Latitude * Rad
        Dim result As objects.CAA2DCoordinate
        result.X = MapTo0To360Range(Atan2(Sin(H), Cos(H) * Sin(phi) - Tan(d) * Cos(phi)) / Rad + 180)
        result.Y = Asin(Sin(phi) * Sin(d) + Cos(phi) * Cos(d) * Cos(H)) / Rad
        Return result
    End Function
End Class

Public Class Nutation
    Private Const Rad As Double = PI / 180

    ' Table 22.A: multiples of D, M, M', F, Omega; then the sine coefficient of the nutation in
    ' longitude and its rate per century, the cosine coefficient of the nutation in obliquity and
    ' its rate (units of 0.0001").
    Private Shared ReadOnly Terms As Double(,) = {
        {0, 0, 0, 0, 1, -171996, -174.2, 92025, 8.9}, {-2, 0, 0, 2, 2, -13187, -1.6, 5736, -3.1},
        {0, 0, 0, 2, 2, -2274, -0.2, 977, -0.5}, {0, 0, 0, 0, 2, 2062, 0.2, -895, 0.5},
        {0, 1, 0, 0, 0, 1426, -3.4, 54, -0.1}, {0, 0, 1, 0, 0, 712, 0.1, -7, 0},
        {-2, 1, 0, 2, 2, -517, 1.2, 224, -0.6}, {0, 0, 0, 2, 1, -386, -0.4, 200, 0},
        {0, 0, 1, 2, 2, -301, 0, 129, -0.1}, {-2, -1, 0, 2, 2, 217, -0.5, -95, 0.3},
        {-2, 0, 1, 0, 0, -158, 0, 0, 0}, {-2, 0, 0, 2, 1, 129, 0.1, -70, 0},
        {0, 0, -1, 2, 2, 123, 0, -53, 0}, {2, 0, 0, 0, 0, 63, 0, 0, 0},
        {0, 0, 1, 0, 1, 63, 0.1, -33, 0}, {2, 0, -1, 2, 2, -59, 0, 26, 0},
        {0, 0, -1, 0, 1, -58, -0.1, 32, 0}, {0, 0, 1, 2, 1, -51, 0, 27, 0},
        {-2, 0, 2, 0, 0, 48, 0, 0, 0}, {0, 0, -2, 2, 1, 46, 0, -24, 0},
        {2, 0, 0, 2, 2, -38, 0, 16, 0}, {0, 0, 2, 2, 2, -31, 0, 13, 0},
        {0, 0, 2, 0, 0, 29, 0, 0, 0}, {-2, 0, 1, 2, 2, 29, 0, -12, 0},
        {0, 0, 0, 2, 0, 26, 0, 0, 0}, {-2, 0, 0, 2, 0, -22, 0, 0, 0},
        {0, 0, -1, 2, 1, 21, 0, -10, 0}, {0, 2, 0, 0, 0, 17, -0.1, 0, 0},
        {2, 0, -1, 0, 1, 16, 0, -8, 0}, {-2, 2, 0, 2, 2, -16, 0.1, 7, 0},
        {0, 1, 0, 0, 1, -15, 0, 9, 0}, {-2, 0, 1, 0, 1, -13, 0, 7, 0},
        {0, -1, 0, 0, 1, -12, 0, 6, 0}, {0, 0, 2, -2, 0, 11, 0, 0, 0},
        {2, 0, -1, 2, 1, -10, 0, 5, 0}, {2, 0, 1, 2, 2, -8, 0, 3, 0},
        {0, 1, 0, 2, 2, 7, 0, -3, 0}, {-2, 1, 1, 0, 0, -7, 0, 0, 0},
        {0, -1, 0, 2, 2, -7, 0, 3, 0}, {2, 0, 0, 2, 1, -7, 0, 3, 0},
        {2, 0, 1, 0, 0, 6, 0, 0, 0}, {-2, 0, 2, 2, 2, 6, 0, -3, 0},
        {-2, 0, 1, 2, 1, 6, 0, -3, 0}, {2, 0, -2, 0, 1, -6, 0, 3, 0},
        {2, 0, 0, 0, 1, -6, 0, 3, 0}, {0, -1, 1, 0, 0, 5, 0, 0, 0},
        {-2, -1, 0, 2, 1, -5, 0, 3, 0}, {-2, 0, 0, 0, 1, -5, 0, 3, 0},
        {0, 0, 2, 2, 1, -5, 0, 3, 0}, {-2, 0, 2, 0, 1, 4, 0, 0, 0},
        {-2, 1, 0, 2, 1, 4, 0, 0, 0}, {0, 0, 1, -2, 0, 4, 0, 0, 0},
        {-1, 0, 1, 0, 0, -4, 0, 0, 0}, {-2, 1, 0, 0, 0, -4, 0, 0, 0},
        {1, 0, 0, 0, 0, -4, 0, 0, 0}, {0, 0, 1, 2, 0, 3, 0, 0, 0},
        {0, 0, -2, 2, 2, -3, 0, 0, 0}, {-1, -1, 1, 0, 0, -3, 0, 0, 0},
        {0, 1, 1, 0, 0, -3, 0, 0, 0}, {0, -1, 1, 2, 2, -3, 0, 0, 0},
        {2, -1, -1, 2, 2, -3, 0, 0, 0}, {0, 0, 3, 2, 2, -3, 0, 0, 0},
        {2, -1, 0, 2, 2, -3, 0, 0, 0}}

    ' Sum of the table in arcseconds: the nutation in obliquity when Obliquity, else in longitude.
    Private Shared Function Sum(ByVal JD As Double, ByVal Obliquity As Boolean) As Double
        Dim T As Double = (JD - 2451545) / 36525
        Dim args() As Double = {
            297.85036 + T * (445267.11148 + T * (-0.0019142 + T / 189474)),
            357.52772 + T * (35999.05034 + T * (-0.0001603 - T / 300000)),
            134.96298 + T * (477198.867398 + T * (0.0086972 + T / 56250)),
            93.27191 + T * (483202.017538 + T * (-0.0036825 + T / 327270)),
            125.04452 + T * (-1934.136261 + T * (0.0020708 + T / 450000))}
        Dim total As Double = 0
        For i As Integer = 0 To Terms.GetUpperBound(0)
            Dim a As Double = 0
            For j As Integer = 0 To 4
                a += Terms(i, j) * args(j)
            Next
            If Obliquity Then
                total += (Terms(i, 7) + Terms(i, 8) * T) * Cos(a * Rad)
            Else
                total += (Terms(i, 5) + Terms(i, 6) * T) * Sin(a * Rad)
            End If
        Next
        Return total / 10000
    End Function

    ' In arcseconds.
    Public Shared Function NutationInLongitude(ByVal JD As Double) As Double
        Return Sum(JD, False)
    End Function

    ' Mean obliquity (22.2) plus the nutation in obliquity, in degrees.
    Public Shared Function TrueObliquityOfEcliptic(ByVal JD As Double) As Double
        Dim T As Double = (JD - 2451545) / 36525
        Return (84381.448 + T * (-46.815 + T * (-0.00059 + T * 0.001813)) + Sum(JD, True)) / 3600
    End Function
End Class

Public Class sidereal
    ' Ch. 12, in hours.
    Public Shared Function MeanGreenwichSiderealTime(ByVal JD As Double) As Double
        Dim T As Double = (JD - 2451545) / 36525
        Return coordxform.MapTo0To360Range(280.46061837 + 360.98564736629 * (JD - 2451545) + T * T * (0.000387933 - T / 38710000)) / 15
    End Function

    ' Mean time plus the nutation in right ascension, in hours.
    Public Shared Function ApparentGreenwichSiderealTime(ByVal JD As Double) As Double
        Dim Correction As Double = Nutation.NutationInLongitude(JD) * Cos(coordxform.DegreesToRadians(Nutation.TrueObliquityOfEcliptic(JD))) / 54000
        Return coordxform.MapTo0To360Range((MeanGreenwichSiderealTime(JD) + Correction) * 15) / 15
    End Function

    ' Local apparent sidereal time in hours, for a longitude positive west.
    Public Shared Function LocalApparentSiderealTime(ByVal JD As Double, ByVal Longitude As Double) As Double
        Return coordxform.MapTo0To360Range(ApparentGreenwichSiderealTime(JD) * 15 - Longitude) / 15
    End Function
End Class

Public Class Sun
    Private Const Rad As Double = PI / 180

    ' Ch. 25 (lower accuracy): true longitude in degrees, and the radius vector R in AU.
    Friend Shared Function TrueLongitude(ByVal JD As Double, ByRef R As Double) As Double
        Dim T As Double = (JD - 2451545) / 36525
        Dim M As Double = (357.52911 + T * (35999.05029 - 0.0001537 * T)) * Rad
        Dim e As Double = 0.016708634 - T * (0.000042037 + 0.0000001267 * T)
        Dim C As Double = (1.914602 - T * (0.004817 + 0.000014 * T)) * Sin(M) + (0.019993 - 0.000101 * T) * Sin(2 * M) + 0.000289 * Sin(3 * M)
        R = 1.000001018 * (1 - e * e) / (1 + e * Cos(M + C * Rad))
        Return 280.46646 + T * (36000.76983 + 0.0003032 * T) + C
    End Function

    Public Shared Function ApparentEclipticLongitude(ByVal JD As Double) As Double
        Dim T As Double = (JD - 2451545) / 36525
        Return coordxform.MapTo0To360Range(TrueLongitude(JD, 0) - 0.00569 - 0.00478 * Sin((125.04 - 1934.136 * T) * Rad))
    End Function

    ' Ch. 25 takes the Sun's latitude (under 1.2") as zero at this accuracy.
    Public Shared Function ApparentEclipticLatitude(ByVal JD As Double) As Double
        Return 0
    End Function

    Private Shared Function Equatorial(ByVal JD As Double) As objects.CAA2DCoordinate
        Return coordxform.Ecliptic2Equatorial(ApparentEclipticLongitude(JD), ApparentEclipticLatitude(JD), Nutation.TrueObliquityOfEcliptic(JD))
    End Function

    ' X = azimuth from north through east, Y = altitude without refraction.
    Public Shared Function GetSunAltAz(ByVal JD As Double, ByVal MeanSiderealTime As Double, ByVal Longitude As Double, ByVal Latitude As Double) As objects.CAA2DCoordinate
        Return coordxform.Equatorial2Horizontal(Equatorial(JD), MeanSiderealTime, Longitude, Latitude)
    End Function

    ' Hours UT of the date whose 0h UT is JD; altitude -0.8333 at rise and set.
    Public Function GetSunRiseTransitSet(ByVal JD As Double, ByVal Longitude As Double, ByVal Latitude As Double) As objects.RiseTransitSetDetails
        Return astro.RiseTransitSet(JD, Longitude, Latitude, -0.8333, AddressOf Equatorial)
    End Function
End Class

Public Class Moon
    Private Const Rad As Double = PI / 180

    ' Table 47.A: multiples of D, M, M', F; the sine coefficient of the longitude (0.000001
    ' degree) and the cosine coefficient of the distance (0.001 km).
    Private Shared ReadOnly LR As Integer(,) = {
        {0, 0, 1, 0, 6288774, -20905355}, {2, 0, -1, 0, 1274027, -3699111},
        {2, 0, 0, 0, 658314, -2955968}, {0, 0, 2, 0, 213618, -569925},
        {0, 1, 0, 0, -185116, 48888}, {0, 0, 0, 2, -114332, -3149},
        {2, 0, -2, 0, 58793, 246158}, {2, -1, -1, 0, 57066, -152138},
        {2, 0, 1, 0, 53322, -170733}, {2, -1, 0, 0, 45758, -204586},
        {0, 1, -1, 0, -40923, -129620}, {1, 0, 0, 0, -34720, 108743},
        {0, 1, 1, 0, -30383, 104755}, {2, 0, 0, -2, 15327, 10321},
        {0, 0, 1, 2, -12528, 0}, {0, 0, 1, -2, 10980, 79661},
        {4, 0, -1, 0, 10675, -34782}, {0, 0, 3, 0, 10034, -23210},
        {4, 0, -2, 0, 8548, -21636}, {2, 1, -1, 0, -7888, 24208},
        {2, 1, 0, 0, -6766, 30824}, {1, 0, -1, 0, -5163, -8379},
        {1, 1, 0, 0, 4987, -16675}, {2, -1, 1, 0, 4036, -12831},
        {2, 0, 2, 0, 3994, -10445}, {4, 0, 0, 0, 3861, -11650},
        {2, 0, -3, 0, 3665, 14403}, {0, 1, -2, 0, -2689, -7003},
        {2, 0, -1, 2, -2602, 0}, {2, -1, -2, 0, 2390, 10056},
        {1, 0, 1, 0, -2348, 6322}, {2, -2, 0, 0, 2236, -9884},
        {0, 1, 2, 0, -2120, 5751}, {0, 2, 0, 0, -2069, 0},
        {2, -2, -1, 0, 2048, -4950}, {2, 0, 1, -2, -1773, 4130},
        {2, 0, 0, 2, -1595, 0}, {4, -1, -1, 0, 1215, -3958},
        {0, 0, 2, 2, -1110, 0}, {3, 0, -1, 0, -892, 3258},
        {2, 1, 1, 0, -810, 2616}, {4, -1, -2, 0, 759, -1897},
        {0, 2, -1, 0, -713, -2117}, {2, 2, -1, 0, -700, 2354},
        {2, 1, -2, 0, 691, 0}, {2, -1, 0, -2, 596, 0},
        {4, 0, 1, 0, 549, -1423}, {0, 0, 4, 0, 537, -1117},
        {4, -1, 0, 0, 520, -1571}, {1, 0, -2, 0, -487, -1739},
        {2, 1, 0, -2, -399, 0}, {0, 0, 2, -2, -381, -4421},
        {1, 1, 1, 0, 351, 0}, {3, 0, -2, 0, -340, 0},
        {4, 0, -3, 0, 330, 0}, {2, -1, 2, 0, 327, 0},
        {0, 2, 1, 0, -323, 1165}, {1, 1, -1, 0, 299, 0},
        {2, 0, 3, 0, 294, 0}, {2, 0, -1, -2, 0, 8752}}

    ' Table 47.B: multiples of D, M, M', F; the sine coefficient of the latitude (0.000001 degree).
    Private Shared ReadOnly B As Integer(,) = {
        {0, 0, 0, 1, 5128122}, {0, 0, 1, 1, 280602}, {0, 0, 1, -1, 277693}, {2, 0, 0, -1, 173237},
        {2, 0, -1, 1, 55413}, {2, 0, -1, -1, 46271}, {2, 0, 0, 1, 32573}, {0, 0, 2, 1, 17198},
        {2, 0, 1, -1, 9266}, {0, 0, 2, -1, 8822}, {2, -1, 0, -1, 8216}, {2, 0, -2, -1, 4324},
        {2, 0, 1, 1, 4200}, {2, 1, 0, -1, -3359}, {2, -1, -1, 1, 2463}, {2, -1, 0, 1, 2211},
        {2, -1, -1, -1, 2065}, {0, 1, -1, -1, -1870}, {4, 0, -1, -1, 1828}, {0, 1, 0, 1, -1794},
        {0, 0, 0, 3, -1749}, {0, 1, -1, 1, -1565}, {1, 0, 0, 1, -1491}, {0, 1, 1, 1, -1475},
        {0, 1, 1, -1, -1410}, {0, 1, 0, -1, -1344}, {1, 0, 0, -1, -1335}, {0, 0, 3, 1, 1107},
        {4, 0, 0, -1, 1021}, {4, 0, -1, 1, 833}, {0, 0, 1, -3, 777}, {4, 0, -2, 1, 671},
        {2, 0, 0, -3, 607}, {2, 0, 2, -1, 596}, {2, -1, 1, -1, 491}, {2, 0, -2, 1, -451},
        {0, 0, 3, -1, 439}, {2, 0, 2, 1, 422}, {2, 0, -3, -1, 421}, {2, 1, -1, 1, -366},
        {2, 1, 0, 1, -351}, {4, 0, 0, 1, 331}, {2, -1, 1, 1, 315}, {2, -2, 0, -1, 302},
        {0, 0, 1, 3, -283}, {2, 1, 1, -1, -229}, {1, 1, 0, -1, 223}, {1, 1, 0, 1, 223},
        {0, 1, -2, -1, -220}, {2, 1, -1, -1, -220}, {1, 0, 1, 1, -185}, {2, -1, -2, -1, 181},
        {0, 1, 2, 1, -177}, {4, 0, -2, -1, 176}, {4, -1, -1, -1, 166}, {1, 0, 1, -1, -164},
        {4, 0, 1, -1, 132}, {1, 0, -1, -1, -119}, {4, -1, 0, -1, 115}, {2, -2, 0, 1, 107}}

    ' Ch. 47: apparent geocentric longitude and latitude in degrees, and distance in km.
    Friend Shared Sub Position(ByVal JD As Double, ByRef Lambda As Double, ByRef Beta As Double, ByRef Distance As Double)
        Dim T As Double = (JD - 2451545) / 36525
        Dim Lp As Double = 218.3164477 + T * (481267.88123421 + T * (-0.0015786 + T * (1 / 538841 - T / 65194000)))
        Dim args() As Double = {
            297.8501921 + T * (445267.1114034 + T * (-0.0018819 + T * (1 / 545868 - T / 113065000))),
            357.5291092 + T * (35999.0502909 + T * (-0.0001536 + T / 24490000)),
            134.9633964 + T * (477198.8675055 + T * (0.0087414 + T * (1 / 69699 - T / 14712000))),
            93.272095 + T * (483202.0175233 + T * (-0.0036539 + T * (-1 / 3526000 + T / 863310000)))}
        Dim E As Double = 1 - T * (0.002516 + 0.0000074 * T)
        Dim sl, sr, sb As Double
        For i As Integer = 0 To 59
            Dim a As Double = 0, ab As Double = 0
            For j As Integer = 0 To 3
                a += LR(i, j) * args(j) * Rad
                ab += B(i, j) * args(j) * Rad
            Next
            sl += LR(i, 4) * E ^ Abs(LR(i, 1)) * Sin(a)
            sr += LR(i, 5) * E ^ Abs(LR(i, 1)) * Cos(a)
            sb += B(i, 4) * E ^ Abs(B(i, 1)) * Sin(ab)
        Next
        Dim A1 As Double = (119.75 + 131.849 * T) * Rad, A2 As Double = (53.09 + 479264.29 * T) * Rad
        Dim A3 As Double = (313.45 + 481266.484 * T) * Rad, L As Double = Lp * Rad
        Dim Mm As Double = args(2) * Rad, F As Double = args(3) * Rad
        sl += 3958 * Sin(A1) + 1962 * Sin(L - F) + 318 * Sin(A2)
        sb += -2235 * Sin(L) + 382 * Sin(A3) + 175 * Sin(A1 - F) + 175 * Sin(A1 + F) + 127 * Sin(L - Mm) - 115 * Sin(L + Mm)
        Lambda = coordxform.MapTo0To360Range(Lp + sl / 1000000 + Nutation.NutationInLongitude(JD) / 3600)
        Beta = sb / 1000000
        Distance = 385000.56 + sr / 1000
    End Sub

    Private Shared Function Equatorial(ByVal JD As Double) As objects.CAA2DCoordinate
        Dim Lambda, Beta, Distance As Double
        Position(JD, Lambda, Beta, Distance)
        Return coordxform.Ecliptic2Equatorial(Lambda, Beta, Nutation.TrueObliquityOfEcliptic(JD))
    End Function

    ' X = azimuth from north through east, Y = geocentric (true) altitude without refraction.
    Public Shared Function GetMoonAltAz(ByVal JD As Double, ByVal MeanSiderealTime As Double, ByVal Longitude As Double, ByVal Latitude As Double) As objects.CAA2DCoordinate
        Return coordxform.Equatorial2Horizontal(Equatorial(JD), MeanSiderealTime, Longitude, Latitude)
    End Function

    ' Hours UT of the date whose 0h UT is JD; true altitude 0.7275 * parallax - 0.5667 (about
    ' +0.13) at rise and set.
    Public Function GetMoonRiseTransitSet(ByVal JD As Double, ByVal Longitude As Double, ByVal Latitude As Double) As objects.RiseTransitSetDetails
        Dim Lambda, Beta, Distance As Double
        Position(JD, Lambda, Beta, Distance)
        Dim h0 As Double = 0.7275 * Asin(6378.14 / Distance) / Rad - 0.5667
        Return astro.RiseTransitSet(JD, Longitude, Latitude, h0, AddressOf Equatorial)
    End Function
End Class

Public Class MoonIlluminatedFraction
    Public Structure MoonIllumFrac
        Public illuminated_fraction As Double
        ' The Moon's elongation from the Sun, 0 to 180 degrees.
        Public EclipElong As Double
        ' Set by the caller: 0 full, 1 new, 2 waxing, 3 waning.
        Public Waxing As Integer
    End Structure

    ' Ch. 48, from the geocentric elongation and the distances of the Sun and Moon.
    Public Shared Function GetMoonIllumination(ByVal JD As Double) As MoonIllumFrac
        Dim Lambda, Beta, Distance, R As Double
        Moon.Position(JD, Lambda, Beta, Distance)
        Sun.TrueLongitude(JD, R)
        R *= 149597870
        Dim psi As Double = Acos(Cos(coordxform.DegreesToRadians(Beta)) * Cos(coordxform.DegreesToRadians(Lambda - Sun.ApparentEclipticLongitude(JD))))
        Dim result As MoonIllumFrac
        result.illuminated_fraction = (1 + Cos(Atan2(R * Sin(psi), Distance - R * Cos(psi)))) / 2
        result.EclipElong = psi * 180 / PI
        Return result
    End Function
End Class
