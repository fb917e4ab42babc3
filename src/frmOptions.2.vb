#Region " Imports "

Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Math

Imports NorthernApex.CabineTRACK.AWC
Imports NorthernApex.Logger
Imports NorthernApex.Windows.Forms

#End Region ' Imports

Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Enums "

#End Region ' Enums

#Region " Member Variables "

    Private mPageOrder As List(Of Button)   ' Indicates the order in which tab pages were visited.
                                            ' Used to validate fields in the correct order to
                                            ' prevent showing fields on the next/prev tabs.

    Private mViewOnly As Boolean            ' Controls whether the settings can be changed.

    Private mSelTagSizeBuilding As Boolean  ' Indicates that the selectedindexchanged event handler
                                            '   is setting the length/loc so that it won't call
                                            '   the function to fill the tag start/length fields.

    Private mSelTagSizeChangeFromBld As Boolean 'Indicates that the selectedindexchanged event hanlder
    '   was changing to the size selected by the user which is being shown from the textboxes.
    '   Detects if the size change was done becaues the user picked a new tag size or because
    '   the user changed the length/start of the tag id in the textbox.

    Private mFDBConnectionString As String ' Used to hold the tested database connection string.
    '   Save it now so it can be saved as the config variable on the Save method.

#End Region ' Member Variables

#Region " Public Constructors "

    Public Sub New(ViewOnly As Boolean)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mAwcConfigs = Nothing
        ' mViewOnly only takes the caller's value after InitFormControls, so that call always sees
        ' False. OnLoad is where view-only is applied.
        Me.mViewOnly = False
        Me.mFDBConnectionString = ""

        InitFormControls()

        mViewOnly = ViewOnly

        Me.btnTestConnection.Visible = False

        Me.lblRG900Status.Text = Nothing
        Me.lblRG900Info.Text = Nothing

    End Sub

#End Region ' Public Constructors

#Region " Methods "

#Region " Form Load/Close Events "

    ' The authentication against the installed resource is not done in the form load event, because
    '   if this is not authenticated appropriately and the form is closed, the app will crash
    '   during form closing because the OptionsModified array is referenced but is null.
    ' Therefore, the authentication is done before the form is shown.
    Protected Overrides Sub OnLoad(e As EventArgs)    'Handles MyBase.Load

        MyBase.OnLoad(e)

        Try
            ' Determine if options can be modified or only viewed.
            For Each ctrl As Control In Me.tbcPanels.TabPages
                ' Disabling a tab page disables everything on it. Controls outside the tab pages,
                ' such as OK and Cancel, stay usable.
                ctrl.Enabled = Not mViewOnly
            Next

            Me.mAwcConfigs = Nothing

            Me.SetButtonTagAndAssociateTabPage(btnGeneral)

            Me.ClickTab(btnGeneral)

            Me.cboFilterValue.Items.Clear()
            ' Only enum names not starting with "EX" are listed, and the combo holds the names,
            ' not the numbers.
            For Each val As AWC96.FilterValues In [Enum].GetValues(GetType(AWC96.FilterValues))
                If Not val.ToString().StartsWith("EX") Then
                    Me.cboFilterValue.Items.Add(String.Format("{0}", val))
                End If
            Next

            ' Create the form validator to do the form field validations.
            mValidator = New FormValidator()
            ' When the validator moves focus to a failing field, its tab page is entered so the
            ' field is visible.
            AddHandler mValidator.MovingFocusToControl, AddressOf Me.mValidator_MovingFocusToControl

            ' Load the option value information to be displayed in the form.
            LoadConfigurations()

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "Options.Form_Load", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

#End Region ' Form Load/Close Events

#Region " Button Handlers "

    Private Sub btnSetNewPassword_Click(sender As Object, e As EventArgs) Handles btnSetNewPassword.Click

        Try
            ' The stored admin password is a SHA-256 hash, so the typed current password is hashed
            ' before comparing. Nothing changes unless it matches.
            If Security.EncryptStringSHA256(txtCurrentPassword.Text) = App.Configuration.InstalledResourceCode Then
                ' Two blank new-password boxes count as matching, so a blank new password is
                ' accepted here.
                If txtNewPassword1.Text = txtNewPassword2.Text Then
                    App.Configuration.InstalledResourceCode = Security.EncryptStringSHA256(txtNewPassword1.Text)
                    ' The new password is written at once, so Cancel on the dialog does not undo
                    ' it.
                    App.Configuration.Write()
                    txtCurrentPassword.Text = Nothing
                    txtNewPassword1.Text = Nothing
                    txtNewPassword2.Text = Nothing
                    Return
                End If
                ' The current password matched but the two new entries differ.
                BigMessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                Return
            End If
            ' The current password did not match.
            BigMessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    Private Sub btnSQLTest_Click(sender As Object, e As EventArgs) Handles btnSQLTest.Click

        Try
            ' Disabled while the test blocks so it cannot be started twice. TestSqlConnection
            ' catches everything, so the button is always re-enabled.
            btnSQLTest.Enabled = False
            TestSqlConnection(txtSQLConnectionString.Text.Trim())
            btnSQLTest.Enabled = True

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    Private Sub TestSqlConnection(connectionString As String)

        Try
            Dim connStr As String = connectionString
            Try
                Using conn As New SqlConnection()
                    conn.ConnectionString = connStr
                    conn.Open()
                    conn.Close()
                End Using
                ' Only a connection that opened replaces the tested string. A failed test keeps
                ' the previous one.
                mFDBConnectionString = connStr
                MessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Return

            Catch sqlEx As SqlException
                MessageBox.Show(sqlEx.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return

            Catch innerEx As Exception
                MessageBox.Show(innerEx.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Return
            End Try

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Try
            ' Settings are saved only when every registered field passes. If saving throws,
            ' DialogResult stays unset and the dialog stays open.
            If ValidateOptions() Then
                SaveConfigurations()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Discards unsaved field changes, but a password already set stays set.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region ' Button Handlers

#Region " Validation "

    Public Sub mValidator_MovingFocusToControl(Ctrl As Control)
        ' A control inside a group box has a non-TabPage parent, so Nothing is passed here.
        TabPage_Enter(TryCast(Ctrl.Parent, TabPage), Nothing)
    End Sub

#End Region ' Validation

#Region " Configuration "

    Private Sub LoadConfigurations()

        Dim ex As Exception
        Try
            mValidator.AddNotBlank(txtStationName, App.Configuration.StationName)
            ' NumericUpDown throws when given a value outside its Minimum/Maximum. The Catch then
            ' skips every field loaded after this one, and the same applies to the two overage
            ' values.
            nudScanTime.Value = CDec(My.Settings.PalletScanTimer.TotalSeconds)
            cbRunInSAMode.Checked = App.Configuration.RunSystemStandAlone
            txtFileLocation.Text = App.Configuration.ItemNumberFileLocation
            cbVerboseLoggingEnabled.Checked = App.Configuration.VerboseLoggingEnabled
            nudMaxItemOvr.Value = App.Configuration.MaxOverage_Item
            nudMaxPalletOvr.Value = App.Configuration.MaxOverage_Pallet
            mValidator.AddIPAddress(txtSpeedwayIPAddressValue, App.Configuration.ReaderIPAdrs)
            ' Transmit power must lie between 10.0 and 32.0 dBm.
            mValidator.AddDouble(txtRFIDPower, App.Configuration.ReaderTxPower_dBm, 10.0, 32.0, 5, False, False)
            mValidator.AddCustomRegEx(txtRxSensitivity, App.Configuration.ReaderRxSens_dBm.ToString(), "", True)
            mValidator.AddIPAddress(txtHostIPAddress, App.Configuration.HostIPAddress)
            ' Host port must be 10 to 65535. The SMTP port below allows 1 to 65535.
            mValidator.AddInteger(txtHostPort, App.Configuration.HostPort, 10, 65535, False, False)
            mValidator.AddNotBlank(txtSQLConnectionString, App.Configuration.HostDBConnectionString.Trim())
            ' Starts the tested string from the loaded value, so it is set even if the test button
            ' is never pressed.
            mFDBConnectionString = txtSQLConnectionString.Text.Trim()
            SetEmailNotificationState(App.Configuration.EnableEmailNotifications)

        Catch ex
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Registers the e-mail fields with the validator only while alerts are enabled, so blank
    ''' e-mail fields do not block saving when they are off. The subject is never validated.
    ''' </summary>
    Private Sub SetEmailNotificationState(enabled As Boolean)

        Try
            chkEnableEmailNotifications.Checked = enabled
            If enabled Then
                mValidator.AddNotBlank(txtSMTPServerName, App.Configuration.EmailServer)
                mValidator.AddInteger(txtSMTPort, App.Configuration.EmailPort, 1, 65535, False, False)
                mValidator.AddNotBlank(txtFromAddress, App.Configuration.EmailFrom)
                mValidator.AddNotBlank(txtToAddress, App.Configuration.EmailAddress)
                mValidator.AddNotBlank(txtEmailUserId, App.Configuration.EmailUser)
                mValidator.AddNotBlank(txtEmailPassword, App.Configuration.EmailPass)
            Else
                mValidator.RemoveControl(txtSMTPServerName)
                mValidator.RemoveControl(txtSMTPort)
                mValidator.RemoveControl(txtFromAddress)
                mValidator.RemoveControl(txtToAddress)
                mValidator.RemoveControl(txtEmailUserId)
                mValidator.RemoveControl(txtEmailPassword)
            End If
            txtSubject.Text = App.Configuration.EmailSubj
            txtSMTPServerName.Enabled = enabled
            txtSMTPort.Enabled = enabled
            txtFromAddress.Enabled = enabled
            txtToAddress.Enabled = enabled
            txtEmailUserId.Enabled = enabled
            txtEmailPassword.Enabled = enabled
            txtSubject.Enabled = enabled

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

#End Region ' Configuration

#Region " Toolbar Button Handlers "

#End Region ' Toolbar Button Handlers

#End Region ' Methods

End Class
