Imports System.IO

<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class EmailTests
    ''' <summary>
    ''' The test SMTP server on port 2525 stores each message it receives as a file in this folder's
    ''' "new" subfolder, which the tests read back.
    ''' </summary>
    Const MAILDIR As String = "/var/tmp/palletscan-smtp/mail"

    ''' <summary>
    ''' Goes through the real Options menu: the password prompt gets "portal", the options dialog is
    ''' filled with SMTP settings for the given port, Send Test Email is clicked, and the dialog is
    ''' cancelled instead of confirmed with OK.
    ''' </summary>
    Private Shared Sub SendTestEmail(Port As String)
        Station.Prepare()
        Dim Main = Ui.LoadMainForm()
        Ui.DialogHandler = Sub(d)
                               If TypeOf d Is frmEnterPassword Then
                                   DirectCast(d, frmEnterPassword).txtPassword.Text = "portal"
                                   d.DialogResult = DialogResult.OK
                               ElseIf TypeOf d Is frmOptions Then
                                   Dim o = DirectCast(d, frmOptions)
                                   o.chkEnableEmailNotifications.Checked = True
                                   o.txtSMTPServerName.Text = "localhost"
                                   o.txtSMTPort.Text = Port
                                   o.txtEmailUserId.Text = "station"
                                   o.txtEmailPassword.Text = "secret"
                                   o.txtFromAddress.Text = "station@example.com"
                                   o.txtToAddress.Text = "supervisor@example.com"
                                   o.txtSubject.Text = "Portal test " & Port
                                   Ui.Click(o.btnSendTestEmail)
                                   d.DialogResult = DialogResult.Cancel
                               End If
                           End Sub
        ' The main form is closed even if the menu click throws, so no window is left open for the
        ' next test.
        Try
            Main.mnuOptions.PerformClick()
        Finally
            Ui.Close(Main)
        End Try
    End Sub

    <Test>
    Public Sub SendTestEmailDeliversThroughTheFormsServer()
        SendTestEmail("2525")
        ' Message boxes are recorded as caption, colon, text; a successful send must give exactly
        ' this one box.
        Assert.That(Ui.Boxes, [Is].EqualTo({"Ok!: Test e-mail sent."}))
        ' Every file in "new" is read, so mail left by earlier runs could also match; the subject
        ' carries the port to keep the check specific.
        Dim Mails = Directory.GetFiles(Path.Combine(MAILDIR, "new")).Select(Function(f) File.ReadAllText(f))
        Assert.That(Mails.Any(Function(m) m.Contains("Subject: Portal test 2525") AndAlso m.Contains("supervisor@example.com")), [Is].True)
    End Sub

    <Test>
    Public Sub AMailSetUpThroughItsPropertiesIsSentToEachListedAddress()
        ' No form is loaded here, so the recorded boxes are cleared by hand.
        Ui.Reset()
        ' ToAddr holds an empty entry and a trailing semicolon; the header check below expects
        ' only the two real addresses, joined by ", ".
        Dim Mail As New clsElectronicMail() With {.SMTPServer = "localhost", .Port = "2525", .CredentialUser = "station", .CredentialPW = "secret",
                                                  .FromAddr = "station@example.com", .ToAddr = "supervisor@example.com;;lead@example.com;", .Subject = "Portal properties"}
        ' The recorded boxes become the failure message, so a False result shows what the mailer
        ' reported.
        Assert.That(Mail.SendEmail("Body"), [Is].True, String.Join(" ", Ui.Boxes))
        Dim Mails = Directory.GetFiles(Path.Combine(MAILDIR, "new")).Select(Function(f) File.ReadAllText(f))
        Assert.That(Mails.Any(Function(m) m.Contains("Subject: Portal properties") AndAlso m.Contains("supervisor@example.com, lead@example.com")), [Is].True)
    End Sub

    <Test>
    Public Sub AnUnreachableServerGivesError108()
        ' Nothing listens on port 1, so sending fails and the form must show a single "Error 108"
        ' box.
        SendTestEmail("1")
        Assert.That(Ui.Boxes.Single(), Does.StartWith("Error 108: "))
    End Sub

End Class
