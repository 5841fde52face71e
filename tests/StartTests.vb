''' <summary>
''' Checks the first start over an empty profile: default thresholds and rain verification are
''' written and shown, the day set is selected, tabs are in order and no message box appears.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub FirstRunWritesDefaultsAndFillsSettingsTab()
        Dim f As Form1 = Window.Fresh()
        ' Day thresholds C1D to C6D, each also expected in its box.
        Dim days() As String = {"1", "3", "8", "12", "20", "22"}
        Dim boxes() As TextBox = {f.txtP1, f.txtP2, f.txtP3, f.txtP4, f.txtP5, f.txtP6}
        For i As Integer = 0 To 5
            Assert.Equal(days(i), Stored("C" & (i + 1) & "D"))
            Assert.Equal(days(i), boxes(i).Text)
        Next
        Assert.Equal("2", Stored("RainHits"))
        Assert.True(f.rdoDay.Checked)
        Assert.Equal({"Summary", "Monitor", "Rain", "Astro", "Settings", "Ascom Settings"}, (From p As TabPage In f.TabControlEX1.TabPages Select p.Text).ToArray())
        Assert.Empty(Window.Messages)
    End Sub
End Class
