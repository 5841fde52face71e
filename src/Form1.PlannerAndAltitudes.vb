' Draws a 24-hour planner of moon altitude, sun altitude and a combined sky-brightness strip into
' a bitmap. It also shows the current sun and moon altitudes with twilight, phase and phase-image
' labels, sets graph axis ranges for the chosen temperature unit, and opens a serial link with a
' handshake. The planner and current-position code share one path: latitude and longitude come
' from GetASCOMVal, time zone and DST come from form controls, the local time is shifted to a
' Julian day, and that day plus Greenwich mean sidereal time feed the Moon and Sun altitude
' routines. State lives in form fields, including pic, g, comm, connected, TXSTRING and
' timermessage.
Option Strict Off
Imports ZedGraph

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Sun and Moon Planner"

    ''' <summary>
    ''' Renders today's planner, or tomorrow's when bToday is False. The 480-pixel-wide chart covers
    ''' 24 hours from local midnight, and each pixel column is coloured from the sun and moon
    ''' altitudes computed at that instant.
    ''' </summary>
    Public Sub DrawPlanner(ByVal bToday As Boolean)
        ' Pen width in pixels. Each coloured row is an 11-pixel-tall band centred on its row's Y
        ' coordinate.
        Dim intsize As Integer = 11

        Dim oProfile As New ASCOM.Helper.Profile
        oProfile.DeviceTypeV = "SafetyMonitor"

        'adds some margin
        Dim marginpoint As New Point(80, 80)
        ' These are the three row baselines: moon at y 70, sun at y 50 and the combined sky row at
        ' y 30. They line up with the "Moon", "Sun" and "Sky" labels drawn at y 60, 40 and 20.
        Dim ptArea1 As New Point(marginpoint.X, marginpoint.Y - 10)
        Dim ptArea3 As New Point(marginpoint.X, marginpoint.Y - 30)
        Dim ptArea5 As New Point(marginpoint.X, marginpoint.Y - 50)

        'font setups
        Dim Sbrush As New SolidBrush(Color.WhiteSmoke)
        Dim BarColor As New SolidBrush(Color.Maroon)
        ' A new bitmap sized to picPlanner is built on every call and replaces the shown image at
        ' the end, which is then disposed with the drawing surface.
        pic = New Bitmap(picPlanner.Width, picPlanner.Height)
        g = Graphics.FromImage(pic)


        ' The horizontal axis runs 480 pixels from the margin point, and the vertical axis rises
        ' to y 20.
        g.DrawLine(New Pen(BarColor), marginpoint, New Point(marginpoint.X + 480, marginpoint.Y))
        g.DrawLine(New Pen(BarColor), marginpoint, New Point(marginpoint.X, 20))

        'write time
        Dim i, j As Integer
        Dim m As Integer
        ' Tick marks go every 20 pixels across the 480-pixel axis, which gives 25 ticks labelled 0
        ' through 24 hours. For example, m = 180 gives (180 - 80) / 20 = 5.
        For m = marginpoint.X To marginpoint.X + 480 Step 20
            g.DrawLine(New Pen(BarColor), New Point(m, marginpoint.Y), New Point(m, marginpoint.Y + 5))
            g.DrawString((m - marginpoint.X) / 20, New Font("Arial", 8.25), Sbrush, New Point(m - 6, 87))
        Next

        'draw planner info
        g.DrawString("Moon", New Font("Arial", 11.25), Brushes.YellowGreen, New Point(marginpoint.X - 50, 60))
        g.DrawString("Sun", New Font("Arial", 11.25), Brushes.Yellow, New Point(marginpoint.X - 50, 40))
        g.DrawString("Sky", New Font("Arial", 11.25), Brushes.Maroon, New Point(marginpoint.X - 50, 20))

        Dim day As Date
        day = Now

        ' Tomorrow is today's date plus one day. The chart still starts at that date's midnight,
        ' because only Year, Month and Day are used below.
        If Not bToday Then 'today is default
            day = day.AddDays(1)
        End If

        Dim FracIncrement As Double

        Dim fJD As Double  '//Julian Day
        fJD = astro.Julday2(day.Year, day.Month, day.Day + FracIncrement, True)

        Dim fLongitude, fLatitude As Double
        Try
            ' If either value can't be read or converted, the exception is swallowed. The
            ' coordinate not yet assigned then stays 0.
            fLatitude = CDbl(GetASCOMVal("Latitude"))
            fLongitude = CDbl(GetASCOMVal("Longitude"))
        Catch ex As Exception
        End Try

        Dim DarkPen As New Pen(Color.White, intsize)
        Dim moonPen As New Pen(Color.White, intsize)  'color
        Dim Ypen As Pen = Pens.White

        Dim moonLight As Integer
        Dim intTimeDif As Double
        intTimeDif = 0
        ' The offset from local time to UT is kept as a fraction of a day. For example, time zone
        ' +2 with DST checked gives 3/24 = 0.125 day.
        If chkDST.Checked Then intTimeDif += 1 / 24
        intTimeDif += numTimeZone.Value / 24

        Dim SunPosition As objects.CAA2DCoordinate
        Dim MoonPosition As objects.CAA2DCoordinate
        Dim MoonInfo As MoonIlluminatedFraction.MoonIllumFrac
        ' There is one sample per pixel column. Each column advances 3 minutes, that is 3/1440 of
        ' a day, so 480 columns span 1440 minutes. For example, m = 100 gives 20 * 3 / 1440 =
        ' 0.0417 day, or 01:00 local time.
        For m = ptArea1.X To ptArea1.X + 480 Step 1
            FracIncrement = ((m - ptArea1.X) * 3 / 1440)
            fJD = astro.Julday2(day.Year, day.Month, day.Day + FracIncrement, True)
            ' Subtracting the time-zone fraction turns the local-clock Julian day into UT. With
            ' the 0.125 example, local midnight becomes 21:00 UT on the previous day.
            fJD -= intTimeDif
            Dim fMeanSiderealTime As Double
            fMeanSiderealTime = sidereal.MeanGreenwichSiderealTime(fJD)


            ' All three lookups use the same Julian day and sidereal time, so the moon, sun and
            ' illumination values in a column describe one instant. The .Y component is altitude
            ' in degrees.
            MoonPosition = Moon.GetMoonAltAz(fJD, fMeanSiderealTime, fLongitude, fLatitude)
            SunPosition = Sun.GetSunAltAz(fJD, fMeanSiderealTime, fLongitude, fLatitude)
            MoonInfo = MoonIlluminatedFraction.GetMoonIllumination(fJD)


            ' The first column is skipped. Every drawn segment runs from m to m + 1, so painting
            ' starts at the second column.
            If m > ptArea1.X Then
                ' Select Case takes the first Case that matches. A boundary value therefore falls
                ' into the earlier band: an altitude of exactly 10 draws LightGray, and exactly 20
                ' draws Gray.
                Select Case MoonPosition.Y
                    Case Is < 0
                        DarkPen = New Pen(Color.Green, intsize)
                    Case 0 To 10
                        DarkPen = New Pen(Color.LightGray, intsize)
                    Case 10 To 20
                        DarkPen = New Pen(Color.Gray, intsize)
                    Case 20 To 30
                        DarkPen = New Pen(Color.OrangeRed, intsize)
                    Case Is > 30
                        DarkPen = New Pen(Color.Red, intsize)
                End Select
                g.DrawLine(DarkPen, New Point(m, ptArea1.Y), New Point(m + 1, ptArea1.Y))

                ' Exactly 0° falls to the orange band because Is > 0 is false. By the first-match
                ' rule, -6 is orange, -12 is purple and -18 is blue.
                Select Case SunPosition.Y
                    Case Is > 0 '<-- daytime
                        Ypen = New Pen(Color.Yellow, intsize)
                    Case -6 To 0
                        Ypen = New Pen(Color.Orange, intsize)

                    Case -12 To -6
                        Ypen = New Pen(Color.Purple, intsize)

                    Case -18 To -12
                        Ypen = New Pen(Color.Blue, intsize)

                    Case Is < -18
                        Ypen = New Pen(Color.DarkBlue, intsize)

                End Select
                g.DrawLine(Ypen, New Point(m, ptArea3.Y), New Point(m + 1, ptArea3.Y))

                Dim dimPen As New Pen(Color.Green, intsize)

                ' j weights the moon's contribution by altitude. It is 0 below the horizon, 1
                ' below 10°, 2 below 20° and 4 above 20°.
                If MoonPosition.Y < 0 Then
                    j = 0
                End If

                If MoonPosition.Y >= 0 And MoonPosition.Y < 10 Then
                    j = 1
                End If

                If MoonPosition.Y >= 10 And MoonPosition.Y < 20 Then
                    j = 2
                End If

                If MoonPosition.Y > 20 Then
                    j = 4
                End If


                ' moonLight first holds a brightness step from the illuminated fraction (0, 10, 20
                ' or 25) and is then multiplied by j. This keeps it in 0 to 100. For example,
                ' fraction 0.5 at altitude 15° gives 20 * 2 = 40.
                If MoonInfo.illuminated_fraction < 0 Then
                    moonLight = 0
                End If
                If MoonInfo.illuminated_fraction >= 0 And MoonInfo.illuminated_fraction < 0.3 Then
                    moonLight = 10
                End If
                If MoonInfo.illuminated_fraction >= 0.3 And MoonInfo.illuminated_fraction < 0.7 Then
                    moonLight = 20
                End If
                If MoonInfo.illuminated_fraction >= 0.7 Then
                    moonLight = 25
                End If
                moonLight = moonLight * j

                ' i grades sky brightness from the sun alone. It runs from 0 for full darkness
                ' below -18° up to 100 once the sun is higher than -6°.
                If SunPosition.Y < -18 Then
                    i = 0
                End If

                If SunPosition.Y > -18 And SunPosition.Y < -15 Then
                    i = 20
                End If

                If SunPosition.Y > -15 And SunPosition.Y < -12 Then
                    i = 50
                End If

                If SunPosition.Y > -12 And SunPosition.Y < -6 Then
                    i = 75
                End If

                If SunPosition.Y > -6 Then
                    i = 100
                End If

                Dim l As Integer
                ' i (sun, 0 to 100) plus moonLight (moon, 0 to 100) is averaged, scaled to 0 to 255
                ' and lifted by 15. For example, i = 50 and moonLight = 40 gives 15 + 45 * 2.55 =
                ' 129.75, stored as 130.
                l = 15 + ((i + moonLight) / 2 * 2.55)
                ' The largest sum is i = 100 plus moonLight = 100, which gives 15 + 255 = 270. The
                ' clamp keeps the value a valid colour component.
                If l > 255 Then
                    l = 255
                End If
                ' Once the sun is above -6° the sky row is forced to full red, whatever the moon
                ' contributes.
                If SunPosition.Y > -6 Then
                    l = 255
                End If

                ' The colour is built as red l and green 255 - l. A dark sky (l = 15) draws nearly
                ' pure green (15, 240, 0), and a bright sky (l = 255) draws pure red.
                g.DrawLine(New Pen(Color.FromArgb(l, 255 - l, 0), intsize), New Point(m, ptArea5.Y), New Point(m + 1, ptArea5.Y))
            End If
        Next

        Try
            Dim Planner_Date As String
            ' The header shows the short date and the location as degrees, minutes and seconds,
            ' each padded to two digits. If any text box isn't an integer, CInt throws and only
            ' the header is left out; the strips are already drawn.
            Planner_Date = Format$(day, "d") & "      Latitude: " & Format$(CInt(txtLatD.Text), "00") & "° " & Format$(CInt(txtLatM.Text), "00") & "' " & Format$(CInt(txtLatS.Text), "00") & """"
            Planner_Date = Planner_Date & " " & cmbNS.Text
            Planner_Date = Planner_Date & "  Longitude: " & Format$(CInt(txtLongD.Text), "00") & "° " & Format$(CInt(txtLongM.Text), "00") & "' " & Format$(CInt(txtLongS.Text), "00") & """"
            Planner_Date = Planner_Date & " " & cmbEW.Text

            g.DrawString(Planner_Date, New Font("Arial", 11.25), Brushes.White, New Point(marginpoint.X - 50, 0))
        Catch ex As Exception
        End Try

        ' The old image is disposed only after the picture box points at the new bitmap. Disposing
        ' it while it was still shown would leave the control painting a disposed image.
        g.Dispose()
        Dim oldpic As Image = picPlanner.Image
        picPlanner.Image = pic
        If oldpic IsNot Nothing Then oldpic.Dispose()
    End Sub

    ''' <summary>
    ''' The button caption is the state. "&gt;&gt;" means today is shown, so a click switches to
    ''' tomorrow and flips the caption to "&lt;&lt;"; a second click returns to today.
    ''' </summary>
    Private Sub btnDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDay.Click
        If btnDay.Text = ">>" Then
            btnDay.Text = "<<"
            DrawPlanner(False)
        Else
            btnDay.Text = ">>"
            DrawPlanner(True)
        End If
    End Sub

    ''' <summary>
    ''' Saves the bitmap last placed in picPlanner by DrawPlanner as a JPEG at the path the user
    ''' picks.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim saveFileDialog1 As New SaveFileDialog()

        saveFileDialog1.Filter = "jpg files (*.jpg)|*.jpg"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            picPlanner.Image.Save(saveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub

#End Region

#Region "Current Moon and Sun positions"


    ''' <summary>
    ''' Updates the current sun and moon labels and both moon images. It uses the same local-to-UT,
    ''' Julian day and sidereal time steps as the planner, applied to the present moment.
    ''' </summary>
    Private Sub SunMoonAlts()
        Dim oProfile As New ASCOM.Helper.Profile
        oProfile.DeviceTypeV = "SafetyMonitor"

        Dim fLongitude, fLatitude As Double

        Dim currentTime As Date
        currentTime = Now()

        ' The time is shifted by hours here, while the planner shifts by day fractions. The result
        ' is the same: DST takes off one hour, then the time-zone value is subtracted.
        If chkDST.Checked Then
            currentTime = currentTime.AddHours(-1)
        End If

        currentTime = currentTime.AddHours(-numTimeZone.Value)

        Dim fDecHours As Double
        ' Converts the time of day to a fraction of a day. For example, 21:30:00 gives (21 + 30/60
        ' + 0) / 24 = 0.8958, which is added to the day number for Julday2.
        fDecHours = (currentTime.Hour + currentTime.Minute / 60 + currentTime.Second / 3600) / 24

        Dim fJD As Double  '//Julian Day
        fJD = astro.Julday2(currentTime.Year, currentTime.Month, currentTime.Day + fDecHours, True)

        Dim fMeanSiderealTime As Double

        Try
            fLatitude = CDbl(GetASCOMVal("Latitude"))
            fLongitude = CDbl(GetASCOMVal("Longitude"))
        Catch ex As Exception

        End Try

        fMeanSiderealTime = sidereal.MeanGreenwichSiderealTime(fJD)

        Dim MoonPosition As objects.CAA2DCoordinate
        Dim SunPosition As objects.CAA2DCoordinate
        Dim MoonInfo As MoonIlluminatedFraction.MoonIllumFrac
        Dim fRefraction As Double

        MoonPosition = Moon.GetMoonAltAz(fJD, fMeanSiderealTime, fLongitude, fLatitude)
        SunPosition = Sun.GetSunAltAz(fJD, fMeanSiderealTime, fLongitude, fLatitude)

        ' Format "###.0" keeps one decimal and drops a leading zero. For example, -23.456 shows as
        ' "-23.5" and 0.04 shows as ".0".
        lblSunAlt.Text = Format(SunPosition.Y, "###.0") & "°"
        ' These bounds use >= on the upper side, so exactly 0 is "(Daytime)" and exactly -6 is
        ' "(Civil Twilight)".
        If SunPosition.Y >= 0 Then lblSunState.Text = "(Daytime)"
        If SunPosition.Y >= -6 And SunPosition.Y < 0 Then lblSunState.Text = "(Civil Twilight)"
        If SunPosition.Y >= -12 And SunPosition.Y < -6 Then lblSunState.Text = "(Nautical Twilight)"
        If SunPosition.Y >= -18 And SunPosition.Y < -12 Then lblSunState.Text = "(Astronomical Twilight)"
        If SunPosition.Y < -18 Then lblSunState.Text = "(No Twilight)"

        ' The phase label, phase state and images come from MoonPhase, not from
        ' GetMoonIllumination as used in the planner. Int truncates, so a fraction of 0.876 shows
        ' "87%".
        MoonInfo = MoonPhase()
        lblMoonPhase.Text = Int(MoonInfo.illuminated_fraction * 100) & "%"

        ' The correction is added below the horizon and above it, so it always raises the shown
        ' moon altitude. Only the displayed moon value is corrected; the sun is not.
        fRefraction = Refraction.RefractionFromTrue(MoonPosition.Y, 1013, 10)
        If MoonPosition.Y < 0 Then
            MoonPosition.Y += fRefraction
        Else
            MoonPosition.Y += fRefraction
        End If


        ' Waxing is an integer code. Only 2 (waxing) and 3 (waning) pick the crescent and gibbous
        ' images below.
        Select Case MoonInfo.Waxing
            Case 0
                lblMoonState.Text = " (Full Moon)"
            Case 1
                lblMoonState.Text = " (New Moon)"
            Case 2
                lblMoonState.Text = " (Waxing)"
            Case 3
                lblMoonState.Text = " (Waning)"
        End Select

        ' The illuminated percentage is cut into bands about 7.69 points wide, each tied to a
        ' phase image. For example, 50% with Waxing = 2 falls in 46.14 to 53.83 and shows moon8.
        ' If Waxing is 0 or 1 and the percentage is between 1 and 98, no block matches and both
        ' images keep whatever was set before.
        If MoonInfo.illuminated_fraction * 100 > 1 And MoonInfo.illuminated_fraction * 100 <= 7.69 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon3"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon3"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 7.69 And MoonInfo.illuminated_fraction * 100 <= 15.38 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon4"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon4"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 15.38 And MoonInfo.illuminated_fraction * 100 <= 23.07 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon5"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon5"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 23.07 And MoonInfo.illuminated_fraction * 100 <= 30.76 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon6"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon6"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 30.76 And MoonInfo.illuminated_fraction * 100 <= 38.45 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon7"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon7"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 38.45 And MoonInfo.illuminated_fraction * 100 <= 46.14 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon7"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon7"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 46.14 And MoonInfo.illuminated_fraction * 100 <= 53.83 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon8"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon8"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 53.83 And MoonInfo.illuminated_fraction * 100 <= 61.52 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon9"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon9"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 61.52 And MoonInfo.illuminated_fraction * 100 <= 69.21 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon10"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon10"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 69.21 And MoonInfo.illuminated_fraction * 100 <= 76.9 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon11"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon11"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 76.9 And MoonInfo.illuminated_fraction * 100 <= 84.59 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon12"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon12"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 84.59 And MoonInfo.illuminated_fraction * 100 <= 92.28 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon13"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon13"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 92.28 And MoonInfo.illuminated_fraction * 100 <= 98 And MoonInfo.Waxing = 2 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon14"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon14"), Image)
        End If

        ' Above 98% the full-moon image is chosen whatever the Waxing code is.
        If MoonInfo.illuminated_fraction * 100 > 98 And MoonInfo.illuminated_fraction * 100 <= 100 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon15"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon15"), Image)
        End If

        ' The waning bands mirror the waxing ones, using separate resources in the same band
        ' limits, checked from full toward new.
        If MoonInfo.illuminated_fraction * 100 > 92.28 And MoonInfo.illuminated_fraction * 100 <= 98 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon16"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon16"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 84.59 And MoonInfo.illuminated_fraction * 100 <= 92.28 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon18"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon18"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 76.9 And MoonInfo.illuminated_fraction * 100 <= 84.59 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon19"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon19"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 69.21 And MoonInfo.illuminated_fraction * 100 <= 76.9 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon20"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon20"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 61.52 And MoonInfo.illuminated_fraction * 100 <= 69.21 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon21"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon21"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 53.83 And MoonInfo.illuminated_fraction * 100 <= 61.52 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon22"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon22"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 46.14 And MoonInfo.illuminated_fraction * 100 <= 53.83 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon23"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon23"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 38.45 And MoonInfo.illuminated_fraction * 100 <= 46.14 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon24"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon24"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 30.76 And MoonInfo.illuminated_fraction * 100 <= 38.45 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon24"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon24"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 23.07 And MoonInfo.illuminated_fraction * 100 <= 30.76 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon25"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon25"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 15.38 And MoonInfo.illuminated_fraction * 100 <= 23.07 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon26"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon26"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 7.69 And MoonInfo.illuminated_fraction * 100 <= 15.38 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon27"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon27"), Image)
        End If

        If MoonInfo.illuminated_fraction * 100 > 1 And MoonInfo.illuminated_fraction * 100 <= 7.69 And MoonInfo.Waxing = 3 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("moon28"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("moon28"), Image)
        End If

        ' At 1% or less the new-moon image is shown whatever the Waxing code is.
        If MoonInfo.illuminated_fraction * 100 <= 1 Then
            PicMoonP.Image = CType(My.Resources.ResourceManager.GetObject("newmoon"), Image)
            PicMoon.Image = CType(My.Resources.ResourceManager.GetObject("newmoon"), Image)
        End If

        ' The moon altitude shown here includes the refraction correction added above.
        lblMoonAlt.Text = Format(MoonPosition.Y, "###.0") & "°"

    End Sub

#End Region

    ''' <summary>
    ''' Converts Celsius to Fahrenheit. For example, 20 gives 20 * 1.8 + 32 = 68.
    ''' </summary>
    Private Function CtoF(ByVal C As Single) As Single
        Return (C * 1.8 + 32)
    End Function


    ''' <summary>
    ''' Sets the Y-axis ranges of the four graphs for Celsius when rdoC is checked, otherwise for
    ''' Fahrenheit. Only the rain graph's range depends on profile values.
    ''' </summary>
    Private Sub SetGraphMax()
        Dim oProfile As New ASCOM.Helper.Profile
        oProfile.DeviceTypeV = "SafetyMonitor"


        Dim WetPoint, DryPoint As Integer
        Try
            ' If reading Wet fails, Dry is not attempted and both stay 0. If only Dry fails, Wet
            ' keeps its value.
            WetPoint = CInt(GetASCOMVal("Wet"))
            DryPoint = CInt(GetASCOMVal("Dry"))
        Catch ex As Exception

        End Try

        If rdoC.Checked Then
            ''''Dry Temp 
            With skygraph.GraphPane
                .YAxis.Scale.Max = 30
                .YAxis.Scale.Min = -50
            End With
            With AmbGraph.GraphPane
                .YAxis.Scale.Max = 40
                .YAxis.Scale.Min = -30
            End With
            ''''SQU
            With clrgraph.GraphPane
                .YAxis.Scale.Max = 40
                .YAxis.Scale.Min = -5
            End With
            ''''Rain
            With raingraph.GraphPane
                ' The rain axis tops out 5 units above the span between the wet and dry points.
                ' For example, Wet 600 and Dry 200 give Max 405, and both at 0 give Max 5.
                .YAxis.Scale.Max = WetPoint + 5 - DryPoint
                .YAxis.Scale.Min = -2
            End With
        Else
            ''''Dry Temp 
            With skygraph.GraphPane
                .YAxis.Scale.Max = 110
                .YAxis.Scale.Min = -30
            End With
            With AmbGraph.GraphPane
                .YAxis.Scale.Max = 110
                .YAxis.Scale.Min = -30
            End With
            ''''SQU
            With clrgraph.GraphPane
                .YAxis.Scale.Max = 130
                .YAxis.Scale.Min = -30
            End With
            ''''Rain
            With raingraph.GraphPane
                .YAxis.Scale.Max = WetPoint + 5 - DryPoint
                .YAxis.Scale.Min = -2
            End With
        End If
    End Sub


    ''' <summary>
    ''' CheckedChanged fires both when rdoC becomes checked and when it is cleared, so the ranges
    ''' are recomputed on every unit switch.
    ''' </summary>
    Private Sub rdoC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoC.CheckedChanged
        SetGraphMax()
    End Sub

    ''' <summary>
    ''' Sends the "SOK" command. On the first write failure it stops Timer1 and turns the COM
    ''' indicator red. The timermessage flag makes later failures do nothing more.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        TXSTRING = "SOK"
        Try
            comm.WriteData(TXSTRING)
        Catch ex As Exception
            If timermessage = False Then
                timermessage = True
                Timer1.Enabled = False
                lblCOM1.BackColor = Color.Red
            End If
        End Try
    End Sub

#Region "Comm"

    ''' <summary>
    ''' Opens COM and the port number that btnConnect read from cmbComm.Text.
    ''' </summary>
    Private Sub Connect(ByVal serportint As Integer)
        ' Port settings are applied before the connected check, so they are updated even on a call
        ' that only disconnects.
        comm.PortName = "COM" & serportint
        comm.BaudRate = "1200"
        comm.DataBits = "8"
        comm.StopBits = "1"
        comm.Parity = "None"
        comm.CurrentTransmissionType = CommManager.TransmissionType.Text

        ' If already connected, this only clears the flag and returns without touching the port.
        ' Successive calls therefore alternate between a connect attempt and marking the link as
        ' disconnected.
        If connected Then connected = False : Exit Sub

        ' A failed open shows a message, but execution carries on to the handshake. That step
        ' usually fails too and shows its own message.
        Try
            comm.OpenPort()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show("Cannot Connect to COMM" & serportint.ToString & ". Is another program connected?", msgboxstr, System.Windows.Forms.MessageBoxButtons.OK)
        End Try

        ' The handshake sends "TOK" and waits 200 ms. Any non-empty reply counts as success. In
        ' VB, comparing a String to Nothing treats Nothing as an empty string, so both an empty
        ' reply and no reply mean failure.
        TXSTRING = "TOK"
        Try
            comm.WriteData(TXSTRING)
            System.Threading.Thread.Sleep(200)
            If comm.ReadData() <> Nothing Then
                connected = True
                lblCOM1.BackColor = Color.Green
            Else
                connected = False
                lblCOM1.BackColor = Color.Red
                MsgBox("Cannot connect to PelmeNo", MsgBoxStyle.OkOnly, msgboxstr)
            End If
            ' DoEvents lets the form repaint the indicator colour right away, before any further
            ' blocking work.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            lblCOM1.BackColor = Color.Red
            System.Windows.Forms.Application.DoEvents()
            connected = False
            System.Windows.Forms.MessageBox.Show("Cannot Connect to device on COMM" & serportint.ToString, msgboxstr, System.Windows.Forms.MessageBoxButtons.OK)
        End Try
    End Sub

#End Region

End Class
