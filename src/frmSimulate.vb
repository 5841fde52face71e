''' <summary>
''' Three check boxes switch Form1's simulated sky, ambient and rain readings on or off, storing
''' each text box's whole number divided by a divisor, and closing the form clears every flag.
''' </summary>
Public Class frmSimulate

    ''' <summary>
    ''' Disposing also unchecks Form1's simulate box, so no simulation outlives this form.
    ''' </summary>
    Private Sub frmSimulate_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Form1.chkSim.Checked = False
        Form1.simsky = False
        Form1.simrain = False
        Form1.simamb = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Unchecking, or non-numeric text, turns the flag off; e.g. "60" with timerinterval 2
        ' gives simskymax 30.
        If CheckBox1.Checked = True And IsNumeric(txtSky.Text) = True Then
            Form1.simsky = True
            Form1.simskymax = Int(txtSky.Text) / Form1.timerinterval
        Else
            Form1.simsky = False
        End If
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True And IsNumeric(txtTemp.Text) = True Then
            Form1.simamb = True
            Form1.simambmax = Int(txtTemp.Text) / Form1.timerinterval
        Else
            Form1.simamb = False
        End If
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True And IsNumeric(txtRain.Text) = True Then
            Form1.simrain = True
            ' Rain uses a fixed divisor of 30, so "90" gives 3.
            Form1.simrainmax = Int(txtRain.Text) / 30
        Else
            Form1.simrain = False
        End If
    End Sub
End Class
