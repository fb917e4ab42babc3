Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOptions))
        Me.lblOptionName = New System.Windows.Forms.Label()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblSQLConnectionString = New System.Windows.Forms.Label()
        Me.txtSQLConnectionString = New System.Windows.Forms.TextBox()
        Me.btnSQLTest = New System.Windows.Forms.Button()
        Me.lblSpeedwayIPAddress = New System.Windows.Forms.Label()
        Me.lblRG900Power = New System.Windows.Forms.Label()
        Me.txtRFIDPower = New System.Windows.Forms.TextBox()
        Me.lblRG900PowerUoM = New System.Windows.Forms.Label()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.lblRG900Status = New System.Windows.Forms.Label()
        Me.lblRG900Info = New System.Windows.Forms.Label()
        Me.lblCurrentPassword = New System.Windows.Forms.Label()
        Me.txtCurrentPassword = New System.Windows.Forms.TextBox()
        Me.lblNewPassword1 = New System.Windows.Forms.Label()
        Me.txtNewPassword1 = New System.Windows.Forms.TextBox()
        Me.lblNewPassword2 = New System.Windows.Forms.Label()
        Me.txtNewPassword2 = New System.Windows.Forms.TextBox()
        Me.btnSetNewPassword = New System.Windows.Forms.Button()
        Me.lblStationName = New System.Windows.Forms.Label()
        Me.txtStationName = New System.Windows.Forms.TextBox()
        Me.chkEnableEmailNotifications = New System.Windows.Forms.CheckBox()
        Me.lblSMTPServerName = New System.Windows.Forms.Label()
        Me.txtSMTPServerName = New System.Windows.Forms.TextBox()
        Me.lblFromAdrs = New System.Windows.Forms.Label()
        Me.txtFromAddress = New System.Windows.Forms.TextBox()
        Me.lblToAddress = New System.Windows.Forms.Label()
        Me.txtToAddress = New System.Windows.Forms.TextBox()
        Me.lblSubject = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.btnSendTestEmail = New System.Windows.Forms.Button()
        Me.tbcPanels = New System.Windows.Forms.TabControl()
        Me.tabGeneral = New System.Windows.Forms.TabPage()
        Me.btnFDB = New System.Windows.Forms.Button()
        Me.gbxMaxOverage = New System.Windows.Forms.GroupBox()
        Me.nudMaxPalletOvr = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudMaxItemOvr = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbVerboseLoggingEnabled = New System.Windows.Forms.CheckBox()
        Me.txtFileLocation = New System.Windows.Forms.TextBox()
        Me.btnOFD = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbRunInSAMode = New System.Windows.Forms.CheckBox()
        Me.nudScanTime = New DevExpress.XtraEditors.SpinEdit()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDownActivityTimeout = New System.Windows.Forms.Button()
        Me.btnUpActivityTimeout = New System.Windows.Forms.Button()
        Me.tabXPortal = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRxSensitivity = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnRFIDPing = New System.Windows.Forms.Button()
        Me.txtSpeedwayIPAddressValue = New System.Windows.Forms.TextBox()
        Me.tabSecurity = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtPassword2Current = New System.Windows.Forms.TextBox()
        Me.txtPassword2New1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPassword2New2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSetNewPassword2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tabDatabase = New System.Windows.Forms.TabPage()
        Me.txtHostPort = New System.Windows.Forms.TextBox()
        Me.txtHostIPAddress = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.tabEmailNotification = New System.Windows.Forms.TabPage()
        Me.txtSMTPort = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtEmailPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtEmailUserId = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.tabZebra = New System.Windows.Forms.TabPage()
        Me.cboZebraPrinterPort = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.tabTagData = New System.Windows.Forms.TabPage()
        Me.txtMfrCode = New System.Windows.Forms.TextBox()
        Me.txtStationId = New System.Windows.Forms.TextBox()
        Me.txtPlantCode = New System.Windows.Forms.TextBox()
        Me.lblStationId = New System.Windows.Forms.Label()
        Me.lblPlantCode = New System.Windows.Forms.Label()
        Me.lblMfrCode = New System.Windows.Forms.Label()
        Me.cboFilterValue = New System.Windows.Forms.ComboBox()
        Me.lblFilterValue = New System.Windows.Forms.Label()
        Me.tabShifts = New System.Windows.Forms.TabPage()
        Me.lblShift1StartTime = New System.Windows.Forms.Label()
        Me.dtpShift1StartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblShift2StartTime = New System.Windows.Forms.Label()
        Me.dtpShift2StartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblShift3StartTime = New System.Windows.Forms.Label()
        Me.dtpShift3StartTime = New System.Windows.Forms.DateTimePicker()
        Me.tlpMenu = New System.Windows.Forms.TableLayoutPanel()
        Me.btnEmailNotification = New System.Windows.Forms.Button()
        Me.btnShifts = New System.Windows.Forms.Button()
        Me.btnSecurity = New System.Windows.Forms.Button()
        Me.btnZebra = New System.Windows.Forms.Button()
        Me.btnDatabase = New System.Windows.Forms.Button()
        Me.btnTagData = New System.Windows.Forms.Button()
        Me.btnXPortal = New System.Windows.Forms.Button()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.WhiteWoodToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StainedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FinishedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.GlazedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertPanelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ofdItemNumbers = New System.Windows.Forms.OpenFileDialog()
        Me.FBDItemFile = New System.Windows.Forms.FolderBrowserDialog()
        Me.tbcPanels.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.gbxMaxOverage.SuspendLayout()
        CType(Me.nudMaxPalletOvr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMaxItemOvr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudScanTime.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXPortal.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.tabDatabase.SuspendLayout()
        Me.tabEmailNotification.SuspendLayout()
        Me.tabZebra.SuspendLayout()
        Me.tabTagData.SuspendLayout()
        Me.tabShifts.SuspendLayout()
        Me.tlpMenu.SuspendLayout()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        'lblOptionName
        Me.lblOptionName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblOptionName.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblOptionName.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOptionName.Location = New System.Drawing.Point(197, 12)
        Me.lblOptionName.Margin = New System.Windows.Forms.Padding(3)
        Me.lblOptionName.Name = "lblOptionName"
        Me.lblOptionName.Size = New System.Drawing.Size(568, 24)
        Me.lblOptionName.TabIndex = 1
        Me.lblOptionName.Text = "Option Name"
        'lblSeparator
        Me.lblSeparator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeparator.Location = New System.Drawing.Point(197, 413)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(567, 2)
        Me.lblSeparator.TabIndex = 3
        'btnOK
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(544, 429)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(99, 41)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "Save"
        Me.btnOK.UseVisualStyleBackColor = True
        'btnCancel
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(665, 429)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(99, 41)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = True
        'lblSQLConnectionString
        Me.lblSQLConnectionString.AutoSize = True
        Me.lblSQLConnectionString.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQLConnectionString.Location = New System.Drawing.Point(14, 177)
        Me.lblSQLConnectionString.Name = "lblSQLConnectionString"
        Me.lblSQLConnectionString.Size = New System.Drawing.Size(307, 20)
        Me.lblSQLConnectionString.TabIndex = 0
        Me.lblSQLConnectionString.Text = "SQL Connection String:"
        'txtSQLConnectionString
        Me.txtSQLConnectionString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSQLConnectionString.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLConnectionString.Location = New System.Drawing.Point(17, 200)
        Me.txtSQLConnectionString.Name = "txtSQLConnectionString"
        Me.txtSQLConnectionString.Size = New System.Drawing.Size(516, 26)
        Me.txtSQLConnectionString.TabIndex = 0
        'btnSQLTest
        Me.btnSQLTest.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSQLTest.Location = New System.Drawing.Point(17, 243)
        Me.btnSQLTest.Name = "btnSQLTest"
        Me.btnSQLTest.Size = New System.Drawing.Size(148, 30)
        Me.btnSQLTest.TabIndex = 1
        Me.btnSQLTest.Text = "Test SQL Connection"
        Me.btnSQLTest.UseVisualStyleBackColor = True
        'lblSpeedwayIPAddress
        Me.lblSpeedwayIPAddress.AutoSize = True
        Me.lblSpeedwayIPAddress.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSpeedwayIPAddress.Location = New System.Drawing.Point(48, 21)
        Me.lblSpeedwayIPAddress.Name = "lblSpeedwayIPAddress"
        Me.lblSpeedwayIPAddress.Size = New System.Drawing.Size(106, 24)
        Me.lblSpeedwayIPAddress.TabIndex = 0
        Me.lblSpeedwayIPAddress.Text = "IP Address:"
        'lblRG900Power
        Me.lblRG900Power.AutoSize = True
        Me.lblRG900Power.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRG900Power.Location = New System.Drawing.Point(136, 71)
        Me.lblRG900Power.Name = "lblRG900Power"
        Me.lblRG900Power.Size = New System.Drawing.Size(69, 24)
        Me.lblRG900Power.TabIndex = 2
        Me.lblRG900Power.Text = "Power:"
        'txtRFIDPower
        Me.txtRFIDPower.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRFIDPower.Location = New System.Drawing.Point(211, 68)
        Me.txtRFIDPower.Name = "txtRFIDPower"
        Me.txtRFIDPower.Size = New System.Drawing.Size(57, 29)
        Me.txtRFIDPower.TabIndex = 6
        'lblRG900PowerUoM
        Me.lblRG900PowerUoM.AutoSize = True
        Me.lblRG900PowerUoM.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRG900PowerUoM.Location = New System.Drawing.Point(274, 71)
        Me.lblRG900PowerUoM.Name = "lblRG900PowerUoM"
        Me.lblRG900PowerUoM.Size = New System.Drawing.Size(49, 24)
        Me.lblRG900PowerUoM.TabIndex = 7
        Me.lblRG900PowerUoM.Text = "dBm"
        'btnTestConnection
        Me.btnTestConnection.Location = New System.Drawing.Point(399, 333)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(107, 23)
        Me.btnTestConnection.TabIndex = 4
        Me.btnTestConnection.Text = "Test Connection"
        Me.btnTestConnection.UseVisualStyleBackColor = True
        'lblRG900Status
        Me.lblRG900Status.AutoSize = True
        Me.lblRG900Status.Location = New System.Drawing.Point(512, 343)
        Me.lblRG900Status.Name = "lblRG900Status"
        Me.lblRG900Status.Size = New System.Drawing.Size(49, 13)
        Me.lblRG900Status.TabIndex = 5
        Me.lblRG900Status.Text = "Not Set"
        'lblRG900Info
        Me.lblRG900Info.Location = New System.Drawing.Point(316, 335)
        Me.lblRG900Info.Name = "lblRG900Info"
        Me.lblRG900Info.Size = New System.Drawing.Size(77, 21)
        Me.lblRG900Info.TabIndex = 6
        Me.lblRG900Info.Text = "<Invalid>"
        'lblCurrentPassword
        Me.lblCurrentPassword.AutoSize = True
        Me.lblCurrentPassword.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentPassword.Location = New System.Drawing.Point(83, 28)
        Me.lblCurrentPassword.Name = "lblCurrentPassword"
        Me.lblCurrentPassword.Size = New System.Drawing.Size(139, 20)
        Me.lblCurrentPassword.TabIndex = 0
        Me.lblCurrentPassword.Text = "Current Password"
        'txtCurrentPassword
        Me.txtCurrentPassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCurrentPassword.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCurrentPassword.Location = New System.Drawing.Point(228, 23)
        Me.txtCurrentPassword.Name = "txtCurrentPassword"
        Me.txtCurrentPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtCurrentPassword.Size = New System.Drawing.Size(218, 29)
        Me.txtCurrentPassword.TabIndex = 4
        'lblNewPassword1
        Me.lblNewPassword1.AutoSize = True
        Me.lblNewPassword1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword1.Location = New System.Drawing.Point(105, 62)
        Me.lblNewPassword1.Name = "lblNewPassword1"
        Me.lblNewPassword1.Size = New System.Drawing.Size(117, 20)
        Me.lblNewPassword1.TabIndex = 2
        Me.lblNewPassword1.Text = "New Password"
        'txtNewPassword1
        Me.txtNewPassword1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword1.Location = New System.Drawing.Point(228, 57)
        Me.txtNewPassword1.Name = "txtNewPassword1"
        Me.txtNewPassword1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword1.Size = New System.Drawing.Size(218, 29)
        Me.txtNewPassword1.TabIndex = 5
        'lblNewPassword2
        Me.lblNewPassword2.AutoSize = True
        Me.lblNewPassword2.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNewPassword2.Location = New System.Drawing.Point(38, 98)
        Me.lblNewPassword2.Name = "lblNewPassword2"
        Me.lblNewPassword2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNewPassword2.Size = New System.Drawing.Size(184, 20)
        Me.lblNewPassword2.TabIndex = 4
        Me.lblNewPassword2.Text = "Verify New Password"
        'txtNewPassword2
        Me.txtNewPassword2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNewPassword2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNewPassword2.Location = New System.Drawing.Point(228, 93)
        Me.txtNewPassword2.Name = "txtNewPassword2"
        Me.txtNewPassword2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtNewPassword2.Size = New System.Drawing.Size(218, 29)
        Me.txtNewPassword2.TabIndex = 6
        'btnSetNewPassword
        Me.btnSetNewPassword.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetNewPassword.Location = New System.Drawing.Point(228, 129)
        Me.btnSetNewPassword.Name = "btnSetNewPassword"
        Me.btnSetNewPassword.Size = New System.Drawing.Size(196, 37)
        Me.btnSetNewPassword.TabIndex = 0
        Me.btnSetNewPassword.Text = "Set New Password"
        Me.btnSetNewPassword.UseVisualStyleBackColor = True
        'lblStationName
        Me.lblStationName.AutoSize = True
        Me.lblStationName.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationName.Location = New System.Drawing.Point(57, 9)
        Me.lblStationName.Name = "lblStationName"
        Me.lblStationName.Size = New System.Drawing.Size(127, 24)
        Me.lblStationName.TabIndex = 2
        Me.lblStationName.Text = "Station Name"
        'txtStationName
        Me.txtStationName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStationName.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStationName.Location = New System.Drawing.Point(190, 6)
        Me.txtStationName.Name = "txtStationName"
        Me.txtStationName.Size = New System.Drawing.Size(321, 29)
        Me.txtStationName.TabIndex = 6
        'chkEnableEmailNotifications
        Me.chkEnableEmailNotifications.AutoSize = True
        Me.chkEnableEmailNotifications.Location = New System.Drawing.Point(12, 18)
        Me.chkEnableEmailNotifications.Name = "chkEnableEmailNotifications"
        Me.chkEnableEmailNotifications.Size = New System.Drawing.Size(151, 17)
        Me.chkEnableEmailNotifications.TabIndex = 0
        Me.chkEnableEmailNotifications.Text = "Enable Email Notification"
        Me.chkEnableEmailNotifications.UseVisualStyleBackColor = True
        'lblSMTPServerName
        Me.lblSMTPServerName.AutoSize = True
        Me.lblSMTPServerName.Location = New System.Drawing.Point(28, 45)
        Me.lblSMTPServerName.Name = "lblSMTPServerName"
        Me.lblSMTPServerName.Size = New System.Drawing.Size(102, 13)
        Me.lblSMTPServerName.TabIndex = 1
        Me.lblSMTPServerName.Text = "SMTP Server Name"
        'txtSMTPServerName
        Me.txtSMTPServerName.Location = New System.Drawing.Point(31, 63)
        Me.txtSMTPServerName.Name = "txtSMTPServerName"
        Me.txtSMTPServerName.Size = New System.Drawing.Size(316, 20)
        Me.txtSMTPServerName.TabIndex = 2
        'lblFromAdrs
        Me.lblFromAdrs.AutoSize = True
        Me.lblFromAdrs.Location = New System.Drawing.Point(28, 179)
        Me.lblFromAdrs.Name = "lblFromAdrs"
        Me.lblFromAdrs.Size = New System.Drawing.Size(74, 13)
        Me.lblFromAdrs.TabIndex = 3
        Me.lblFromAdrs.Text = "Send From:"
        'txtFromAddress
        Me.txtFromAddress.Location = New System.Drawing.Point(31, 197)
        Me.txtFromAddress.Name = "txtFromAddress"
        Me.txtFromAddress.Size = New System.Drawing.Size(316, 20)
        Me.txtFromAddress.TabIndex = 4
        'lblToAddress
        Me.lblToAddress.AutoSize = True
        Me.lblToAddress.Location = New System.Drawing.Point(28, 223)
        Me.lblToAddress.Name = "lblToAddress"
        Me.lblToAddress.Size = New System.Drawing.Size(64, 13)
        Me.lblToAddress.TabIndex = 5
        Me.lblToAddress.Text = "Send To(s):"
        'txtToAddress
        Me.txtToAddress.Location = New System.Drawing.Point(31, 241)
        Me.txtToAddress.Name = "txtToAddress"
        Me.txtToAddress.Size = New System.Drawing.Size(316, 20)
        Me.txtToAddress.TabIndex = 6
        'lblSubject
        Me.lblSubject.AutoSize = True
        Me.lblSubject.Location = New System.Drawing.Point(28, 267)
        Me.lblSubject.Name = "lblSubject"
        Me.lblSubject.Size = New System.Drawing.Size(46, 13)
        Me.lblSubject.TabIndex = 7
        Me.lblSubject.Text = "Subject"
        'txtSubject
        Me.txtSubject.Location = New System.Drawing.Point(31, 285)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(316, 20)
        Me.txtSubject.TabIndex = 8
        'btnSendTestEmail
        Me.btnSendTestEmail.Location = New System.Drawing.Point(31, 324)
        Me.btnSendTestEmail.Name = "btnSendTestEmail"
        Me.btnSendTestEmail.Size = New System.Drawing.Size(107, 23)
        Me.btnSendTestEmail.TabIndex = 9
        Me.btnSendTestEmail.Text = "Send Test Email"
        Me.btnSendTestEmail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSendTestEmail.UseVisualStyleBackColor = True
        'tbcPanels
        Me.tbcPanels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbcPanels.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.tbcPanels.Controls.Add(Me.tabGeneral)
        Me.tbcPanels.Controls.Add(Me.tabXPortal)
        Me.tbcPanels.Controls.Add(Me.tabSecurity)
        Me.tbcPanels.Controls.Add(Me.tabDatabase)
        Me.tbcPanels.Controls.Add(Me.tabEmailNotification)
        Me.tbcPanels.Controls.Add(Me.tabZebra)
        Me.tbcPanels.Controls.Add(Me.tabTagData)
        Me.tbcPanels.Controls.Add(Me.tabShifts)
        Me.tbcPanels.ItemSize = New System.Drawing.Size(0, 1)
        Me.tbcPanels.Location = New System.Drawing.Point(193, 42)
        Me.tbcPanels.Name = "tbcPanels"
        Me.tbcPanels.SelectedIndex = 0
        Me.tbcPanels.Size = New System.Drawing.Size(572, 368)
        Me.tbcPanels.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tbcPanels.TabIndex = 4
        Me.tbcPanels.TabStop = False
        'tabGeneral
        Me.tabGeneral.Controls.Add(Me.btnFDB)
        Me.tabGeneral.Controls.Add(Me.gbxMaxOverage)
        Me.tabGeneral.Controls.Add(Me.cbVerboseLoggingEnabled)
        Me.tabGeneral.Controls.Add(Me.txtFileLocation)
        Me.tabGeneral.Controls.Add(Me.btnOFD)
        Me.tabGeneral.Controls.Add(Me.Label7)
        Me.tabGeneral.Controls.Add(Me.cbRunInSAMode)
        Me.tabGeneral.Controls.Add(Me.nudScanTime)
        Me.tabGeneral.Controls.Add(Me.Label1)
        Me.tabGeneral.Controls.Add(Me.btnDownActivityTimeout)
        Me.tabGeneral.Controls.Add(Me.btnUpActivityTimeout)
        Me.tabGeneral.Controls.Add(Me.lblStationName)
        Me.tabGeneral.Controls.Add(Me.txtStationName)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 5)
        Me.tabGeneral.Name = "tabGeneral"
        Me.tabGeneral.Padding = New System.Windows.Forms.Padding(3)
        Me.tabGeneral.Size = New System.Drawing.Size(564, 359)
        Me.tabGeneral.TabIndex = 2
        Me.tabGeneral.Text = "General"
        Me.tabGeneral.UseVisualStyleBackColor = True
        'btnFDB
        Me.btnFDB.Image = My.Resources.Resources.folder
        Me.btnFDB.Location = New System.Drawing.Point(470, 121)
        Me.btnFDB.Name = "btnFDB"
        Me.btnFDB.Size = New System.Drawing.Size(49, 26)
        Me.btnFDB.TabIndex = 106
        Me.btnFDB.UseVisualStyleBackColor = True
        'gbxMaxOverage
        Me.gbxMaxOverage.Controls.Add(Me.nudMaxPalletOvr)
        Me.gbxMaxOverage.Controls.Add(Me.Label12)
        Me.gbxMaxOverage.Controls.Add(Me.nudMaxItemOvr)
        Me.gbxMaxOverage.Controls.Add(Me.Label11)
        Me.gbxMaxOverage.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbxMaxOverage.Location = New System.Drawing.Point(45, 250)
        Me.gbxMaxOverage.Name = "gbxMaxOverage"
        Me.gbxMaxOverage.Size = New System.Drawing.Size(446, 74)
        Me.gbxMaxOverage.TabIndex = 105
        Me.gbxMaxOverage.TabStop = False
        Me.gbxMaxOverage.Text = "Maximum Overage Allowed When Building"
        'nudMaxPalletOvr
        Me.nudMaxPalletOvr.Location = New System.Drawing.Point(339, 32)
        Me.nudMaxPalletOvr.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nudMaxPalletOvr.Name = "nudMaxPalletOvr"
        Me.nudMaxPalletOvr.Size = New System.Drawing.Size(65, 29)
        Me.nudMaxPalletOvr.TabIndex = 3
        Me.nudMaxPalletOvr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label12
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(245, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 24)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Cartons:"
        'nudMaxItemOvr
        Me.nudMaxItemOvr.Location = New System.Drawing.Point(106, 32)
        Me.nudMaxItemOvr.Name = "nudMaxItemOvr"
        Me.nudMaxItemOvr.Size = New System.Drawing.Size(65, 29)
        Me.nudMaxItemOvr.TabIndex = 1
        Me.nudMaxItemOvr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(24, 34)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 24)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Items   :"
        'cbVerboseLoggingEnabled
        Me.cbVerboseLoggingEnabled.AutoSize = True
        Me.cbVerboseLoggingEnabled.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbVerboseLoggingEnabled.Location = New System.Drawing.Point(367, 332)
        Me.cbVerboseLoggingEnabled.Name = "cbVerboseLoggingEnabled"
        Me.cbVerboseLoggingEnabled.Size = New System.Drawing.Size(191, 21)
        Me.cbVerboseLoggingEnabled.TabIndex = 104
        Me.cbVerboseLoggingEnabled.Text = "Verbose Logging Enabled"
        Me.cbVerboseLoggingEnabled.UseVisualStyleBackColor = True
        'txtFileLocation
        Me.txtFileLocation.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileLocation.Location = New System.Drawing.Point(61, 123)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.Size = New System.Drawing.Size(403, 24)
        Me.txtFileLocation.TabIndex = 102
        'btnOFD
        Me.btnOFD.Image = My.Resources.Resources.folder
        Me.btnOFD.Location = New System.Drawing.Point(484, 78)
        Me.btnOFD.Name = "btnOFD"
        Me.btnOFD.Size = New System.Drawing.Size(49, 26)
        Me.btnOFD.TabIndex = 101
        Me.btnOFD.UseVisualStyleBackColor = True
        Me.btnOFD.Visible = False
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Calibri", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(58, 102)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(185, 18)
        Me.Label7.TabIndex = 103
        Me.Label7.Text = "Default Item File Location:"
        'cbRunInSAMode
        Me.cbRunInSAMode.Appearance = System.Windows.Forms.Appearance.Button
        Me.cbRunInSAMode.AutoSize = True
        Me.cbRunInSAMode.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbRunInSAMode.Image = My.Resources.Resources.DeleteSmall
        Me.cbRunInSAMode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbRunInSAMode.Location = New System.Drawing.Point(146, 50)
        Me.cbRunInSAMode.Name = "cbRunInSAMode"
        Me.cbRunInSAMode.Size = New System.Drawing.Size(269, 38)
        Me.cbRunInSAMode.TabIndex = 99
        Me.cbRunInSAMode.Text = "Run In Single Asset Mode"
        Me.cbRunInSAMode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cbRunInSAMode.UseVisualStyleBackColor = True
        'nudScanTime
        Me.nudScanTime.EditValue = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudScanTime.Location = New System.Drawing.Point(232, 204)
        Me.nudScanTime.Name = "nudScanTime"
        Me.nudScanTime.Properties.Appearance.Font = New System.Drawing.Font("Calibri", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nudScanTime.Properties.Appearance.Options.UseFont = True
        Me.nudScanTime.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.nudScanTime.Properties.DisplayFormat.FormatString = "d"
        Me.nudScanTime.Properties.IsFloatValue = False
        Me.nudScanTime.Properties.Mask.EditMask = "d"
        Me.nudScanTime.Properties.MaxValue = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.nudScanTime.Properties.MinValue = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudScanTime.Size = New System.Drawing.Size(100, 32)
        Me.nudScanTime.TabIndex = 3
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(186, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 24)
        Me.Label1.TabIndex = 93
        Me.Label1.Text = "Activity Timeout (s)"
        'btnDownActivityTimeout
        Me.btnDownActivityTimeout.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDownActivityTimeout.Image = My.Resources.Resources.navigate_down
        Me.btnDownActivityTimeout.Location = New System.Drawing.Point(175, 197)
        Me.btnDownActivityTimeout.Name = "btnDownActivityTimeout"
        Me.btnDownActivityTimeout.Size = New System.Drawing.Size(51, 47)
        Me.btnDownActivityTimeout.TabIndex = 4
        Me.btnDownActivityTimeout.TabStop = False
        'btnUpActivityTimeout
        Me.btnUpActivityTimeout.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpActivityTimeout.Image = CType(resources.GetObject("btnUpActivityTimeout.Image"), System.Drawing.Image)
        Me.btnUpActivityTimeout.Location = New System.Drawing.Point(338, 197)
        Me.btnUpActivityTimeout.Name = "btnUpActivityTimeout"
        Me.btnUpActivityTimeout.Size = New System.Drawing.Size(51, 47)
        Me.btnUpActivityTimeout.TabIndex = 5
        Me.btnUpActivityTimeout.TabStop = False
        'tabXPortal
        Me.tabXPortal.Controls.Add(Me.Label2)
        Me.tabXPortal.Controls.Add(Me.txtRxSensitivity)
        Me.tabXPortal.Controls.Add(Me.Label6)
        Me.tabXPortal.Controls.Add(Me.btnRFIDPing)
        Me.tabXPortal.Controls.Add(Me.txtSpeedwayIPAddressValue)
        Me.tabXPortal.Controls.Add(Me.lblSpeedwayIPAddress)
        Me.tabXPortal.Controls.Add(Me.lblRG900Power)
        Me.tabXPortal.Controls.Add(Me.txtRFIDPower)
        Me.tabXPortal.Controls.Add(Me.lblRG900PowerUoM)
        Me.tabXPortal.Controls.Add(Me.btnTestConnection)
        Me.tabXPortal.Controls.Add(Me.lblRG900Status)
        Me.tabXPortal.Controls.Add(Me.lblRG900Info)
        Me.tabXPortal.Location = New System.Drawing.Point(4, 5)
        Me.tabXPortal.Name = "tabXPortal"
        Me.tabXPortal.Padding = New System.Windows.Forms.Padding(3)
        Me.tabXPortal.Size = New System.Drawing.Size(564, 359)
        Me.tabXPortal.TabIndex = 4
        Me.tabXPortal.Text = "Xportal"
        Me.tabXPortal.UseVisualStyleBackColor = True
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(86, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 24)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "RCV Sens:"
        'txtRxSensitivity
        Me.txtRxSensitivity.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRxSensitivity.Location = New System.Drawing.Point(211, 103)
        Me.txtRxSensitivity.Name = "txtRxSensitivity"
        Me.txtRxSensitivity.Size = New System.Drawing.Size(57, 29)
        Me.txtRxSensitivity.TabIndex = 7
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(274, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 24)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "dBm"
        'btnRFIDPing
        Me.btnRFIDPing.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRFIDPing.Location = New System.Drawing.Point(347, 13)
        Me.btnRFIDPing.Name = "btnRFIDPing"
        Me.btnRFIDPing.Size = New System.Drawing.Size(104, 41)
        Me.btnRFIDPing.TabIndex = 5
        Me.btnRFIDPing.Text = "Test Ping"
        Me.btnRFIDPing.UseVisualStyleBackColor = True
        'txtSpeedwayIPAddressValue
        Me.txtSpeedwayIPAddressValue.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSpeedwayIPAddressValue.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSpeedwayIPAddressValue.Location = New System.Drawing.Point(160, 18)
        Me.txtSpeedwayIPAddressValue.Name = "txtSpeedwayIPAddressValue"
        Me.txtSpeedwayIPAddressValue.Size = New System.Drawing.Size(177, 29)
        Me.txtSpeedwayIPAddressValue.TabIndex = 4
        'tabSecurity
        Me.tabSecurity.Controls.Add(Me.GroupBox1)
        Me.tabSecurity.Controls.Add(Me.GroupBox2)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 5)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecurity.Size = New System.Drawing.Size(564, 359)
        Me.tabSecurity.TabIndex = 1
        Me.tabSecurity.Text = "Security"
        Me.tabSecurity.UseVisualStyleBackColor = True
        'GroupBox1
        Me.GroupBox1.Controls.Add(Me.lblCurrentPassword)
        Me.GroupBox1.Controls.Add(Me.btnSetNewPassword)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword2)
        Me.GroupBox1.Controls.Add(Me.lblNewPassword2)
        Me.GroupBox1.Controls.Add(Me.txtNewPassword1)
        Me.GroupBox1.Controls.Add(Me.lblNewPassword1)
        Me.GroupBox1.Controls.Add(Me.txtCurrentPassword)
        Me.GroupBox1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(461, 173)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Change Operator Password"
        'GroupBox2
        Me.GroupBox2.Controls.Add(Me.txtPassword2Current)
        Me.GroupBox2.Controls.Add(Me.txtPassword2New1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtPassword2New2)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.btnSetNewPassword2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(3, 182)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(461, 178)
        Me.GroupBox2.TabIndex = 15
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Change Master Password"
        Me.GroupBox2.Visible = False
        'txtPassword2Current
        Me.txtPassword2Current.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword2Current.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword2Current.Location = New System.Drawing.Point(225, 28)
        Me.txtPassword2Current.Name = "txtPassword2Current"
        Me.txtPassword2Current.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword2Current.Size = New System.Drawing.Size(218, 29)
        Me.txtPassword2Current.TabIndex = 0
        'txtPassword2New1
        Me.txtPassword2New1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword2New1.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword2New1.Location = New System.Drawing.Point(225, 62)
        Me.txtPassword2New1.Name = "txtPassword2New1"
        Me.txtPassword2New1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword2New1.Size = New System.Drawing.Size(218, 29)
        Me.txtPassword2New1.TabIndex = 1
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(80, 33)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 20)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Current Password"
        'txtPassword2New2
        Me.txtPassword2New2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPassword2New2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword2New2.Location = New System.Drawing.Point(225, 98)
        Me.txtPassword2New2.Name = "txtPassword2New2"
        Me.txtPassword2New2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(9679)
        Me.txtPassword2New2.Size = New System.Drawing.Size(218, 29)
        Me.txtPassword2New2.TabIndex = 2
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(35, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(184, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Verify New Password"
        'btnSetNewPassword2
        Me.btnSetNewPassword2.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetNewPassword2.Location = New System.Drawing.Point(225, 134)
        Me.btnSetNewPassword2.Name = "btnSetNewPassword2"
        Me.btnSetNewPassword2.Size = New System.Drawing.Size(196, 37)
        Me.btnSetNewPassword2.TabIndex = 4
        Me.btnSetNewPassword2.Text = "Set New Password"
        Me.btnSetNewPassword2.UseVisualStyleBackColor = True
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(102, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "New Password"
        'tabDatabase
        Me.tabDatabase.Controls.Add(Me.txtHostPort)
        Me.tabDatabase.Controls.Add(Me.txtHostIPAddress)
        Me.tabDatabase.Controls.Add(Me.Label15)
        Me.tabDatabase.Controls.Add(Me.Label14)
        Me.tabDatabase.Controls.Add(Me.lblSQLConnectionString)
        Me.tabDatabase.Controls.Add(Me.txtSQLConnectionString)
        Me.tabDatabase.Controls.Add(Me.btnSQLTest)
        Me.tabDatabase.Location = New System.Drawing.Point(4, 5)
        Me.tabDatabase.Name = "tabDatabase"
        Me.tabDatabase.Size = New System.Drawing.Size(564, 359)
        Me.tabDatabase.TabIndex = 5
        Me.tabDatabase.Text = "Database"
        Me.tabDatabase.UseVisualStyleBackColor = True
        'txtHostPort
        Me.txtHostPort.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHostPort.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHostPort.Location = New System.Drawing.Point(149, 75)
        Me.txtHostPort.Name = "txtHostPort"
        Me.txtHostPort.Size = New System.Drawing.Size(234, 26)
        Me.txtHostPort.TabIndex = 5
        'txtHostIPAddress
        Me.txtHostIPAddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHostIPAddress.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtHostIPAddress.Location = New System.Drawing.Point(149, 20)
        Me.txtHostIPAddress.Name = "txtHostIPAddress"
        Me.txtHostIPAddress.Size = New System.Drawing.Size(234, 26)
        Me.txtHostIPAddress.TabIndex = 4
        'Label15
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(63, 78)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 20)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Host Port:"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(14, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(129, 20)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Host IP Address:"
        'tabEmailNotification
        Me.tabEmailNotification.Controls.Add(Me.txtSMTPort)
        Me.tabEmailNotification.Controls.Add(Me.Label13)
        Me.tabEmailNotification.Controls.Add(Me.txtEmailPassword)
        Me.tabEmailNotification.Controls.Add(Me.Label10)
        Me.tabEmailNotification.Controls.Add(Me.txtEmailUserId)
        Me.tabEmailNotification.Controls.Add(Me.Label9)
        Me.tabEmailNotification.Controls.Add(Me.chkEnableEmailNotifications)
        Me.tabEmailNotification.Controls.Add(Me.lblSMTPServerName)
        Me.tabEmailNotification.Controls.Add(Me.txtSMTPServerName)
        Me.tabEmailNotification.Controls.Add(Me.lblFromAdrs)
        Me.tabEmailNotification.Controls.Add(Me.txtFromAddress)
        Me.tabEmailNotification.Controls.Add(Me.lblToAddress)
        Me.tabEmailNotification.Controls.Add(Me.txtToAddress)
        Me.tabEmailNotification.Controls.Add(Me.lblSubject)
        Me.tabEmailNotification.Controls.Add(Me.txtSubject)
        Me.tabEmailNotification.Controls.Add(Me.btnSendTestEmail)
        Me.tabEmailNotification.Location = New System.Drawing.Point(4, 5)
        Me.tabEmailNotification.Name = "tabEmailNotification"
        Me.tabEmailNotification.Size = New System.Drawing.Size(564, 359)
        Me.tabEmailNotification.TabIndex = 6
        Me.tabEmailNotification.Text = "Email Notifications"
        Me.tabEmailNotification.UseVisualStyleBackColor = True
        'txtSMTPort
        Me.txtSMTPort.Location = New System.Drawing.Point(393, 63)
        Me.txtSMTPort.Name = "txtSMTPort"
        Me.txtSMTPort.Size = New System.Drawing.Size(62, 20)
        Me.txtSMTPort.TabIndex = 15
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(390, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "SMTP Port"
        'txtEmailPassword
        Me.txtEmailPassword.Location = New System.Drawing.Point(31, 150)
        Me.txtEmailPassword.Name = "txtEmailPassword"
        Me.txtEmailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtEmailPassword.Size = New System.Drawing.Size(316, 20)
        Me.txtEmailPassword.TabIndex = 13
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(28, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Password"
        'txtEmailUserId
        Me.txtEmailUserId.Location = New System.Drawing.Point(31, 107)
        Me.txtEmailUserId.Name = "txtEmailUserId"
        Me.txtEmailUserId.Size = New System.Drawing.Size(316, 20)
        Me.txtEmailUserId.TabIndex = 11
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(28, 86)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(44, 13)
        Me.Label9.TabIndex = 10
        Me.Label9.Text = "User Id:"
        'tabZebra
        Me.tabZebra.Controls.Add(Me.cboZebraPrinterPort)
        Me.tabZebra.Controls.Add(Me.Label8)
        Me.tabZebra.Location = New System.Drawing.Point(4, 5)
        Me.tabZebra.Name = "tabZebra"
        Me.tabZebra.Padding = New System.Windows.Forms.Padding(3)
        Me.tabZebra.Size = New System.Drawing.Size(564, 359)
        Me.tabZebra.TabIndex = 7
        Me.tabZebra.Text = "Zebra"
        Me.tabZebra.UseVisualStyleBackColor = True
        'cboZebraPrinterPort
        Me.cboZebraPrinterPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZebraPrinterPort.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboZebraPrinterPort.FormattingEnabled = True
        Me.cboZebraPrinterPort.Location = New System.Drawing.Point(207, 80)
        Me.cboZebraPrinterPort.Name = "cboZebraPrinterPort"
        Me.cboZebraPrinterPort.Size = New System.Drawing.Size(155, 32)
        Me.cboZebraPrinterPort.TabIndex = 97
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(203, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 24)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Printer LPT Port"
        'tabTagData
        Me.tabTagData.Controls.Add(Me.txtMfrCode)
        Me.tabTagData.Controls.Add(Me.txtStationId)
        Me.tabTagData.Controls.Add(Me.txtPlantCode)
        Me.tabTagData.Controls.Add(Me.lblStationId)
        Me.tabTagData.Controls.Add(Me.lblPlantCode)
        Me.tabTagData.Controls.Add(Me.lblMfrCode)
        Me.tabTagData.Controls.Add(Me.cboFilterValue)
        Me.tabTagData.Controls.Add(Me.lblFilterValue)
        Me.tabTagData.Location = New System.Drawing.Point(4, 5)
        Me.tabTagData.Name = "tabTagData"
        Me.tabTagData.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTagData.Size = New System.Drawing.Size(564, 359)
        Me.tabTagData.TabIndex = 8
        Me.tabTagData.Text = "Tag Data"
        Me.tabTagData.UseVisualStyleBackColor = True
        'txtMfrCode
        Me.txtMfrCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMfrCode.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMfrCode.Location = New System.Drawing.Point(184, 123)
        Me.txtMfrCode.Name = "txtMfrCode"
        Me.txtMfrCode.ReadOnly = True
        Me.txtMfrCode.Size = New System.Drawing.Size(152, 29)
        Me.txtMfrCode.TabIndex = 10
        'txtStationId
        Me.txtStationId.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStationId.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStationId.Location = New System.Drawing.Point(184, 193)
        Me.txtStationId.Name = "txtStationId"
        Me.txtStationId.Size = New System.Drawing.Size(152, 29)
        Me.txtStationId.TabIndex = 9
        'txtPlantCode
        Me.txtPlantCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPlantCode.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlantCode.Location = New System.Drawing.Point(184, 158)
        Me.txtPlantCode.Name = "txtPlantCode"
        Me.txtPlantCode.Size = New System.Drawing.Size(152, 29)
        Me.txtPlantCode.TabIndex = 7
        'lblStationId
        Me.lblStationId.AutoSize = True
        Me.lblStationId.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStationId.Location = New System.Drawing.Point(87, 196)
        Me.lblStationId.Name = "lblStationId"
        Me.lblStationId.Size = New System.Drawing.Size(91, 24)
        Me.lblStationId.TabIndex = 8
        Me.lblStationId.Text = "Station Id:"
        'lblPlantCode
        Me.lblPlantCode.AutoSize = True
        Me.lblPlantCode.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlantCode.Location = New System.Drawing.Point(71, 161)
        Me.lblPlantCode.Name = "lblPlantCode"
        Me.lblPlantCode.Size = New System.Drawing.Size(107, 24)
        Me.lblPlantCode.TabIndex = 6
        Me.lblPlantCode.Text = "Plant Code:"
        'lblMfrCode
        Me.lblMfrCode.AutoSize = True
        Me.lblMfrCode.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMfrCode.Location = New System.Drawing.Point(86, 126)
        Me.lblMfrCode.Name = "lblMfrCode"
        Me.lblMfrCode.Size = New System.Drawing.Size(92, 24)
        Me.lblMfrCode.TabIndex = 4
        Me.lblMfrCode.Text = "Mfr Code:"
        'cboFilterValue
        Me.cboFilterValue.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilterValue.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFilterValue.FormattingEnabled = True
        Me.cboFilterValue.Location = New System.Drawing.Point(184, 80)
        Me.cboFilterValue.Name = "cboFilterValue"
        Me.cboFilterValue.Size = New System.Drawing.Size(197, 32)
        Me.cboFilterValue.TabIndex = 1
        'lblFilterValue
        Me.lblFilterValue.AutoSize = True
        Me.lblFilterValue.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilterValue.Location = New System.Drawing.Point(68, 83)
        Me.lblFilterValue.Name = "lblFilterValue"
        Me.lblFilterValue.Size = New System.Drawing.Size(110, 24)
        Me.lblFilterValue.TabIndex = 0
        Me.lblFilterValue.Text = "Filter Value"
        'tabShifts
        Me.tabShifts.Controls.Add(Me.lblShift1StartTime)
        Me.tabShifts.Controls.Add(Me.dtpShift1StartTime)
        Me.tabShifts.Controls.Add(Me.lblShift2StartTime)
        Me.tabShifts.Controls.Add(Me.dtpShift2StartTime)
        Me.tabShifts.Controls.Add(Me.lblShift3StartTime)
        Me.tabShifts.Controls.Add(Me.dtpShift3StartTime)
        Me.tabShifts.Location = New System.Drawing.Point(4, 5)
        Me.tabShifts.Name = "tabShifts"
        Me.tabShifts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabShifts.Size = New System.Drawing.Size(564, 359)
        Me.tabShifts.TabIndex = 9
        Me.tabShifts.Text = "Shift Times"
        Me.tabShifts.UseVisualStyleBackColor = True
        'lblShift1StartTime
        Me.lblShift1StartTime.AutoSize = True
        Me.lblShift1StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShift1StartTime.Location = New System.Drawing.Point(113, 134)
        Me.lblShift1StartTime.Name = "lblShift1StartTime"
        Me.lblShift1StartTime.Size = New System.Drawing.Size(106, 24)
        Me.lblShift1StartTime.TabIndex = 0
        Me.lblShift1StartTime.Text = "Shift 1 Start"
        'dtpShift1StartTime
        Me.dtpShift1StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpShift1StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpShift1StartTime.Location = New System.Drawing.Point(225, 130)
        Me.dtpShift1StartTime.Name = "dtpShift1StartTime"
        Me.dtpShift1StartTime.ShowUpDown = True
        Me.dtpShift1StartTime.Size = New System.Drawing.Size(133, 29)
        Me.dtpShift1StartTime.TabIndex = 1
        Me.dtpShift1StartTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'lblShift2StartTime
        Me.lblShift2StartTime.AutoSize = True
        Me.lblShift2StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShift2StartTime.Location = New System.Drawing.Point(113, 169)
        Me.lblShift2StartTime.Name = "lblShift2StartTime"
        Me.lblShift2StartTime.Size = New System.Drawing.Size(106, 24)
        Me.lblShift2StartTime.TabIndex = 2
        Me.lblShift2StartTime.Text = "Shift 2 Start"
        'dtpShift2StartTime
        Me.dtpShift2StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpShift2StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpShift2StartTime.Location = New System.Drawing.Point(225, 165)
        Me.dtpShift2StartTime.Name = "dtpShift2StartTime"
        Me.dtpShift2StartTime.ShowUpDown = True
        Me.dtpShift2StartTime.Size = New System.Drawing.Size(133, 29)
        Me.dtpShift2StartTime.TabIndex = 3
        Me.dtpShift2StartTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'lblShift3StartTime
        Me.lblShift3StartTime.AutoSize = True
        Me.lblShift3StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblShift3StartTime.Location = New System.Drawing.Point(113, 204)
        Me.lblShift3StartTime.Name = "lblShift3StartTime"
        Me.lblShift3StartTime.Size = New System.Drawing.Size(106, 24)
        Me.lblShift3StartTime.TabIndex = 4
        Me.lblShift3StartTime.Text = "Shift 3 Start"
        'dtpShift3StartTime
        Me.dtpShift3StartTime.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpShift3StartTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpShift3StartTime.Location = New System.Drawing.Point(225, 200)
        Me.dtpShift3StartTime.Name = "dtpShift3StartTime"
        Me.dtpShift3StartTime.ShowUpDown = True
        Me.dtpShift3StartTime.Size = New System.Drawing.Size(133, 29)
        Me.dtpShift3StartTime.TabIndex = 5
        Me.dtpShift3StartTime.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        'tlpMenu
        Me.tlpMenu.ColumnCount = 1
        Me.tlpMenu.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlpMenu.Controls.Add(Me.btnEmailNotification, 0, 3)
        Me.tlpMenu.Controls.Add(Me.btnShifts, 0, 5)
        Me.tlpMenu.Controls.Add(Me.btnSecurity, 0, 4)
        Me.tlpMenu.Controls.Add(Me.btnZebra, 0, 7)
        Me.tlpMenu.Controls.Add(Me.btnDatabase, 0, 2)
        Me.tlpMenu.Controls.Add(Me.btnTagData, 0, 6)
        Me.tlpMenu.Controls.Add(Me.btnXPortal, 0, 1)
        Me.tlpMenu.Controls.Add(Me.btnGeneral, 0, 0)
        Me.tlpMenu.Location = New System.Drawing.Point(3, 12)
        Me.tlpMenu.Name = "tlpMenu"
        Me.tlpMenu.RowCount = 8
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.5!))
        Me.tlpMenu.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlpMenu.Size = New System.Drawing.Size(188, 446)
        Me.tlpMenu.TabIndex = 0
        'btnEmailNotification
        Me.btnEmailNotification.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnEmailNotification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmailNotification.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmailNotification.Location = New System.Drawing.Point(3, 168)
        Me.btnEmailNotification.Name = "btnEmailNotification"
        Me.btnEmailNotification.Size = New System.Drawing.Size(182, 49)
        Me.btnEmailNotification.TabIndex = 6
        Me.btnEmailNotification.Text = "Email Alerts"
        Me.btnEmailNotification.UseVisualStyleBackColor = True
        'btnShifts
        Me.btnShifts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnShifts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnShifts.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnShifts.Location = New System.Drawing.Point(3, 278)
        Me.btnShifts.Name = "btnShifts"
        Me.btnShifts.Size = New System.Drawing.Size(182, 49)
        Me.btnShifts.TabIndex = 2
        Me.btnShifts.Text = "Shift"
        Me.btnShifts.UseVisualStyleBackColor = True
        Me.btnShifts.Visible = False
        'btnSecurity
        Me.btnSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnSecurity.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSecurity.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSecurity.Location = New System.Drawing.Point(3, 223)
        Me.btnSecurity.Name = "btnSecurity"
        Me.btnSecurity.Size = New System.Drawing.Size(182, 49)
        Me.btnSecurity.TabIndex = 5
        Me.btnSecurity.Text = "Pa&ssword"
        Me.btnSecurity.UseVisualStyleBackColor = True
        'btnZebra
        Me.btnZebra.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnZebra.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnZebra.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnZebra.Location = New System.Drawing.Point(3, 388)
        Me.btnZebra.Name = "btnZebra"
        Me.btnZebra.Size = New System.Drawing.Size(182, 55)
        Me.btnZebra.TabIndex = 4
        Me.btnZebra.Text = "Zebra"
        Me.btnZebra.UseVisualStyleBackColor = True
        Me.btnZebra.Visible = False
        'btnDatabase
        Me.btnDatabase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnDatabase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDatabase.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDatabase.Location = New System.Drawing.Point(3, 113)
        Me.btnDatabase.Name = "btnDatabase"
        Me.btnDatabase.Size = New System.Drawing.Size(182, 49)
        Me.btnDatabase.TabIndex = 2
        Me.btnDatabase.Text = "Database"
        Me.btnDatabase.UseVisualStyleBackColor = True
        'btnTagData
        Me.btnTagData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTagData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTagData.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTagData.Location = New System.Drawing.Point(3, 333)
        Me.btnTagData.Name = "btnTagData"
        Me.btnTagData.Size = New System.Drawing.Size(182, 49)
        Me.btnTagData.TabIndex = 3
        Me.btnTagData.Text = "Tag Data"
        Me.btnTagData.UseVisualStyleBackColor = True
        Me.btnTagData.Visible = False
        'btnXPortal
        Me.btnXPortal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnXPortal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXPortal.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnXPortal.Location = New System.Drawing.Point(3, 58)
        Me.btnXPortal.Name = "btnXPortal"
        Me.btnXPortal.Size = New System.Drawing.Size(182, 49)
        Me.btnXPortal.TabIndex = 1
        Me.btnXPortal.Text = "&Xportal"
        Me.btnXPortal.UseVisualStyleBackColor = True
        'btnGeneral
        Me.btnGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnGeneral.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGeneral.Font = New System.Drawing.Font("Calibri", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGeneral.Location = New System.Drawing.Point(3, 3)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Size = New System.Drawing.Size(182, 49)
        Me.btnGeneral.TabIndex = 0
        Me.btnGeneral.Text = "General"
        Me.btnGeneral.UseVisualStyleBackColor = True
        'cmsMenu
        Me.cmsMenu.Font = New System.Drawing.Font("Calibri", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WhiteWoodToolStripMenuItem, Me.mnuSep1, Me.StainedToolStripMenuItem, Me.ToolStripSeparator1, Me.FinishedToolStripMenuItem, Me.ToolStripSeparator2, Me.GlazedToolStripMenuItem, Me.ToolStripMenuItem1, Me.InsertPanelToolStripMenuItem})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(253, 238)
        'WhiteWoodToolStripMenuItem
        Me.WhiteWoodToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.WhiteWoodToolStripMenuItem.Name = "WhiteWoodToolStripMenuItem"
        Me.WhiteWoodToolStripMenuItem.Size = New System.Drawing.Size(252, 34)
        Me.WhiteWoodToolStripMenuItem.Text = "Clear std 09 Item List"
        'mnuSep1
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(249, 6)
        'StainedToolStripMenuItem
        Me.StainedToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.StainedToolStripMenuItem.Name = "StainedToolStripMenuItem"
        Me.StainedToolStripMenuItem.Size = New System.Drawing.Size(252, 34)
        Me.StainedToolStripMenuItem.Text = "Replace Item List"
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(249, 6)
        'FinishedToolStripMenuItem
        Me.FinishedToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.FinishedToolStripMenuItem.Name = "FinishedToolStripMenuItem"
        Me.FinishedToolStripMenuItem.Size = New System.Drawing.Size(252, 34)
        Me.FinishedToolStripMenuItem.Text = "Add to Item List"
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(249, 6)
        'GlazedToolStripMenuItem
        Me.GlazedToolStripMenuItem.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.GlazedToolStripMenuItem.Name = "GlazedToolStripMenuItem"
        Me.GlazedToolStripMenuItem.Size = New System.Drawing.Size(252, 34)
        Me.GlazedToolStripMenuItem.Text = "Remove from Item List"
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(249, 6)
        'InsertPanelToolStripMenuItem
        Me.InsertPanelToolStripMenuItem.Name = "InsertPanelToolStripMenuItem"
        Me.InsertPanelToolStripMenuItem.Size = New System.Drawing.Size(252, 34)
        Me.InsertPanelToolStripMenuItem.Text = "Add Item Number"
        'ofdItemNumbers
        Me.ofdItemNumbers.DefaultExt = "txt"
        Me.ofdItemNumbers.FileName = "itmlst1.txt"
        Me.ofdItemNumbers.Filter = "Text Files|*.txt"
        'FBDItemFile
        Me.FBDItemFile.Description = "Select folder containing item files from your Finished Database"
        Me.FBDItemFile.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.FBDItemFile.ShowNewFolderButton = False
        'frmOptions
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(776, 482)
        Me.Controls.Add(Me.tlpMenu)
        Me.Controls.Add(Me.tbcPanels)
        Me.Controls.Add(Me.lblOptionName)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Settings"
        Me.tbcPanels.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.gbxMaxOverage.ResumeLayout(False)
        Me.gbxMaxOverage.PerformLayout()
        CType(Me.nudMaxPalletOvr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMaxItemOvr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudScanTime.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXPortal.ResumeLayout(False)
        Me.tabXPortal.PerformLayout()
        Me.tabSecurity.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabDatabase.ResumeLayout(False)
        Me.tabDatabase.PerformLayout()
        Me.tabEmailNotification.ResumeLayout(False)
        Me.tabEmailNotification.PerformLayout()
        Me.tabZebra.ResumeLayout(False)
        Me.tabZebra.PerformLayout()
        Me.tabTagData.ResumeLayout(False)
        Me.tabTagData.PerformLayout()
        Me.tabShifts.ResumeLayout(False)
        Me.tabShifts.PerformLayout()
        Me.tlpMenu.ResumeLayout(False)
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


#Region "Windows Form Designer generated code"

    Friend WithEvents lblOptionName As System.Windows.Forms.Label
    Friend WithEvents lblSeparator As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkEnableEmailNotifications As CheckBox
    Friend WithEvents lblSMTPServerName As System.Windows.Forms.Label
    Friend WithEvents txtSMTPServerName As System.Windows.Forms.TextBox
    Friend WithEvents lblFromAdrs As System.Windows.Forms.Label
    Friend WithEvents txtFromAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblToAddress As System.Windows.Forms.Label
    Friend WithEvents txtToAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents btnSendTestEmail As System.Windows.Forms.Button
    Friend WithEvents lblSQLConnectionString As System.Windows.Forms.Label
    Friend WithEvents txtSQLConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents btnSQLTest As System.Windows.Forms.Button
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
    Friend WithEvents lblSpeedwayIPAddress As System.Windows.Forms.Label
    Friend WithEvents lblStationName As System.Windows.Forms.Label
    Friend WithEvents txtStationName As System.Windows.Forms.TextBox
    Friend WithEvents lblRG900Info As System.Windows.Forms.Label
    Friend WithEvents lblRG900Status As System.Windows.Forms.Label
    Friend WithEvents lblNewPassword1 As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword1 As System.Windows.Forms.TextBox
    Friend WithEvents lblNewPassword2 As System.Windows.Forms.Label
    Friend WithEvents txtNewPassword2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSetNewPassword As System.Windows.Forms.Button
    Friend WithEvents lblCurrentPassword As System.Windows.Forms.Label
    Friend WithEvents txtCurrentPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblRG900Power As System.Windows.Forms.Label
    Friend WithEvents txtRFIDPower As System.Windows.Forms.TextBox
    Friend WithEvents lblRG900PowerUoM As System.Windows.Forms.Label
    Friend WithEvents tbcPanels As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabXPortal As System.Windows.Forms.TabPage
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents tabDatabase As System.Windows.Forms.TabPage
    Friend WithEvents tabEmailNotification As System.Windows.Forms.TabPage
    Friend WithEvents btnDownActivityTimeout As System.Windows.Forms.Button
    Friend WithEvents btnUpActivityTimeout As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tlpMenu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnXPortal As System.Windows.Forms.Button
    Friend WithEvents btnGeneral As System.Windows.Forms.Button
    Friend WithEvents txtSpeedwayIPAddressValue As System.Windows.Forms.TextBox
    Friend WithEvents btnDatabase As System.Windows.Forms.Button
    Friend WithEvents btnRFIDPing As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPassword2Current As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword2New1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword2New2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSetNewPassword2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtRxSensitivity As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudScanTime As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents tabZebra As System.Windows.Forms.TabPage
    Friend WithEvents btnZebra As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents WhiteWoodToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StainedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FinishedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GlazedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboZebraPrinterPort As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents InsertPanelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tabTagData As System.Windows.Forms.TabPage
    Friend WithEvents txtMfrCode As System.Windows.Forms.TextBox
    Friend WithEvents txtStationId As System.Windows.Forms.TextBox
    Friend WithEvents txtPlantCode As System.Windows.Forms.TextBox
    Friend WithEvents lblStationId As System.Windows.Forms.Label
    Friend WithEvents lblPlantCode As System.Windows.Forms.Label
    Friend WithEvents lblMfrCode As System.Windows.Forms.Label
    Friend WithEvents cboFilterValue As System.Windows.Forms.ComboBox
    Friend WithEvents lblFilterValue As System.Windows.Forms.Label
    Friend WithEvents btnSecurity As System.Windows.Forms.Button

#End Region


End Class
