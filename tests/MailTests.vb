Imports System.Diagnostics
Imports System.Net.Sockets

''' <summary>
''' E-mail setup, Test E-Mail and alerts by e-mail, against Python's debugging SMTP server on this
''' machine.
''' </summary>
Public Class MailTests

    ''' <summary>
    ''' Runs an action with an SMTP server on a free local port given to the form, and returns what
    ''' the server received.
    ''' </summary>
    Private Shared Function Received(ByVal f As Form1, ByVal action As Action) As String
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Dim port As Integer = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        Dim start As New ProcessStartInfo("python3", "-u -m smtpd -n -c DebuggingServer localhost:" & port) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using server As Process = Process.Start(start)
            Dim ready As Boolean = False
            While Not ready
                Try
                    Using probe As New TcpClient("localhost", port)
                        ready = True
                    End Using
                Catch ex As SocketException
                    Threading.Thread.Sleep(100)
                End Try
            End While
            f.txtSMTP.Text = "localhost"
            f.txtPort.Text = port.ToString()
            action()
            Threading.Thread.Sleep(500)
            server.Kill()
            Return server.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub TestEmailReachesTheServer()
        Dim f As Form1 = SettingsTab()
        f.txtFrom.Text = "observer@example.org"
        Dim mail As String = Received(f, Sub() Answering(Sub() f.btn_TestEmail.PerformClick()))
        Assert.Contains("Subject: PelmeNo Alert - Test", mail)
        Assert.Contains("Test E-mail", mail)
        Assert.Equal({"Message sent"}, Window.Messages)
        Assert.True(f.btn_TestEmail.Enabled)
    End Sub

    ''' <summary>
    ''' The sky-clear alert, when its timer fires, mails and opens the alert window.
    ''' </summary>
    <Fact>
    Public Sub AlertViaEmailIsSentWhenTheAlertFires()
        Dim f As Form1 = SettingsTab()
        f.txtFrom.Text = "observer@example.org"
        f.chk_alert_email.Checked = True
        Reflect(f, "alerttype", 1)
        Dim mail As String = Received(f, Sub() Answering(Sub() Reflect(f.tmr_alert, "OnTick", EventArgs.Empty)))
        Assert.Contains("Sky has remained clear for 5 minutes.", mail)
        Assert.Equal("Sky Cleared", Shown(Of frmSim)().lblAlert.Text)
        Assert.Empty(Window.Messages)
        ' With a port that is no number the mail fails with a message; the window still opens.
        Shown(Of frmSim)().Close()
        f.txtPort.Text = "x"
        Answering(Sub() Reflect(f.tmr_alert, "OnTick", EventArgs.Empty))
        Assert.Single(Window.Messages)
        Assert.Equal("Sky Cleared", Shown(Of frmSim)().lblAlert.Text)
    End Sub

    <Fact>
    Public Sub TestEmailChecksItsSettings()
        Dim f As Form1 = SettingsTab()
        Answering(Sub() f.btn_TestEmail.PerformClick())
        f.txtFrom.Text = "observer@example.org"
        f.chkAuth.Checked = True
        Answering(Sub() f.btn_TestEmail.PerformClick())
        f.chkAuth.Checked = False
        Answering(Sub() f.btn_TestEmail.PerformClick())
        Assert.Equal({"Please enter a valid e-mail adddress to send from.", "Please enter a username and password for this SMTP server", "Please enter a valid SMTP server"}, Window.Messages)
        Assert.Equal("Test E-Mail", f.btn_TestEmail.Text)
        Assert.True(f.btn_TestEmail.Enabled)
        ' A malformed From address or a port that is no number is reported, and the button restored.
        f.txtSMTP.Text = "localhost" : f.txtFrom.Text = "observer@"
        Answering(Sub() f.btn_TestEmail.PerformClick())
        f.txtFrom.Text = "observer@example.org" : f.txtPort.Text = "x"
        Answering(Sub() f.btn_TestEmail.PerformClick())
        Assert.Equal(5, Window.Messages.Count)
        Assert.Equal("Test E-Mail", f.btn_TestEmail.Text)
        Assert.True(f.btn_TestEmail.Enabled)
    End Sub

    <Fact>
    Public Sub FromAddressIsCheckedOnLeavingTheBox()
        Dim f As Form1 = SettingsTab()
        f.txtFrom.Text = "observer@"
        Answering(Sub() Reflect(f.txtFrom, "OnLostFocus", EventArgs.Empty))
        Assert.Equal({"Please enter a valid e-mail address"}, Window.Messages)
        f.txtFrom.Text = "observer@example.org"
    End Sub
End Class
