' Shows the application's settings in an options dialog and writes them back. Values come from
' App.Configuration and My.Settings, and the text boxes that have rules are filled by registering
' them with a FormValidator. The validator must exist before LoadConfigurations runs, so OnLoad
' creates it first. A row of menu buttons in tlpMenu picks pages in tbcPanels through the naming
' rule btnX to tabX. OK runs isDataValid in a fixed order and then SaveConfiguration, which
' persists both stores. Page navigation and saving are gated by permission checks. Test buttons
' send an e-mail, open a SQL connection or ping the reader, using the unsaved values on the form.
Imports Westwind.Utilities
Imports System.Windows.Forms
Imports System.Management

Imports NorthernApex
Imports NorthernApex.Windows.Forms

Imports NorthernApex.CabineTRACK.Primewood
Imports NorthernApex.CabineTRACK.Primewood.Extensions
Imports NorthernApex.CabineTRACK.Primewood.LabelPrinting
Imports NorthernApex.CabineTRACK.Primewood.Options
Imports NorthernApex.CabineTRACK.AWC
Imports NorthernApex.RFID.EPCglobal
Imports NorthernApex.RFID.Impinj
#Region " Imports "
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Math
Imports NorthernApex.Logger
#End Region ' Imports
Imports System.IO
Imports NorthernApex.Security
Imports NorthernApex.Logger.AppLogger
Imports NorthernApex.CabineTRACK.Common
Imports Westwind.Utilities.Configuration
Imports System.Net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The designer container is disposed only on an explicit Dispose. On the finalizer path
        ' (disposing False), managed objects are left alone, and a form without designer
        ' components has components set to Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets the Handles clauses below bind to these controls; btnTagData,
    ''' btnShifts and btnEmailNotification are among the eight menu buttons routed through
    ''' Control_Click.
    ''' </summary>
    Friend WithEvents btnTagData As System.Windows.Forms.Button
    Friend WithEvents btnShifts As System.Windows.Forms.Button
    Friend WithEvents tabShifts As System.Windows.Forms.TabPage
    Friend WithEvents lblShift1StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift1StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShift2StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift2StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblShift3StartTime As System.Windows.Forms.Label
    Friend WithEvents dtpShift3StartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbRunInSAMode As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Both btnOFD and btnFDB write into this box; isDataValid requires its text to name an
    ''' existing folder, and SaveConfiguration stores it trimmed.
    ''' </summary>
    Friend WithEvents txtFileLocation As System.Windows.Forms.TextBox
    Friend WithEvents btnOFD As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ofdItemNumbers As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cbVerboseLoggingEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnEmailNotification As System.Windows.Forms.Button
    ''' <summary>
    ''' Validated only while e-mail notifications are ticked, because SetEmailNotificationState adds
    ''' or removes its rule together with the other SMTP fields.
    ''' </summary>
    Friend WithEvents txtEmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmailUserId As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    ''' <summary>
    ''' The two spinners in this group load from MaxOverage_Item and MaxOverage_Pallet and are saved
    ''' back unchanged; no validator rule covers them.
    ''' </summary>
    Friend WithEvents gbxMaxOverage As System.Windows.Forms.GroupBox
    Friend WithEvents nudMaxItemOvr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudMaxPalletOvr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Read with CInt in the test e-mail handler, so blank or non-numeric text throws there; the
    ''' validator rule for it is 1 to 65535.
    ''' </summary>
    Friend WithEvents txtSMTPort As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    ''' <summary>
    ''' Registered as an integer from 10 to 65535 and checked on OK before the reader fields.
    ''' </summary>
    Friend WithEvents txtHostPort As System.Windows.Forms.TextBox
    Friend WithEvents txtHostIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnFDB As System.Windows.Forms.Button
    Friend WithEvents FBDItemFile As System.Windows.Forms.FolderBrowserDialog

#Region "Class Attributes"

    Protected mReaderCtrl As LLRPControl

    Private mCurrentTab As TabPage
    Private mInitialized As Boolean
    ''' <summary>
    ''' Created in OnLoad; every Add call registers a control with its stored value and rule, and
    ''' isDataValid asks it about each control in turn, so anything that uses it before OnLoad meets
    ''' Nothing.
    ''' </summary>
    Private mValidator As FormValidator
    Private mCurrentValue As String
    Private mAwcConfigs As Object

#End Region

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

    Private mSelTagSizeChangeFromBld As Boolean 'Indicates that the selectedindexchanged event handler
    '   was changing to the size selected by the user which is being shown from the textboxes.
    '   Detects if the size change was done because the user picked a new tag size or because
    '   the user changed the length/start of the tag id in the textbox.

    Private mFDBConnectionString As String ' Used to hold the tested database connection string.
    '   Save it now so it can be saved as the config variable on the Save method.

#End Region ' Member Variables

#Region " Public Constructors "

    ''' <summary>
    ''' ViewOnly is only stored here; OnLoad applies it. Controls exist only after
    ''' InitializeComponent, so InitFormControls and the button and label changes below must follow
    ''' that call.
    ''' </summary>
    Public Sub New(ViewOnly As Boolean)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        mAwcConfigs = Nothing
        Me.mViewOnly = False
        Me.mFDBConnectionString = ""

        InitFormControls()

        ' Assigned after InitFormControls, so nothing in that call sees the caller's value; OnLoad
        ' reads it when it enables or disables the pages.
        mViewOnly = ViewOnly

        ' The test-connection button is hidden from construction on, and the two RG900 labels
        ' below start empty.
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

        ' Calling the base first raises the Load event for any subscribers before this form fills
        ' itself.
        MyBase.OnLoad(e)

        ' Any failure during setup is only logged, so the form still opens; controls after the
        ' failing step stay at designer values, and mValidator stays Nothing if the failure came
        ' before it was created.
        Try
            ' Determine if options can be modified or only viewed.
            For Each ctrl As Control In Me.tbcPanels.TabPages
                ' Disabling a TabPage disables every control on it, so in view mode nothing on the
                ' pages can be edited.
                ctrl.Enabled = Not mViewOnly
            Next

            Me.mAwcConfigs = Nothing

            ' Only btnGeneral gets its page stored in Tag; the navigation code does not read Tag
            ' and looks the page up by name on every selection.
            Me.SetButtonTagAndAssociateTabPage(btnGeneral)

            ' Safe before the validator exists, because selectButton touches only button colours,
            ' the selected tab and the caption; without OptionsFormMenu permission no page is
            ' selected here.
            Me.selectButton(btnGeneral)

            Me.cboFilterValue.Items.Clear()
            ' Every FilterValues member whose name does not start with "EX" is listed by name;
            ' SaveConfiguration turns the chosen name back into the enum with Enum.Parse.
            For Each val As AWC96.FilterValues In [Enum].GetValues(GetType(AWC96.FilterValues))
                If Not val.ToString().StartsWith("EX") Then
                    Me.cboFilterValue.Items.Add(String.Format("{0}", val))
                End If
            Next

            ' Create the form validator to do the form field validations.
            mValidator = New FormValidator()
            ' When the validator moves focus to a control, its page is brought forward. This works
            ' only if the control sits directly on a TabPage; otherwise TryCast gives Nothing and
            ' selectTab returns without switching.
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

    ''' <summary>
    ''' Fills the lists the form offers before any value is loaded.
    ''' </summary>
    Private Sub InitFormControls()
        ' GetPortNames returns the serial port names present on the machine when the form is
        ' built, such as COM1 or COM3; with none present, the combo stays empty.
        cboZebraPrinterPort.Items.Clear()
        cboZebraPrinterPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
    End Sub

    ''' <summary>
    ''' Keeps the menu button's tab page in its Tag, found by the naming rule btnX to tabX.
    ''' </summary>
    Private Sub SetButtonTagAndAssociateTabPage(ByVal btn As Button)
        ' For example, "btnGeneral" gives Substring(3) "General", and the whole tree under
        ' tbcPanels is searched for "tabGeneral"; if no page has that name, Tag is Nothing.
        btn.Tag = FindControl(tbcPanels, "tab" & btn.Name.Substring(3))
    End Sub

    ''' <summary>
    ''' Sends a test message with the SMTP fields as they stand on the form. clsElectronicMail shows
    ''' its own box when sending fails.
    ''' </summary>
    Private Sub btnSendTestEmail_Click(sender As Object, e As EventArgs) Handles btnSendTestEmail.Click
        Try
            ' Takes every value from the text boxes rather than App.Configuration, so unsaved
            ' edits can be tried. A bad port number or any send error lands in the Catch, which
            ' shows the message instead of logging it.
            Dim Mail As New clsElectronicMail(txtSMTPServerName.Text.Trim, txtEmailUserId.Text.Trim, txtEmailPassword.Text.Trim, CInt(txtSMTPort.Text.Trim))
            Mail.FromAddr = txtFromAddress.Text.Trim
            Mail.ToAddr = txtToAddress.Text.Trim
            Mail.Subject = txtSubject.Text.Trim
            ' A False return shows nothing here; only a True return gets a confirmation box.
            If Mail.SendEmail("Test e-mail from " & App.Configuration.StationName) Then
                BigMessageBox.Show("Test e-mail sent.", "Ok!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            BigMessageBox.Show(ex.Message, CAPTION_EXCEPTION, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the EncryptStringSHA256 result of the typed current password with the stored
    ''' InstalledResourceCode. Only when they match and both new entries are equal is the new value
    ''' stored and written, and the three boxes cleared; otherwise the boxes keep what was typed.
    ''' </summary>
    Private Sub btnSetNewPassword_Click(sender As Object, e As EventArgs) Handles btnSetNewPassword.Click

        Try
            If Security.EncryptStringSHA256(txtCurrentPassword.Text) = App.Configuration.InstalledResourceCode Then
                If txtNewPassword1.Text = txtNewPassword2.Text Then
                    App.Configuration.InstalledResourceCode = Security.EncryptStringSHA256(txtNewPassword1.Text)
                    ' Written at once, so the password change stands even if the dialog is later
                    ' closed with Cancel.
                    App.Configuration.Write()
                    txtCurrentPassword.Text = Nothing
                    txtNewPassword1.Text = Nothing
                    txtNewPassword2.Text = Nothing
                    Return
                End If
                ' Reached when the current password matched but the two new entries differ.
                BigMessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0)
                Return
            End If
            ' Reached when the current password does not match the stored value.
            BigMessageBox.Show("", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, 0)

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' TestSqlConnection catches its own exceptions, so the button is re-enabled after every test.
    ''' </summary>
    Private Sub btnSQLTest_Click(sender As Object, e As EventArgs) Handles btnSQLTest.Click

        Try
            btnSQLTest.Enabled = False
            TestSqlConnection(txtSQLConnectionString.Text.Trim())
            btnSQLTest.Enabled = True

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Opens and closes a fresh connection with the given string, and keeps the string in
    ''' mFDBConnectionString only if Open succeeds. A malformed string throws when assigned to
    ''' ConnectionString and is reported by the general Catch; a server failure is reported by the
    ''' SqlException Catch. Both leave the stored string unchanged.
    ''' </summary>
    Private Sub TestSqlConnection(connectionString As String)

        Try
            Try
                Using conn As New SqlConnection()
                    conn.ConnectionString = connectionString
                    conn.Open()
                    conn.Close()
                End Using
                ' Set only after the Using block has closed and disposed the connection.
                mFDBConnectionString = connectionString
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

    ''' <summary>
    ''' DialogResult is set only after validation passes and SaveConfiguration has run, and setting
    ''' it closes a modal form. A failed validation keeps the form open at the bad field. Without
    ''' save permission, SaveConfiguration writes nothing, yet the form still closes with OK.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        Try
            If isDataValid() Then
                SaveConfiguration()
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Nothing is written on Cancel, apart from a password change, which was already written when
    ''' it was set.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

#End Region ' Button Handlers

#Region " Validation "

    ''' <summary>
    ''' Public handler attached in OnLoad; the control's Parent must be the TabPage itself, so
    ''' controls nested inside a container on a page cause no switch.
    ''' </summary>
    Public Sub mValidator_MovingFocusToControl(Ctrl As Control)
        selectTab(TryCast(Ctrl.Parent, TabPage), Nothing)
    End Sub

#End Region ' Validation

#Region " Configuration "

    ''' <summary>
    ''' Fills the controls from App.Configuration and My.Settings. Boxes with rules go through
    ''' mValidator, which also records the rule isDataValid checks later, so this must run after the
    ''' validator is created. One Try covers all lines, so a failure leaves the later controls
    ''' unfilled.
    ''' </summary>
    Private Sub LoadConfigurations()

        Try
            mValidator.AddNotBlank(txtStationName, App.Configuration.StationName)
            ' CDec keeps fractional seconds; for example, a stored 00:01:30.5 loads as 90.5.
            nudScanTime.Value = CDec(My.Settings.PalletScanTimer.TotalSeconds)
            cbRunInSAMode.Checked = App.Configuration.RunSystemStandAlone
            txtFileLocation.Text = App.Configuration.ItemNumberFileLocation
            cbVerboseLoggingEnabled.Checked = App.Configuration.VerboseLoggingEnabled
            ' A standard NumericUpDown throws when Value is outside its Minimum and Maximum, which
            ' would stop the remaining loads.
            nudMaxItemOvr.Value = App.Configuration.MaxOverage_Item
            nudMaxPalletOvr.Value = App.Configuration.MaxOverage_Pallet
            mValidator.AddIPAddress(txtSpeedwayIPAddressValue, App.Configuration.ReaderIPAdrs)
            ' Transmit power is registered as a double between 10.0 and 32.0; SaveConfiguration
            ' later assigns the text directly to the numeric setting.
            mValidator.AddDouble(txtRFIDPower, App.Configuration.ReaderTxPower_dBm, 10.0, 32.0, 5, False, False)
            ' Sensitivity is stored as a number but edited as text, so it is converted with
            ' ToString and registered with a custom regular expression rule.
            mValidator.AddCustomRegEx(txtRxSensitivity, App.Configuration.ReaderRxSens_dBm.ToString(), "", True)
            mValidator.AddIPAddress(txtHostIPAddress, App.Configuration.HostIPAddress)
            ' For example, 80 or 5084 pass on OK, and 5 fails because the lower bound is 10.
            mValidator.AddInteger(txtHostPort, App.Configuration.HostPort, 10, 65535, False, False)
            mValidator.AddNotBlank(txtSQLConnectionString, App.Configuration.HostDBConnectionString.Trim())
            ' The text is read back straight after registration, so the validator is relied on to
            ' put the stored string into the box; this gives mFDBConnectionString a value even if
            ' no test is run.
            mFDBConnectionString = txtSQLConnectionString.Text.Trim()
            ' Runs after the validator exists because it adds or removes the SMTP rules; the same
            ' method runs on every change of the checkbox.
            SetEmailNotificationState(App.Configuration.EnableEmailNotifications)
            ' This baseline lets isDataValid ask for confirmation when the connection string has
            ' been changed.
            _oldSQLConnectString = txtSQLConnectionString.Text.Trim()
            ' The pickers hold DateTime values, so each stored TimeSpan is placed on today's date;
            ' for example, 06:30 becomes today at 06:30. Only TimeOfDay is read back on save.
            dtpShift1StartTime.Value = Today.Add(My.Settings.Shift1StartTime)
            dtpShift2StartTime.Value = Today.Add(My.Settings.Shift2StartTime)
            dtpShift3StartTime.Value = Today.Add(My.Settings.Shift3StartTime)
            cboZebraPrinterPort.Text = App.Configuration.Zebra_Com
            ' The manufacturer, plant and station codes each accept 0 through 15.
            mValidator.AddInteger(txtMfrCode, App.Configuration.AWC96_MfrCode, 0, 15, False, False)
            mValidator.AddInteger(txtPlantCode, App.Configuration.AWC96_PlantCode, 0, 15, False, False)
            mValidator.AddInteger(txtStationId, App.Configuration.AWC96_StationId, 0, 15, False, False)
            ' The stored number is cast to the enum and shown by name. A number with no named
            ' member shows as digits, which Enum.Parse also accepts on save.
            cboFilterValue.Text = CType(App.Configuration.AWC96_FilterValue, AWC96.FilterValues).ToString()

        Catch ex As Exception
            ' Log the exception.
            AppLogger.LogMsg(LogLevel.Error, "", Me.Text, ex.Message & "   " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' When enabled, registers the six SMTP fields with their configured values; when disabled,
    ''' removes their rules so nothing blocks OK. Also enables or disables the seven e-mail boxes.
    ''' </summary>
    Private Sub SetEmailNotificationState(enabled As Boolean)

        Try
            ' Setting Checked raises CheckedChanged when the value actually changes, which runs
            ' this method once more with the same value before this call finishes.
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
            ' The subject is refilled from the configuration on every call, whether enabling or
            ' disabling, and has no validation rule.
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



    ''' <summary>
    ''' The page last switched to by selectTab, used to skip the work when the same page is
    ''' requested again.
    ''' </summary>
    Private _pnlCurrent As TabPage
    ''' <summary>
    ''' The trimmed connection string as loaded, compared against on OK.
    ''' </summary>
    Private _oldSQLConnectString As String

    ''' <summary>
    ''' Checks fields in a fixed order and stops at the first failure: it shows a message, brings
    ''' that field's page forward and selects the field. The order decides where the user lands when
    ''' several fields are wrong. Any exception returns False with no message.
    ''' </summary>
    Private Function isDataValid() As Boolean
        Try

            ' The path must name an existing folder; a path to a file fails Directory.Exists.
            If Not Directory.Exists(txtFileLocation.Text) Then
                MessageBox.Show(MsgWhereIsFolder,
                                MsgInvalidData,
                                MessageBoxButtons.OK,
                                MessageBoxIcon.Error)
                ' Uses selectButton so the menu highlight and caption follow. The later checks set
                ' SelectedTab directly and leave the button colours and _pnlCurrent as they were.
                selectButton(btnGeneral)
                txtFileLocation.SelectAll()
                txtFileLocation.Focus()
                Return False
            End If

            'General Variables
            If Not mValidator.IsControlValid(txtStationName) Then
                BigMessageBox.Show(MsgWhatAreStationName,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabGeneral")
                txtStationName.Select()
                Return False
            End If

            'XPortal Communication Variables
            'What is the PC IP Address
            If Not mValidator.IsControlValid(txtHostIPAddress) Then
                BigMessageBox.Show(MsgWhatAreIPAddress,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                ' The host address and port fields are sent to the tabDatabase page.
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabDatabase")
                txtHostIPAddress.Select()
                Return False
            End If
            'What is the PC Port to listen on?
            If Not mValidator.IsControlValid(txtHostPort) Then
                BigMessageBox.Show(MsgWhatArePort,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabDatabase")
                txtHostPort.Select()
                Return False
            End If

            'RFID Variables (flatcables, staging, high speed, docks)
            'What is the IP address of the RFID controller  
            'What is the Transmit Power
            'What is the Reception Sensitivity

            If Not mValidator.IsControlValid(txtSpeedwayIPAddressValue) Then
                BigMessageBox.Show(MsgWhatAreSpeedwayAddress,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                ' The reader address, power and sensitivity fields are sent to the tabXPortal
                ' page.
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabXPortal")
                txtSpeedwayIPAddressValue.Select()
                Return False
            End If

            If Not mValidator.IsControlValid(txtRFIDPower) Then
                BigMessageBox.Show(MsgWhatAreRFIDPower,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabXPortal")
                txtRFIDPower.Select()
                Return False
            End If

            If Not mValidator.IsControlValid(txtRxSensitivity) Then
                BigMessageBox.Show(MsgWhatAreRFIDSensitivity,
                                   MsgInvalidData,
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   MessageBoxIcon.Error)
                tbcPanels.SelectedTab = tbcPanels.TabPages("tabXPortal")
                txtRxSensitivity.Select()
                Return False
            End If

            'Database
            If txtSQLConnectionString.Text.Trim = "" Then
                Dim msgDialogResult As DialogResult
                ' An empty connection string is allowed once the user answers Yes; any other
                ' answer returns to the field.
                msgDialogResult = MessageBox.Show(Msg_User_Sure_SQL_Connection_Empty, Msg_Database, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If msgDialogResult <> System.Windows.Forms.DialogResult.Yes Then
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabDatabase")
                    txtSQLConnectionString.Select()
                    Return False
                End If
            End If

            ' Compared trimmed on both sides, so adding only spaces is not a change. A loaded
            ' string that was cleared triggers both questions in turn.
            If txtSQLConnectionString.Text.Trim <> _oldSQLConnectString Then
                Dim msgDialogResult As DialogResult
                msgDialogResult = MessageBox.Show(Msg_User_Sure_SQL_Connection_Changed, Msg_Database, MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                If msgDialogResult <> System.Windows.Forms.DialogResult.Yes Then
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabDatabase")
                    txtSQLConnectionString.Select()
                    Return False
                End If
            End If

            'Email Notifications
            If chkEnableEmailNotifications.Checked Then
                If Not mValidator.IsControlValid(txtSMTPServerName) Then
                    BigMessageBox.Show(MsgWhatAreSMTPSrvr,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtSMTPServerName.Select()
                    Return False
                End If

                If Not mValidator.IsControlValid(txtSMTPort) Then
                    ' The SMTP port rule is 1 to 65535; the same message as for the host port is
                    ' shown.
                    BigMessageBox.Show(MsgWhatArePort,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtSMTPort.Select()
                    Return False
                End If

                If Not mValidator.IsControlValid(txtEmailUserId) Then
                    BigMessageBox.Show(MsgWhatAreID,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtEmailUserId.Select()
                    Return False
                End If

                If Not mValidator.IsControlValid(txtEmailPassword) Then
                    BigMessageBox.Show(MsgWhatArePass,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtEmailPassword.Select()
                    Return False
                End If

                If Not mValidator.IsControlValid(txtFromAddress) Then
                    BigMessageBox.Show(MsgWhatIsEmailFrom,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtFromAddress.Select()
                    Return False
                End If

                If Not mValidator.IsControlValid(txtToAddress) Then
                    BigMessageBox.Show(MsgWhatIsEmailRecipient,
                                       MsgInvalidData,
                                       System.Windows.Forms.MessageBoxButtons.OK,
                                       MessageBoxIcon.Error)
                    tbcPanels.SelectedTab = tbcPanels.TabPages("tabEmailNotification")
                    txtToAddress.Select()
                    Return False
                End If

            End If

            'Were all the tests passed?
            Return True
        Catch ex As Exception
            ' Any exception counts as invalid without a message, so OK leaves the form open.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Copies every control back to App.Configuration and My.Settings, then saves both; without
    ''' OptionsFormSave permission nothing is written. Text is assigned to numeric settings and
    ''' converted on assignment. A conversion or parse error throws before the two saves, leaving
    ''' App.Configuration changed in memory but not written.
    ''' </summary>
    Private Sub SaveConfiguration()

        If userHasPermission(SecurityPermissionKeys.OptionsFormSave) Then
            Try
                'GENERAL VARIABLES
                App.Configuration.StationName = txtStationName.Text
                ' TimeSpan.FromSeconds takes a Double, so the Decimal is widened; for example, 45
                ' gives 00:00:45.
                My.Settings.PalletScanTimer = TimeSpan.FromSeconds(nudScanTime.Value)
                App.Configuration.RunSystemStandAlone = cbRunInSAMode.Checked
                App.Configuration.ItemNumberFileLocation = txtFileLocation.Text.Trim
                App.Configuration.MaxOverage_Item = nudMaxItemOvr.Value
                App.Configuration.MaxOverage_Pallet = nudMaxPalletOvr.Value
                App.Configuration.VerboseLoggingEnabled = cbVerboseLoggingEnabled.Checked

                'PALLET SCANNER Communication Variables
                App.Configuration.ReaderIPAdrs = txtSpeedwayIPAddressValue.Text
                ' Assigned as text and converted on assignment; isDataValid has already checked
                ' that the text is a double in range.
                App.Configuration.ReaderTxPower_dBm = txtRFIDPower.Text
                App.Configuration.ReaderRxSens_dBm = txtRxSensitivity.Text

                'XPortal Communication Variables
                App.Configuration.HostIPAddress = txtHostIPAddress.Text.Trim
                ' Text converted to the port number; isDataValid has already checked the range 10
                ' to 65535.
                App.Configuration.HostPort = txtHostPort.Text

                'Database connection string
                App.Configuration.HostDBConnectionString = txtSQLConnectionString.Text.Trim

                'Email Notification Configuration Variables
                App.Configuration.EnableEmailNotifications = chkEnableEmailNotifications.Checked
                ' With notifications off, the stored SMTP values are kept as they were, so ticking
                ' the box later brings them back.
                If chkEnableEmailNotifications.Checked Then
                    App.Configuration.EmailServer = txtSMTPServerName.Text.Trim
                    App.Configuration.EmailPort = txtSMTPort.Text.Trim
                    App.Configuration.EmailUser = txtEmailUserId.Text.Trim
                    App.Configuration.EmailPass = txtEmailPassword.Text.Trim
                    App.Configuration.EmailAddress = txtToAddress.Text.Trim
                    App.Configuration.EmailFrom = txtFromAddress.Text.Trim
                    App.Configuration.EmailSubj = txtSubject.Text.Trim
                End If

                'Shift start times, tag data and label printer
                My.Settings.Shift1StartTime = tsTo_m(dtpShift1StartTime.Value.TimeOfDay)
                ' Seconds are dropped by tsTo_m; for example, a picker at 06:30:45 is stored as
                ' 06:30:00.
                My.Settings.Shift2StartTime = tsTo_m(dtpShift2StartTime.Value.TimeOfDay)
                My.Settings.Shift3StartTime = tsTo_m(dtpShift3StartTime.Value.TimeOfDay)
                App.Configuration.Zebra_Com = cboZebraPrinterPort.Text
                App.Configuration.AWC96_MfrCode = txtMfrCode.Text
                App.Configuration.AWC96_PlantCode = txtPlantCode.Text
                App.Configuration.AWC96_StationId = txtStationId.Text
                ' Enum.Parse accepts a member name or a number. Any other text throws, is logged,
                ' and skips both saves below.
                App.Configuration.AWC96_FilterValue = [Enum].Parse(GetType(AWC96.FilterValues), cboFilterValue.Text)

                'SAVE CONFIGURATIONS
                My.Settings.Save()
                ' My.Settings is saved before the configuration is written, so a failure in Write
                ' leaves only the settings persisted.
                App.Configuration.Write()
            Catch ex As Exception
                ' The failure is only logged, and btnOK_Click still closes the form with OK.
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
            ' Relies on the naming rule btnX to tabX: "btnXPortal" finds "tabXPortal". A name shorter
            ' than three characters throws, and the exception is logged.
            Dim tp As TabPage = TryCast(FindControl(tbcPanels, "tab" & btnSelected.Name.Substring(3)), TabPage)
            ' Passing the button along lets the caption use its text without a second search.
            selectTab(tp, btnSelected)
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
             Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Without OptionsFormMenu permission, nothing changes. When the page is not the current one,
    ''' it is selected and recorded, and the caption is set from the menu button's text plus
    ''' STR_OPTION. When no button is given (the validator path), the button is found from the page
    ''' name, falling back to STR_OPTIONS.
    ''' </summary>
    Private Sub selectTab(ByVal tp As TabPage, ByVal tlpBtn As Button)
        If userHasPermission(SecurityPermissionKeys.OptionsFormMenu) Then
            Try
                If tp Is Nothing Then Return
                ' Equals on a TabPage compares references; a Nothing _pnlCurrent on the first call
                ' never matches, so the first request always switches.
                If Not tp.Equals(_pnlCurrent) Then
                    tbcPanels.SelectedTab = tp
                    _pnlCurrent = tp

                    ' For example, page tabShifts leads to a search for btnShifts in tlpMenu.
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
    ''' <summary>
    ''' Returns the control with that name anywhere under the panel only if it is a Button; a
    ''' missing container or a match of another type gives Nothing.
    ''' </summary>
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
    ''' At each level, the direct children are checked by name before any child's subtree is
    ''' searched, so a direct child wins over a deeper control with the same name. Subtrees are then
    ''' searched in control order, and the first match is returned; no match gives Nothing.
    ''' </summary>
    Private Function FindControl(ByVal pnlC As Control,
                                  ByVal strName As String) As Control
        Try
            For Each ctl As Control In pnlC.Controls
                If ctl.Name = strName Then Return ctl
            Next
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
        ' Inverse of the naming rule: "tabXPortal" gives "btnXPortal". tp must not be Nothing; the only
        ' caller shown checks this first.
        Return "btn" & tp.Name.Substring(3)
    End Function
    ''' <summary>
    ''' One handler serves all eight menu buttons; each must follow the btnX to tabX naming so that
    ''' selectButton can find its page.
    ''' </summary>
    Private Sub Control_Click(sender As Object, e As EventArgs) Handles btnDatabase.Click,
                                                                        btnGeneral.Click,
                                                                        btnSecurity.Click,
                                                                        btnXPortal.Click,
                                                                        btnEmailNotification.Click,
                                                                        btnZebra.Click,
                                                                        btnTagData.Click,
                                                                        btnShifts.Click

        Try
            ' TryCast gives Nothing for a sender that is not a Button, and selectButton then only
            ' resets the colours.
            Dim btnChecked As Button = TryCast(sender, Button)
            selectButton(btnChecked)
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Without OptionsFormMenu permission, the click does nothing. Otherwise every menu button goes
    ''' back to the system colour, the chosen one turns light green, and its page is selected.
    ''' </summary>
    Private Sub selectButton(ByVal btnSelected As Button)
        If userHasPermission(SecurityPermissionKeys.OptionsFormMenu) Then
            Try
                ' For Each with a Button loop variable casts every child of tlpMenu, so the panel
                ' must hold only Buttons; any other child throws, which is logged and stops the
                ' loop.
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
        ' Keeps only Hours and Minutes; Days and seconds are dropped, so 1.02:15:40 becomes
        ' 02:15:00. A TimeOfDay is under one day, so the shift times lose nothing but seconds.
        Return New TimeSpan(tsIn.Hours, tsIn.Minutes, 0)
    End Function
    ''' <summary>
    ''' Purpose: Increase the scan time
    ''' by one.
    ''' </summary>
    Private Sub btnUpActivityTimeout_Click(sender As Object, e As EventArgs) Handles btnUpActivityTimeout.Click
        ' Requires TimersFormTimers permission and wraps around: one step above the maximum goes
        ' to the minimum. For example, with a range of 1 to 60, a value of 60 steps to 1.
        If userHasPermission(SecurityPermissionKeys.TimersFormTimers) Then
            Try
                'Increment the scan timer by one
                Dim scanTime As Decimal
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
        ' The mirror of the up button: one step below the minimum goes to the maximum, so with a
        ' range of 1 to 60, a value of 1 steps to 60.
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
            ' Ping.Send blocks the UI thread for up to the 5000 ms timeout; PingHost catches its
            ' own errors, so the button is always re-enabled.
            btnRFIDPing.Enabled = False
            PingHost(txtSpeedwayIPAddressValue.Text)
            btnRFIDPing.Enabled = True
        Catch ex As Exception
            LogMsg(LogLevel.exception, CAPTION_EXCEPTION,
                   Me.Text, ex.Message & vbNewLine & ex.ToString)
        End Try
    End Sub


#Region " Utility Methods "
    ''' <summary>
    ''' Runs only when the logger reports INFO as active; otherwise the click does nothing at all.
    ''' </summary>
    Private Sub PingHost(ByVal IPAddress As String)
        If AppLogger.ShouldILog(LogLevel.INFO) = True Then
            Try
                Dim ping As System.Net.NetworkInformation.Ping = New System.Net.NetworkInformation.Ping()
                ' A timeout returns a non-success status rather than throwing and shows the
                ' failure box; a blank or unresolvable address throws and is shown by the Catch.
                Dim reply As System.Net.NetworkInformation.PingReply = ping.Send(IPAddress.Trim(), 5000)

                If reply.Status = System.Net.NetworkInformation.IPStatus.Success Then
                    BigMessageBox.Show("Connection Success!", "Ok!",
                    MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, 0)
                Else
                    BigMessageBox.Show("Failed to get ping, " & reply.ToString(), "Ok!",
                    MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
                End If
            Catch ex As Exception
                BigMessageBox.Show(ex.Message, "Failed to create SQL Connection", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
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

    ''' <summary>
    ''' Runs only when Checked changes, so at load it fires only if the stored value differs from
    ''' the checkbox's initial state.
    ''' </summary>
    Private Sub cbRunInSAMode_CheckedChanged(sender As Object, e As EventArgs) Handles cbRunInSAMode.CheckedChanged
        Try
            ' The plain assignment from sender relies on implicit conversion; the handler is wired
            ' only to cbRunInSAMode.
            Dim cb As CheckBox = sender
            If cb.Checked = True Then
                cb.Image = My.Resources.CheckSmall
            Else
                cb.Image = My.Resources.DeleteSmall
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.cbRunInSAMode_CheckedChanged", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts at the current location, and the chosen file's full path replaces the box
    ''' text; Cancel leaves it unchanged.
    ''' </summary>
    Private Sub btnOFD_Click(sender As Object, e As EventArgs) Handles btnOFD.Click
        Try
            With ofdItemNumbers
                .InitialDirectory = txtFileLocation.Text
                If .ShowDialog() = DialogResult.OK Then
                    txtFileLocation.Text = .FileName
                End If
            End With
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.btnOFD_Click", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    ''' <summary>
    ''' Folder variant: starts at the current path and stores the chosen folder, which is the form
    ''' isDataValid checks with Directory.Exists.
    ''' </summary>
    Private Sub btnFDB_Click(sender As Object, e As EventArgs) Handles btnFDB.Click
        Try
            With FBDItemFile

                .SelectedPath = txtFileLocation.Text
                If .ShowDialog() = DialogResult.OK Then
                    txtFileLocation.Text = .SelectedPath
                End If
            End With
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERROR, "frmOptions.btnFDB_Click", New Object() {Me.Text, ex.Message & vbCrLf & ex.ToString()})
        End Try
    End Sub

    Private Sub chkEnableEmailNotifications_CheckedChanged(sender As Object, e As EventArgs) Handles chkEnableEmailNotifications.CheckedChanged
        ' Each toggle enables or disables the SMTP boxes and adds or removes their validation
        ' rules.
        SetEmailNotificationState(chkEnableEmailNotifications.Checked)
    End Sub

    Private Sub btnTestConnection_Click(sender As Object, e As EventArgs) Handles btnTestConnection.Click
    End Sub

#End Region


End Class
