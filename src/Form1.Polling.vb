' Each tick reads ambient and sky temperature, and rain every second tick. It turns them into a
' smoothed sky-minus-ambient value, a cloud status from 1 to 6 and a rain level from 1 to 4, using
' thresholds from GetASCOMVal. The results go to the ZedGraph point lists and labels, a status
' string and IsSafe flag in the ASCOM profile under s_csDriverID, the relay, an optional log file
' and the alert timers. Form-level fields such as totalcounts, raincounter, skycounter,
' logcounter, laststatus and rainhits carry state from one tick to the next. fillbuffer and
' emptybuffer set the leading bytes of the shared BufferOut array.
Imports System.Threading
Imports System.IO
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Math
Imports ZedGraph
Imports ASCOM.Helper
Imports System.Threading.Thread

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim strOut As String = ""

        Dim strlogOut As String = ""

        Dim logmax As Integer
        Dim strb As String
        Dim s As Boolean


        Dim serverdat As String
        Dim SafeString As String

        Dim ascomProfile As Profile
        Dim ServerString As String

        Dim strStringsvr As String
        Dim total_rain As Single
        Dim lastcounts As Integer
        ascomProfile = New Profile
        Dim strout1 As String = ""

        ' totalcounts counts ticks. rainstartup is set only on tick 40 and lastrainstartup only on
        ' tick 41, and the clear, cloud and temperature alerts below act only after tick 40.
        totalcounts = totalcounts + 1

        If totalcounts = 40 Then
            rainstartup = True
        End If

        If totalcounts = 41 Then
            lastrainstartup = True
        End If

        ascomProfile.DeviceTypeV = "SafetyMonitor"

        ' While timermessage is set, the tick shows a box and returns before any sensor is read or
        ' any state changes.
        If timermessage Then
            MsgBox("tmr message")
            Exit Sub
        End If
        ' L5 here is the value left by the previous tick, because L5 is reread from the profile
        ' further down.
        Dim Line2 As New LineObj(Color.Yellow, clrgraph.GraphPane.XAxis.Scale.Min, L5, clrgraph.GraphPane.XAxis.Scale.MaxGrace, L5)
        Line2.Line.Width = 2.0F

        Dim dateholder As XDate
        Dim tempval1 As Single
        Dim tempval2 As Single
        Dim ampval As Single

        ' One timestamp, truncated to whole seconds, is shared by every point added on this tick.
        dateholder = New XDate(DateAndTime.Year(Now), DateAndTime.Month(Now), DateTime.Now.Day, DateAndTime.Hour(Now), DateAndTime.Minute(Now), DateAndTime.Second(Now))

        ' last_amb keeps the previous ambient reading so the temperature alert can detect a
        ' crossing. Both values stay in Celsius because the Fahrenheit conversion happens later
        ' and only on ampval.
        last_amb = curr_amb
        ampval = readtemp()
        curr_amb = ampval
        tempval2 = GetSkyTemp()

        ' raincounter alternates between 0 and 1, so rain is sampled on every second tick. On the
        ' ticks in between, rainlevel and lastz keep their last values.
        If raincounter = 1 Then
            Dim strout2 As String

            ' CInt raises an exception if the profile value is not numeric, and nothing here
            ' catches it.
            strout1 = GetASCOMVal("Wet")
            Dim wetlevel As Integer = CInt(strout1)
            strout1 = GetASCOMVal("Dry")
            Dim drylevel As Integer = CInt(strout1)
            ' lastz2 and lastz hold the two previous rain readings, which the spike filter below
            ' needs.
            lastz2 = lastz
            lastz = z

            total_rain = GetRain()

            ' z is the reading above the dry baseline, clamped at zero. For example, GetRain 130
            ' with Dry 100 gives 30, and 90 gives -10, which becomes 0.
            z = total_rain - drylevel


            lblRainVal.Text = total_rain.ToString

            If z < 0 Then
                z = 0

            End If

            raincounter = 0
            ' This drops a single-sample spike. If the previous reading rose to the txtDryLevel
            ' threshold or above while the readings before and after are below it, lastz is
            ' replaced by z. With a threshold of 20 and readings 5, 25, 8, lastz becomes 8. The
            ' plot and the classification use lastz, one sample behind z.
            If lastz2 < CInt(txtDryLevel.Text) And lastz >= CInt(txtDryLevel.Text) And z < CInt(txtDryLevel.Text) Then
                lastz = z
            End If
            pointp_rain.Add(dateholder, lastz)


            ' The thresholds are reread on every rain sample, so changes in the profile take
            ' effect without a restart.
            R1 = GetASCOMVal("DryLevel")
            R2 = GetASCOMVal("LightLevel")
            R3 = GetASCOMVal("ModerateLevel")
            R4 = GetASCOMVal("HeavyLevel")

            lastrainlevel = rainlevel
            ' Select Case takes the first matching case, so a value equal to a shared bound goes
            ' to the lower level. With R1=10 and R2=20, lastz 20 gives level 2. Only level 1
            ' clears rainalarmed, which allows another rain alert later.
            Select Case lastz

                Case Is < R1
                    rainlevel = 1
                    lblRain1.BackColor = Color.Green
                    lblRain2.BackColor = Color.Black
                    lblRain3.BackColor = Color.Black
                    lblRain4.BackColor = Color.Black

                    lblRain12.BackColor = Color.Green
                    lblRain22.BackColor = Color.Black
                    lblRain32.BackColor = Color.Black
                    lblRain42.BackColor = Color.Black

                    rainalarmed = False
                Case R1 To R2
                    rainlevel = 2
                    lblRain1.BackColor = Color.Red
                    lblRain2.BackColor = Color.Red
                    lblRain3.BackColor = Color.Black
                    lblRain4.BackColor = Color.Black

                    lblRain12.BackColor = Color.Red
                    lblRain22.BackColor = Color.Red
                    lblRain32.BackColor = Color.Black
                    lblRain42.BackColor = Color.Black
                Case R2 To R3
                    rainlevel = 3
                    lblRain1.BackColor = Color.Red
                    lblRain2.BackColor = Color.Red
                    lblRain3.BackColor = Color.Red
                    lblRain4.BackColor = Color.Black

                    lblRain12.BackColor = Color.Red
                    lblRain22.BackColor = Color.Red
                    lblRain32.BackColor = Color.Red
                    lblRain42.BackColor = Color.Black
                Case R3 To R4
                    rainlevel = 4
                    lblRain1.BackColor = Color.Red
                    lblRain2.BackColor = Color.Red
                    lblRain3.BackColor = Color.Red
                    lblRain4.BackColor = Color.Red

                    lblRain12.BackColor = Color.Red
                    lblRain22.BackColor = Color.Red
                    lblRain32.BackColor = Color.Red
                    lblRain42.BackColor = Color.Red
                ' Values above R4 are treated the same as level 4.
                Case Is > R4
                    rainlevel = 4
                    lblRain1.BackColor = Color.Red
                    lblRain2.BackColor = Color.Red
                    lblRain3.BackColor = Color.Red
                    lblRain4.BackColor = Color.Red

                    lblRain12.BackColor = Color.Red
                    lblRain22.BackColor = Color.Red
                    lblRain32.BackColor = Color.Red
                    lblRain42.BackColor = Color.Red
            End Select

        Else
            raincounter += 1
        End If

        ' rainhits counts down once per tick while rain is seen and is reloaded from RainHits
        ' whenever it is dry. Rain must therefore last RainHits ticks before the unsafe check and
        ' the rain alert below can act.
        If rainlevel > 1 Then
            rainhits -= 1
        Else
            rainhits = GetASCOMVal("RainHits")


        End If

        Dim tempval3 As Single

        ' The +200 offsets cancel, so this is ambient minus sky. For example, 10 and -20 give 30.
        ' It is computed before the Fahrenheit conversion, so the average, the status and the
        ' logged difference are always in Celsius.
        tempval3 = (ampval + 200) - (tempval2 + 200)

        Dim tempstring As String
        Dim tempstring2 As String
        Dim tempstring3 As String
        Dim startchar As Char
        ' Only the displayed, graphed, logged and server-string temperatures are converted.
        If rdoF.Checked Then
            ampval = CtoF(ampval)
            tempval2 = CtoF(tempval2)
            startchar = "F"
        Else
            startchar = "C"
        End If
        ' Once skycounter reaches 9, the first sample fills slot 9 and each later one shifts slots
        ' 1..9 down and lands in slot 9, so the average covers the last ten samples. Indices up to
        ' 9 are used, so skyaverage needs at least ten slots.
        If skycounter = 9 Then

            If firsthit = False Then
                Dim th1 As Integer
                For th1 = 0 To 8
                    skyaverage(th1) = skyaverage(th1 + 1)
                Next
                firsthit = False
            Else
                firsthit = False
            End If
            skyaverage(9) = tempval3
        Else

            ' While the window fills, counters 0 to 8 each store a sample and advance. Once the
            ' counter reaches 9 it stays there.
            skyaverage(skycounter) = tempval3
            skycounter = skycounter + 1
            If skycounter > 9 Then
                skycounter = 9
            End If
        End If
        Dim th2 As Integer
        skyaverageval = 0
        ' Slots filled so far: skycounter while the window fills, then ten.
        Dim skyfilled As Integer = IIf(firsthit, skycounter, 10)

        For th2 = 0 To skyfilled - 1
            skyaverageval = skyaverageval + skyaverage(th2)
        Next

        ' For example, ten samples summing to 250 give an average of 25 when all ten slots count.
        skyaverageval = skyaverageval / skyfilled

        pointp.Add(dateholder, tempval2)
        pointp_amp.Add(dateholder, ampval)

        pointp_clr.Add(dateholder, skyaverageval)

        ScrollList()

        tempstring = Format(tempval2, "00.00") + startchar
        tempstring2 = Format(ampval, "00.00") + startchar
        tempstring3 = Format(skyaverageval, "00.00") + startchar

        lblSkySumm.Text = tempstring
        lblClarity.Text = tempstring3
        lblSummTemp.Text = tempstring2

        ' AxisChange rescales each axis to the points just added, and Refresh repaints the graph
        ' at once instead of waiting for the message loop.
        skygraph.AxisChange()
        skygraph.Invalidate()
        skygraph.Refresh()

        skygraph.AxisChange()
        skygraph.Invalidate()
        skygraph.Refresh()

        AmbGraph.AxisChange()
        AmbGraph.Invalidate()
        AmbGraph.Refresh()
        ' clear sky graph
        clrgraph.AxisChange()
        clrgraph.Invalidate()
        clrgraph.Refresh()


        raingraph.AxisChange()
        raingraph.Invalidate()
        raingraph.Refresh()

        If rdoF.Checked Then

        End If

        ' The six cloud thresholds come from a day set or a night set, chosen by rdoDay.
        If rdoDay.Checked Then
            L1 = CInt(GetASCOMVal("C1D"))
            L2 = CInt(GetASCOMVal("C2D"))
            L3 = CInt(GetASCOMVal("C3D"))
            L4 = CInt(GetASCOMVal("C4D"))
            L5 = CInt(GetASCOMVal("C5D"))
            L6 = CInt(GetASCOMVal("C6D"))

        Else
            L1 = CInt(GetASCOMVal("C1N"))
            L2 = CInt(GetASCOMVal("C2N"))
            L3 = CInt(GetASCOMVal("C3N"))
            L4 = CInt(GetASCOMVal("C4N"))
            L5 = CInt(GetASCOMVal("C5N"))
            L6 = CInt(GetASCOMVal("C6N"))
        End If
        laststatus = status
        ' The tests run one after another, so the last match wins. A value exactly equal to L2
        ' passes the L2 test and the <=L2 test, and ends as status 1. If the thresholds are not in
        ' ascending order, a value can match no test and keep last tick's status and label.
        If skyaverageval >= L6 Then
            lblStat.Text = txtDesc6.Text
            status = 6
        End If
        If skyaverageval < L6 And skyaverageval >= L5 Then
            lblStat.Text = txtDesc5.Text
            status = 5
        End If
        If skyaverageval < L5 And skyaverageval >= L4 Then
            lblStat.Text = txtDesc4.Text
            status = 4
        End If
        If skyaverageval < L4 And skyaverageval >= L3 Then
            lblStat.Text = txtDesc3.Text
            status = 3
        End If
        If skyaverageval < L3 And skyaverageval >= L2 Then
            lblStat.Text = txtDesc2.Text
            status = 2
        End If
        If skyaverageval <= L2 Then
            lblStat.Text = txtDesc1.Text
            status = 1
        End If
        ' end of status
        Dim picpath As String

        ' The chosen path is loaded into Pic1 further down.
        picpath = ChoosePic(ampval, status)



        NotifyIcon1.Text = lblStat.Text & vbCrLf & lblSummTemp.Text

        ' Example: ampval 5.3, status 6, rainlevel 1 and sky -18.2 give "+05.3 06 01 -18.2". A sky
        ' value of exactly zero gets no plus sign, while an ambient value of zero does.
        If ampval >= 0 Then
            strStringsvr = "+" & Format(ampval, "00.0") & " " & Format(status, "00") & " " & Format(rainlevel, "00")
        Else
            strStringsvr = Format(ampval, "00.0") & " " & Format(status, "00") & " " & Format(rainlevel, "00")
        End If
        If tempval2 > 0 Then
            strStringsvr = strStringsvr & " +" & Format(tempval2, "00.0")
        Else
            strStringsvr = strStringsvr & " " & Format(tempval2, "00.0")
        End If

        ' Until AcceptTerms is true in the profile, the fixed placeholder string is written
        ' instead of the readings.
        If CBool(ascomProfile.GetValue(s_csDriverID, "AcceptTerms", "")) Then
            ascomProfile.WriteValue(s_csDriverID, "ServerString", strStringsvr)
        Else
            ascomProfile.WriteValue(s_csDriverID, "ServerString", "+99.9 99 99")
        End If

        ' s starts as safe, and either check below makes it unsafe. With SM_Clear 4, a status of 1
        ' to 4 is unsafe. With SM_Rain 1, both the current and previous rain levels must be 3 or
        ' more and rainhits must have run out.
        s = True

        Dim sensor_rain As Integer
        Dim sensor_clear As Integer
        sensor_rain = GetASCOMVal("SM_Rain")

        sensor_clear = GetASCOMVal("SM_Clear")
        If status < sensor_clear + 1 Then
            s = False
        End If

        If ((rainlevel - 1) > sensor_rain And (lastrainlevel - 1) > sensor_rain) And rainhits <= 0 Then
            s = False
        End If

        ' The relay is switched on while unsafe and, once safe, off again if it was switched on
        ' for that. IsSafe is written to the profile whether or not the monitor is enabled.
        If chkSMEnable.Checked Then
            If s Then
                lblSMState.Text = "Safe"
                If smrelay Then togglerelay(False) : smrelay = relaystate
            Else
                lblSMState.Text = "UnSafe"

                If chkSMRelay.Checked Then
                    relaystate = True
                    smrelay = True
                    togglerelay(True)
                End If
            End If
        Else
            lblSMState.Text = "Not Enabled"
        End If
        ascomProfile.WriteValue(s_csDriverID, "IsSafe", s.ToString)

        ' If the picture cannot be loaded, the previous image stays. A replaced one is disposed.
        Try
            Dim oldpic As Image = Pic1.Image
            Pic1.Image = System.Drawing.Image.FromFile(picpath)
            If oldpic IsNot Nothing Then oldpic.Dispose()

        Catch ex As Exception

        End Try


        ' An empty or nonexistent folder falls back to weatherdata.log in My Documents. Otherwise
        ' the file goes into the given folder, with a backslash added if it is missing.
        If chkFile.Checked Then
            If txtFile.Text = vbNullString Then
                strOut = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\weatherdata.log"
            Else
                If Not System.IO.Directory.Exists(txtFile.Text) Then
                    strOut = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\weatherdata.log"
                Else
                    If Strings.Right(txtFile.Text, 1) <> "\" Then
                        strOut = txtFile.Text & "\weatherdata.log"
                    Else
                        strOut = txtFile.Text & "weatherdata.log"
                    End If

                End If
            End If

            ' The string is converted implicitly to a number. Non-numeric text gives 1, so a line
            ' is written on every tick.
            If IsNumeric(txtLogSkip.Text) Then
                logmax = txtLogSkip.Text
            Else
                logmax = 1
            End If


            ' With logmax 3, a write sets logcounter to 1, the next two ticks raise it to 2 and 3,
            ' and the third tick writes again, so every third tick is logged. Skipped ticks wrap
            ' the counter back to 1 at 10000.
            If logcounter >= logmax Or logmax = 0 Or txtLogSkip.Text = vbNullString Then
                Try
                    Dim writer1 As StreamWriter
                    writer1 = New StreamWriter(strOut, True)
                    ' Fields are the time, sky, ambient, the Celsius difference, the rain level
                    ' and z. The date layout is fixed and does not follow the culture.
                    strlogOut = Format(Now, "dd/MM/yyyy HH:mm:ss") & ", " & Format(tempval2, "00.00") & ", " & Format(ampval, "00.00") & ", " & Format(tempval3, "00.00") _
                        & ", " & Format(rainlevel, "0") & ", " & Format(z, "000") & vbNewLine
                    writer1.Write(strlogOut)
                    writer1.Close()
                    writer1 = Nothing
                    logcounter = 1
                Catch ex As Exception
                    ' The box appears on every tick whose write fails, for as long as the failure
                    ' lasts.
                    MsgBox("Cannot write log file.", , appversion)
                End Try
            Else
                logcounter = logcounter + 1
                If logcounter = 10000 Then
                    logcounter = 1
                End If
            End If

        End If

        ' When the status moves from 4 or less up to 5 or 6, and no alert is pending, tmr_alert is
        ' armed for txt_alert_time minutes. For example, 5 gives 300000 ms. Unchecking the box
        ' cancels only a pending clear alert.
        If chk_alert_clear.Checked And totalcounts > 40 Then
            If (status = 6 Or status = 5) And laststatus <= 4 And Not timerstarted Then
                tmr_alert.Interval = CInt(txt_alert_time.Text) * 60000
                tmr_alert.Enabled = True
                alerttype = 1
                timerstarted = True
            End If


        ElseIf alerttype = 1 Then
            tmr_alert.Enabled = False
            timerstarted = False
        End If
        ' This mirrors the clear alert for a move from 5 or 6 down to 4 or less, and unchecking
        ' cancels only a pending cloud alert.
        If chk_alert_cloud.Checked And totalcounts > 40 Then
            If (status <= 4) And (laststatus = 5 Or laststatus = 6) And Not timerstarted Then

                tmr_alert.Interval = CInt(txt_alert_time.Text) * 60000
                tmr_alert.Enabled = True
                alerttype = 2

                timerstarted = True
            End If


        ElseIf alerttype = 2 Then
            tmr_alert.Enabled = False
            timerstarted = False
        End If

        ' A pending alert is cancelled if the status goes back before tmr_alert fires. The second
        ' test covers every alerttype above 1.
        If timerstarted Then
            Application.DoEvents()
            If alerttype = 1 And status <= 4 Then
                tmr_alert.Enabled = False
                timerstarted = False
            End If

            If alerttype > 1 And status > 4 Then
                tmr_alert.Enabled = False
                timerstarted = False
            End If
        End If

        ' Check temperature levels


        If b_tempalert And totalcounts > 40 Then


            ' The alert fires only on a crossing between two consecutive ticks. Index 1 means
            ' falling below the threshold and index 0 means rising above it. With a threshold of
            ' 0, readings 0.5 then -0.2 fire it. Clearing b_tempalert stops it repeating until
            ' something sets it again.
            If chk_alert_temp.Checked Then
                If cmb_alert_temp.SelectedIndex = 1 Then
                    If curr_amb < CSng(txt_alert_temp.Text) And last_amb >= CSng(txt_alert_temp.Text) Then
                        b_tempalert = False
                        tmr_temp.Enabled = True
                        alerttype = 3
                        temp_alert()

                    End If
                End If
                If cmb_alert_temp.SelectedIndex = 0 Then
                    If curr_amb > CSng(txt_alert_temp.Text) And last_amb <= CSng(txt_alert_temp.Text) Then

                        b_tempalert = False
                        tmr_temp.Enabled = True
                        alerttype = 4
                        temp_alert()


                    End If
                End If
            End If

        End If
        ' rainalarmed is cleared only when rainlevel returns to 1, so this alert fires at most
        ' once per wet spell, and only when the snow box is checked.
        If rainhits <= 0 And totalcounts > 1 And Not rainalarmed Then


            If totalcounts > 1 And Not rainalarmed Then

                If chk_alert_snow.Checked Then
                    alerttype = 5
                    secondlastrainlevel = lastrainlevel
                    lastrainlevel = rainlevel
                    rainalarmed = True
                    RAINALERT()

                End If
            End If

        End If
        setheat()


        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Byte 0 is always 0 and b1 to b5 go to slots 1 to 5, so BufferOut needs at least six slots.
    ''' The function returns True in every case.
    ''' </summary>
    Private Function fillbuffer(ByVal b1 As Byte, Optional ByVal b2 As Byte = 0, Optional ByVal b3 As Byte = 0, Optional ByVal b4 As Byte = 0, Optional ByVal b5 As Byte = 0, Optional ByVal b6 As Byte = 0, Optional ByVal b7 As Byte = 0, Optional ByVal b8 As Byte = 0, Optional ByVal b9 As Byte = 0, Optional ByVal b10 As Byte = 0) As Boolean

        BufferOut(0) = 0
        BufferOut(1) = b1   'get ID of box
        BufferOut(2) = b2
        BufferOut(3) = b3
        BufferOut(4) = b4
        BufferOut(5) = b5
        fillbuffer = True

    End Function
    ''' <summary>
    ''' Slots 0 to 6 are zeroed, so BufferOut needs at least seven slots.
    ''' </summary>
    Private Sub emptybuffer()

        BufferOut(0) = 0
        BufferOut(1) = 0
        BufferOut(2) = 0
        BufferOut(3) = 0
        BufferOut(4) = 0
        BufferOut(5) = 0
        BufferOut(6) = 0

    End Sub

End Class
