Imports PalletScanPortal.Globals
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports NorthernApex

Imports NorthernApex.Logger


Imports NorthernApex.RFID.EPCglobal
Imports NorthernApex.RFID.EPCglobal.TDS

Imports NorthernApex.RFID.Impinj
Imports NorthernApex.CabineTRACK.AWC
Imports NorthernApex.CabineTRACK.Primewood

''' <summary>
''' Main station form. ChangePortalState moves it between the steps of a pallet check, and reader,
''' host and shift events arrive on other threads and are passed to the UI thread with BeginInvoke.
''' </summary>
Public Class frmMain2

#Region "Constants"
    ''' <summary>
    ''' Whole-string match: one of W, X, T or P, then 7 to 12 digits. "W1234567" matches and
    ''' "W123456" does not.
    ''' </summary>
    Private Const VALID_PalletId_PATTERN As String = "^[WXTP][0-9]{7,12}$"
#End Region

#Region "Variables"

    ' Validators
    Private mFormValidator As NorthernApex.Windows.Forms.FormValidator

    ' Control Objects
    Private mRFIDCon As LLRPControl
    Private mPalletGroup As PalletGroup
    Private mPalletLineItem As PalletLineItem
    Private mPalletItemList As List(Of clsDBManager.rwPalletItems)
    Private mRFID01Items As List(Of clsDBManager.rwRFID01Items)

    ' DB connectivity
    Private mDBManager As clsDBManager = Nothing

    Private mHostControl As HostControl
    Private mShiftManager As ShiftManager
    Private mTagManager As TagManager

    ' Startup check List
    Protected Enum PortalRunState As Integer
        Startup
        WaitForPallet
        PalletIsValid
        ScanningForTags
        ScanningComplete
        ScanningCompleteExceptions
        CompletePallet
    End Enum
    ''' <summary>
    ''' Changed only through ChangePortalState, so the enabled controls always match the state.
    ''' </summary>
    Dim vRunState As PortalRunState
    Dim IntelliLockLicense As clsIntelliLockLicense
    Dim ErrorMsg As String = String.Empty

#End Region

#Region "Initialization"
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


#End Region

    ''' <summary>
    ''' Sets which controls are enabled for each step of a pallet check. The buttons' handlers rely
    ''' on this to keep them from running without a loaded pallet.
    ''' </summary>
    Protected Sub ChangePortalState(ByVal NewState As PortalRunState)
        Try
            vRunState = NewState

            Select Case vRunState
                Case PortalRunState.Startup
                    Me.btnClearScreen.Enabled = False
                    Me.btnCompletePallet.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = False
                    Me.btnPortalStartScan.Enabled = False
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = False
                    Me.txtPortalPalletId.Enabled = False

                Case PortalRunState.WaitForPallet
                    Me.btnClearScreen.Enabled = False
                    Me.btnCompletePallet.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = True
                    Me.btnPortalStartScan.Enabled = False
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = True
                    ' Selecting the text lets the next typed ID replace the previous one.
                    Me.txtPortalPalletId.Focus()
                    Me.txtPortalPalletId.SelectAll()
                Case PortalRunState.PalletIsValid
                    Me.btnClearScreen.Enabled = True
                    Me.btnCompletePallet.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = False
                    Me.btnPortalStartScan.Enabled = True
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = False


                Case PortalRunState.ScanningForTags
                    Me.btnClearScreen.Enabled = False
                    Me.btnCompletePallet.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = False
                    ' Start stays enabled while scanning because the same button, captioned "Stop
                    ' Scanning", ends the scan.
                    Me.btnPortalStartScan.Enabled = True
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = False
                Case PortalRunState.ScanningComplete
                    Me.btnClearScreen.Enabled = True
                    Me.btnCompletePallet.Enabled = True
                    Me.btnPortalPalletIdOSK.Enabled = False
                    Me.btnPortalStartScan.Enabled = True
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = False
                Case PortalRunState.ScanningCompleteExceptions
                    Me.btnClearScreen.Enabled = True
                    Me.btnCompletePallet.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = False
                    Me.btnPortalStartScan.Enabled = True
                    ' Print is enabled only after a scan with exceptions, and Complete Pallet only
                    ' after a valid scan.
                    Me.btnPrint.Enabled = True
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = False

                ' This state leaves btnCompletePallet as it was.
                Case PortalRunState.CompletePallet
                    Me.btnClearScreen.Enabled = False
                    Me.btnPortalPalletIdOSK.Enabled = False
                    Me.btnPortalStartScan.Enabled = False
                    Me.btnPrint.Enabled = False
                    Me.chkIssuesOnly.Enabled = True
                    Me.txtPortalPalletId.Enabled = False


            End Select
            Me.btnKeyPad.Enabled = (vRunState = PortalRunState.WaitForPallet)


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error Changing Portal State.", {Text, ex.Message & vbNewLine & ex.ToString})

        End Try


    End Sub
#Region "Startup/Shutdown"
    ''' <summary>
    ''' Logging is set up first so that later failures are recorded. Any exception stops the
    ''' remaining setup, which leaves the later members Nothing.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)



        Try
            ' set up the logger before anything else happens
            InitializeLogging()

            AppLogger.LogMsgUncond(LogLevel.Info, "{0}:  Init {1} App Version {2}", _
            {Me.Text, My.Application.Info.ProductName, My.Application.Info.Version.ToString()})

            AWC96Factory.Register()

            UpgradeMySettings()
            ChangePortalState(PortalRunState.Startup)
            Me.lblVersion.Text = "Version " & My.Application.Info.Version.ToString()

            ' A placeholder group (ID 0, TimeSpan.MinValue) keeps mPalletGroup set until a real
            ' pallet is loaded.
            mPalletGroup = New PalletGroup(0, TimeSpan.MinValue)

            Me.lblCurOverages.Text = UIVal_Overage

            ' set up the host control
            mHostControl = New HostControl(App.Configuration.HostIPAddress, _
            App.Configuration.HostPort, _
            App.Configuration.HostDBConnectionString)
            ' Handlers are attached before Start so that the first status changes are handled.
            AddHandler mHostControl.ConnectionStatusChanged, AddressOf Host_ConnectionStatusChanged
            AddHandler mHostControl.TagObservationSent, AddressOf Host_TagObsSent
            AddHandler mHostControl.TagObservationStored, AddressOf Host_TagObsStored

            mHostControl.Start()
            Globals.StationHost = mHostControl
            ' reset the station status as it is off
            mHostControl.SetStationStatus(False, False, False)

            UpdateHostStatusText()

            ' set up the RFID Controller
            mRFIDCon = New LLRPControl(App.Configuration.ReaderIPAdrs)

            ' Antenna settings are cleared and applied before the handlers are attached and the
            ' reader starts.
            mRFIDCon.ClearAntennaConfiguration()


            mRFIDCon.SetAntennaConfiguration(0, _
            App.Configuration.ReaderTxPower_dBm, _
            App.Configuration.ReaderRxSens_dBm)

            AddHandler mRFIDCon.ConnectionStatusChanged, AddressOf RFIDControl_ConnectionStatusChanged
            AddHandler mRFIDCon.InventoryTagRead, AddressOf RFIDControl_InventoryTagRead


            mRFIDCon.Start()
            UpdateReaderStatusText()

            ' The shared connection string is set before the instance at the next step is created.
            clsDBManager.mConnectionString = App.Configuration.HostDBConnectionString

            mDBManager = New clsDBManager(App.Configuration.HostDBConnectionString)


            ' set up the shift calculator
            mShiftManager = New ShiftManager(My.Settings.Shift1StartTime, My.Settings.Shift2StartTime, My.Settings.Shift3StartTime)
            AddHandler mShiftManager.OnShiftChange, AddressOf ShiftChangeDetected

            'tagmanager

            mTagManager = New TagManager(mShiftManager)

            UpdateCurrentShiftText()

            ' default the tag scan timeout
            tmrRFIDScanTimeout.Interval = 800
            Me.lblScanTimeRemainingValue.Text = My.Settings.PalletScanTimer.ToString("h\:mm\:ss")
            bgwRetrieveRFIDTable.RunWorkerAsync()

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during OnLoad", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    ''' <summary>
    ''' Refresh and DoEvents paint the form before the license check. A failed check shows the
    ''' hardware key and closes the form.
    ''' </summary>
    Private Sub frmMain2_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Try
            UIUpdateCounts()
            ' set the initial focus
            txtPortalPalletId.Focus()
            txtPortalPalletId.SelectAll()

            Me.Refresh()
            Application.DoEvents()

            IntelliLockLicense = New clsIntelliLockLicense()
            If IntelliLockLicense.CheckLicense(ErrorMsg) = False Then
                IntelliLockLicense.DisplayHardwareKey()
                Me.Close()
            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during Form Shown.", {Text, ex.Message & vbNewLine & ex.ToString})
        End Try

    End Sub

    ''' <summary>
    ''' Station indicators are reset and handlers removed before the threads are stopped, so no
    ''' further BeginInvoke reaches a closing form. Threads get 5000 to finish.
    ''' </summary>
    Private Sub frmMain2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' shut down the host control
            If mHostControl IsNot Nothing Then

                ' Reset the station indicators
                mHostControl.SetStationStatus(False, False, False)

                RemoveHandler mHostControl.TagObservationSent, AddressOf Host_TagObsSent
                RemoveHandler mHostControl.TagObservationStored, AddressOf Host_TagObsStored
                RemoveHandler mHostControl.ConnectionStatusChanged, AddressOf Host_ConnectionStatusChanged
            End If

            If mRFIDCon IsNot Nothing Then
                RemoveHandler mRFIDCon.ConnectionStatusChanged, AddressOf RFIDControl_ConnectionStatusChanged
                RemoveHandler mRFIDCon.InventoryTagRead, AddressOf RFIDControl_InventoryTagRead
            End If

            ' make sure we shut down the threads
            NorthernApex.Threading.ThreadManager.ShutdownThreads(5000, New NorthernApex.Threading.ThreadManager() {mHostControl, mRFIDCon})

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during {1}", {Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    ''' <summary>
    ''' My.Settings.Upgrade brings user settings forward from the previous application version.
    ''' Saving the flag as True keeps it from running again at later starts.
    ''' </summary>
    Protected Sub UpgradeMySettings()

        Try

            If My.Settings.SettingsUpgraded = False Then
                ' Upgrade to new version if needed
                My.Settings.Upgrade()
                ' set this setting now that we've upgraded
                My.Settings.SettingsUpgraded = True
                ' save the upgraded settings
                My.Settings.Save()
            End If

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:   Upgrade Settings ERROR.", {Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Configures logging for the application.
    ''' </summary>
    Private Sub InitializeLogging()
        ' Clearing first keeps a second call, made from the options menu, from adding another file
        ' logger. Verbose logging records everything; otherwise only errors are logged.
        Try

            ' clear all loggers
            NorthernApex.Logger.AppLogger.Clear()

            ' add back the logger that we want
            If App.Configuration.VerboseLoggingEnabled Then
                ' this logger will log everything
                NorthernApex.Logger.AppLogger.Add(New NorthernApex.Logger.FileLogger(NorthernApex.Logger.LogLevel.Verbose))
            Else
                ' this logger will only log exceptions
                NorthernApex.Logger.AppLogger.Add(New NorthernApex.Logger.FileLogger(NorthernApex.Logger.LogLevel.Error))
            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error Initializing Logging.", {Text, ex.Message + vbNewLine + ex.ToString})

        End Try
    End Sub


#Region "UI Updates"

    ''' <summary>
    ''' Clear out the data and statistics.
    ''' </summary>
    ''' <remarks>
    ''' This is used to clear the datagrid and other associated display items 
    ''' used to display the data for the current pallet.
    ''' </remarks>
    Private Sub ClearUI()
        Try

            dgvCartContents.Rows.Clear()
            dgvBadTags.Rows.Clear()

            ' Clear the PalletID textbox
            txtPortalPalletId.Text = String.Empty


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error clearing datagrid columns.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    ''' <summary>
    ''' Deletes the pallet's build file and drops the group, then returns the screen to waiting for
    ''' a pallet ID.
    ''' </summary>
    Private Sub ResetPalletGroup()

        Try

            ' delete the pallet list file
            File.Delete(mPalletGroup.PalletFileName)

            ' From here until a pallet is loaded, mPalletGroup is Nothing. UIUpdateCounts handles
            ' that case, and WaitForPallet disables the buttons whose handlers use the group
            ' without a check.
            mPalletGroup = Nothing
            mPalletLineItem = Nothing

            ' Now clear the datagrid and stuff
            ClearUI()
            UIUpdateCounts()
            ' set the initial focus
            txtPortalPalletId.Focus()

            ChangePortalState(PortalRunState.WaitForPallet)

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error resetting pallet details.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


    Private Sub btnPortalStartScan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPortalStartScan.Click

        Try

            ' The button's caption chooses between start and stop. It must match both the designer
            ' text and the text StopScanning sets back.
            If btnPortalStartScan.Text = "Start Scanning" Then
                ' clear any residual items
                dgvBadTags.Rows.Clear()
                ' Scanned quantities are zeroed in the group and in the grid so that a rescan
                ' counts from nothing.
                mPalletGroup.ClearItemQty()

                ' zero out the Scanned_Qty
                For Each grow As DataGridViewRow In dgvCartContents.Rows
                    ' upd the item qty column
                    grow.Cells(4).Value = 0
                    ' Sort Order
                    grow.Cells(5).Value = 1
                Next

                ' Sort Shortage, Overages, Others
                dgvCartContents.Sort(dgvCartContents.Columns(5), System.ComponentModel.ListSortDirection.Ascending)

                UIUpdateCounts()

                ' hide all valid items if necessary
                HideValidItemsIfNecessary()

                ' I prefer starting with no rows selected
                dgvCartContents.ClearSelection()

                ' lock the pallet ID
                ChangePortalState(PortalRunState.ScanningForTags)
                ' and started to scan
                lblScanTimeRemainingValue.Text = My.Settings.PalletScanTimer.ToString("h\:mm\:ss")

                ' Station indicators are driven only when the system is not running standalone.
                If Not App.Configuration.RunSystemStandAlone Then
                    Globals.SetStationIndicators(True, True, mRFIDCon.IsConnected)
                End If

                ' Inventory starts before the timers and before StartTime is taken, so the
                ' countdown begins with the reader already running.
                mRFIDCon.StartInventory(60000)

                ' The interval is in milliseconds, so a 30-second duration gives 30000. A Windows
                ' Forms timer rejects values below 1, so a zero duration throws here.
                tmrRFIDScanTimeout.Interval = mPalletGroup.ScanDuration.TotalMilliseconds
                tmrRFIDScanTimeout.Start()

                tmrScanCountDown.Start()

                ' spit out a timestamp so we know when we started to scan
                mPalletGroup.StartTime = Now()

                ' go ahead and update our counts
                UIUpdateCounts()

                Me.Refresh()
                ' Set the cursor to a wait cursor
                Me.Cursor = Cursors.WaitCursor

                ' Change out the button
                btnPortalStartScan.Text = "Stop Scanning"
            Else
                ' This is while we are running
                ' stop the RFID reader


                StopScanning()


            End If
        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error resetting pallet details.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub





    ''' <summary>
    ''' UIUpdateCounts
    ''' </summary>
    ''' <remarks></remarks>
    Protected Sub UIUpdateCounts()

        Try

            If mPalletGroup IsNot Nothing Then

                Me.lblExpectedQty.Text = Me.mPalletGroup.ExpectedCount.ToString()
                Me.lblCurOverages.Text = Me.mPalletGroup.OverageCount.ToString()
                Me.lblCurShorts.Text = Me.mPalletGroup.ShortageCount.ToString()
                Me.lblCurUnexpectedTags.Text = mPalletGroup.UnExpectedCount.ToString()

            Else
                ' default everything to 0
                Me.lblExpectedQty.Text = 0
                Me.lblCurOverages.Text = 0
                Me.lblCurShorts.Text = 0
                Me.lblCurUnexpectedTags.Text = 0


            End If

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error updating datagrid counts.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


    ''' <summary>
    ''' Re-enters itself on the UI thread through BeginInvoke. The raising thread does not wait for
    ''' the label to update.
    ''' </summary>
    Private Sub ShiftChangeDetected(ByVal shiftmgr As ShiftManager)

        'this runs on another thread
        Try

            If Me.InvokeRequired Then
                Me.BeginInvoke(New ShiftManager.OnShiftChangeDelegate(AddressOf ShiftChangeDetected), New Object() {shiftmgr})
            Else

                ' update the UI
                UpdateCurrentShiftText()

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during shift change.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub UpdateCurrentShiftText()
        Try

            Me.lblCurrentShift.Text = String.Format("Shift: {0}  |  Starting: {1}", mShiftManager.CurrentShiftNum.ToString, _
                                                    mShiftManager.CurrentStartShiftDateTime)

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error updating shift number.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


#End Region


#Region "RFID Control"

    ''' <summary>
    ''' Returns False when the control is Nothing or IsConnected throws.
    ''' </summary>
    Private Function RFIDControlConnectionStatus() As Boolean
        Try
            Return If(mRFIDCon IsNot Nothing, mRFIDCon.IsConnected, False)

        Catch ex As Exception

            Return False

        End Try

    End Function

    Private Sub RFIDControl_ConnectionStatusChanged(ByVal connected As Boolean)

        Try

            If InvokeRequired Then
                BeginInvoke(New LLRPControl.ConnectionStatusChangedDelegate(AddressOf RFIDControl_ConnectionStatusChanged), New Object() {connected})
            Else
                ' Handle the Connection Status Change
                UpdateReaderStatusText()

            End If

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during connection status change.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub UpdateReaderStatusText()

        Try
            Dim isConnected As Boolean = False
            If mRFIDCon IsNot Nothing Then
                isConnected = mRFIDCon.IsConnected
            End If

            ' This is the only way out of Startup: the first connected status moves the form to
            ' WaitForPallet. If the reader never connects, every input stays disabled, and later
            ' reconnects do not change the state.
            If vRunState = PortalRunState.Startup Then
                'Okay we have started the reader and then it connected       
                If mRFIDCon.IsConnected Then
                    ChangePortalState(PortalRunState.WaitForPallet)
                End If
            End If


            Dim syncStatus As String = String.Format("Reader: {0}", If(isConnected, "Connected", "Not Connected"))

            lblReaderStatus.Text = syncStatus
            lblReaderStatus.ForeColor = If(isConnected, Color.Black, Color.White)
            lblReaderStatus.BackColor = If(isConnected, Color.LimeGreen, Color.Red)


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error updating reader status.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub RFIDControl_InventoryTagRead(ByVal sender As LLRPControl, ByVal tagactivity As LLRPControl.TagActivity)

        Try

            ' Reads arrive on the reader's thread. BeginInvoke queues them to the UI thread in
            ' arrival order and returns at once.
            If InvokeRequired Then
                BeginInvoke(New LLRPControl.InventoryTagReadDelegate(AddressOf RFIDControl_InventoryTagRead), New Object() {sender, tagactivity})
            Else

                AddNewTagToExpectedList(tagactivity)
            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during RFID tag read.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub AddNewTagToExpectedList(ByVal ta As LLRPControl.TagActivity)

        Try

            Dim TagIdStr As String = Nothing   ' this has the complex data
            Dim TagTypeStr As String = Nothing

            Dim aTag As PortalTagData = Nothing

            ' AddTag returns False for a tag that is not on this pallet's list. Such tags enter
            ' the bad-tag grid once per DisplayData, and a blank DisplayData is never added.
            If mPalletGroup.AddTag(ta, TagIdStr, TagTypeStr, aTag) = False Then

                ' not a tag we are expecting for this list, still have to check items already scanned and/or dups

                Dim badItemExists As Boolean = False
                For Each grow As DataGridViewRow In dgvBadTags.Rows
                    If grow.Cells(0).Value.ToString() = aTag.DisplayData Then
                        badItemExists = True
                    End If
                Next

                If badItemExists = False Then
                    If aTag.DisplayData <> String.Empty Then
                        dgvBadTags.Rows.Add(New String() {aTag.DisplayData})
                    End If

                    dgvBadTags.ClearSelection()

                End If

            Else
                ' OK update the line item
                For Each grow As DataGridViewRow In dgvCartContents.Rows
                    ' Column 0 holds the item code, and columns 4 and 5 hold the scanned quantity
                    ' and the sort value, following the designer's column order. Reordering the
                    ' columns in the designer breaks these indexes and the same ones in
                    ' btnPortalStartScan_Click.
                    If grow.Cells(0).Value.ToString() = aTag.AWCTag.ItemNumber Then
                        ' update the item qty column
                        grow.Cells(4).Value = mPalletGroup.PalletLineItems(aTag.AWCTag.ItemNumber).Scanned_Qty
                        ' Sort Order
                        grow.Cells(5).Value = mPalletGroup.PalletLineItems(aTag.AWCTag.ItemNumber).SortValue
                    End If
                Next

            End If

            ' Sort Shortage, Overages, Others
            dgvCartContents.Sort(dgvCartContents.Columns(5), System.ComponentModel.ListSortDirection.Ascending)

            ' Counts, colors and visibility are refreshed after the sort on every read, so each
            ' read repaints the whole item grid.
            UIUpdateCounts()

            ' hide all valid items if necessary
            HideValidItemsIfNecessary()

            ' I prefer starting with no rows selected
            dgvCartContents.ClearSelection()


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during tag read.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try
    End Sub
#End Region

#Region "Host Data Control"

    Private Sub Host_ConnectionStatusChanged(ByVal sender As NorthernApex.CabineTRACK.Primewood.HostControl, ByVal connected As Boolean)

        Try

            If Me.InvokeRequired Then
                Me.BeginInvoke(New HostControl.ConnectionStatusChangedDelegate(AddressOf Host_ConnectionStatusChanged), New Object() {sender, connected})
            Else
                UpdateHostStatusText()

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error during connection status change.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


    Private Sub Host_TagObsSent(ByVal sender As HostControl, ByVal count As Integer)

        Try

            If Me.InvokeRequired Then
                Me.BeginInvoke(New HostControl.TagObservationSentDelegate(AddressOf Host_TagObsSent), New Object() {sender, count})
            Else
                UpdateHostStatusText()

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error sending tag observation.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub Host_TagObsStored(ByVal sender As HostControl, ByVal count As Integer)

        Try

            If Me.InvokeRequired Then
                Me.BeginInvoke(New HostControl.TagObservationStoredDelegate(AddressOf Host_TagObsStored), New Object() {sender, count})
            Else
                UpdateHostStatusText()

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error storing tag observation.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub UpdateHostStatusText()

        Try

            ' we'll use this to set things before the host control is started or set

            Dim IsConnected As Boolean = False
            Dim tagcount As Integer = 0

            If mHostControl IsNot Nothing Then
                IsConnected = mHostControl.IsConnected
                tagcount = mHostControl.TagObservationCount
            End If

            Dim syncStatus As String = String.Format("Host: {0}", If(IsConnected, "Connected", "Not Connected"))

            ' The count is added only above 0, e.g. "Host: Connected, Tag Obs: 3".
            If tagcount > 0 Then
                syncStatus &= String.Format(", Tag Obs: {0}", tagcount)
            End If

            lblHostStatus.Text = syncStatus

            lblHostStatus.ForeColor = If(IsConnected, Color.Black, Color.White)
            lblHostStatus.BackColor = If(IsConnected, Color.LimeGreen, Color.Red)


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error updating host status.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

#End Region

    Private Sub txtPortalPalletId_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPortalPalletId.KeyUp

        Try
            ' Enter in the pallet ID box loads the pallet build.
            If e.KeyCode = Keys.Enter Then

                ' Display the Pallet Build

                DisplayPalletBuild()

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error Storing KeyUP Data.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try
    End Sub


    Private Sub DisplayPalletBuild()

        Try

            If String.IsNullOrEmpty(txtPortalPalletId.Text.Trim()) Then
                NorthernApex.Windows.Forms.BigMessageBox.Show("Please enter a Pallet Id to continue.", "Input Required", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
                Exit Sub
            End If

            ' set up our group with our pallet and scan duration

            ' if present, get rid of the old one
            If mPalletGroup IsNot Nothing Then mPalletGroup = Nothing

            ' The group is replaced before the file is checked, so a missing or empty file still
            ' leaves a new, empty group for the typed ID.
            mPalletGroup = New PalletGroup(txtPortalPalletId.Text.Trim, My.Settings.PalletScanTimer)

            ' first load the file, if it does exist
            Dim strListFileName As String = Path.Combine(App.Configuration.ItemNumberFileLocation, _
                                                         String.Concat(OLD_PALLET_FILE_PREFIX, txtPortalPalletId.Text.Trim, ".txt"))

            Dim Delimiter As String = DEFAULT_ITEM_NUM_FILE_DELIMITER

            Dim PalletCorrect As Boolean = False
            Dim LineNumber As Integer = 0
            ' This local hides the form's ErrorMsg field, which only the license check uses.
            Dim ErrorMsg As String = String.Empty

            ' The file name is OLD_PALLET_FILE_PREFIX, then the trimmed ID, then ".txt", inside
            ' ItemNumberFileLocation. ResetPalletGroup deletes this file, so a completed or
            ' cleared pallet cannot be loaded again until the file is recreated.
            If File.Exists(strListFileName) Then
                Using oTParse As New TextFieldParser(strListFileName)
                    oTParse.SetDelimiters(Delimiter)
                    ' PalletFileName is set only when the file exists, and ResetPalletGroup
                    ' deletes whatever file it names.
                    mPalletGroup.PalletFileName = strListFileName

                    Do While Not oTParse.EndOfData

                        'Read data from the file
                        Dim fieldData() As String = oTParse.ReadFields 'ReadFields returns <<String()>>

                        ' A line of data was read from the file and parsed

                        ' the first line is the text heading 
                        If LineNumber > 0 Then

                            ' Only data lines with exactly 12 fields whose first field equals the
                            ' pallet ID are used. Other lines are skipped without any message.
                            If fieldData.Length = 12 Then

                                If mPalletLineItem IsNot Nothing Then mPalletLineItem = Nothing

                                Dim strPalletID As String = fieldData(0)

                                If strPalletID = txtPortalPalletId.Text.Trim Then

                                    ' Reset PalletCorrect
                                    PalletCorrect = False

                                    ' A non-numeric quantity skips the row, and ErrorMsg keeps
                                    ' only the last such line because each one overwrites the
                                    ' previous. IsNumeric also passes decimals, which CInt rounds
                                    ' half to even, so "2.5" counts as 2 and "3.5" as 4.
                                    If IsNumeric(fieldData(6)) Then


                                        ' see if the key is already in the dictionary
                                        For Each pi As PalletLineItem In mPalletGroup.PalletLineItems.Values
                                            If pi.ItemCode = fieldData(4) Then
                                                ' yes, add to the Expected Qty and move on
                                                PalletCorrect = True
                                                ' Rows with the same item code (field 4) are merged
                                                ' into the first line item. Two rows of one item
                                                ' with quantities 3 and 2 give one line expecting 5,
                                                ' and every other field comes from the first row.
                                                pi.Expected_Qty += CInt(fieldData(6))
                                                Exit For
                                            End If
                                        Next

                                        ' if we didn't have a match, add a copy of the group
                                        If PalletCorrect = False Then

                                            mPalletLineItem = New PalletLineItem(strPalletID, fieldData(1), fieldData(2), _
                                                                                 fieldData(3), fieldData(4), fieldData(5), CInt(fieldData(6)), _
                                                                                 fieldData(7), fieldData(8), fieldData(9), fieldData(10), fieldData(11))

                                            mPalletGroup.AddPalletItem(mPalletLineItem)

                                        End If

                                    Else

                                        ErrorMsg = String.Format("Invalid Item Count in Line: {0}, Item Num: {1}", LineNumber.ToString(), fieldData(4).ToString())

                                    End If


                                End If

                            End If
                        End If
                        LineNumber += 1

                    Loop

                    oTParse.Close()
                    oTParse.Dispose()

                End Using

                ' OK Now we have our data table, populate the datagrid
                For Each pli As PalletLineItem In mPalletGroup.PalletLineItems.Values

                    Dim DGrow As New DataGridViewRow()

                    ' CreateCells gives the row this grid's six cells. Only five values are set,
                    ' so SortOrder stays empty until a scan starts and sets it to 1.
                    DGrow.CreateCells(Me.dgvCartContents)
                    DGrow.Height = dgvCartContents.RowTemplate.Height
                    DGrow.SetValues(New String() {pli.ItemCode, pli.Description, pli.Expected_Qty.ToString(), _
                                                  "/", UIVal_Overage})

                    dgvCartContents.Rows.Add(DGrow)

                Next

                ' With no matching items the state is not changed, so the pallet ID box stays
                ' enabled for another try.
                If mPalletGroup.ExpectedCount = 0 Then
                    MessageBox.Show("No Items Found on Pallet.", "No data", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    UIUpdateCounts()

                    ' hide all valid items if necessary
                    HideValidItemsIfNecessary()

                    ChangePortalState(PortalRunState.PalletIsValid)
                End If

                ' I prefer starting with no rows selected
                dgvCartContents.ClearSelection()

                If ErrorMsg <> String.Empty Then
                    NorthernApex.Windows.Forms.BigMessageBox.Show("Invalid Item Count in the following Lines: " + ErrorMsg, "Input Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
                End If

            Else

                MessageBox.Show("The Pallet Build file could not be located!", "No data", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error reading pallet build file.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try


    End Sub


    ''' <summary>
    ''' Sets each row's visibility and color from expected against scanned. Cells hold strings after
    ''' a load and integers after scans, and both convert implicitly to Integer; a cell holding
    ''' Nothing counts as 0. For example, 5/5 is green (or hidden with Issues Only), 5/3 is red and
    ''' 5/6 is yellow.
    ''' </summary>
    Private Sub HideValidItemsIfNecessary()

        Try


            Dim intExpectedQty As Integer = 0
            Dim intScannedQty As Integer = 0

            For Each grow As DataGridViewRow In dgvCartContents.Rows

                ' init
                intExpectedQty = 0
                intScannedQty = 0

                If Not IsDBNull(grow.Cells("colExpectedQty").Value) Then
                    intExpectedQty = grow.Cells("colExpectedQty").Value
                End If
                If Not IsDBNull(grow.Cells("colQuantityDGV").Value) Then
                    intScannedQty = grow.Cells("colQuantityDGV").Value
                End If


                ' Every row is re-evaluated on each call, so unchecking Issues Only makes matched
                ' rows visible again.
                If intExpectedQty = intScannedQty Then
                    If chkIssuesOnly.Checked Then
                        ' need to hide these
                        grow.Visible = False
                    Else
                        ' Show items that met the expected count as GREEN
                        grow.Visible = True
                        grow.DefaultCellStyle.BackColor = Color.LimeGreen
                    End If
                ElseIf intExpectedQty > intScannedQty Then

                    grow.Visible = True
                    ' Shortage items as RED
                    grow.DefaultCellStyle.BackColor = Color.Red
                Else

                    ' Overage items as YELLOW
                    grow.Visible = True
                    grow.DefaultCellStyle.BackColor = Color.Yellow
                End If

            Next


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error updating item visibility.", {Me.Text, ex.Message & vbNewLine & ex.ToString})


        End Try

    End Sub


#Region "Options Menu"

    ''' <summary>
    ''' Checks the password of the user with the valid password.  This method is used to
    ''' check the validity of the password for specific actions that are password protected.
    ''' </summary>
    ''' <param name="EncryptedValidPassword">Password to check against.  Note: must already be encrypted.  Use the <see cref="Security.EncryptStringSHA256(String)"/> method to accomplish this.</param>
    ''' <returns>Boolean - True if the password is valid, FALSE if it is not.</returns>
    ''' <remarks>
    ''' Note!  This method will provide an internal prompt that will show a dialog box that will query the
    ''' user for the password.  If the password that is entered does not match the valid password, 
    ''' then the user will be informed.  
    ''' </remarks>
    Protected Function CheckPasswordEntry(ByVal EncryptedValidPassword As String, Optional ByRef Cancelled As Boolean = False) As Boolean

        Try

            Dim bRetVal As Boolean = False

            Using oFEPW As New frmEnterPassword()

                If oFEPW.ShowDialog() = DialogResult.OK Then

                    Dim tmpPW As String = Security.EncryptStringSHA256(oFEPW.Password)
                    If tmpPW = EncryptedValidPassword Then
                        bRetVal = True
                    Else
                        MessageBox.Show("Incorrect password entered!  Please try again.", "Incorrect Password Entered", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Else

                    ' operation is cancelled
                    Cancelled = True

                End If

            End Using

            Return bRetVal

        Catch ex As Exception

            Return False

        End Try

    End Function

    Private Sub btnMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMenu.Click

        cmsMenu.Show(Me.btnMenu.PointToScreen(New Point(0, Me.btnMenu.Height)), ToolStripDropDownDirection.BelowRight)
    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        Me.Close()

    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        Try

            ' Password check, if necessary
            Dim Cancelled As Boolean = False
            ' A wrong password still opens the options form, with True passed to frmOptions. Only
            ' cancelling the password dialog skips it.
            Dim HasAccess As Boolean = CheckPasswordEntry(App.Configuration.InstalledResourceCode, Cancelled)

            If Cancelled Then
                ' silently exit the options form
                Exit Sub

            End If

            Using oFOpts As New frmOptions(Not HasAccess)

                Dim OldTxPower As Double = App.Configuration.ReaderTxPower_dBm
                Dim OldRxSens As Double = App.Configuration.ReaderRxSens_dBm

                Dim OldPalletIDMandatory As Boolean = App.Configuration.PalletID_IsMandatory

                ' Save the old AWC96TagOptions
                Dim AWC_MfrCode As Byte = App.Configuration.AWC96_MfrCode
                Dim AWC_PlantCode As Byte = App.Configuration.AWC96_PlantCode
                Dim AWC_StationId As Byte = App.Configuration.AWC96_StationId
                Dim AWC_Filter As Byte = App.Configuration.AWC96_FilterValue

                ' save our old shift times
                Dim OldSh1 As TimeSpan = My.Settings.Shift1StartTime
                Dim OldSh2 As TimeSpan = My.Settings.Shift2StartTime
                Dim OldSh3 As TimeSpan = My.Settings.Shift3StartTime

                Dim OldHostIPAddress As String = App.Configuration.HostIPAddress

                ' Save the old Standalone Result
                Dim OldRunStandAlone As Boolean = App.Configuration.RunSystemStandAlone


                Dim OldVerbose As Boolean = App.Configuration.VerboseLoggingEnabled

                Dim OldScanDuration As TimeSpan = My.Settings.PalletScanTimer ' This is the current time

                ' Each setting was copied before the dialog, so afterwards only the ones that
                ' changed trigger their restart.
                oFOpts.ShowDialog()

                ' Loggers are rebuilt only if the verbose flag changed.
                If App.Configuration.VerboseLoggingEnabled <> OldVerbose Then
                    InitializeLogging()
                End If


                ' force a restart of the HostControl, if necessary to change the configuration
                If App.Configuration.HostIPAddress <> OldHostIPAddress Then
                    ' Changes to Host Ip
                    If App.Configuration.RunSystemStandAlone = False Then
                        ' Only a changed host IP address restarts the host control, and never in
                        ' standalone mode.
                        mHostControl.SetStationStatus(False, False, False)
                        mHostControl.ShutdownWithWait(1000)
                        mHostControl.HostIPAddress = App.Configuration.HostIPAddress
                        mHostControl.Start()
                    End If
                End If

                ' New shift times rebuild both the shift manager and the tag manager. Otherwise
                ' the tag manager is rebuilt only if one of the four AWC96 values changed.
                If My.Settings.Shift1StartTime = OldSh1 AndAlso _
                   My.Settings.Shift2StartTime = OldSh2 AndAlso _
                   My.Settings.Shift3StartTime = OldSh3 Then

                    ' shifts unchanged, check the tag options
                    If App.Configuration.AWC96_MfrCode <> AWC_MfrCode OrElse _
                       App.Configuration.AWC96_PlantCode <> AWC_PlantCode OrElse _
                       App.Configuration.AWC96_StationId <> AWC_StationId OrElse _
                       App.Configuration.AWC96_FilterValue <> AWC_Filter Then


                        'Lets update the new skid tag setup
                        mTagManager = New TagManager(mShiftManager)

                    End If
                Else
                    ' changes have been saved, deal with them here

                    ' so lets create a new shift manager
                    RemoveHandler mShiftManager.OnShiftChange, AddressOf ShiftChangeDetected
                    mShiftManager = New ShiftManager(My.Settings.Shift1StartTime, My.Settings.Shift2StartTime, My.Settings.Shift3StartTime)
                    AddHandler mShiftManager.OnShiftChange, AddressOf ShiftChangeDetected
                    UpdateCurrentShiftText()

                    ' set up the tag manager
                    mTagManager = New TagManager(mShiftManager)
                End If

                'Do we need to Restart the reader
                If mRFIDCon.IsRunning Then

                    ' The reader is shut down when it is not connected or its address changed. The
                    ' next block starts it again whenever it is not running.
                    If RFIDControlConnectionStatus() = False OrElse _
                    mRFIDCon.IPAddress <> App.Configuration.ReaderIPAdrs Then
                        ' the ip address has changed or there is no connection, bounce the control
                        mRFIDCon.ShutdownWithWait(-1)
                    End If

                End If

                'Make sure we have a stopped reader as we need to restart
                If mRFIDCon.IsRunning = False Then
                    mRFIDCon.IPAddress = App.Configuration.ReaderIPAdrs
                    mRFIDCon.Start()

                End If

                If OldTxPower <> App.Configuration.ReaderTxPower_dBm OrElse _
                   OldRxSens <> App.Configuration.ReaderRxSens_dBm Then

                    ' Antenna settings are cleared and then set again, in the same order as at
                    ' load.
                    mRFIDCon.ClearAntennaConfiguration()
                    mRFIDCon.SetAntennaConfiguration(0, App.Configuration.ReaderTxPower_dBm, _
                                                     App.Configuration.ReaderRxSens_dBm)

                End If


                If OldPalletIDMandatory <> App.Configuration.PalletID_IsMandatory Then
                    ' Turning PalletID_IsMandatory off replaces the current group with one for
                    ' pallet ID -1. Turning it on leaves the group alone.
                    If Not App.Configuration.PalletID_IsMandatory Then
                        ' set up our group with our pallet and scan duration
                        mPalletGroup = New PalletGroup(-1, My.Settings.PalletScanTimer)
                    End If

                End If

                ' Update the updated Pallet Scan Time
                If OldScanDuration <> My.Settings.PalletScanTimer Then
                    lblScanTimeRemainingValue.Text = My.Settings.PalletScanTimer.ToString("h\:mm\:ss")
                End If

            End Using

            ' focus on pallet id at end of options
            txtPortalPalletId.Focus()
            txtPortalPalletId.SelectAll()

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error accessing app options.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


#End Region

    Private Sub tmrScanCountDown_Tick(sender As Object, e As EventArgs) Handles tmrScanCountDown.Tick
        Try

            lblScanTimeRemainingValue.Text = mPalletGroup.RemainingScanTime.ToString("h\:mm\:ss")

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error accessing app options.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    ''' <summary>
    ''' StopScanning disables this timer, so it fires once per scan.
    ''' </summary>
    Private Sub tmrRFIDScanTimeout_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRFIDScanTimeout.Tick

        StopScanning()

    End Sub

    ''' <summary>
    ''' Reached both from the timeout and from the Stop button. The group's IsValid result picks the
    ''' next state and the Print caption.
    ''' </summary>
    Private Sub StopScanning()

        Try

            ' setup so we will know when to restart
            mRFIDCon.StopInventory()

            ' stop the countdown timer
            tmrScanCountDown.Enabled = False

            ' stop Scanning Timer
            tmrRFIDScanTimeout.Enabled = False
            ' show the end of the scan on the countdown
            lblScanTimeRemainingValue.Text = "End of Scan"

            ' Now change out the button
            btnPortalStartScan.Text = "Start Scanning"

            ' Set the cursor back to the default
            Me.Cursor = Cursors.Default

            If mPalletGroup.IsValid Then
                ChangePortalState(PortalRunState.ScanningComplete)
                ' Print Button
                btnPrint.Text = "Print"
            Else
                ChangePortalState(PortalRunState.ScanningCompleteExceptions)
                ' btnPrint_Click branches on this caption, so the strings here and there must stay
                ' identical.
                btnPrint.Text = "Print Exceptions"
            End If


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error stopping cart countdown timer.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub btnClearScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearScreen.Click

        Try

            ' clear the datagrid
            dgvBadTags.Rows.Clear()
            dgvCartContents.Rows.Clear()
            ' The group's own reset runs before the form's ResetPalletGroup, which needs the group
            ' for the file name and then drops it.
            mPalletGroup.ResetPalletGroup()
            ResetPalletGroup()

            ' Reset the counts
            UIUpdateCounts()
            HideValidItemsIfNecessary()

            ' ResetPalletGroup has just set the group to Nothing unless it failed, so the
            ' setting's value is the one usually shown.
            If mPalletGroup IsNot Nothing Then
                lblScanTimeRemainingValue.Text = mPalletGroup.RemainingScanTime.ToString("h\:mm\:ss")
            Else
                lblScanTimeRemainingValue.Text = My.Settings.PalletScanTimer.ToString("h\:mm\:ss")
            End If
            ChangePortalState(PortalRunState.WaitForPallet)


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error resetting the pallet group.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Try

            If btnPrint.Text = "Print" Then


                PrintExceptionLabel(String.Empty, False)

            Else

                ' so we will send an error to the exception printer
                PrintErrorsReport()

            End If

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error printing pass/fail label.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


    ''' <summary>
    ''' Prints a label for the specified tag.
    ''' </summary>
    ''' <param name="tag">The EPC tag whose label is being printed.</param>
    ''' <remarks></remarks>
    Private Sub PrintExceptionLabel(ByVal tag As String, Optional ByVal pass As Boolean = False)

        Try

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error printing pass/fail label.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub


    ''' <summary>
    ''' Builds the exception report from every line item that is not valid and from every bad tag,
    ''' then prints it.
    ''' </summary>
    Private Sub PrintErrorsReport()

        Try

            Dim ExceptionsReport As New rptExceptions()
            ' The date uses the current culture's default format.
            ExceptionsReport.xrlblDate.Text = Now().ToString

            Dim NewExceptionRow As dsVelleTra.tblExceptionsRow

            Dim plitem As PalletLineItem
            For Each plitem In Me.mPalletGroup.PalletLineItems.Values
                ' OK is this line item in error or did it pass
                If plitem.IsValid = False Then
                    ' Is this a short or an over

                    Dim ErrorMsg As String = String.Empty
                    Dim ExceptionQty As Integer = 0
                    ' A shortage is the plain difference, so 5 expected and 3 scanned give 2. An
                    ' invalid item whose counts are equal goes out with an empty message and an
                    ' exception quantity of 0.
                    If plitem.Expected_Qty > plitem.Scanned_Qty Then
                        ErrorMsg = "Shortage"
                        ExceptionQty = plitem.Expected_Qty - plitem.Scanned_Qty
                    ElseIf plitem.Expected_Qty < plitem.Scanned_Qty Then
                        ErrorMsg = "OverPack"
                        ' Overages are reported net of App.Configuration.MaxOverage_Item. For
                        ' example, 5 expected, 8 scanned and an allowance of 1 give an exception
                        ' quantity of 2. HideValidItemsIfNecessary applies no allowance and
                        ' colors any count above expected yellow.
                        ExceptionQty = CType(plitem.Scanned_Qty - plitem.Expected_Qty - App.Configuration.MaxOverage_Item, Integer)
                    Else
                        ' this is not an exception, so clear the error msg
                        ErrorMsg = String.Empty
                    End If

                    '#1 - Create a tblExceptions data row
                    '#2 - Pass data where its needed
                    '#3 - Add row to tblExceptions
                    '#4 - Accept changes
                    NewExceptionRow = ExceptionsReport.DsVelleTra1.tblExceptions.NewtblExceptionsRow()

                    NewExceptionRow.PalletID = Me.mPalletGroup.PalletID
                    NewExceptionRow.StationID = App.Configuration.StationName
                    NewExceptionRow.ItemNumber = plitem.ItemCode
                    NewExceptionRow.Description = plitem.Description
                    NewExceptionRow.SerialNumber = plitem.SrlNbr
                    NewExceptionRow.PWItemNumber = plitem.PWItemCode
                    NewExceptionRow.PWDescription = plitem.PWDescription
                    NewExceptionRow.HomeLoc = plitem.PWHomeLocation
                    NewExceptionRow.Msg = ErrorMsg
                    NewExceptionRow.ExpectedQty = plitem.Expected_Qty
                    NewExceptionRow.Count = plitem.Scanned_Qty
                    NewExceptionRow.ExceptionQty = ExceptionQty
                    NewExceptionRow.EndEdit()

                    ' Add row to tblExceptions
                    ExceptionsReport.DsVelleTra1.tblExceptions.AddtblExceptionsRow(NewExceptionRow)

                    ' Accept changes
                    ExceptionsReport.DsVelleTra1.AcceptChanges()

                End If
            Next

            For Each badItem As BadTagLineItem In Me.mPalletGroup.BadTagList.Values


                ' Each bad tag becomes one row with expected 0, count 1 and exception quantity 1.
                ' Serial number and home location are not set.
                Dim NewBadTagRow As dsVelleTra.tblExceptionsRow = ExceptionsReport.DsVelleTra1.tblExceptions.NewtblExceptionsRow()

                NewBadTagRow.PalletID = Me.mPalletGroup.PalletID
                NewBadTagRow.StationID = App.Configuration.StationName

                NewBadTagRow.ItemNumber = badItem.TagId
                NewBadTagRow.Description = ""
                NewBadTagRow.PWItemNumber = ""
                NewBadTagRow.PWDescription = ""

                NewBadTagRow.Msg = badItem.ErrorMessage
                NewBadTagRow.ExpectedQty = 0
                NewBadTagRow.Count = 1
                NewBadTagRow.ExceptionQty = 1
                NewBadTagRow.EndEdit()

                ' Add row to tblExceptions
                ExceptionsReport.DsVelleTra1.tblExceptions.AddtblExceptionsRow(NewBadTagRow)

                ' Accept changes
                ExceptionsReport.DsVelleTra1.AcceptChanges()

            Next


            ExceptionsReport.Print()


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error printing exceptions report.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

    Private Sub successThread(ByVal data As String)

        Try


        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error saving success thread data.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try


    End Sub

    Private Sub chkIssuesOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkIssuesOnly.CheckedChanged

        HideValidItemsIfNecessary()
    End Sub

#Region "On Screen Keyboard"

    Private Sub btnPortalPalletIdOSK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPortalPalletIdOSK.Load

        btnPortalPalletIdOSK.HideKeyboard()

    End Sub

    Private Sub btnPortalPalletIdOSK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPortalPalletIdOSK.Click

        btnPortalPalletIdOSK.HideKeyboard()


        ' Now show the keypad:
        Using kpad As New frmKeypad()
            If kpad.ShowDialog() = DialogResult.OK Then
                txtPortalPalletId.Text = kpad.InputAsInt.ToString()

            End If

        End Using

    End Sub

#End Region

    Private Sub btnKeyPad_Click(sender As Object, e As EventArgs) Handles btnKeyPad.Click
        btnPortalPalletIdOSK.HideKeyboard()
        ' The box is cleared before the dialog, so cancelling leaves it empty.
        txtPortalPalletId.Text = ""
        ' Now show the keypad:
        Using kpad As New frmKeypad()
            If kpad.ShowDialog() = DialogResult.OK Then
                txtPortalPalletId.Text = kpad.InputAsInt.ToString()
                ' Only 5- or 6-character IDs load. For example, 12345 loads, while 1234 or 1234567
                ' shows the message and leaves the ID selected for correction.
                If txtPortalPalletId.TextLength <> 5 And txtPortalPalletId.TextLength <> 6 Then
                    ' the data is bad
                    NorthernApex.Windows.Forms.BigMessageBox.Show( _
                        "Pallet Id's must be 5 or 6 Digits. Bad reads are possible. Please rescan or enter a correct Pallet Id manually.", _
                        "Pallet Id Invalid", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
                    txtPortalPalletId.Focus()
                    txtPortalPalletId.SelectAll()
                Else
                    DisplayPalletBuild()
                End If

            End If

        End Using
    End Sub

    Private Sub btnCompletePallet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompletePallet.Click

        Try

            'Send the information up in tags to the data server

            Dim plitem As PalletLineItem
            '   Logging single items 
            Dim myOb As NorthernApex.CabineTRACK.Primewood.TagObservation = Nothing
            Dim ObsTime As DateTime = Now()
            ' please note you may log the same tag more than once as it has scanned more than once


            Dim TagCount As Integer = 0
            Dim LogFailed As Boolean = False
            ' Sends one observation per EPC tag held by each line item. All share ObsTime, so
            ' every observation of a pallet carries the same time.
            For Each plitem In mPalletGroup.PalletLineItems.Values
                TagCount = 0
                For Each epc1 As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding In plitem.mEPCTags

                    TagCount += 1

                    If myOb IsNot Nothing Then myOb = Nothing
                    Dim epc As AWC96 = TryCast(epc1, AWC96)

                    myOb = New TagObservation()

                    ' Code3 gets the serial number only for AWC96 tags; other encodings get
                    ' "unknown".
                    If epc IsNot Nothing Then
                        myOb.Code3 = CStr(epc.SerialNumber)
                    Else
                        myOb.Code3 = "unknown"
                    End If

                    myOb.ObsType = TagObservation.ObservationType.PrimeWoodKitComplete

                    myOb.GroupId = mPalletGroup.PalletID
                    myOb.TagId = epc1
                    myOb.Code4 = plitem.PWHomeLocation

                    '' log the scan date and time
                    myOb.Timestamp = ObsTime
                    myOb.StationName = App.Configuration.StationName

                    ' Tags beyond Expected_Qty are marked. With 2 expected and 3 tags, only the
                    ' third carries "Too many scanned!".
                    If TagCount > plitem.Expected_Qty Then
                        ' more tags scanned than expected for this item
                        myOb.Comment = "Too many scanned!"

                    End If

                    ' Log the observation 
                    If mHostControl.LogTagObservation(myOb) = False Then

                        ' A failed send shows a message and moves on to the next tag. The pallet
                        ' is then kept, with its build file, so that it can be completed again.
                        LogFailed = True
                        NorthernApex.Windows.Forms.BigMessageBox.Show( _
                        String.Format("Log Tag Observation failed for EPC={0}, adjust code to handle the error.", _
                                      epc1.GetHexStringFull), _
                        "Warning: Log Tag Observation failed", _
                        MessageBoxButtons.OK, MessageBoxIcon.None, _
                        MessageBoxDefaultButton.Button1, 0)

                    End If

                Next
            Next


            '' Log the bad tag entries list
            For Each badItem As BadTagLineItem In mPalletGroup.BadTagList.Values

                ' Bad tags go out with the same observation type and time, empty Code3 and Code4,
                ' and a fixed error comment.
                If myOb IsNot Nothing Then myOb = Nothing
                myOb = New TagObservation()

                myOb.ObsType = TagObservation.ObservationType.PrimeWoodKitComplete

                ' non important AWC data
                myOb.Code3 = ""
                myOb.Code4 = ""

                myOb.Timestamp = ObsTime
                myOb.StationName = App.Configuration.StationName
                myOb.GroupId = mPalletGroup.PalletID
                myOb.TagId = badItem.EPCTag
                myOb.Comment = "Error: Bad Tag Listing!"

                ' Log the observation 

                If mHostControl.LogTagObservation(myOb) = False Then

                    LogFailed = True
                    NorthernApex.Windows.Forms.BigMessageBox.Show( _
                    String.Format("Log Tag Observation failed for EPC={0}, adjust code to handle the error.", _
                                  badItem.EPCTag.GetHexStringFull), _
                    "Warning: Log Tag Observation failed", _
                    MessageBoxButtons.OK, MessageBoxIcon.None, _
                    MessageBoxDefaultButton.Button1, 0)

                End If

            Next

            ' reset everything again
            If Not LogFailed Then ResetPalletGroup()

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.Error, "{0}:  Error completing pallet.", {Me.Text, ex.Message & vbNewLine & ex.ToString})

        End Try

    End Sub

End Class
