''' <summary>
''' Drives Form1 against the sensor stand-in that tests/run.sh starts on COM5.
''' </summary>
Module SensorLine

    ''' <summary>
    ''' Sets what the sensor stand-in reads: sky and ambient in °C and the rain reading.
    ''' </summary>
    Public Sub Readings(ByVal sky As Double, ByVal ambient As Double, ByVal rain As Integer)
        File.WriteAllText(Environment.GetEnvironmentVariable("SENSOR_READINGS"), String.Format(Globalization.CultureInfo.InvariantCulture, "sky={0}{3}ambient={1}{3}rain={2}{3}", sky, ambient, rain, vbLf))
    End Sub

    ''' <summary>
    ''' What the sensor stand-in has logged, one command a line.
    ''' </summary>
    Public Function SensorLog() As String
        Return File.ReadAllText("sensor.log", Text.Encoding.GetEncoding(1252))
    End Function

    ''' <summary>
    ''' Types the port name and presses Connect on the Summary tab. Tells whether polling started;
    ''' the tests then poll with Tick.
    ''' </summary>
    Public Function Connect(ByVal f As Form1, Optional ByVal port As String = "COM5") As Boolean
        f.TabControlEX1.SelectedTab = f.TabPageEX1
        f.cmbComm.Text = port
        Answering(Sub() f.btnConnect.PerformClick())
        Connect = f.Timer1.Enabled
        f.Timer1.Enabled = False
    End Function

    ''' <summary>
    ''' A fresh window connected to the sensor stand-in, which reads the given values.
    ''' </summary>
    Public Function Polling(ByVal sky As Double, ByVal ambient As Double, ByVal rain As Integer) As Form1
        Readings(sky, ambient, rain)
        Polling = Window.Fresh()
        Connect(Polling)
    End Function

    ''' <summary>
    ''' Runs the given number of polling ticks.
    ''' </summary>
    Public Sub Tick(ByVal f As Form1, Optional ByVal count As Integer = 1)
        For i As Integer = 1 To count
            Answering(Sub() Reflect(f, "Timer1_Tick", f.Timer1, EventArgs.Empty))
        Next
    End Sub
End Module
