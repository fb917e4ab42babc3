<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain2))
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblCurrentShift = New System.Windows.Forms.Label()
        Me.pnlObsInfo = New System.Windows.Forms.Panel()
        Me.lblCurShorts = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.dgvCartContents = New System.Windows.Forms.DataGridView()
        Me.colItemNumberDGV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDescriptionDGV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colExpectedQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSlash = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colQuantityDGV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SortOrder = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvBadTags = New System.Windows.Forms.DataGridView()
        Me.colTagId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblCurUnexpectedTags = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblExpectedQty = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblCurOverages = New System.Windows.Forms.Label()
        Me.lblCurPalletCount = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.chkIssuesOnly = New System.Windows.Forms.CheckBox()
        Me.btnPortalStartScan = New System.Windows.Forms.Button()
        Me.txtPortalPalletId = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tmrRFIDScanTimeout = New System.Windows.Forms.Timer(Me.components)
        Me.bgwRetrieveRFIDTable = New System.ComponentModel.BackgroundWorker()
        Me.cmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ilIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrScanCountDown = New System.Windows.Forms.Timer(Me.components)
        Me.bgwSend = New System.ComponentModel.BackgroundWorker()
        Me.lblScanTimeRemainingValue = New System.Windows.Forms.Label()
        Me.btnClearScreen = New System.Windows.Forms.Button()
        Me.lblReaderStatus = New System.Windows.Forms.Label()
        Me.btnCompletePallet = New System.Windows.Forms.Button()
        Me.btnMenu = New System.Windows.Forms.Button()
        Me.lblHostStatus = New System.Windows.Forms.Label()
        Me.btnPortalPalletIdOSK = New NorthernApex.OnScreenKeyboardButton()
        Me.btnKeyPad = New System.Windows.Forms.Button()
        Me.pnlObsInfo.SuspendLayout()
        CType(Me.dgvCartContents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvBadTags, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(416, 25)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(60, 13)
        Me.lblVersion.TabIndex = 9
        Me.lblVersion.Text = "Version X.xx"
        '
        'lblCurrentShift
        '
        Me.lblCurrentShift.AutoSize = True
        Me.lblCurrentShift.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurrentShift.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentShift.Location = New System.Drawing.Point(528, 20)
        Me.lblCurrentShift.Name = "lblCurrentShift"
        Me.lblCurrentShift.Size = New System.Drawing.Size(180, 18)
        Me.lblCurrentShift.TabIndex = 8
        Me.lblCurrentShift.Text = "Shift"
        Me.lblCurrentShift.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCurrentShift.Visible = False
        '
        'pnlObsInfo
        '
        Me.pnlObsInfo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlObsInfo.Controls.Add(Me.lblCurShorts)
        Me.pnlObsInfo.Controls.Add(Me.Label9)
        Me.pnlObsInfo.Controls.Add(Me.dgvCartContents)
        Me.pnlObsInfo.Controls.Add(Me.dgvBadTags)
        Me.pnlObsInfo.Controls.Add(Me.lblCurUnexpectedTags)
        Me.pnlObsInfo.Controls.Add(Me.Label7)
        Me.pnlObsInfo.Controls.Add(Me.lblExpectedQty)
        Me.pnlObsInfo.Controls.Add(Me.Label8)
        Me.pnlObsInfo.Controls.Add(Me.lblCurOverages)
        Me.pnlObsInfo.Controls.Add(Me.lblCurPalletCount)
        Me.pnlObsInfo.Location = New System.Drawing.Point(4, 57)
        Me.pnlObsInfo.Name = "pnlObsInfo"
        Me.pnlObsInfo.Size = New System.Drawing.Size(998, 419)
        Me.pnlObsInfo.TabIndex = 12
        '
        'lblCurShorts
        '
        Me.lblCurShorts.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurShorts.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurShorts.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurShorts.Location = New System.Drawing.Point(438, 352)
        Me.lblCurShorts.Name = "lblCurShorts"
        Me.lblCurShorts.Size = New System.Drawing.Size(121, 32)
        Me.lblCurShorts.TabIndex = 19
        Me.lblCurShorts.Text = "0"
        Me.lblCurShorts.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(466, 327)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 25)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Shorts:"
        '
        'dgvCartContents
        '
        Me.dgvCartContents.AllowUserToAddRows = False
        Me.dgvCartContents.AllowUserToDeleteRows = False
        Me.dgvCartContents.AllowUserToResizeRows = False
        Me.dgvCartContents.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCartContents.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvCartContents.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCartContents.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colItemNumberDGV, Me.colDescriptionDGV, Me.colExpectedQty, Me.colSlash, Me.colQuantityDGV, Me.SortOrder})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCartContents.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvCartContents.Location = New System.Drawing.Point(9, 11)
        Me.dgvCartContents.MultiSelect = False
        Me.dgvCartContents.Name = "dgvCartContents"
        Me.dgvCartContents.ReadOnly = True
        Me.dgvCartContents.RowHeadersVisible = False
        DataGridViewCellStyle18.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.Red
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.White
        Me.dgvCartContents.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvCartContents.RowTemplate.Height = 32
        Me.dgvCartContents.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCartContents.Size = New System.Drawing.Size(565, 313)
        Me.dgvCartContents.TabIndex = 17
        '
        'colItemNumberDGV
        '
        Me.colItemNumberDGV.HeaderText = "Item Number"
        Me.colItemNumberDGV.Name = "colItemNumberDGV"
        Me.colItemNumberDGV.ReadOnly = True
        Me.colItemNumberDGV.Width = 120
        '
        'colDescriptionDGV
        '
        Me.colDescriptionDGV.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.colDescriptionDGV.HeaderText = "Description"
        Me.colDescriptionDGV.Name = "colDescriptionDGV"
        Me.colDescriptionDGV.ReadOnly = True
        Me.colDescriptionDGV.Width = 225
        '
        'colExpectedQty
        '
        Me.colExpectedQty.HeaderText = "Exp."
        Me.colExpectedQty.Name = "colExpectedQty"
        Me.colExpectedQty.ReadOnly = True
        Me.colExpectedQty.Width = 90
        '
        'colSlash
        '
        Me.colSlash.HeaderText = "/"
        Me.colSlash.Name = "colSlash"
        Me.colSlash.ReadOnly = True
        Me.colSlash.Width = 20
        '
        'colQuantityDGV
        '
        Me.colQuantityDGV.HeaderText = "Qty."
        Me.colQuantityDGV.Name = "colQuantityDGV"
        Me.colQuantityDGV.ReadOnly = True
        Me.colQuantityDGV.Width = 75
        '
        'SortOrder
        '
        Me.SortOrder.HeaderText = "SortOrder"
        Me.SortOrder.Name = "SortOrder"
        Me.SortOrder.ReadOnly = True
        Me.SortOrder.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.SortOrder.Visible = False
        '
        'dgvBadTags
        '
        Me.dgvBadTags.AllowUserToAddRows = False
        Me.dgvBadTags.AllowUserToDeleteRows = False
        Me.dgvBadTags.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBadTags.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.dgvBadTags.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBadTags.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colTagId})
        Me.dgvBadTags.Location = New System.Drawing.Point(580, 11)
        Me.dgvBadTags.Name = "dgvBadTags"
        Me.dgvBadTags.ReadOnly = True
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBadTags.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvBadTags.RowHeadersVisible = False
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.LightPink
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.Red
        Me.dgvBadTags.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvBadTags.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.LightPink
        Me.dgvBadTags.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvBadTags.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.Red
        Me.dgvBadTags.RowTemplate.Height = 30
        Me.dgvBadTags.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBadTags.Size = New System.Drawing.Size(415, 313)
        Me.dgvBadTags.TabIndex = 16
        '
        'colTagId
        '
        Me.colTagId.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTagId.HeaderText = "Tag Id"
        Me.colTagId.Name = "colTagId"
        Me.colTagId.ReadOnly = True
        '
        'lblCurUnexpectedTags
        '
        Me.lblCurUnexpectedTags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurUnexpectedTags.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurUnexpectedTags.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurUnexpectedTags.Location = New System.Drawing.Point(580, 352)
        Me.lblCurUnexpectedTags.Name = "lblCurUnexpectedTags"
        Me.lblCurUnexpectedTags.Size = New System.Drawing.Size(121, 32)
        Me.lblCurUnexpectedTags.TabIndex = 15
        Me.lblCurUnexpectedTags.Text = "0"
        Me.lblCurUnexpectedTags.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(575, 327)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(187, 25)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Bad / Unknown:"
        '
        'lblExpectedQty
        '
        Me.lblExpectedQty.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblExpectedQty.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblExpectedQty.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblExpectedQty.Location = New System.Drawing.Point(12, 352)
        Me.lblExpectedQty.Name = "lblExpectedQty"
        Me.lblExpectedQty.Size = New System.Drawing.Size(121, 32)
        Me.lblExpectedQty.TabIndex = 13
        Me.lblExpectedQty.Text = "0"
        Me.lblExpectedQty.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 327)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(147, 25)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "Total Scans:"
        '
        'lblCurOverages
        '
        Me.lblCurOverages.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurOverages.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCurOverages.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurOverages.Location = New System.Drawing.Point(240, 352)
        Me.lblCurOverages.Name = "lblCurOverages"
        Me.lblCurOverages.Size = New System.Drawing.Size(121, 32)
        Me.lblCurOverages.TabIndex = 11
        Me.lblCurOverages.Text = "0"
        Me.lblCurOverages.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'lblCurPalletCount
        '
        Me.lblCurPalletCount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblCurPalletCount.AutoSize = True
        Me.lblCurPalletCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurPalletCount.Location = New System.Drawing.Point(250, 327)
        Me.lblCurPalletCount.Name = "lblCurPalletCount"
        Me.lblCurPalletCount.Size = New System.Drawing.Size(111, 25)
        Me.lblCurPalletCount.TabIndex = 10
        Me.lblCurPalletCount.Text = "Overages:"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrint.Location = New System.Drawing.Point(269, 553)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(207, 128)
        Me.btnPrint.TabIndex = 23
        Me.btnPrint.Text = "Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'chkIssuesOnly
        '
        Me.chkIssuesOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkIssuesOnly.AutoSize = True
        Me.chkIssuesOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIssuesOnly.Location = New System.Drawing.Point(4, 495)
        Me.chkIssuesOnly.Name = "chkIssuesOnly"
        Me.chkIssuesOnly.Size = New System.Drawing.Size(188, 37)
        Me.chkIssuesOnly.TabIndex = 22
        Me.chkIssuesOnly.Text = "Issues Only"
        Me.chkIssuesOnly.UseVisualStyleBackColor = True
        '
        'btnPortalStartScan
        '
        Me.btnPortalStartScan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPortalStartScan.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPortalStartScan.Location = New System.Drawing.Point(12, 553)
        Me.btnPortalStartScan.Name = "btnPortalStartScan"
        Me.btnPortalStartScan.Size = New System.Drawing.Size(214, 128)
        Me.btnPortalStartScan.TabIndex = 20
        Me.btnPortalStartScan.Text = "Start Scanning"
        Me.btnPortalStartScan.UseVisualStyleBackColor = True
        '
        'txtPortalPalletId
        '
        Me.txtPortalPalletId.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtPortalPalletId.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortalPalletId.Location = New System.Drawing.Point(385, 493)
        Me.txtPortalPalletId.Name = "txtPortalPalletId"
        Me.txtPortalPalletId.Size = New System.Drawing.Size(196, 40)
        Me.txtPortalPalletId.TabIndex = 19
        Me.txtPortalPalletId.Text = "10007812"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(247, 496)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 33)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "Pallet ID"
        '
        'bgwRetrieveRFIDTable
        '
        Me.bgwRetrieveRFIDTable.WorkerReportsProgress = True
        '
        'cmsMenu
        '
        Me.cmsMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions, Me.mnuSep1, Me.mnuExit})
        Me.cmsMenu.Name = "cmsMenu"
        Me.cmsMenu.Size = New System.Drawing.Size(167, 78)
        '
        'mnuOptions
        '
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(166, 34)
        Me.mnuOptions.Text = "Options"
        '
        'mnuSep1
        '
        Me.mnuSep1.Name = "mnuSep1"
        Me.mnuSep1.Size = New System.Drawing.Size(163, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(166, 34)
        Me.mnuExit.Text = "Exit"
        '
        'ilIcons
        '
        Me.ilIcons.ImageStream = CType(resources.GetObject("ilIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ilIcons.Images.SetKeyName(0, "tinyarrow_up_black.ico")
        Me.ilIcons.Images.SetKeyName(1, "tinyarrow_down_black.ico")
        Me.ilIcons.Images.SetKeyName(2, "WarningIcon_Small.ico")
        Me.ilIcons.Images.SetKeyName(3, "Error_small.ico")
        Me.ilIcons.Images.SetKeyName(4, "star16.ico")
        '
        'tmrScanCountDown
        '
        Me.tmrScanCountDown.Interval = 1000
        '
        'bgwSend
        '
        Me.bgwSend.WorkerReportsProgress = True
        '
        'lblScanTimeRemainingValue
        '
        Me.lblScanTimeRemainingValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblScanTimeRemainingValue.AutoSize = True
        Me.lblScanTimeRemainingValue.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblScanTimeRemainingValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblScanTimeRemainingValue.Location = New System.Drawing.Point(852, 510)
        Me.lblScanTimeRemainingValue.Name = "lblScanTimeRemainingValue"
        Me.lblScanTimeRemainingValue.Size = New System.Drawing.Size(105, 31)
        Me.lblScanTimeRemainingValue.TabIndex = 47
        Me.lblScanTimeRemainingValue.Text = "0:00:00"
        '
        'btnClearScreen
        '
        Me.btnClearScreen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnClearScreen.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearScreen.Location = New System.Drawing.Point(812, 553)
        Me.btnClearScreen.Name = "btnClearScreen"
        Me.btnClearScreen.Size = New System.Drawing.Size(190, 128)
        Me.btnClearScreen.TabIndex = 48
        Me.btnClearScreen.Text = "Clear Screen"
        Me.btnClearScreen.UseVisualStyleBackColor = True
        '
        'lblReaderStatus
        '
        Me.lblReaderStatus.AutoSize = True
        Me.lblReaderStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblReaderStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReaderStatus.Location = New System.Drawing.Point(7, 17)
        Me.lblReaderStatus.Name = "lblReaderStatus"
        Me.lblReaderStatus.Size = New System.Drawing.Size(141, 22)
        Me.lblReaderStatus.TabIndex = 50
        Me.lblReaderStatus.Text = "Connected"
        Me.lblReaderStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnCompletePallet
        '
        Me.btnCompletePallet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCompletePallet.Font = New System.Drawing.Font("Microsoft Sans Serif", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCompletePallet.Location = New System.Drawing.Point(597, 553)
        Me.btnCompletePallet.Name = "btnCompletePallet"
        Me.btnCompletePallet.Size = New System.Drawing.Size(209, 128)
        Me.btnCompletePallet.TabIndex = 51
        Me.btnCompletePallet.Text = "Complete Pallet"
        Me.btnCompletePallet.UseVisualStyleBackColor = True
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMenu.Image = Global.PalletScanPortal.My.Resources.Resources.navigate_down
        Me.btnMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.Location = New System.Drawing.Point(838, -1)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Padding = New System.Windows.Forms.Padding(10, 0, 0, 0)
        Me.btnMenu.Size = New System.Drawing.Size(164, 52)
        Me.btnMenu.TabIndex = 5
        Me.btnMenu.Text = "Menu"
        Me.btnMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMenu.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnMenu.UseVisualStyleBackColor = False
        '
        'lblHostStatus
        '
        Me.lblHostStatus.AutoSize = True
        Me.lblHostStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHostStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHostStatus.Location = New System.Drawing.Point(154, 17)
        Me.lblHostStatus.Name = "lblHostStatus"
        Me.lblHostStatus.Size = New System.Drawing.Size(122, 22)
        Me.lblHostStatus.TabIndex = 52
        Me.lblHostStatus.Text = "Connected"
        Me.lblHostStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnPortalPalletIdOSK
        '
        Me.btnPortalPalletIdOSK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPortalPalletIdOSK.FocusControl = Nothing
        Me.btnPortalPalletIdOSK.Location = New System.Drawing.Point(725, 493)
        Me.btnPortalPalletIdOSK.Name = "btnPortalPalletIdOSK"
        Me.btnPortalPalletIdOSK.Size = New System.Drawing.Size(54, 48)
        Me.btnPortalPalletIdOSK.TabIndex = 49
        Me.btnPortalPalletIdOSK.Visible = False
        '
        'btnKeyPad
        '
        Me.btnKeyPad.Image = CType(resources.GetObject("btnKeyPad.Image"), System.Drawing.Image)
        Me.btnKeyPad.Location = New System.Drawing.Point(597, 495)
        Me.btnKeyPad.Name = "btnKeyPad"
        Me.btnKeyPad.Size = New System.Drawing.Size(54, 48)
        Me.btnKeyPad.TabIndex = 53
        Me.btnKeyPad.Text = "/ ]"
        Me.btnKeyPad.UseVisualStyleBackColor = True
        '
        'frmMain2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 682)
        Me.Controls.Add(Me.btnKeyPad)
        Me.Controls.Add(Me.lblHostStatus)
        Me.Controls.Add(Me.btnCompletePallet)
        Me.Controls.Add(Me.lblReaderStatus)
        Me.Controls.Add(Me.btnPortalPalletIdOSK)
        Me.Controls.Add(Me.btnClearScreen)
        Me.Controls.Add(Me.lblScanTimeRemainingValue)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.chkIssuesOnly)
        Me.Controls.Add(Me.btnPortalStartScan)
        Me.Controls.Add(Me.txtPortalPalletId)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pnlObsInfo)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblCurrentShift)
        Me.Controls.Add(Me.btnMenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain2"
        Me.Text = "Cabinetrack Package Scan Station"
        Me.pnlObsInfo.ResumeLayout(False)
        Me.pnlObsInfo.PerformLayout()
        CType(Me.dgvCartContents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvBadTags, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnMenu As System.Windows.Forms.Button
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblCurrentShift As System.Windows.Forms.Label
    Friend WithEvents pnlObsInfo As System.Windows.Forms.Panel
    Friend WithEvents lblCurShorts As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents dgvCartContents As System.Windows.Forms.DataGridView
    Friend WithEvents dgvBadTags As System.Windows.Forms.DataGridView
    Friend WithEvents lblCurUnexpectedTags As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblExpectedQty As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblCurOverages As System.Windows.Forms.Label
    Friend WithEvents lblCurPalletCount As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents chkIssuesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnPortalStartScan As System.Windows.Forms.Button
    Friend WithEvents txtPortalPalletId As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tmrRFIDScanTimeout As System.Windows.Forms.Timer
    Friend WithEvents bgwRetrieveRFIDTable As System.ComponentModel.BackgroundWorker
    Friend WithEvents cmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ilIcons As System.Windows.Forms.ImageList
    Friend WithEvents tmrScanCountDown As System.Windows.Forms.Timer
    Friend WithEvents bgwSend As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblScanTimeRemainingValue As System.Windows.Forms.Label
    Friend WithEvents btnClearScreen As System.Windows.Forms.Button
    Friend WithEvents btnPortalPalletIdOSK As NorthernApex.OnScreenKeyboardButton
    Friend WithEvents lblReaderStatus As System.Windows.Forms.Label
    Friend WithEvents colTagId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnCompletePallet As System.Windows.Forms.Button
    Friend WithEvents lblHostStatus As System.Windows.Forms.Label
    Friend WithEvents colItemNumberDGV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDescriptionDGV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colExpectedQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSlash As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colQuantityDGV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SortOrder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnKeyPad As System.Windows.Forms.Button

End Class
