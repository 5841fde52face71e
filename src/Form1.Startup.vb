' Sets up the main window of an ASCOM SafetyMonitor driver, keeps its layout in step with the
' window size, and limits the history shown on four ZedGraph charts. On load it writes a full set
' of default profile values, but only when the driver ID is not yet registered. It then loads
' settings, builds the sun and moon tables and the planner, styles the moisture, sky temperature,
' ambient temperature and clarity charts, and binds one curve to each of four point lists.
' ScrollList trims those same four lists from the front to the span chosen on trkRange, and
' Setsize refits the tab control and charts on every resize.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "declarations"

    'comm port

#End Region

#Region "Form Load"
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first tab is selected and the form's controls are disabled before any settings are
        ' read, so the user cannot act on half-loaded values.
        TabControlEX1.SelectedTab = TabPageEX1
        ' One decimal place lets the time zone hold half-hour offsets such as 5.5 as well as whole
        ' hours.
        numTimeZone.DecimalPlaces = 1
        Me.DisableFormControls()
        ' check ASCOM registration
        Dim P As New ASCOM.Helper.Profile
        ' The device type must be set before IsRegistered or Register is called, because the
        ' Profile uses it to choose which driver class the ID is looked up under.
        P.DeviceTypeV = "SafetyMonitor"

        ' The whole defaults block runs only on first start, when the driver ID is not yet
        ' registered. A value added here later will not reach machines that are already
        ' registered, so any reader of the profile must cope with that value being absent.
        If Not P.IsRegistered(s_csDriverID) Then
            P.Register(s_csDriverID, s_csDriverDescription)
            ' Each setting is created as a subkey and also written as a value of the same name
            ' under the driver's root, and every value is stored as a string. Readers convert them
            ' back, so "True"/"False" and numeric text must stay parseable.
            P.CreateSubKey(s_csDriverID, "C1D")
            ' The day thresholds C1D to C6D start ascending (1, 3, 8, 12, 20, 22), and the night
            ' set C1N to C6N starts with the same six numbers.
            P.WriteValue(s_csDriverID, "C1D", "1")
            P.CreateSubKey(s_csDriverID, "C2D")
            P.WriteValue(s_csDriverID, "C2D", "3")
            P.CreateSubKey(s_csDriverID, "C3D")
            P.WriteValue(s_csDriverID, "C3D", "8")
            P.CreateSubKey(s_csDriverID, "C4D")
            P.WriteValue(s_csDriverID, "C4D", "12")
            P.CreateSubKey(s_csDriverID, "C5D")
            P.WriteValue(s_csDriverID, "C5D", "20")
            P.CreateSubKey(s_csDriverID, "C6D")
            P.WriteValue(s_csDriverID, "C6D", "22")
            'night
            P.CreateSubKey(s_csDriverID, "C1N")
            P.WriteValue(s_csDriverID, "C1N", "1")
            P.CreateSubKey(s_csDriverID, "C2N")
            P.WriteValue(s_csDriverID, "C2N", "3")
            P.CreateSubKey(s_csDriverID, "C3N")
            P.WriteValue(s_csDriverID, "C3N", "8")
            P.CreateSubKey(s_csDriverID, "C4N")
            P.WriteValue(s_csDriverID, "C4N", "12")
            P.CreateSubKey(s_csDriverID, "C5N")
            P.WriteValue(s_csDriverID, "C5N", "20")
            P.CreateSubKey(s_csDriverID, "C6N")
            P.WriteValue(s_csDriverID, "C6N", "22")

            P.CreateSubKey(s_csDriverID, "DayNight")
            ' Day/night mode starts switched on, so both threshold sets above are in use from the
            ' first run.
            P.WriteValue(s_csDriverID, "DayNight", "True")

            'eMail Alert
            P.CreateSubKey(s_csDriverID, "Alert_Email")
            ' Every alert channel except rain starts off. Phone, e-mail and SMTP fields start as
            ' empty strings rather than being left unwritten.
            P.WriteValue(s_csDriverID, "Alert_Email", "False")
            'sMS/Txt Alert
            P.CreateSubKey(s_csDriverID, "Alert_SMS")
            P.WriteValue(s_csDriverID, "Alert_SMS", "False")
            P.CreateSubKey(s_csDriverID, "Alert_Phone")
            P.WriteValue(s_csDriverID, "Alert_Phone", "")
            P.CreateSubKey(s_csDriverID, "AlertTime")
            ' AlertTime is stored as the text "5" and, like the other numeric defaults, is parsed
            ' by whatever reads it back.
            P.WriteValue(s_csDriverID, "AlertTime", "5")

            P.CreateSubKey(s_csDriverID, "AlertCloud")
            P.WriteValue(s_csDriverID, "AlertCloud", "False")
            P.CreateSubKey(s_csDriverID, "AlertClear")
            P.WriteValue(s_csDriverID, "AlertClear", "False")

            P.CreateSubKey(s_csDriverID, "AlertCloudIndex")
            P.WriteValue(s_csDriverID, "AlertCloudIndex", "1")
            P.CreateSubKey(s_csDriverID, "AlertClearIndex")
            P.WriteValue(s_csDriverID, "AlertClearIndex", "1")

            P.CreateSubKey(s_csDriverID, "AlertTemp")
            P.WriteValue(s_csDriverID, "AlertTemp", "False")
            P.CreateSubKey(s_csDriverID, "AlertTempIndex")
            P.WriteValue(s_csDriverID, "AlertTempIndex", "1")
            P.CreateSubKey(s_csDriverID, "AlertTempVal")
            P.WriteValue(s_csDriverID, "AlertTempVal", "0")

            P.CreateSubKey(s_csDriverID, "Alert_Rain")
            P.WriteValue(s_csDriverID, "Alert_Rain", "True")


            ' suppression
            P.CreateSubKey(s_csDriverID, "Supress")
            P.WriteValue(s_csDriverID, "Supress", "False")
            P.CreateSubKey(s_csDriverID, "Supress_Time")
            P.WriteValue(s_csDriverID, "Supress_Time", "False")
            P.CreateSubKey(s_csDriverID, "Supress_Time_1B")
            ' Now.ToString formats the current time with the current culture's date pattern, so
            ' these four suppression times are only round-tripped reliably on a machine with the
            ' same regional settings.
            P.WriteValue(s_csDriverID, "Supress_Time_1B", Now.ToString)
            P.CreateSubKey(s_csDriverID, "Supress_Time_1E")
            P.WriteValue(s_csDriverID, "Supress_Time_1E", Now.ToString)
            P.CreateSubKey(s_csDriverID, "Supress_Time_And")
            P.WriteValue(s_csDriverID, "Supress_Time_And", "False")
            P.CreateSubKey(s_csDriverID, "Supress_Time_2B")
            P.WriteValue(s_csDriverID, "Supress_Time_2B", Now.ToString)
            P.CreateSubKey(s_csDriverID, "Supress_Time_2E")
            P.WriteValue(s_csDriverID, "Supress_Time_2E", Now.ToString)

            P.CreateSubKey(s_csDriverID, "Supress_Sun")
            P.WriteValue(s_csDriverID, "Supress_Sun", "False")
            P.CreateSubKey(s_csDriverID, "Supress_Sun_Alt")
            P.WriteValue(s_csDriverID, "Supress_Sun_Alt", "0")
            P.CreateSubKey(s_csDriverID, "Supress_Moon")
            P.WriteValue(s_csDriverID, "Supress_Moon", "False")

            P.CreateSubKey(s_csDriverID, "Alert_Relay")
            P.WriteValue(s_csDriverID, "Alert_Relay", "False")
            ' email settings
            P.CreateSubKey(s_csDriverID, "E-Mail")
            P.WriteValue(s_csDriverID, "E-Mail", "")
            P.CreateSubKey(s_csDriverID, "SMTP")
            P.WriteValue(s_csDriverID, "SMTP", "")
            P.CreateSubKey(s_csDriverID, "SMTP_Port")
            P.WriteValue(s_csDriverID, "SMTP_Port", "")
            P.CreateSubKey(s_csDriverID, "SMTP_Auth")
            P.WriteValue(s_csDriverID, "SMTP_Auth", "False")
            P.CreateSubKey(s_csDriverID, "SMTP_Auth_User")
            P.WriteValue(s_csDriverID, "SMTP_Auth_User", "")
            P.CreateSubKey(s_csDriverID, "SMTP_Auth_Pass")
            P.WriteValue(s_csDriverID, "SMTP_Auth_Pass", "")
            P.CreateSubKey(s_csDriverID, "SMTP_SSL")
            P.WriteValue(s_csDriverID, "SMTP_SSL", "False")

            P.CreateSubKey(s_csDriverID, "CorF")
            ' CorF holds 0 or 1, as the trailing note says, not a unit letter.
            P.WriteValue(s_csDriverID, "CorF", "0")  '0=Celcuis / 1=Fahrenheit

            P.CreateSubKey(s_csDriverID, "Desc1")
            ' Desc1 to Desc6 are six free-text labels, ordered from "Thick Cloud" down to "Clear",
            ' and are stored alongside the six numbered thresholds.
            P.WriteValue(s_csDriverID, "Desc1", "Thick Cloud")
            P.CreateSubKey(s_csDriverID, "Desc2")
            P.WriteValue(s_csDriverID, "Desc2", "Overcast")
            P.CreateSubKey(s_csDriverID, "Desc3")
            P.WriteValue(s_csDriverID, "Desc3", "Mostly Cloudy")
            P.CreateSubKey(s_csDriverID, "Desc4")
            P.WriteValue(s_csDriverID, "Desc4", "Some Clouds")
            P.CreateSubKey(s_csDriverID, "Desc5")
            P.WriteValue(s_csDriverID, "Desc5", "Haze")
            P.CreateSubKey(s_csDriverID, "Desc6")
            P.WriteValue(s_csDriverID, "Desc6", "Clear")

            P.CreateSubKey(s_csDriverID, "Latitude")
            P.WriteValue(s_csDriverID, "Latitude", "0")
            P.CreateSubKey(s_csDriverID, "Longitude")
            P.WriteValue(s_csDriverID, "Longitude", "0")

            P.CreateSubKey(s_csDriverID, "DST")
            P.WriteValue(s_csDriverID, "DST", "False")
            P.CreateSubKey(s_csDriverID, "Time_Zone")
            P.WriteValue(s_csDriverID, "Time_Zone", "0")

            P.CreateSubKey(s_csDriverID, "IsSafe")
            ' IsSafe starts as "False", so a freshly registered driver reports unsafe until
            ' something writes otherwise.
            P.WriteValue(s_csDriverID, "IsSafe", "False")

            P.CreateSubKey(s_csDriverID, "RainDelta")
            P.WriteValue(s_csDriverID, "RainDelta", "0")

            P.CreateSubKey(s_csDriverID, "CommPort")
            P.WriteValue(s_csDriverID, "CommPort", "")
            P.CreateSubKey(s_csDriverID, "TrackRange")
            P.WriteValue(s_csDriverID, "TrackRange", "2")

            P.CreateSubKey(s_csDriverID, "Heater")
            P.WriteValue(s_csDriverID, "Heater", "2")

            P.CreateSubKey(s_csDriverID, "Dry")
            P.WriteValue(s_csDriverID, "Dry", "19")

            P.CreateSubKey(s_csDriverID, "Wet")
            P.WriteValue(s_csDriverID, "Wet", "45")

            P.CreateSubKey(s_csDriverID, "DryLevel")
            ' The rain level defaults DryLevel, LightLevel, ModerateLevel and HeavyLevel ascend as
            ' 3, 7, 13, 24, keeping each level above the one before it.
            P.WriteValue(s_csDriverID, "DryLevel", "3")
            P.CreateSubKey(s_csDriverID, "LightLevel")
            P.WriteValue(s_csDriverID, "LightLevel", "7")
            P.CreateSubKey(s_csDriverID, "ModerateLevel")
            P.WriteValue(s_csDriverID, "ModerateLevel", "13")
            P.CreateSubKey(s_csDriverID, "HeavyLevel")
            P.WriteValue(s_csDriverID, "HeavyLevel", "24")

            P.CreateSubKey(s_csDriverID, "LogData")
            P.WriteValue(s_csDriverID, "LogData", "False")
            P.CreateSubKey(s_csDriverID, "LogFolder")
            P.WriteValue(s_csDriverID, "LogFolder", "")

            P.CreateSubKey(s_csDriverID, "AcceptTerms")
            ' AcceptTerms starts "False" on every new registration.
            P.WriteValue(s_csDriverID, "AcceptTerms", "False")

            P.CreateSubKey(s_csDriverID, "SM_Clear")
            P.WriteValue(s_csDriverID, "SM_Clear", "5")
            P.CreateSubKey(s_csDriverID, "SM_Rain")
            P.WriteValue(s_csDriverID, "SM_Rain", "0")
            P.CreateSubKey(s_csDriverID, "SM_Relay")
            P.WriteValue(s_csDriverID, "SM_Relay", "False")

            P.CreateSubKey(s_csDriverID, "ServerString")
            P.WriteValue(s_csDriverID, "ServerString", "+00.01 01 01")

            P.CreateSubKey(s_csDriverID, "RainHits")
            P.WriteValue(s_csDriverID, "RainHits", "2")
        End If

        ' LoadSettings runs after the registration check, so on a first run the defaults written
        ' above already exist when settings are loaded.
        LoadSettings()

        'set up status labels 
        lblStatus.AutoSize = False
        ' AutoSize is turned off before the fixed sizes are set; with it left on, the labels would
        ' resize to their text and ignore these sizes.
        lblStatus2.AutoSize = False
        lblStatus.Size = New Size(250, 60)
        lblStatus2.Size = New Size(235, 60)
        ' The moon rise, sun rise and altitude tables are built before DrawPlanner is called.
        MoonRiseTable()
        SunRiseTable()
        SunMoonAlts()

        ' Timer2 stays off after load and is only started elsewhere.
        Timer2.Enabled = False
        DrawPlanner(True)
        ' DoEvents lets the window process pending paint messages after the planner is drawn and
        ' before the chart setup below continues.
        Application.DoEvents()

        'set up the graphs
        Dim myPane As ZedGraph.GraphPane = Me.raingraph.GraphPane
        ' All four panes receive the same styling: white borders, 20-point axis text in
        ' WhiteSmoke, red axis titles, a grey-to-black chart gradient and no legend. Only the
        ' title size and the Y title differ, so a style change must be repeated in each block.
        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.YAxis.Title.FontSpec.Size = 20.0F
        myPane.YAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Title.FontSpec.Size = 20.0F
        myPane.XAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Color = Color.WhiteSmoke
        myPane.YAxis.Color = Color.WhiteSmoke

        myPane.YAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.XAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.Title.FontSpec.Size = 20.0F

        myPane.Chart.Border = New ZedGraph.Border(System.Drawing.Color.White, 2)
        ' The gradient rectangle takes the chart area size at load time; the brush is not rebuilt
        ' on resize, so a resized chart keeps a gradient sized to this moment's area.
        Dim myRect As New System.Drawing.Rectangle(0, 0, CInt(myPane.Chart.Rect.Width), CInt(myPane.Chart.Rect.Height))
        myPane.Chart.Fill = New ZedGraph.Fill(New System.Drawing.Drawing2D.LinearGradientBrush(myRect, Color.Gray, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal))
        myPane.YAxis.Title.Text = "Moisture"
        myPane.XAxis.Title.Text = "Time"

        ' A grace of 0.02 pads each end of the X scale by 2% of its range so the curves do not
        ' touch the chart's side borders.
        myPane.XAxis.Scale.MinGrace = 0.02
        myPane.XAxis.Scale.MaxGrace = 0.02
        myPane.YAxis.Title.FontSpec.FontColor = Color.Red
        myPane.XAxis.Title.FontSpec.FontColor = Color.Red

        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.Fill = New ZedGraph.Fill(Color.Black)
        'hide legend
        myPane.Legend.IsVisible = False
        ' Clearing the local variable only drops this reference; the pane stays owned by
        ' raingraph, and the variable is then reused for the next chart.
        myPane = Nothing

        myPane = Me.skygraph.GraphPane
        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.YAxis.Title.FontSpec.Size = 20.0F
        myPane.YAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Title.FontSpec.Size = 20.0F
        myPane.XAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Color = Color.WhiteSmoke
        myPane.YAxis.Color = Color.WhiteSmoke

        myPane.YAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.XAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.Title.FontSpec.Size = 12.0F

        myPane.Chart.Border = New ZedGraph.Border(System.Drawing.Color.White, 2)
        myRect = New System.Drawing.Rectangle(0, 0, CInt(myPane.Chart.Rect.Width), CInt(myPane.Chart.Rect.Height))
        myPane.Chart.Fill = New ZedGraph.Fill(New System.Drawing.Drawing2D.LinearGradientBrush(myRect, Color.Gray, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal))
        myPane.YAxis.Title.Text = "Sky Temperature"
        myPane.XAxis.Title.Text = "Time"

        myPane.XAxis.Scale.MinGrace = 0.02
        myPane.XAxis.Scale.MaxGrace = 0.02
        myPane.YAxis.Title.FontSpec.FontColor = Color.Red
        myPane.XAxis.Title.FontSpec.FontColor = Color.Red

        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.Fill = New ZedGraph.Fill(Color.Black)
        'hide legend
        myPane.Legend.IsVisible = False
        myPane = Nothing

        myPane = Me.AmbGraph.GraphPane
        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.YAxis.Title.FontSpec.Size = 20.0F
        myPane.YAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Title.FontSpec.Size = 20.0F
        myPane.XAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Color = Color.WhiteSmoke
        myPane.YAxis.Color = Color.WhiteSmoke

        myPane.YAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.XAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.Title.FontSpec.Size = 12.0F

        myPane.Chart.Border = New ZedGraph.Border(System.Drawing.Color.White, 2)
        myRect = New System.Drawing.Rectangle(0, 0, CInt(myPane.Chart.Rect.Width), CInt(myPane.Chart.Rect.Height))
        myPane.Chart.Fill = New ZedGraph.Fill(New System.Drawing.Drawing2D.LinearGradientBrush(myRect, Color.Gray, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal))
        myPane.YAxis.Title.Text = "Amb. Temperature"
        myPane.XAxis.Title.Text = "Time"

        myPane.XAxis.Scale.MinGrace = 0.02
        myPane.XAxis.Scale.MaxGrace = 0.02
        myPane.YAxis.Title.FontSpec.FontColor = Color.Red
        myPane.XAxis.Title.FontSpec.FontColor = Color.Red
        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.Fill = New ZedGraph.Fill(Color.Black)
        'hide legend
        myPane.Legend.IsVisible = False
        myPane = Nothing

        myPane = Me.clrgraph.GraphPane
        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.YAxis.Title.FontSpec.Size = 20.0F
        myPane.YAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Title.FontSpec.Size = 20.0F
        myPane.XAxis.Scale.FontSpec.Size = 20.0F
        myPane.XAxis.Color = Color.WhiteSmoke
        myPane.YAxis.Color = Color.WhiteSmoke

        myPane.YAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.XAxis.Scale.FontSpec.FontColor = Color.WhiteSmoke
        myPane.Title.FontSpec.Size = 12.0F

        myPane.Chart.Border = New ZedGraph.Border(System.Drawing.Color.White, 2)
        myRect = New System.Drawing.Rectangle(0, 0, CInt(myPane.Chart.Rect.Width), CInt(myPane.Chart.Rect.Height))
        myPane.Chart.Fill = New ZedGraph.Fill(New System.Drawing.Drawing2D.LinearGradientBrush(myRect, Color.Gray, Color.Black, System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal))
        myPane.YAxis.Title.Text = "Sky Clarity"
        myPane.XAxis.Title.Text = "Time"

        myPane.XAxis.Scale.MinGrace = 0.02
        myPane.XAxis.Scale.MaxGrace = 0.02
        myPane.YAxis.Title.FontSpec.FontColor = Color.Red
        myPane.XAxis.Title.FontSpec.FontColor = Color.Red

        myPane.Border = New ZedGraph.Border(Color.White, 3.0F)
        myPane.Fill = New ZedGraph.Fill(Color.Black)
        'hide legend
        myPane.Legend.IsVisible = False

        ' The clarity limit line is drawn at whatever L5 holds now, so L5 must be set before this
        ' point. Its ends are the chart's left and right edges, whatever time the X scale shows.
        Dim myline As New ZedGraph.LineObj(Color.Green, 0, L5, 1, L5)
        myline.Location.CoordinateFrame = ZedGraph.CoordType.XChartFractionYScale
        ' The line is added to the clarity pane's object list, so it is drawn with that chart and
        ' with no other.
        myPane.GraphObjList.Add(myline)
        myPane = Nothing

        ' SetGraphMax is called after all four panes are styled and after the clarity line has
        ' been added.
        SetGraphMax()

        ' Date axes read each X value as a ZedGraph date number, so points added to the lists must
        ' use that form for the "HH:mm" labels to show clock times.
        skygraph.GraphPane.XAxis.Type = ZedGraph.AxisType.Date
        skygraph.GraphPane.XAxis.Scale.Format = "HH:mm"
        AmbGraph.GraphPane.XAxis.Type = ZedGraph.AxisType.Date
        AmbGraph.GraphPane.XAxis.Scale.Format = "HH:mm"
        clrgraph.GraphPane.XAxis.Type = ZedGraph.AxisType.Date
        clrgraph.GraphPane.XAxis.Scale.Format = "HH:mm"
        raingraph.GraphPane.XAxis.Type = ZedGraph.AxisType.Date
        raingraph.GraphPane.XAxis.Scale.Format = "HH:mm"

        ' Each curve is built over one of the four point lists: raincurve over pointp_rain,
        ' mycurve over pointp, ambcurve over pointp_amp and clrcurve over pointp_clr. Adding to or
        ' trimming those lists, as ScrollList does, changes what the charts draw on their next
        ' redraw.
        raincurve = Me.raingraph.GraphPane.AddCurve("Moisture", pointp_rain, Color.Blue, ZedGraph.SymbolType.None)
        mycurve = Me.skygraph.GraphPane.AddCurve("Sky", pointp, Color.Blue, ZedGraph.SymbolType.None)
        ambcurve = Me.AmbGraph.GraphPane.AddCurve("Ambient", pointp_amp, Color.Red, ZedGraph.SymbolType.None)
        clrcurve = Me.clrgraph.GraphPane.AddCurve("Clarity", pointp_clr, Color.Green, ZedGraph.SymbolType.None)

        'set the line width
        mycurve.Line.Width = 2.0F
        ambcurve.Line.Width = 2.0F
        clrcurve.Line.Width = 2.0F
        raincurve.Line.Width = 2.0F

        ' timerinterval is in seconds and Interval is in milliseconds; for example, 5 gives 5000
        ' ms between Timer1 ticks.
        Timer1.Interval = timerinterval * 1000

        ' The port list is filled into cmbComm last, after the saved settings have been loaded.
        comm.SetPortNameValues(Me.cmbComm)

    End Sub
#End Region

#Region "Resize"
    Private Sub Setsize()
        Dim graphheight As Integer = CInt(((Me.TabControlEX1.Height - 90) / 3) - 40)
        ' Only clrgraph's width follows the window. The other three charts keep fixed positions
        ' and sizes whatever the window size.
        Me.clrgraph.Location = New System.Drawing.Point(189, 12)
        Me.skygraph.Location = New System.Drawing.Point(5, 7)
        Me.AmbGraph.Location = New System.Drawing.Point(5, 240)
        Me.raingraph.Location = New System.Drawing.Point(6, 177)

        ' The tab control is sized first because clrgraph's width below is taken from it. For
        ' example, a client area 1000 wide gives a tab control 980 wide and a clarity chart 770
        ' wide.
        Me.TabControlEX1.Size = New System.Drawing.Size(Me.ClientRectangle.Width - 20, Me.ClientRectangle.Height - 20)
        Me.clrgraph.Size = New System.Drawing.Size(Me.TabControlEX1.Width - 210, 206)

        Me.skygraph.Size = New System.Drawing.Size(782, 227)
        Me.AmbGraph.Size = New System.Drawing.Size(782, 227)
        Me.raingraph.Size = New System.Drawing.Size(782, 310)

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Setsize runs on every Resize event.
        Setsize()

    End Sub
#End Region

#Region "ScrollLists"
    Private Sub ScrollList()
        ' Only pointp's count decides whether trimming happens, although all four lists are
        ' trimmed.
        Dim pointpsize As Integer = Me.pointp.Count
        ' trkRange.Value is scaled by 360 points per unit; a value of 2 gives 720 points and a
        ' value of 1 gives 360.
        Dim range As Integer = CInt(Me.trkRange.Value / 2 * 720)
        Try
            ' Trimming starts only once pointp holds more than range points.
            If pointpsize > range Then
                ' Each list is cut by its own count minus range plus one, leaving range - 1
                ' points; for example, 800 points with range 720 removes 81 points from the oldest
                ' end and leaves 719. If any removal throws, the exception is caught and ignored,
                ' and the lists after it stay untrimmed on this call.
                pointp.RemoveRange(0, pointp.Count - range + 1)
                pointp_clr.RemoveRange(0, pointp_clr.Count - range + 1)
                pointp_amp.RemoveRange(0, pointp_amp.Count - range + 1)
                pointp_rain.RemoveRange(0, pointp_rain.Count - range + 1)
            End If
        Catch ex As Exception
        End Try

    End Sub

#End Region


End Class
