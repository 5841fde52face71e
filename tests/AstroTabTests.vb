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
    End Sub

    Private Function Local(ByVal hoursUT As Double) As String
        Dim t As TimeSpan = TimeSpan.FromHours(hoursUT + 1)
        Return t.Hours.ToString("00") & ":" & t.Minutes.ToString("00")
    End Function
End Class
