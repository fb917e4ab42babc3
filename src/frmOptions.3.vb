Imports System.IO
Imports Northern_Apex_Classes
Imports Northern_Apex_Classes.Security
Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.Logger.AppLogger
Imports NorthernApex.Windows.Forms
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Page last shown through selectTab; used to skip reselecting the same page.
    ''' </summary>
    Private _pnlCurrent As TabPage
    Private _formValidator As FormValidator
    ''' <summary>
    ''' Compared with the trimmed connection string text to detect a change before saving.
    ''' </summary>
    Private _oldSQLConnectString As String

    ''' <summary>
    ''' Checks the fields in a fixed order and stops at the first failure, which shows a message,
    ''' switches to that field's page and selects the field.
    ''' </summary>
    Private Function isDataValid() As Boolean
        Try

            ' The item number folder must already exist on disk; it is checked before every other
            ' field.
            If Not Directory.Exists(txtFileLocation.Text) Then
                MessageBox.Show(MsgWhereIsFolder,
                                MsgInvalidData,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                ' Goes through selectButton so the menu highlight and caption follow the General
                ' page; the later checks set SelectedTab directly, and the menu permission applies
                ' here.
                selectButton(btnGeneral)
                txtFileLocation.SelectAll()
                txtFileLocation.Focus()
                Return False
            End If

            'General Variables
            If Not _formValidator.IsControlValid(txtStationName) Then
                BigMessageBox.Show(MsgWhatAreStationName,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgGeneral")
                txtStationName.Select()
                Return False
            End If

            'XPortal Communication Variables
            'What is the PC IP Address
            If Not _formValidator.IsControlValid(txtHostIPAddress) Then
                BigMessageBox.Show(MsgWhatAreIPAddress,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgXPortal")
                txtHostIPAddress.Select()
                Return False
            End If
            'What is the PC Port to listen on?
            If Not _formValidator.IsControlValid(txtHostPort) Then
                BigMessageBox.Show(MsgWhatArePort,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgXPortal")
                txtHostPort.Select()
                Return False
            End If

            'RFID Variables (flatcables, staging, high speed, docks)
            'What is the IP address of the RFID controller  
            'What is the Transmit Power
            'What is the Reception Sensitivity

            If Not _formValidator.IsControlValid(txtSpeedwayIPAddressValue) Then
                BigMessageBox.Show(MsgWhatAreSpeedwayAddress,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgRFID")
                txtSpeedwayIPAddressValue.Select()
                Return False
            End If

            If Not _formValidator.IsControlValid(txtRFIDPower) Then
                BigMessageBox.Show(MsgWhatAreRFIDPower,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgRFID")
                txtRFIDPower.Select()
                Return False
            End If

            If Not _formValidator.IsControlValid(txtRxSensitivity) Then
                BigMessageBox.Show(MsgWhatAreRFIDSensitivity,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tpgRFID")
                txtRxSensitivity.Select()
                Return False
            End If

            'Database
            If txtSQLConnectionString.Text.Trim = "" Then
                Dim msgDialogResult As DialogResult
                msgDialogResult = MessageBox.Show(Msg_User_Sure_SQL_Connection_Empty, Msg_Database, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If msgDialogResult <> System.Windows.Forms.DialogResult.Yes Then
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgXPortal")
                    txtSQLConnectionString.Select()
                    Return False
                End If
            End If

            ' An empty string that also differs from the stored one asks twice, once above and
            ' once here, and both answers must be Yes to continue.
            If txtSQLConnectionString.Text.Trim <> _oldSQLConnectString Then
                Dim msgDialogResult As DialogResult
                msgDialogResult = MessageBox.Show(Msg_User_Sure_SQL_Connection_Changed, Msg_Database, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If msgDialogResult <> System.Windows.Forms.DialogResult.Yes Then
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgXPortal")
                    txtSQLConnectionString.Select()
                    Return False
                End If
            End If

            'Email Notifications
            If chkEnableEmailNotifications.Checked Then
                If Not _formValidator.IsControlValid(txtSMTPServerName) Then
                    BigMessageBox.Show(MsgWhatAreSMTPSrvr,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtSMTPServerName.Select()
                    Return False
                End If

                If Not _formValidator.IsControlValid(txtSMTPort) Then
                    BigMessageBox.Show(MsgWhatArePort,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtSMTPort.Select()
                    Return False
                End If

                If Not _formValidator.IsControlValid(txtEmailUserId) Then
                    BigMessageBox.Show(MsgWhatAreID,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtEmailUserId.Select()
                    Return False
                End If

                If Not _formValidator.IsControlValid(txtEmailPassword) Then
                    BigMessageBox.Show(MsgWhatArePass,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtEmailPassword.Select()
                    Return False
                End If

                If Not _formValidator.IsControlValid(txtFromAddress) Then
                    BigMessageBox.Show(MsgWhatIsEmailFrom,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtFromAddress.Select()
                    Return False
                End If

                If Not _formValidator.IsControlValid(txtToAddress) Then
                    BigMessageBox.Show(MsgWhatIsEmailRecipient,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tpgEmailNotifications")
                    txtToAddress.Select()
                    Return False
                End If

            End If

            'Were all the tests passed?
            Return True
        Catch ex As Exception
            ' Any exception counts as invalid data, with no message and no log entry.
            Return False
        End Try
    End Function
    Private Sub SaveConfiguration()

        ' Without the save permission nothing is written and no message is shown.
        If userHasPermission(SecurityPermissionKeys.OptionsFormSave) Then
            Try
                'GENERAL VARIABLES
                App.Configuration.StationName = txtStationName.Text
                ' The spin value is taken as whole seconds and kept in My.Settings, not
                ' App.Configuration; for example 7 is stored as 00:00:07.
                My.Settings.PalletScanTimer = TimeSpan.FromSeconds(nudScanTime.Value)
                App.Configuration.RunSystemStandAlone = cbRunInSAMode.Checked
                App.Configuration.ItemNumberFileLocation = txtFileLocation.Text.Trim
                App.Configuration.MaxOverage_Item = nudMaxItemOvr.Value
                App.Configuration.MaxOverage_Pallet = nudMaxPalletOvr.Value
                App.Configuration.VerboseLoggingEnabled = cbVerboseLoggingEnabled.Checked

                'PALLET SCANNER Communication Variables
                App.Configuration.ReaderIPAdrs = txtSpeedwayIPAddressValue.Text
                App.Configuration.ReaderTxPower_dBm = txtRFIDPower.Text
                App.Configuration.ReaderRxSens_dBm = txtRxSensitivity.Text

                'XPortal Communication Variables
                App.Configuration.HostIPAddress = txtHostIPAddress.Text.Trim
                App.Configuration.HostPort = txtHostPort.Text

                'Database connection string
                App.Configuration.HostDBConnectionString = txtSQLConnectionString.Text.Trim

                'Email Notification Configuration Variables
                App.Configuration.EnableEmailNotifications = chkEnableEmailNotifications.Checked
                ' When notifications are off, only the flag is written and the stored e-mail
                ' values are left as they were, matching the validation that skips these fields.
                If chkEnableEmailNotifications.Checked Then
                    App.Configuration.EmailServer = txtSMTPServerName.Text.Trim
                    App.Configuration.EmailPort = txtSMTPort.Text.Trim
                    App.Configuration.EmailUser = txtEmailUserId.Text.Trim
                    App.Configuration.EmailPass = txtEmailPassword.Text.Trim
                    App.Configuration.EmailAddress = txtToAddress.Text.Trim
                    App.Configuration.EmailFrom = txtFromAddress.Text.Trim
                    App.Configuration.EmailSubj = txtSubject.Text.Trim
                End If

                'SAVE CONFIGURATIONS
                My.Settings.Save()
                App.Configuration.Write()
            Catch ex As Exception
                ' Failures are only logged; the caller is not told the save failed.
                LogMsg(LogLevel.exception, CAPTION_EXCEPTION, Text, ex.Message & vbNewLine & ex.ToString)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Select the tab page whose name matches
    ''' the name of the selected button.
    ''' </summary>
    Private Sub selectTab(ByVal btnSelected As Button)
        Try
            If btnSelected Is Nothing Then Return
            ' Relies on the naming rule btnX to tpgX: "btnRFID" finds "tpgRFID". A name shorter
            ' than three characters throws, and the exception is logged.
            Dim tp As TabPage = TryCast(FindControl(tbcPanels, "tpg" & btnSelected.Name.Substring(3)), TabPage)
            selectTab(tp, btnSelected)
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
             Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Shows tp and sets the caption from the button's text; this is subject to the options menu
    ''' permission.
    ''' </summary>
    Private Sub selectTab(ByVal tp As TabPage, ByVal tlpBtn As Button)
        If userHasPermission(SecurityPermissionKeys.OptionsFormMenu) Then
            Try
                If tp Is Nothing Then Return
                ' Choosing the page already shown does nothing, so the caption is not rewritten.
                If Not tp.Equals(_pnlCurrent) Then
                    tbcPanels.SelectedTab = tp
                    _pnlCurrent = tp

                    ' When called without a button, the matching menu button is looked up by name;
                    ' if none exists the generic caption is used.
                    If tlpBtn Is Nothing Then tlpBtn = FindButton(tlpMenu, getOptionName(tp))
                    If Not tlpBtn Is Nothing Then
                        lblOptionName.Text = tlpBtn.Text & STR_OPTION

                    Else
                        lblOptionName.Text = STR_OPTIONS
                    End If
                End If
            Catch ex As Exception
                LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                       Me.Text, ex.Message & vbNewLine & ex.ToString)
            End Try
        End If

    End Sub
    Private Function FindButton(ByVal tlpContainer As TableLayoutPanel,
                                ByVal strName As String) As Button
        Try
            If tlpContainer Is Nothing Then
                Return Nothing
            Else
                Return TryCast(FindControl(tlpContainer, strName), Button)
            End If
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Searches the whole control tree under pnlC by Name.
    ''' </summary>
    Private Function FindControl(ByVal pnlC As Control,
                                  ByVal strName As String) As Control
        Try
            ' Direct children are checked before any nested level, so a match close to the top
            ' wins over a deeper one with the same name.
            For Each ctl As Control In pnlC.Controls
                If ctl.Name = strName Then Return ctl
            Next
            ' Then each child is searched depth first; the first match is returned, and Nothing is
            ' returned when no control has the name.
            For Each ctl As Control In pnlC.Controls
                Dim c As Control = FindControl(ctl, strName)
                If Not c Is Nothing Then Return c
            Next
            Return Nothing
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
            Return Nothing
        End Try
    End Function
    Private Function getOptionName(ByVal tp As TabPage) As String
        ' Inverse of the naming rule: "tpgRFID" gives "btnRFID". tp must not be Nothing; the only
        ' caller shown checks this first.
        Return "btn" & tp.Name.Substring(3)
    End Function
    Private Sub Control_Click(sender As Object, e As EventArgs) Handles btnDatabase.Click,
                                                                        btnGeneral.Click,
                                                                        btnSecurity.Click,
                                                                        btnXPortal.Click,
                                                                        btnEmailNotification.Click

        Try
            Dim btnChecked As Button = TryCast(sender, Button)
            ' A sender that is not a Button gives Nothing, so only the menu colours are reset.
            selectButton(btnChecked)
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub
    Private Sub selectButton(ByVal btnSelected As Button)
        If userHasPermission(SecurityPermissionKeys.OptionsFormMenu) Then
            Try
                ' Every child of tlpMenu must be a Button; any other control makes this loop
                ' throw, which is logged and leaves no button highlighted.
                For Each b As Button In tlpMenu.Controls
                    b.BackColor = System.Drawing.SystemColors.Control
                Next
                If Not btnSelected Is Nothing Then
                    btnSelected.BackColor = Drawing.Color.LightGreen
                    selectTab(btnSelected)
                End If
            Catch ex As Exception
                LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                       Me.Text, ex.Message & vbNewLine & ex.ToString)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Input: A timespan
    ''' Output: A new timespan object with any seconds set to zero.
    ''' Trimmed to a minute.
    ''' </summary>
    ''' <returns>Timespan</returns>
    Private Shared Function tsTo_m(ByVal tsIn As TimeSpan) As TimeSpan
        ' Days, seconds and milliseconds are all dropped, since only Hours and Minutes are copied:
        ' 1.02:30:45 becomes 02:30:00.
        Dim ts As New TimeSpan(tsIn.Hours, tsIn.Minutes, 0)
        Return ts
    End Function
    ''' <summary>
    ''' Purpose: Increase the scan time
    ''' by one.
    ''' </summary>
    Private Sub btnUpActivityTimeout_Click(sender As Object, e As EventArgs) Handles btnUpActivityTimeout.Click
        ' The scan time buttons use the timers permission, not the options menu permission.
        If userHasPermission(SecurityPermissionKeys.TimersFormTimers) Then
            Try
                'Increment the scan timer by one
                Dim scanTime As Decimal
                ' Stepping past the maximum wraps to the minimum; with a range of 1 to 10,
                ' pressing up at 10 gives 1.
                scanTime = nudScanTime.Value + Decimal.One

                'Has the timelimit reached the Max?
                If scanTime > nudScanTime.Properties.MaxValue Then
                    nudScanTime.Value = nudScanTime.Properties.MinValue
                Else
                    nudScanTime.Value = scanTime
                End If

            Catch ex As Exception
                LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                       Me.Text, ex.Message & vbNewLine & ex.ToString)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Purpose: Decrease the scan time
    ''' by one.
    ''' </summary>
    Private Sub btnDownActivityTimeout_Click(sender As Object, e As EventArgs) Handles btnDownActivityTimeout.Click
        If userHasPermission(SecurityPermissionKeys.TimersFormTimers) Then
            Try
                'Decrement the scan timer by one
                Dim scanTime As Decimal
                scanTime = nudScanTime.Value - Decimal.One

                'Has the timelimit reached the Min?
                If scanTime < nudScanTime.Properties.MinValue Then
                    nudScanTime.Value = nudScanTime.Properties.MaxValue
                Else
                    nudScanTime.Value = scanTime
                End If

            Catch ex As Exception
                LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                       Me.Text, ex.Message & vbNewLine & ex.ToString)
            End Try
        End If
    End Sub
    Private Sub btnRFIDPing_Click(sender As Object, e As EventArgs) Handles btnRFIDPing.Click
        Try
            ' The button is disabled only while the ping call runs.
            btnRFIDPing.Enabled = False
            pingSpeedwayIP(txtSpeedwayIPAddressValue.Text)
            btnRFIDPing.Enabled = True
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub
End Class
