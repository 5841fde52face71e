Imports System.Math
Imports System.Media
''' <summary>
''' Quadratic interpolation over three equally spaced values: n = 0 returns Y2, n = 1 returns Y3 and
''' n = -1 returns Y1, so n normally lies between -1 and 1.
''' </summary>
Public Class Interpolate
    'Finite-Difference Formulas

    'n = fractional interval between Y2 and desired value
    Public Shared Function FromThree(ByVal n As Double, ByVal Y1 As Double, ByVal Y2 As Double, ByVal Y3 As Double) As Double

        'first order differentials
        Dim d1a As Double = Y2 - Y1
        ' Example: Y1 = 1, Y2 = 4, Y3 = 9 and n = 0.5 give d1a = 3, d1b = 5 and d2 = 2, so the
        ' result is 4 + 0.25 * (3 + 5 + 1) = 6.25.
        Dim d1b As Double = Y3 - Y2

        'second differential
        Dim d2 As Double = Y1 + Y3 - (2 * Y2)

        'using Y2 as the central value of the interpolation table...
        Return Y2 + (n / 2) * (d1a + d1b + (n * d2))

    End Function

End Class
''' <summary>
''' Gives the equation of time in minutes for a Julian day by comparing the Sun's mean longitude
''' with its apparent right ascension, corrected for nutation.
''' </summary>
Public Class EquationOfTime
    'http://www.srrb.noaa.gov/highlights/sunrise/sunrise.html
    Public Shared Function Minutes(ByVal jd As Double) As Double
        Dim L, jc As Double
        Dim jc2, jc3, jc4, jc5 As Double
        Dim coord As objects.CAA2DCoordinate

        ' Julian millennium
        jc = (jd - 2451545.0) / 365250
        jc2 = jc * jc
        jc3 = jc2 * jc
        jc4 = jc3 * jc
        jc5 = jc4 * jc

        ' Geometric mean longitude of the Sun
        L = coordxform.MapTo0To360Range(280.4664567 + 360007.6982779 * jc + 0.03032028 * jc2 + jc3 / 49931 - jc4 / 15300 - jc5 / 2000000)

        ' Eliptic longitude of the Sun
        Dim El As Double = Sun.ApparentEclipticLongitude(jd)

        'Eliptic coordinates to Equatorial cooridinates
        Dim ElB As Double = Sun.ApparentEclipticLatitude(jd)

        'change to EclipticObliquity.MeanEclipticObliquity for mean obliquity
        Dim Ob As Double = Nutation.TrueObliquityOfEcliptic(jd)
        ' Right ascension comes back in coord.X, which is scaled by 15 below, so it is treated as
        ' hours.
        coord = coordxform.Ecliptic2Equatorial(El, ElB, Ob)

        ' Variable for equation of time
        Ob = coordxform.DegreesToRadians(Ob)

        ' All terms are in degrees: nutation in longitude is passed as the seconds field of
        ' DMSToDegrees, so it is read as arcseconds.
        Dim EtO As Double = L - 0.0057183 - coord.X * 15 + coordxform.DMSToDegrees(0, 0, Nutation.NutationInLongitude(jd), True) * Cos(Ob)

        ' Values above 180 degrees wrap to negative. For example, 358 becomes -2, which is -8
        ' minutes after the scaling below.
        If EtO > 180 Then
            EtO = -(360 - EtO)
        End If

        ' Degree to Time Conversion (4 minutes = 1 degree)
        EtO *= 4

        Return EtO
    End Function
End Class
''' <summary>
''' Atmospheric refraction in degrees, computed either from an observed (apparent) altitude or from
''' a computed (true) altitude.
''' </summary>
Public Class Refraction
    
    ''' <summary>
    ''' The pressure and temperature factor is 1 at a pressure of 1010 and 10 degrees, since 283 /
    ''' (273 + 10) = 1, and dividing by 60 turns arcminutes into degrees. At 90 degrees the
    ''' cotangent is about -0.00135 and nearly cancels 0.0013515, so refraction is close to zero.
    ''' </summary>
    Public Shared Function RefractionFromApparent(ByVal Altitude As Double, ByVal Pressure As Double, ByVal Temperature As Double) As Double
        ' Altitude is floored at a fixed limit so that Altitude + 4.4 stays positive in the
        ' divisor below.
        If Altitude <= -1.6962987799993996 Then Altitude = -1.6962987799993996

        'for apparent altitude 
        Return (1 / Tan(coordxform.DegreesToRadians(Altitude + (7.31 / (Altitude + 4.4)))) + 0.0013515) * (Pressure / 1010 * 283 / (273 + Temperature)) / 60

    End Function
    Public Shared Function RefractionFromTrue(ByVal Altitude As Double, ByVal Pressure As Double, ByVal Temperature As Double) As Double
        ' Same form as the apparent case with other coefficients, and this floor keeps Altitude +
        ' 5.11 positive.
        If Altitude <= -1.9006387000003735 Then Altitude = -1.9006387000003735

        'for true altitude
        Return (1.02 / Tan(coordxform.DegreesToRadians(Altitude + (10.3 / (Altitude + 5.11)))) + 0.0019279) * (Pressure / 1010 * 283 / (273 + Temperature)) / 60

    End Function
End Class
Partial Public Class frmSim
    ''' <summary>
    ''' Flips on every timer tick so the form and label alternate between two colour pairs.
    ''' </summary>
    Dim formcolor As Boolean

    ''' <summary>
    ''' The sound loops until it is stopped when the form closes.
    ''' </summary>
    Dim Sound As New SoundPlayer

    ''' <summary>
    ''' Must be set before the form loads. Values 1 to 5 choose the sound, label text and flash
    ''' colours, and any other value plays nothing and leaves the colours unchanged.
    ''' </summary>
    Public alerttype As Integer

    Private Sub frmAlert_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Sound.Stop()

        ' Resets the rain flag held on Form1 whenever this form closes, however it was closed.
        Form1.rainalarmed = False
    End Sub

    Private Sub frmAlert_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Once enabled, the timer calls tmrAlert_Tick, which flashes the colours for the current
        ' alerttype.
        tmrAlert.Enabled = True


        Select Case alerttype

            Case 1

                ' The file is found by relative path, and Load reads it synchronously before
                ' looping starts.
                Sound.SoundLocation = "alert.wav"
                Sound.Load()
                Sound.PlayLooping()

                lblAlert.Text = "Sky Cleared"


            Case 2

                Sound.SoundLocation = "cloud.wav"
                Sound.Load()
                Sound.PlayLooping()

                lblAlert.Text = "Sky Clouded"

            Case 3 'cold

                Sound.SoundLocation = "alarm_cold.wav"
                Sound.Load()
                Sound.PlayLooping()

                lblAlert.Text = "Temp. Alert"

          
            Case 4 'hot

                ' Alert types 3 and 4 share the same sound and label, so only the flash colours in
                ' tmrAlert_Tick tell them apart.
                Sound.SoundLocation = "alarm_cold.wav"
                Sound.Load()
                Sound.PlayLooping()

                lblAlert.Text = "Temp. Alert"

            Case 5

                Sound.SoundLocation = "alert.wav"
                Sound.Load()
                Sound.PlayLooping()

                lblAlert.Text = "Rain Detected"


        End Select

    End Sub


    Private Sub tmrAlert_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrAlert.Tick
        Select Case alerttype

            Case 1

                ' Each branch applies one of two colour pairs and flips formcolor, so consecutive
                ' ticks alternate, and every alert type repeats this pattern.
                If formcolor = True Then
                    formcolor = False
                    Me.BackColor = Color.Green

                    lblAlert.ForeColor = Color.Black
                  
                Else
                    formcolor = True
                    Me.BackColor = Color.Black

                    lblAlert.ForeColor = Color.Green
                   
                End If

            Case 2

                If formcolor = True Then
                    formcolor = False
                    Me.BackColor = Color.Red

                    lblAlert.ForeColor = Color.Black
                    
                Else
                    formcolor = True
                    Me.BackColor = Color.Black

                    lblAlert.ForeColor = Color.Red

                End If

            Case 3

                If formcolor = True Then
                    formcolor = False
                    Me.BackColor = Color.Blue

                    lblAlert.ForeColor = Color.White

                  
                Else
                    formcolor = True
                    Me.BackColor = Color.White

                    lblAlert.ForeColor = Color.Blue


                End If

            Case 4

                If formcolor = True Then
                    formcolor = False
                    Me.BackColor = Color.Orange

                    lblAlert.ForeColor = Color.Black


                Else
                    formcolor = True
                    Me.BackColor = Color.Black

                    lblAlert.ForeColor = Color.Orange
                   
                End If

            Case 5
                If formcolor = True Then
                    formcolor = False
                    Me.BackColor = Color.Red

                    lblAlert.ForeColor = Color.Black


                Else
                    formcolor = True
                    Me.BackColor = Color.Black

                    lblAlert.ForeColor = Color.Red

                    
                End If

        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closing raises FormClosed, whose handler already stops the sound and resets the rain
        ' flag.
        Me.Close()

        Sound.Stop()
    End Sub

    Sub New()
        InitializeComponent()
    End Sub
End Class
