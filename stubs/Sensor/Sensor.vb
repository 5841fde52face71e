' Stand-in for the PelmeNo sensor device. It plays the sensor on standard input/output (sensor.sh
' joins it to a pseudo-terminal): reads the commands PelmeNo sends, answers them per the protocol
' table in PROJECT.md, and prints each command to standard error. The readings come from the text
' file named on the command line (lines sky=, ambient=, rain=), read again on every query.
Module Sensor
    Private readingsFile As String
    Private output As Stream

    Sub Main(ByVal args() As String)
        readingsFile = args(0)
        Dim input As Stream = Console.OpenStandardInput()
        output = Console.OpenStandardOutput()
        Dim buf As New List(Of Byte)
        Dim b As Integer = input.ReadByte()
        Do While b >= 0
            buf.Add(CByte(b))
            Dim n As Integer = buf.Count
            ' Every command ends in "OK"; the heater command is "!" + one byte + "OK".
            If n >= 3 AndAlso buf(n - 2) = 79 AndAlso buf(n - 1) = 75 Then
                If n >= 4 AndAlso buf(n - 4) = 33 Then
                    Console.Error.WriteLine("!<" & buf(n - 3) & ">OK heater level " & buf(n - 3) / 10)
                Else
                    Answer(ChrW(buf(n - 3)))
                End If
                buf.Clear()
            End If
            b = input.ReadByte()
        Loop
    End Sub

    Private Sub Answer(ByVal c As Char)
        Dim v As Integer
        Select Case c
            Case "T"c
                Console.Error.WriteLine("TOK connect")
                Send(79, 75)
            Case "*"c
                ' Sky: count of 0.02 steps from -273.7 °C.
                v = CInt(Math.Round((Reading("sky") + 273.7) / 0.02))
                Console.Error.WriteLine("*OK sky " & Reading("sky"))
                Send(v \ 256, v Mod 256)
            Case "%"c
                ' Ambient: 1/16 °C as 16-bit two's complement, the high byte sent offset by 10.
                v = CInt(Math.Round(Reading("ambient") * 16)) And &HFFFF
                Console.Error.WriteLine("%OK ambient " & Reading("ambient"))
                Send(((v \ 256) + 10) Mod 256, v Mod 256)
            Case "&"c
                ' Rain: the reading plus 256.
                v = CInt(Reading("rain")) + 256
                Console.Error.WriteLine("&OK rain " & Reading("rain"))
                Send(v \ 256, v Mod 256)
            Case "R"c
                Console.Error.WriteLine("ROK relay on")
                Send(82, 79, 78, 79, 75)
            Case "r"c
                Console.Error.WriteLine("rOK relay off")
                Send(82, 79, 70, 79, 75)
            Case Else
                Console.Error.WriteLine("unknown command " & c & "OK")
        End Select
    End Sub

    Private Sub Send(ByVal ParamArray bytes() As Integer)
        For Each x As Integer In bytes
            output.WriteByte(CByte(x))
        Next
        output.Flush()
    End Sub

    Private Function Reading(ByVal name As String) As Double
        For Each line As String In File.ReadAllLines(readingsFile)
            Dim p() As String = line.Split("="c)
            If p.Length = 2 AndAlso p(0).Trim() = name Then Return Double.Parse(p(1).Trim(), CultureInfo.InvariantCulture)
        Next
        Return 0
    End Function
End Module
