' Declares the state of a Windows Forms window: controls for tabbed pages, picture boxes, a status
' label, email alert options and SMTP settings, time zone and daylight-saving entry, latitude and
' longitude entry, temperature-unit choice, two timers and file dialogs. It also holds constants
' and private fields shared by the form's code, including counters, running sums, current and
' previous readings, and four ZedGraph line items. Because every control is declared WithEvents,
' handlers can attach to it with Handles clauses.
Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO.Ports
Imports System.Math
Imports System.Drawing.Bitmap
Imports System.Drawing.Graphics
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update controls
    ''' directly without marshalling.
    ''' </summary>
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabControlEX1 As Dotnetrix.Controls.TabControlEX
    Friend WithEvents TabPageEX1 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPageEX2 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents PicMoon As System.Windows.Forms.PictureBox
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents TabPageAstro As Dotnetrix.Controls.TabPageEX
    Friend WithEvents TabPageEX4 As Dotnetrix.Controls.TabPageEX
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_alert_email As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtP6 As System.Windows.Forms.TextBox
    Friend WithEvents txtP5 As System.Windows.Forms.TextBox
    Friend WithEvents txtP4 As System.Windows.Forms.TextBox
    Friend WithEvents txtP3 As System.Windows.Forms.TextBox
    Friend WithEvents txtP2 As System.Windows.Forms.TextBox
    Friend WithEvents txtP1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtAuthPass As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAuthUser As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkAuth As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The port is entered as text, so it must be parsed to a number before use, and non-numeric
    ''' input has to be handled.
    ''' </summary>
    Friend WithEvents txtPort As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtSMTP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btn_TestEmail As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chk_alert_snow As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chk_alert_cloud As System.Windows.Forms.CheckBox
    Friend WithEvents chk_alert_clear As System.Windows.Forms.CheckBox
    Friend WithEvents chkSSL As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDST As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so using it in Single or Integer arithmetic needs a
    ''' conversion.
    ''' </summary>
    Friend WithEvents numTimeZone As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents sfdSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ofdLoad As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents rdoF As System.Windows.Forms.RadioButton
    Friend WithEvents rdoC As System.Windows.Forms.RadioButton
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents cmbNS As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Longitude and latitude are each split into separate degree, minute and second text boxes, so
    ''' a full coordinate comes from parsing three fields.
    ''' </summary>
    Friend WithEvents txtLongS As System.Windows.Forms.TextBox
    Friend WithEvents txtLongM As System.Windows.Forms.TextBox
    Friend WithEvents txtLongD As System.Windows.Forms.TextBox
    Friend WithEvents txtLatS As System.Windows.Forms.TextBox
    Friend WithEvents txtLatM As System.Windows.Forms.TextBox
    Friend WithEvents txtLatD As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The type is Long, although &amp;HFBC7 is an unsuffixed hex literal that Visual Basic reads
    ''' as the positive Integer 64455, not a negative 16-bit value.
    ''' </summary>
    Private Const VendorID As Long = &H4D8
    Private Const ProductID As Long = &HFBC7
    Private Const msgboxstr As String = "PelmeNo v1.5"
#Region "Variable Declarations"
    ''' <summary>
    ''' This is a counter and running total pair, so any average taken as rainsum divided by
    ''' rainavgcounter needs the counter to be nonzero.
    ''' </summary>
    Private rainavgcounter As Integer
    Private rainsum As Integer
    'Global Vars
    Private dry As Integer
    Private wet As Integer
    Private skyaverageval As Double
    Private status As Integer
    Private z As Single
    ''' <summary>
    ''' lastz and lastz2 hold a two-step history of z, so lastz2 must take lastz before lastz is
    ''' overwritten, or the older value is lost.
    ''' </summary>
    Private lastz As Single
    Private lastz2 As Single

    Private L1 As Single
    Private L2 As Single
    Private L3 As Single
    Private L4 As Single
    Private L5 As Single
    Private L6 As Single
    Private TXSTRING As String
    Private R1 As Integer
    Private R2 As Integer
    Private R3 As Integer
    Private R4 As Integer
    Private rainlevel As Integer
    ''' <summary>
    ''' These form the same two-deep history for rainlevel, and the shift must happen in the same
    ''' oldest-first order.
    ''' </summary>
    Private lastrainlevel As Integer
    Private secondlastrainlevel As Integer
    ''' <summary>
    ''' ZedGraph LineItem fields are kept so points can be added to existing curves instead of
    ''' creating new curves on each update.
    ''' </summary>
    Private mycurve As ZedGraph.LineItem
    Private ambcurve As ZedGraph.LineItem
    Private clrcurve As ZedGraph.LineItem
    Private raincurve As ZedGraph.LineItem

    Private logcounter As Integer

    Private alerttype As Integer
    ''' <summary>
    ''' g and pic are kept as fields so drawing lasts between calls, and both are IDisposable, so
    ''' replacing them without disposing the old ones holds GDI resources.
    ''' </summary>
    Private g As Graphics
    Private pic As Bitmap
    Private availcomms As String()
    ''' <summary>
    ''' laststatus is kept next to status so a change can be found by comparing the two before
    ''' laststatus is updated.
    ''' </summary>
    Private laststatus As Integer
    ''' <summary>
    ''' last_amb and curr_amb give the previous and current ambient values, so their difference is
    ''' the change between two readings.
    ''' </summary>
    Private last_amb As Single
    Private curr_amb As Single
    Private raincounter2 As Integer
    Private rainhits As Integer
#End Region
End Class
