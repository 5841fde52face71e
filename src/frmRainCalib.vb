''' <summary>
''' Runs a two-click rain sensor calibration. The first click stops Form1's Timer1 and Timer2 and
''' averages ten readings from Form1.GetRain. It keeps the result in dry, writes it as Dry to the
''' ASCOM profile under the hard-coded driver name, and relabels the button Finish. The second click
''' turns Timer1 back on and closes the dialog.
''' </summary>
Public Class frmRainCalib
    Dim stepno As Integer = 1 'Current step in calibration procedure
    Dim wet As Double
    Dim dry As Double

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Form1.Timer1.Enabled = False
        Form1.Timer2.Enabled = False
        Dim Status As Integer, readingArray(10) As Double
        Dim average As Double
        Dim n As Integer
        Dim pProfile As ASCOM.Helper.Profile
        pProfile = New ASCOM.Helper.Profile()
        Dim drivername As String = "ASCOM.PelmeNoDeluxe.SafetyMonitor"
        pProfile.DeviceTypeV = "SafetyMonitor"
        If stepno = 1 Then

            btnNext.Enabled = False
            lblInstruction.Text = "Pelmeno is now measuring the dry sensor"
            lblProgress.Text = "Please wait....Measuring"
            Application.DoEvents()
            average = 0

            For n = 0 To 9

                readingArray(n) = Form1.GetRain

                average = average + readingArray(n)

            Next

            ' Dividing by 10 matches the ten readings taken for indices 0 to 9; e.g. readings
            ' summing to 5230 give 523.0.
            average = average / 10

            dry = average
            pProfile.WriteValue(drivername, "Dry", average.ToString)
            lblInstruction.Text = "Measured, DRY value is " + Format(average, "###.0")
            lblProgress.Text = "Sensor calibrated to dry point."
            btnNext.Text = "Finish"
            btnNext.Enabled = True
            Application.DoEvents()
            stepno = 2
        Else
            If stepno = 2 Then
                Form1.Timer1.Enabled = True

                Me.Close()

            End If

        End If

    End Sub

End Class
