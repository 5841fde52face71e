Imports System.IO.Ports
Imports System.Text

''' <summary>
''' The serial line to the PelmeNo sensor. Text goes both ways in code page 1252, so that every
''' byte 0 to 255 the sensor sends comes back from Asc() as the same value.
''' </summary>
Public Class CommManager

    Public Enum TransmissionType
        Text
    End Enum

    Private port As New SerialPort

    Public Property PortName As String
    Public Property BaudRate As String
    Public Property DataBits As String
    Public Property StopBits As String
    Public Property Parity As String
    Public Property CurrentTransmissionType As TransmissionType

    ''' <summary>
    ''' Fills the list with the port names the machine has.
    ''' </summary>
    Public Sub SetPortNameValues(ByVal obj As ComboBox)
        obj.Items.Clear()
        For Each name As String In SerialPort.GetPortNames()
            obj.Items.Add(name)
        Next
    End Sub

    ''' <summary>
    ''' Opens the port with the settings above, closing it first when it is open. Throws when the
    ''' port cannot be opened.
    ''' </summary>
    Public Sub OpenPort()
        If port.IsOpen Then port.Close()
        port.PortName = PortName
        port.BaudRate = CInt(BaudRate)
        port.DataBits = CInt(DataBits)
        port.StopBits = [Enum].Parse(GetType(IO.Ports.StopBits), StopBits)
        port.Parity = [Enum].Parse(GetType(IO.Ports.Parity), Parity)
        port.Encoding = Encoding.GetEncoding(1252)
        port.Open()
    End Sub

    Public Sub WriteData(ByVal msg As String)
        port.Write(msg)
    End Sub

    ''' <summary>
    ''' What has arrived so far, as text; "" when nothing has (Mono's ReadExisting would wait).
    ''' </summary>
    Public Function ReadData() As String
        If port.BytesToRead = 0 Then Return ""
        Return port.ReadExisting()
    End Function

    ''' <summary>
    ''' What has arrived so far, as bytes.
    ''' </summary>
    Public Function ReadBytes() As Byte()
        Dim data(port.BytesToRead - 1) As Byte
        If data.Length > 0 Then port.Read(data, 0, data.Length)
        Return data
    End Function

    Public Sub ClearReadBuffer()
        port.DiscardInBuffer()
    End Sub
End Class
