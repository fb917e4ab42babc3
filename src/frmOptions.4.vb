Imports RenleTro.CabineTRACK.Common
Imports RenleTro.Logger
Imports RenleTro.Windows.Forms
Imports Westwind.Utilities.Configuration
Imports System.Net

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Utility Methods "
    ''' <summary>
    ''' Runs only when INFO logging is enabled. Otherwise the button does nothing and shows no
    ''' message.
    ''' </summary>
    Private Sub PingHost(ByVal IPAddress As String)
        If AppLogger.ShouldILog(LogLevel.INFO) = True Then
            Try
                Dim ping As System.Net.NetworkInformation.Ping = New System.Net.NetworkInformation.Ping()
                ' Surrounding spaces are trimmed before sending. The wait for a reply is 5000 ms
                ' (five seconds).
                Dim reply As System.Net.NetworkInformation.PingReply = ping.Send(IPAddress.Trim(), 5000)

                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    BigMessageBox.Show("Connection Success!", "Ok!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                Else
                    ' Any status other than Success, such as a timeout, lands here and shows the
                    ' reply text.
                    BigMessageBox.Show("Failed to get ping, " & reply.ToString(), "Ok!",
                    MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                End If
            Catch ex As Exception
                ' Exceptions thrown by Send, for example for an unresolvable host, are shown to
                ' the user and also logged.
                BigMessageBox.Show(ex.Message, "Failed to create SQL Connection", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.PingHost", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
            End Try
        End If
    End Sub

#End Region

#Region " Events "

    Private Sub txtSQLConnectionString_GotFocus(sender As Object, e As EventArgs) Handles txtSQLConnectionString.GotFocus, _
                txtNewPassword1.GotFocus, txtNewPassword2.GotFocus, txtCurrentPassword.GotFocus, _
                txtSpeedwayIPAddressValue.GotFocus, txtStationName.GotFocus, txtRFIDPower.GotFocus

    End Sub

    Private Sub cbRunInSAMode_CheckedChanged(sender As Object, e As EventArgs) Handles cbRunInSAMode.CheckedChanged
        Try
            ' This is an implicit cast from Object. It holds because only cbRunInSAMode raises
            ' this handler.
            Dim cb As CheckBox = sender
            ' The image tracks the checked state so the standalone-mode indicator always shows
            ' tick or cross.
            If cb.Checked = True Then
                cb.Image = My.Resources.CheckSmall
            Else
                cb.Image = My.Resources.DeleteSmall
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.cbRunInSAMode_CheckedChanged", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    Private Sub btnOFD_Click(sender As Object, e As EventArgs) Handles btnOFD.Click
        Try
            With ofdItemNumbers
                ' Browsing starts from whatever the text box currently holds. If the dialog is
                ' cancelled, the text stays unchanged.
                .InitialDirectory = txtFileLocation.Text
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileLocation.Text = .FileName
                End If
            End With
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.btnOFD_Click", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    Private Sub btnFDB_Click(sender As Object, e As EventArgs) Handles btnFDB.Click
        Try
            With FBDItemFile

                ' This shares txtFileLocation with the file dialog, so the box may hold either a
                ' file path or a folder path.
                .SelectedPath = txtFileLocation.Text
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    txtFileLocation.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.btnFDB_Click", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    Private Sub chkEnableEmailNotifications_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableEmailNotifications.CheckedChanged
        ' Runs on every change, including changes made in code, so the email fields stay in step
        ' with the checkbox.
        SetEmailTextBoxes(chkEnableEmailNotifications.Checked)
    End Sub

    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
    End Sub

#End Region

End Class
