Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO.Ports
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    'Shared DriverID variables
    'Change the variables in this section for your own driver
    'They refer to your driver ID and driver description which are used in the local copy ASCOM resistration and chooser.
    Private Shared s_csDriverID As String = "ASCOM.PelmeNoDeluxe.SafetyMonitor"
    Private Shared s_csDriverDescription As String = "PelmeNoDeluxe"

    'Following variable is to indicate whether the device is physically connected 
    'or this is a simulated connection
    Dim sim As Boolean = False

    Public simsky As Boolean = False
    Public simrain As Boolean = False
    Public simamb As Boolean = False

    Public rainalarmed As Boolean = False

    Private rainstartup As Boolean = False
    Dim lastrainstartup As Boolean = False
    Private reallyclosing As Boolean = False
    Dim totalcounts As Integer = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds eleven counts, indices 0 to 10.
    ''' </summary>
    Dim rainarray(10) As Integer

    Public simraincounter As Integer = 1
    Public simskycounter As Integer = 1
    Public simambcounter As Integer = 1
    Public simrainmax As Integer = 1
    Public simskymax As Integer = 1
    Public simambmax As Integer = 1
    ''' <summary>
    ''' Eleven slots, indices 0 to 10, the same as rainarray.
    ''' </summary>
    Dim skyaverage(10) As Double
    Dim skycounter As Integer = 0
    Dim raincounter As Integer = 0


    Public relaystate As Boolean = False
    ' Set while the relay is on because the safety monitor found the state unsafe.
    Dim smrelay As Boolean = False
    Dim firsthit As Boolean = True

    Dim a As New astro

    Public timerinterval As Integer = 5
    Dim timermessage As Boolean = False

    Dim lasttemp As Single = 0

    ''' <summary>
    ''' Set once when the form is constructed. It is the folder holding the executable, not the
    ''' current working directory.
    ''' </summary>
    Dim App_Path As String = New IO.FileInfo(Application.ExecutablePath).DirectoryName

    ''' <summary>
    ''' Both buffers are eleven bytes long, because New Byte(10) gives indices 0 to 10.
    ''' </summary>
    Dim BufferIn As Byte() = New Byte(10) {}
    Dim BufferOut As Byte() = New Byte(10) {}

    Dim pointp_clr As New ZedGraph.PointPairList
    Dim pointp As New ZedGraph.PointPairList
    Dim pointp_amp As New ZedGraph.PointPairList
    Dim pointp_rain As New ZedGraph.PointPairList

    Dim appversion As String = "PelmeNo Deluxe v1.5"

    Dim clear As Single = -22
    Dim partlycloudy As Single = -20
    Dim mostlycloudy As Single = -10
    Dim overcast As Single = -2
    Dim totallycloudy As Single = 1

    Dim connected As Boolean = False

    Dim b_tempalert As Boolean = True

    Private timerstarted As Boolean = False

    ' xb declarations  
    Private comm As New CommManager   ' CommManager class was created to provide a level of 
    ' abstraction to SerialPort

    Dim israining As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' components may be Nothing, so it is checked before disposing.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
