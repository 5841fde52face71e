''' <summary>
''' Reports weather and safety readings that another program writes into the ASCOM profile under
''' driverID. Connected gates all of it. Setting it True succeeds only if the stored AcceptTerms
''' flag is true and a process named LaunchID or DebugID is running. The private ISConnected flag
''' then decides whether Safe, Available, AmbientTemperature, Clouds and Precipitation read the
''' profile or return fixed defaults. Each reading creates a new Profile object, selects the
''' SafetyMonitor device type and reads one value. The weather readings cut fixed character
''' positions out of a single ServerString value, so Connected must be set True before any live data
''' comes back.
''' </summary>
Public Class Weather

    ''' <summary>
    ''' This is the key passed to every GetValue call, so the terms flag, the safety flag and
    ''' ServerString all come from this one profile entry.
    ''' </summary>
    Private driverID As String = "ASCOM.PelmeNoDeluxe.SafetyMonitor"
    ''' <summary>
    ''' Used only as the title of the message boxes shown when connecting fails.
    ''' </summary>
    Private FriendlyID As String = "PelmeNoServer v1.0"
    ''' <summary>
    ''' Shown modeless; the dialog only points the user to the PelmeNo program for settings.
    ''' </summary>
    Sub SetupDialog()
        Dim NewForm As New SetupDialog
        NewForm.Show()
    End Sub
    ''' <summary>
    ''' Only the Connected setter writes this flag, and every reading checks it before touching the
    ''' profile.
    ''' </summary>
    Private ISConnected As Boolean
    Public Property Connected() As Boolean
        Get
            Return ISConnected
        End Get
        Set(ByVal value As Boolean)
            ' Connecting needs both accepted terms and a running PelmeNo process. Setting False
            ' always disconnects without any check.
            If value = True Then
                Dim setup As ASCOM.Helper.Profile

                Dim AcceptTerms As Boolean

                Const SP_KEY As String = "EDEBAAF9-E097-4D30-AA5F-6A4B0F17DC6D"
                ' Creates the profile late-bound from its COM class ID; a failure here is not
                ' caught and propagates out of the setter.
                setup = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New Guid(SP_KEY)))
                ' Values are read under the SafetyMonitor device type and driverID, so the PelmeNo
                ' program must write them to the same place.
                setup.DeviceTypeV = "SafetyMonitor"
                ' GetValue returns text that is converted implicitly to Boolean, so stored text
                ' that cannot convert throws InvalidCastException.
                AcceptTerms = setup.GetValue(driverID, "AcceptTerms")
                If AcceptTerms = True Then
                    Dim LaunchID As String = "PelmeNo"
                    Dim DebugID As String = "PelmeNo.vshost"
                    ' Becomes True if either name has a running process; it stays False when none
                    ' are found.
                    Dim LaunchVarCheck As Boolean = False

                    'Check program running.
                    Dim procs As System.Diagnostics.Process()
                    Dim DebugProcess As System.Diagnostics.Process()
                    Try
                        ' Checking the debugger-hosted name as well means the program also counts
                        ' as running under Visual Studio. An empty result array leaves the flag
                        ' unchanged.
                        procs = System.Diagnostics.Process.GetProcessesByName(LaunchID)
                        DebugProcess = System.Diagnostics.Process.GetProcessesByName(DebugID)

                        If procs IsNot Nothing Then
                            For Each p As System.Diagnostics.Process In procs
                                If p.ProcessName = LaunchID Then
                                    LaunchVarCheck = True
                                End If
                            Next
                        End If
                        If DebugProcess IsNot Nothing Then
                            For Each p As System.Diagnostics.Process In DebugProcess
                                If p.ProcessName = DebugID Then
                                    LaunchVarCheck = True
                                End If
                            Next
                        End If

                    Catch ex As Exception
                        ' A failed lookup only reports the error. The flag keeps whatever a loop
                        ' already set, so usually the not-running message follows.
                        MsgBox(ex.Message)
                    End Try

                    If LaunchVarCheck = True Then
                        ISConnected = True

                    Else
                        ISConnected = False
                        MsgBox("The PelmeNo software must be running before connecting to this driver.", MsgBoxStyle.OkOnly, FriendlyID)
                    End If
                Else  'If Accept terms are not true
                    ISConnected = False
                    MsgBox("You must accept the terms in the PelmeNo software.", MsgBoxStyle.OkOnly, FriendlyID)
                End If
            Else
                ISConnected = False
            End If
        End Set
    End Property

    ReadOnly Property Safe() As Boolean
        Get
            ''Read server check to determine if it is safe and return value

            If ISConnected = True Then
                ' A new profile object is created on every read, so each call returns the stored
                ' value rather than a cached one.
                Dim setup As ASCOM.Helper.Profile

                Dim IsSafe As Boolean
                Const SP_KEY As String = "EDEBAAF9-E097-4D30-AA5F-6A4B0F17DC6D"
                setup = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New Guid(SP_KEY)))
                setup.DeviceTypeV = "SafetyMonitor"
                ' Converted from text to Boolean as in the Connected setter; while disconnected
                ' the monitor always reports unsafe.
                IsSafe = setup.GetValue(driverID, "IsSafe")
                Return IsSafe
            Else
                Return False
            End If

        End Get
    End Property

    ReadOnly Property Name() As String
        Get
            Return "PelmeNo Deluxe"
        End Get
    End Property

    ReadOnly Property Available() As Boolean
        Get
            ' Mirrors the connection flag exactly.
            If ISConnected = True Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ReadOnly Property AmbientTemperature() As Single
        Get
            If ISConnected = True Then
                Dim setup As ASCOM.Helper.Profile
                Dim GetCharacters As String
                Const SP_KEY As String = "EDEBAAF9-E097-4D30-AA5F-6A4B0F17DC6D"
                setup = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New Guid(SP_KEY)))
                setup.DeviceTypeV = "SafetyMonitor"
                GetCharacters = setup.GetValue(driverID, "ServerString")
                ' The first five characters of ServerString hold the temperature. CInt rounds to a
                ' whole number, so "12.60" gives 13 and "-05.2" gives -5, returned as a Single.
                Return CInt(Left(GetCharacters, 5))
            Else
                Return (0)
            End If
        End Get

    End Property

    ReadOnly Property Clouds() As Single
        Get
            Dim CloudsValue As Single
            Dim setup As ASCOM.Helper.Profile
            Dim ReturnValue As Single
            If ISConnected = True Then

                Dim GetCharacters As String

                Const SP_KEY As String = "EDEBAAF9-E097-4D30-AA5F-6A4B0F17DC6D"
                setup = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New Guid(SP_KEY)))
                setup.DeviceTypeV = "SafetyMonitor"
                GetCharacters = setup.GetValue(driverID, "ServerString")
                Try
                    ' Characters 7 and 8 hold a cloud code. Non-numeric text is swallowed by the
                    ' empty Catch, which leaves CloudsValue at 0.
                    CloudsValue = CInt(Mid(GetCharacters, 7, 2))

                Catch
                End Try

                ' Codes 6 down to 1 map to 0 up to 1 in steps of 0.2, so code 4 gives 0.4. Any
                ' other code, including 0 from a failed parse, leaves ReturnValue at its default
                ' 0, the same result as code 6.
                Select Case CloudsValue
                    Case 6
                        ReturnValue = 0
                    Case 5
                        ReturnValue = 0.2
                    Case 4
                        ReturnValue = 0.4
                    Case 3
                        ReturnValue = 0.6
                    Case 2
                        ReturnValue = 0.8
                    Case 1
                        ReturnValue = 1
                End Select
                Return ReturnValue
            Else
                Return 0
            End If
        End Get
    End Property

    ReadOnly Property Precipitation() As Boolean
        Get
            If ISConnected = True Then

                Dim setup As ASCOM.Helper.Profile
                Dim PrecipValue As Integer
                Dim PrecipVariable As String


                Const SP_KEY As String = "EDEBAAF9-E097-4D30-AA5F-6A4B0F17DC6D"
                setup = System.Activator.CreateInstance(System.Type.GetTypeFromCLSID(New Guid(SP_KEY)))
                setup.DeviceTypeV = "SafetyMonitor"
                PrecipVariable = setup.GetValue(driverID, "ServerString")
                ' Characters 10 and 11 hold a precipitation code, converted implicitly to Integer;
                ' unlike Clouds, non-numeric text throws here.
                PrecipValue = Microsoft.VisualBasic.Mid(PrecipVariable, 10, 2)
                ' Any code above 1 counts as precipitation, so "02" gives True and "01" gives
                ' False.
                If PrecipValue > 1 Then
                    Return True
                End If

                Return False
            Else
                Return False
            End If
        End Get
    End Property

End Class
