' Fills two on-screen tables with rise, transit and set times, one for the Moon and one for the
' Sun, each covering yesterday, today and tomorrow. Both methods take the same path: get today's
' Julian day, read the site longitude and latitude through GetASCOMVal, and ask the body's
' calculator for each day's rise, transit and set values. Each value is split into D, M and S
' parts with coordxform.DegreesToDMS, shifted by AddUTOffset, and turned into a DateTime only when
' its hour falls in 0 to 23. Valid times are shown as two-digit hours and minutes; any other time
' is shown as "--:--". Apart from the calls it makes, each method writes only to its own three
' date labels and nine time labels on the form.
Imports ASCOM.Helper
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the Moon table in three near-identical blocks. The blocks differ in the Julian day
    ''' they pass (JDToday - 1, JDToday, JDToday + 1), in the labels they fill, and in whether the
    ''' rounded rise time also clears its seconds. A change to one block usually needs the same
    ''' change in the other two.
    ''' </summary>
    Private Sub MoonRiseTable()

        Dim T As New Profile
        T.DeviceTypeV = "SafetyMonitor"

        Dim tmpDate As DateTime = DateAndTime.Now
        Dim tmpDateYear As Integer = tmpDate.Year
        Dim tmpDateMonth As Integer = tmpDate.Month
        Dim tmpDateDay As Integer = tmpDate.Day

        Dim a As New astro
        ' Julday2 gets only the year, month and day, so the time of day never changes JDToday, and
        ' the rows step from it in whole days.
        Dim JDToday As Double = astro.Julday2(tmpDateYear, tmpDateMonth, tmpDateDay, True)
        Dim dLongitude As Double
        Dim dLatitude As Double

        ' If either value cannot be read or converted, the exception is swallowed and the table is
        ' still drawn. A coordinate that was never assigned keeps the Double default of 0. A
        ' failure on Latitude leaves the Longitude already read in place.
        Try
            dLongitude = CDbl(GetASCOMVal("Longitude"))
            dLatitude = CDbl(GetASCOMVal("Latitude"))
        Catch ex As Exception
        End Try

        Dim m As New Moon

        Dim TimeOffset As Double = GetUTOffset()

        ' Each Do flag starts True and is cleared when its hour falls outside 0 to 23. A cleared
        ' flag skips the day shift for that time and makes its cell show "--:--".
        Dim DoRise1 As Boolean = True
        Dim DoRise2 As Boolean = True
        Dim DoRise3 As Boolean = True

        Dim DoTransit1 As Boolean = True
        Dim DoTransit2 As Boolean = True
        Dim DoTransit3 As Boolean = True

        Dim DoSet1 As Boolean = True
        Dim DoSet2 As Boolean = True
        Dim DoSet3 As Boolean = True

        Dim tmpMoonRise1 As DateTime
        Dim tmpMoonRise2 As DateTime
        Dim tmpMoonRise3 As DateTime
        Dim tmpMoonTransit1 As DateTime
        Dim tmpMoonTransit2 As DateTime
        Dim tmpMoonTransit3 As DateTime
        Dim tmpMoonSet1 As DateTime
        Dim tmpMoonSet2 As DateTime
        Dim tmpMoonSet3 As DateTime

        ' Row 1 is yesterday: its label uses the local date minus one day, and its calculation
        ' uses JDToday - 1, so the two stay paired.
        lblDate1.Text = Format(DateAndTime.Now.AddDays(-1), "yyyy MMMM dd")
        Dim RTST1 As objects.RiseTransitSetDetails = m.GetMoonRiseTransitSet((JDToday - 1), dLongitude, dLatitude)
        ' From here on D is read as the hour of the day, M as the minute and S as the seconds.
        Dim Rise1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dRise)
        Dim Transit1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dTransit)
        Dim Set1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dSet)

        'Add time-zone offset
        Rise1 = AddUTOffset(Rise1)
        ' The offset is applied before the hour test below, so a time that the shifted hour moves
        ' outside 0 to 23 is rejected there.
        Transit1 = AddUTOffset(Transit1)
        Set1 = AddUTOffset(Set1)

        ' Rounds only the rise time to the nearest minute, by carrying seconds over 30 into M and
        ' then a full 60 minutes into D. For example, D=23, M=59, S=45 becomes D=24, M=0, which
        ' then fails the hour test and shows "--:--". S is left as it was, which the display
        ' ignores. Transit and set are not rounded, so the display truncates them to the minute.
        If Rise1.S > 30 Then Rise1.M += 1
        If Rise1.M >= 60 Then
            Rise1.D += 1
            Rise1.M = 0
        End If

        ' Every row builds its times on today's local date, because only Hour and Minute are ever
        ' shown. M and Floor(S) must lie in 0 to 59 here, or the DateTime constructor throws, and
        ' this method has no handler for that.
        If Rise1.D < 24 And Rise1.D >= 0 Then
            tmpMoonRise1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise1.D, Rise1.M, Floor(Rise1.S))
        Else
            DoRise1 = False
        End If
        If Transit1.D < 24 And Transit1.D >= 0 Then
            tmpMoonTransit1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit1.D, Transit1.M, Floor(Transit1.S))
        Else
            DoTransit1 = False
        End If
        If (Set1.D < 24 And Set1.D >= 0) Then
            tmpMoonSet1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set1.D, Set1.M, Floor(Set1.S))
        Else
            DoSet1 = False
        End If

        ' Moving a DateTime by a whole day leaves its Hour and Minute unchanged, so these shifts
        ' do not alter the text written to the labels.
        If DoRise1 = True Then
            tmpMoonRise1 = tmpMoonRise1.AddDays(-1)
        End If
        If DoTransit1 = True Then
            tmpMoonTransit1 = tmpMoonTransit1.AddDays(-1)
        End If
        If DoSet1 = True Then
            tmpMoonSet1 = tmpMoonSet1.AddDays(-1)
        End If

        Dim strRiseHoursMinutes, strTransitHoursMinutes, strSetHoursMinutes As String

        ' Two-digit formatting turns hour 7 and minute 5 into "07:05"; seconds are dropped, not
        ' rounded.
        If DoRise1 = True Then
            strRiseHoursMinutes = Format(tmpMoonRise1.Hour, "00") & ":" & Format(tmpMoonRise1.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit1 = True Then
            strTransitHoursMinutes = Format(tmpMoonTransit1.Hour, "00") & ":" & Format(tmpMoonTransit1.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet1 = True Then
            strSetHoursMinutes = Format(tmpMoonSet1.Hour, "00") & ":" & Format(tmpMoonSet1.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If

        ' The R, T and S suffixes are the rise, transit and set cells of row 1.
        lblD1R.Text = strRiseHoursMinutes
        lblD1T.Text = strTransitHoursMinutes
        lblD1S.Text = strSetHoursMinutes

        ' Row 2 is today, pairing the current local date with JDToday itself.
        lblDate2.Text = Format(DateAndTime.Now, "yyyy MMMM dd")
        Dim RTST2 As objects.RiseTransitSetDetails = m.GetMoonRiseTransitSet(JDToday, dLongitude, dLatitude)
        Dim Rise2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dRise)
        Dim Transit2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dTransit)
        Dim Set2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dSet)

        'Add time-zone offset
        Rise2 = AddUTOffset(Rise2)
        Transit2 = AddUTOffset(Transit2)
        Set2 = AddUTOffset(Set2)

        ' Uses the same minute rounding as row 1, but also resets S to 0, so the DateTime lands on
        ' the whole minute. For example, 05:12:40 becomes 05:13:00, and 05:59:40 carries on to
        ' 06:00:00.
        If Rise2.S > 30 Then
            Rise2.M += 1
            Rise2.S = 0
        End If
        If Rise2.M >= 60 Then
            Rise2.D += 1
            Rise2.M = 0
        End If

        ' Uses the same 0 to 23 hour test as row 1; a rejected rise keeps its values in Rise2, but
        ' they are never shown.
        If Rise2.D < 24 And Rise2.D >= 0 Then
            tmpMoonRise2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise2.D, Rise2.M, Floor(Rise2.S))
        Else
            DoRise2 = False
        End If
        If Transit2.D < 24 And Transit2.D >= 0 Then
            tmpMoonTransit2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit2.D, Transit2.M, Floor(Transit2.S))
        Else
            DoTransit2 = False
        End If
        If (Set2.D < 24 And Set2.D >= 0) Then
            tmpMoonSet2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set2.D, Set2.M, Floor(Set2.S))
        Else
            DoSet2 = False
        End If

        If DoRise2 = True Then
            tmpMoonRise2 = tmpMoonRise2.AddDays(-1)
        End If
        If DoTransit2 = True Then
            tmpMoonTransit2 = tmpMoonTransit2.AddDays(-1)
        End If
        If DoSet2 = True Then
            tmpMoonSet2 = tmpMoonSet2.AddDays(-1)
        End If

        If DoRise2 = True Then
            strRiseHoursMinutes = Format(tmpMoonRise2.Hour, "00") & ":" & Format(tmpMoonRise2.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit2 = True Then
            strTransitHoursMinutes = Format(tmpMoonTransit2.Hour, "00") & ":" & Format(tmpMoonTransit2.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet2 = True Then
            strSetHoursMinutes = Format(tmpMoonSet2.Hour, "00") & ":" & Format(tmpMoonSet2.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If
        ' The string variables are reused from row 1; each one is reassigned in both branches
        ' above, so no text carries over between rows.
        lblD2R.Text = strRiseHoursMinutes
        lblD2T.Text = strTransitHoursMinutes
        lblD2S.Text = strSetHoursMinutes

        ' Row 3 is tomorrow, pairing the local date plus one day with JDToday + 1.
        lblDate3.Text = Format(DateAndTime.Now.AddDays(1), "yyyy MMMM dd")
        Dim RTST3 As objects.RiseTransitSetDetails = m.GetMoonRiseTransitSet((JDToday + 1), dLongitude, dLatitude)
        Dim Rise3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dRise)
        Dim Transit3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dTransit)
        Dim Set3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dSet)

        'Add time-zone offset
        Rise3 = AddUTOffset(Rise3)
        Transit3 = AddUTOffset(Transit3)
        Set3 = AddUTOffset(Set3)

        ' Rounds as row 1 does, carrying minutes into the hour while keeping the original S.
        If Rise3.S > 30 Then Rise3.M += 1
        If Rise3.M >= 60 Then
            Rise3.D += 1
            Rise3.M = 0
        End If

        ' An hour pushed to 24 by the carry above fails here, so a rise just before midnight shows
        ' "--:--".
        If Rise3.D < 24 And Rise3.D >= 0 Then
            tmpMoonRise3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise3.D, Rise3.M, Floor(Rise3.S))
        Else
            DoRise3 = False
        End If
        If Transit3.D < 24 And Transit3.D >= 0 Then
            tmpMoonTransit3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit3.D, Transit3.M, Floor(Transit3.S))
        Else
            DoTransit3 = False
        End If
        If (Set3.D < 24 And Set3.D >= 0) Then
            tmpMoonSet3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set3.D, Set3.M, Floor(Set3.S))
        Else
            DoSet3 = False
        End If

        If DoRise3 = True Then
            tmpMoonRise3 = tmpMoonRise3.AddDays(-1)
        End If
        If DoTransit3 = True Then
            tmpMoonTransit3 = tmpMoonTransit3.AddDays(-1)
        End If
        If DoSet3 = True Then
            tmpMoonSet3 = tmpMoonSet3.AddDays(-1)
        End If

        If DoRise3 = True Then
            strRiseHoursMinutes = Format(tmpMoonRise3.Hour, "00") & ":" & Format(tmpMoonRise3.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit3 = True Then
            strTransitHoursMinutes = Format(tmpMoonTransit3.Hour, "00") & ":" & Format(tmpMoonTransit3.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet3 = True Then
            strSetHoursMinutes = Format(tmpMoonSet3.Hour, "00") & ":" & Format(tmpMoonSet3.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If
        ' These labels are the last ones this method writes; nothing after them depends on the Do
        ' flags.
        lblD3R.Text = strRiseHoursMinutes
        lblD3T.Text = strTransitHoursMinutes
        lblD3S.Text = strSetHoursMinutes

    End Sub

    ''' <summary>
    ''' Builds the Sun table with the same three-row layout, day offsets and label formatting as
    ''' MoonRiseTable. It takes its values from Sun.GetSunRiseTransitSet and calls CheckValidTime on
    ''' every rise, transit and set value before the hour test. It has no inline minute rounding.
    ''' </summary>
    Private Sub SunRiseTable()

        Dim T As New Profile
        T.DeviceTypeV = "SafetyMonitor"

        Dim tmpDate As DateTime = DateAndTime.Now
        Dim tmpDateYear As Integer = tmpDate.Year
        Dim tmpDateMonth As Integer = tmpDate.Month
        Dim tmpDateDay As Integer = tmpDate.Day

        Dim a As New astro
        Dim JDToday As Double = astro.Julday2(tmpDateYear, tmpDateMonth, tmpDateDay, True)
        Dim dLongitude As Double
        Dim dLatitude As Double

        ' As in the Moon table, a read or conversion failure is swallowed, and any coordinate not
        ' yet assigned stays at 0.
        Try
            dLongitude = CDbl(GetASCOMVal("Longitude"))
            dLatitude = CDbl(GetASCOMVal("Latitude"))
        Catch ex As Exception
        End Try

        ' The local variable has the same name as its type; from here on Sun.GetSunRiseTransitSet
        ' goes through this instance.
        Dim Sun As New Sun

        Dim TimeOffset As Double = GetUTOffset()

        Dim DoRise1 As Boolean = True
        Dim DoRise2 As Boolean = True
        Dim DoRise3 As Boolean = True

        Dim DoTransit1 As Boolean = True
        Dim DoTransit2 As Boolean = True
        Dim DoTransit3 As Boolean = True

        Dim DoSet1 As Boolean = True
        Dim DoSet2 As Boolean = True
        Dim DoSet3 As Boolean = True

        Dim tmpSunRise1 As DateTime
        Dim tmpSunRise2 As DateTime
        Dim tmpSunRise3 As DateTime
        Dim tmpSunTransit1 As DateTime
        Dim tmpSunTransit2 As DateTime
        Dim tmpSunTransit3 As DateTime
        Dim tmpSunSet1 As DateTime
        Dim tmpSunSet2 As DateTime
        Dim tmpSunSet3 As DateTime

        ' Row 1 is yesterday, pairing the local date minus one day with JDToday - 1.
        lblSDate1.Text = Format(DateAndTime.Now.AddDays(-1), "yyyy MMMM dd")
        Dim RTST1 As objects.RiseTransitSetDetails = Sun.GetSunRiseTransitSet((JDToday - 1), dLongitude, dLatitude)
        Dim Rise1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dRise)
        Dim Transit1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dTransit)
        Dim Set1 As objects.CAADMS = coordxform.DegreesToDMS(RTST1.dSet)

        'Add time-zone offset
        Rise1 = AddUTOffset(Rise1)
        Transit1 = AddUTOffset(Transit1)
        Set1 = AddUTOffset(Set1)

        ' CheckValidTime is called on each value directly before its hour test, in every row and
        ' for rise, transit and set alike.
        CheckValidTime(Rise1)
        ' Only the hour is range-tested here; M and Floor(S) go straight to the DateTime
        ' constructor.
        If Rise1.D < 24 And Rise1.D >= 0 Then
            tmpSunRise1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise1.D, Rise1.M, Floor(Rise1.S))
        Else
            DoRise1 = False
        End If
        CheckValidTime(Transit1)
        If Transit1.D < 24 And Transit1.D >= 0 Then
            tmpSunTransit1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit1.D, Transit1.M, Floor(Transit1.S))
        Else
            DoTransit1 = False
        End If
        CheckValidTime(Set1)
        If (Set1.D < 24 And Set1.D >= 0) Then
            tmpSunSet1 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set1.D, Set1.M, Floor(Set1.S))
        Else
            DoSet1 = False
        End If

        ' These whole-day shifts keep Hour and Minute as they are, so the labels show the same
        ' text either way.
        If DoRise1 = True Then
            tmpSunRise1 = tmpSunRise1.AddDays(-1)
        End If
        If DoTransit1 = True Then
            tmpSunTransit1 = tmpSunTransit1.AddDays(-1)
        End If
        If DoSet1 = True Then
            tmpSunSet1 = tmpSunSet1.AddDays(-1)
        End If

        Dim strRiseHoursMinutes, strTransitHoursMinutes, strSetHoursMinutes As String

        ' Each cell becomes "HH:mm" from the DateTime, or "--:--" when its flag was cleared.
        If DoRise1 = True Then
            strRiseHoursMinutes = Format(tmpSunRise1.Hour, "00") & ":" & Format(tmpSunRise1.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit1 = True Then
            strTransitHoursMinutes = Format(tmpSunTransit1.Hour, "00") & ":" & Format(tmpSunTransit1.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet1 = True Then
            strSetHoursMinutes = Format(tmpSunSet1.Hour, "00") & ":" & Format(tmpSunSet1.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If

        lblSR1.Text = strRiseHoursMinutes
        lblST1.Text = strTransitHoursMinutes
        lblSS1.Text = strSetHoursMinutes

        ' Row 2 is today, using JDToday itself.
        lblSDate2.Text = Format(DateAndTime.Now, "yyyy MMMM dd")
        Dim RTST2 As objects.RiseTransitSetDetails = Sun.GetSunRiseTransitSet(JDToday, dLongitude, dLatitude)
        Dim Rise2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dRise)
        Dim Transit2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dTransit)
        Dim Set2 As objects.CAADMS = coordxform.DegreesToDMS(RTST2.dSet)

        'Add time-zone offset
        Rise2 = AddUTOffset(Rise2)
        Transit2 = AddUTOffset(Transit2)
        Set2 = AddUTOffset(Set2)

        CheckValidTime(Rise2)
        If Rise2.D < 24 And Rise2.D >= 0 Then
            ' Only today's sunrise has its DateTime construction guarded. A failure shows the D, M
            ' and S values in a message box and marks the cell "--:--". The other eight
            ' constructions in this method have no handler, so an out-of-range minute or second
            ' there ends the method with the exception, and the labels after it keep their
            ' previous text.
            Try
                tmpSunRise2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise2.D, Rise2.M, Floor(Rise2.S))
            Catch ex As Exception
                MsgBox(Rise2.D.ToString & " " & Rise2.M.ToString & " " & Rise2.S.ToString)
                DoRise2 = False
            End Try
        Else
            DoRise2 = False
        End If
        CheckValidTime(Transit2)
        If Transit2.D < 24 And Transit2.D >= 0 Then
            tmpSunTransit2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit2.D, Transit2.M, Floor(Transit2.S))
        Else
            DoTransit2 = False
        End If
        ' Today's set time follows the same hour test as rise and transit, with no exception
        ' handler.
        CheckValidTime(Set2)
        If (Set2.D < 24 And Set2.D >= 0) Then
            tmpSunSet2 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set2.D, Set2.M, Floor(Set2.S))
        Else
            DoSet2 = False
        End If

        If DoRise2 = True Then
            tmpSunRise2 = tmpSunRise2.AddDays(-1)
        End If
        If DoTransit2 = True Then
            tmpSunTransit2 = tmpSunTransit2.AddDays(-1)
        End If
        If DoSet2 = True Then
            tmpSunSet2 = tmpSunSet2.AddDays(-1)
        End If

        ' The strings are overwritten in both branches, so row 1's text never reaches row 2's
        ' labels.
        If DoRise2 = True Then
            strRiseHoursMinutes = Format(tmpSunRise2.Hour, "00") & ":" & Format(tmpSunRise2.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit2 = True Then
            strTransitHoursMinutes = Format(tmpSunTransit2.Hour, "00") & ":" & Format(tmpSunTransit2.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet2 = True Then
            strSetHoursMinutes = Format(tmpSunSet2.Hour, "00") & ":" & Format(tmpSunSet2.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If
        lblSR2.Text = strRiseHoursMinutes
        lblST2.Text = strTransitHoursMinutes
        lblSS2.Text = strSetHoursMinutes

        ' Row 3 is tomorrow, pairing the local date plus one day with JDToday + 1.
        lblSDate3.Text = Format(DateAndTime.Now.AddDays(1), "yyyy MMMM dd")
        Dim RTST3 As objects.RiseTransitSetDetails = Sun.GetSunRiseTransitSet((JDToday + 1), dLongitude, dLatitude)
        Dim Rise3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dRise)
        Dim Transit3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dTransit)
        Dim Set3 As objects.CAADMS = coordxform.DegreesToDMS(RTST3.dSet)

        'Add time-zone offset
        Rise3 = AddUTOffset(Rise3)
        Transit3 = AddUTOffset(Transit3)
        Set3 = AddUTOffset(Set3)

        ' Rise, transit and set each get CheckValidTime and then the hour test, in that order, as
        ' in the rows above.
        CheckValidTime(Rise3)
        If Rise3.D < 24 And Rise3.D >= 0 Then
            tmpSunRise3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Rise3.D, Rise3.M, Floor(Rise3.S))
        Else
            DoRise3 = False
        End If
        CheckValidTime(Transit3)
        If Transit3.D < 24 And Transit3.D >= 0 Then
            tmpSunTransit3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Transit3.D, Transit3.M, Floor(Transit3.S))
        Else
            DoTransit3 = False
        End If
        CheckValidTime(Set3)
        If (Set3.D < 24 And Set3.D >= 0) Then
            tmpSunSet3 = New DateTime(DateAndTime.Now.Year, DateAndTime.Now.Month, DateAndTime.Now.Day, Set3.D, Set3.M, Floor(Set3.S))
        Else
            DoSet3 = False
        End If

        ' Only times that passed the hour test are shifted; the rejected ones are left at the
        ' DateTime default and never displayed.
        If DoRise3 = True Then
            tmpSunRise3 = tmpSunRise3.AddDays(-1)
        End If
        If DoTransit3 = True Then
            tmpSunTransit3 = tmpSunTransit3.AddDays(-1)
        End If
        If DoSet3 = True Then
            tmpSunSet3 = tmpSunSet3.AddDays(-1)
        End If

        If DoRise3 = True Then
            strRiseHoursMinutes = Format(tmpSunRise3.Hour, "00") & ":" & Format(tmpSunRise3.Minute, "00")
        Else
            strRiseHoursMinutes = "--:--"
        End If
        If DoTransit3 = True Then
            strTransitHoursMinutes = Format(tmpSunTransit3.Hour, "00") & ":" & Format(tmpSunTransit3.Minute, "00")
        Else
            strTransitHoursMinutes = "--:--"
        End If
        If DoSet3 = True Then
            strSetHoursMinutes = Format(tmpSunSet3.Hour, "00") & ":" & Format(tmpSunSet3.Minute, "00")
        Else
            strSetHoursMinutes = "--:--"
        End If
        ' Fills the last row of the Sun table; together with rows 1 and 2, this sets all nine Sun
        ' time labels on each call that completes.
        lblSR3.Text = strRiseHoursMinutes
        lblST3.Text = strTransitHoursMinutes
        lblSS3.Text = strSetHoursMinutes

    End Sub

End Class
