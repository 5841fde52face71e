' Declares six public Label fields on Form1, kept within the Windows Form Designer region of this
' partial class.
Imports System.Windows.Forms
Imports System.Threading
Imports System.Threading.Thread
Imports System.Math
Imports System.IO.Ports
Imports System.Drawing
Imports System.Security.AccessControl
Imports System.Net.Mail


Partial Public Class Form1

    Inherits System.Windows.Forms.Form

#Region "  Windows Form Designer generated code "

    ''' <summary>
    ''' WithEvents lets Form1 methods handle these labels' events with Handles clauses; each field
    ''' holds Nothing until a Label is assigned to it.
    ''' </summary>
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents lblSide As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents lblLocal As System.Windows.Forms.Label
    Public WithEvents lblSideGW As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
#End Region
 
End Class
