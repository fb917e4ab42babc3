Imports System.Threading
Imports NorthernApex
Imports NorthernApex.Logger
Imports NorthernApex.Utility
Imports NorthernApex.RFID.EPCglobal.LLRP
Imports NorthernApex.RFID.Impinj.LLRP


''' <summary>
''' Worker-thread controller for one LLRP reader. Public Start/Stop methods only queue CtrlEvents,
''' and ThreadMain handles them one at a time, so every event below except FinishAction is raised on
''' the worker thread, not the caller's.
''' </summary>
Public Class LLRPControl
  Inherits NorthernApex.Threading.ThreadManager

#Region "LLRP RFID Reader Support"

#Region "Constants"

  ''' <summary>
  ''' Every ROSpec this class builds uses this one ID, so only one can exist on the reader at a
  ''' time. Each handler runs DeleteAllSpecs before it adds a new one.
  ''' </summary>
  Protected Const ROSPEC_ID As UInt32 = 14220  'Identifier to find it later

  'When idle the system should check the state of the hardware this often (in ms) 
  Protected Const MIN_WAKEUP_INTERVAL_MS As Integer = 10000
  Protected Const MAX_WAKEUP_INTERVAL_MS As Integer = 1000 * 60

#End Region

#Region "Private Variables"

  Protected Const DEFAULT_WAKEUP_INTERVAL_MS As Integer = 1000 * 60   'Check the reader this often (in ms) 
  Protected mWakeupInterval As Integer
  Protected mWasConnected As Boolean

#End Region

  ''' <summary>
  ''' Caps mNumAntennas however many antennas the reader reports. A reader that reports 8 is treated
  ''' as having 4.
  ''' </summary>
  Protected Const MAX_ANTENNAS As Integer = 4

  Protected mLLRPComm As LLRPComm                             'LLRPComm Object to handle communications on a separate thread
  Protected mIPAddress As String                              'Connection Information
  Protected mPortName As String
  Protected mBaudRate As Integer
  Protected mId As String                                     'Reader identification information (as returned by the reader)
  Protected mMfrNameCode As UInt32
  Protected mModelNameCode As UInt32
  Protected mFirmwareVersion As String
  Protected mNumAntennas As Integer
  Protected mTxPowerList As TransmitPowerTable                'Reader static capabilities  (cannot be changed)
  Protected mRxSensitivityList As ReceiveSensitivityTable
  Protected mROSpec As ROSpec                                 'Reader dynamic configuration (applies to next inventory)
  Protected mEventQueue As NorthernApex.Utility.BlockingQueue(Of CtrlEvent)
  Protected mCurrentState As CtrlState
  Protected mTxPower_dBm As Double
  Protected mRxSensitivity_dBm As Integer
  Protected mAntennaConfig As SortedList(Of Integer, AntennaConfig)
  Protected mAntennaControlList As SortedList(Of Integer, AntennaControl)
  Protected Shared ReadOnly KILL_PASSWORD_ARRAY() As UInt16 = {&HDEAD, &HC0DE} 'KILL_PASSWORD = &HDEADC0DE
  ''' <summary>
  ''' This must equal the two words in KILL_PASSWORD_ARRAY, high word first. BuildKillAccessSpec
  ''' writes the list to the tag and then kills with this value, and the kill only matches if the
  ''' two agree.
  ''' </summary>
  Protected Const KILL_PASSWORD As UInt32 = &HDEADC0DEUI
  Protected Shared ReadOnly KILL_PASSWORD_LIST As New List(Of UInt16)(KILL_PASSWORD_ARRAY)
  Protected mFinishTagRequest As FinishTagRequest
  Protected mWriteTagReq As WriteTagRequest
  Protected mTagToWrite As String
  Protected mAccessSpec As AccessSpec
  Protected mTagToKill As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
  Protected mInventoryReq As InventoryRequest
  Protected mReadTagStopped As AutoResetEvent
  Protected mWriteTagStopped As AutoResetEvent
  Protected mKillTagStopped As AutoResetEvent

  'Thread Management Variables - Not Used Yet
  Protected Const ThreadSleep As Integer = 250

  ''' <summary>
  ''' Runs once, before any instance exists. Without these registrations the Impinj parameters used
  ''' here (EPCData in tag reports, the enable-extensions response, the inventory search mode) could
  ''' not be built or decoded.
  ''' </summary>
  Shared Sub New()

    'Register the Impinj LLRP extensions which are needed for our application.
    NorthernApex.RFID.Impinj.LLRP.ParameterFactory.Register()
    NorthernApex.RFID.Impinj.LLRP.MessageFactory.Register()
  End Sub

  ''' <summary>
  ''' Sets up the event queue, the antenna tables and the stop events for the reader at IPAddress.
  ''' Start runs the worker that connects to it.
  ''' </summary>
  Public Sub New(IPAddress As String)
    mIPAddress = IPAddress
    mEventQueue = New NorthernApex.Utility.BlockingQueue(Of CtrlEvent)
    mAntennaConfig = New SortedList(Of Integer, AntennaConfig)
    mAntennaControlList = New SortedList(Of Integer, AntennaControl)
    mTxPowerList = New TransmitPowerTable
    mRxSensitivityList = New ReceiveSensitivityTable
    mReadTagStopped = New AutoResetEvent(False)
    mWriteTagStopped = New AutoResetEvent(False)
    mKillTagStopped = New AutoResetEvent(False)
    mWakeupInterval = DEFAULT_WAKEUP_INTERVAL_MS
    mCurrentState = CtrlState.Idle
  End Sub

  'Possible reader states.
  Public Enum CtrlState
    Idle = 0
    Initializing
    ReadingTag
    FinishRecodingTag
    RecodingTag
    KillingTag
    WritingTag
    RewritingTag
    Inventory
    GetReaderStatus
    Stopped
    Faulted
  End Enum

  'Possible reader events
  Public Enum CtrlEventId
    ReadTag = 0
    CancelReadTag
    TagRead
    FinishRecodeStart
    FinishRecodeStop
    RecodeTagStart
    RecodeTagStop
    TagRecoded
    KillTag
    CancelKillTag
    TagKilled
    TagKillFailed
    ReadTagStart
    ReadTagStop
    TagsRead
    InventoryStart
    InventoryStop
    WriteTagStart
    WriteTagStop
    ReWriteTagStart
    ReWriteTagStop
    TagWritten
    TagWriteFailed
    ProcessTimeout
    GetReaderStatus
  End Enum

  'Events messages passed into the FSM
  Public Class CtrlEvent
    ''' <summary>
    ''' HandleEvent casts Data to the type its case expects. A TryCast case sees Nothing on a
    ''' mismatch, and a DirectCast case throws. ToString gives, for example, "TagKillFailed: No tags
    ''' present".
    ''' </summary>
    Public EventId As CtrlEventId
    Public Data As Object
    Public Sub New(EventId As CtrlEventId)
      Me.New(EventId, Nothing)
    End Sub

    Public Sub New(EventId As CtrlEventId, Data As Object)
      Me.EventId = EventId
      Me.Data = Data
    End Sub

    Public Overrides Function ToString() As String
      Dim Str As String = EventId.ToString()
      If (Data IsNot Nothing) Then
        Str &= ": " & Data.ToString()
      End If
      Return Str
    End Function
  End Class

  ''' <summary>
  ''' One tag sighting. Antenna stays 0 when the report did not include antenna IDs, which is the
  ''' case for the duration-based ROSpecs. TID is only set when a read AccessSpec returned data.
  ''' </summary>
  Public Class TagActivity
    Public TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
    Public RSSI As SByte
    Public Antenna As Integer
    Public TID As String

    Public Sub New()
    End Sub

    Public Sub New(TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, RSSI As SByte, Antenna As Integer)
      Me.TagData = TagData
      Me.RSSI = RSSI
      Me.Antenna = Antenna
    End Sub

    Public Sub New(TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, RSSI As SByte, Antenna As Integer, TID As String)
      Me.TagData = TagData
      Me.RSSI = RSSI
      Me.Antenna = Antenna
      Me.TID = TID
    End Sub

  End Class

  Public Class AntennaConfig
    Public TxPower_dBm As Double
    Public RxSensitivity_dBm As Integer

    Public Sub New(TxPower_dBm As Double, RxSens_dBm As Integer)
      Me.TxPower_dBm = TxPower_dBm
      Me.RxSensitivity_dBm = RxSens_dBm
    End Sub

  End Class

  Public Class AntennaStatus
    Public Available As Boolean
    Public Active As Boolean
    Public TxPower_dBm As Double

    Public Sub New(Available As Boolean, Active As Boolean, TxPower_dBm As Double)
      Me.Available = Available
      Me.Active = Active
      Me.TxPower_dBm = TxPower_dBm
    End Sub

    Public Sub New(AntennaStatus As AntennaStatus)
      Available = AntennaStatus.Available
      Active = AntennaStatus.Active
      TxPower_dBm = AntennaStatus.TxPower_dBm
    End Sub

    Public Function Clone() As AntennaStatus
      Return New AntennaStatus(Me)
    End Function

  End Class

  Public Class FinishTagRequest
    Public IsUnRecode As Boolean = False
    Public ColorCode As String
    Public FinishRecodeList As SortedList(Of String, String)

    Public Sub New(IsUnRecode As Boolean)
      Me.IsUnRecode = IsUnRecode
      FinishRecodeList = New SortedList(Of String, String)
    End Sub

  End Class

  Public Class FinishActivity
    Public IsWrite As Boolean = False
    Public TagObs As CabineTRACK.Primewood.TagObservation ' TagReport
    Public RSSI As SByte

    Public Sub New()
      TagObs = New CabineTRACK.Primewood.TagObservation
    End Sub

    Public Sub New(Src As FinishActivity)
      TagObs = Src.TagObs.Clone
      RSSI = Src.RSSI
    End Sub


    Public Overrides Function ToString() As String
      Return String.Format("Tag: {0}, RSSI: {1}", TagObs.ToString, RSSI.ToString)
    End Function
  End Class

  Public Delegate Sub ConnectionStatusChangedDelegate(IsConnected As Boolean)
  Public Delegate Sub FinishActivityDelegate(sender As LLRPControl, FinishAct As FinishActivity)
  Public Delegate Sub InventoryTagReadDelegate(sender As LLRPControl, Tag As TagActivity)
  Public Delegate Sub KillTagResponseDelegate(sender As LLRPControl, TagKilled As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, Status As Boolean, FailedMsg As String)
  Public Delegate Sub RFIDProcessTimeoutDelegate(sender As LLRPControl)
  Public Delegate Sub RFIDTagReadDelegate(sender As LLRPControl, AWCTag As CabineTRACK.AWC.AWC96)
  Public Delegate Sub RFIDTagsReadDelegate(sender As LLRPControl, TagList As List(Of TagActivity))
  Public Delegate Sub RecodeResponseDelegate(sender As LLRPControl, Status As Boolean, TagRec As TagRecord, FailedMsg As String)
  Public Delegate Sub StatusChangeDelegate(sender As LLRPControl, Status As CtrlState)
  Public Delegate Sub WriteDataResponseDelegate(sender As LLRPControl, Status As Boolean, DataWritten As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, FailedMsg As String)

  'Events reported by the controller
  '   Inventory Results - new tag read(s)
  '   Connection Status Change - Connect/disconnect
  '   Status Change - State change
  Public Event FinishAction As FinishActivityDelegate
  Public Event RFIDTagRead As RFIDTagReadDelegate
  Public Event InventoryTagRead As InventoryTagReadDelegate
  Public Event RecodeResponse As RecodeResponseDelegate
  Public Event RFIDTagsRead As RFIDTagsReadDelegate
  Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
  Public Event StatusChange As StatusChangeDelegate
  Public Event WriteDataResponse As WriteDataResponseDelegate
  Public Event KillTagResponse As KillTagResponseDelegate
  Public Event RFIDProcessTimeout As RFIDProcessTimeoutDelegate

  ''' <summary>
  ''' Tracks one antenna's read request. IsEnabled polls the ManualResetEvent with a zero timeout,
  ''' so it never blocks.
  ''' </summary>
  Protected Class AntennaControl

    Protected mAntennaId As Integer
    Protected mTxPowerIndex As Integer
    Protected mTxPower_dBm As Double
    Protected mAccessSpec As AccessSpec
    Protected mEnabledEvent As System.Threading.ManualResetEvent
    Protected mReadTagRequest As ReadTagRequest
    Protected mStartReadTime As DateTime
    Protected mTotalElapsedTimes As Double = 0
    Protected mNumReads As Integer = 0

    Public Sub New(AntennaId As Integer, TxPowerIndex As Integer, TxPower_dBm As Double)
      mAntennaId = AntennaId
      mTxPowerIndex = TxPowerIndex
      mTxPower_dBm = TxPower_dBm
      mAccessSpec = Nothing
      mEnabledEvent = New ManualResetEvent(False)
      mReadTagRequest = Nothing
    End Sub

    Public ReadOnly Property AntennaId As Integer
      Get
        Return mAntennaId
      End Get
    End Property

    Public ReadOnly Property TxPowerIndex As Integer
      Get
        Return mTxPowerIndex
      End Get
    End Property

    Public ReadOnly Property TxPower_dBm As Double
      Get
        Return mTxPower_dBm
      End Get
    End Property

    Public ReadOnly Property IsValid As Boolean
      Get
        Return (AccessSpec IsNot Nothing)
      End Get
    End Property

    Public Property AccessSpec As AccessSpec
      Get
        Return mAccessSpec
      End Get
      Set(value As AccessSpec)
        mAccessSpec = value
      End Set
    End Property

    Public ReadOnly Property IsEnabled As Boolean
      Get
        Return mEnabledEvent.WaitOne(0)
      End Get
    End Property

    Public Sub Enable(ReadTagReq As ReadTagRequest)
      mReadTagRequest = ReadTagReq
      mStartReadTime = DateTime.Now
      mEnabledEvent.Set()
    End Sub

    Public Sub Disable()
      mEnabledEvent.Reset()
    End Sub

    ''' <summary>
    ''' Only the first tag after Enable is taken. The antenna disables itself before adding it, and
    ''' it completes the request, so later calls are ignored until Enable is called again.
    ''' </summary>
    Public Sub SetTagData(TagData As NorthernApex.RFID.EPCglobal.TDS.EPCMemory)
      If (IsEnabled) Then
        Disable()
        mReadTagRequest.TagDataList.Add(TagData)
        mReadTagRequest.SetComplete()
      End If
    End Sub

  End Class

  Protected Class WriteTagRequest

    Public AntennaId As UInt16
    Public ReWrite As Boolean
    Public TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
    Public Timeout_ms As UInt32

    Public Sub New(AntennaId As UInt16, TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding,
                   ReWrite As Boolean, Timeout_ms As UInt32)
      Me.AntennaId = AntennaId
      Me.TagData = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData)
      Me.ReWrite = ReWrite
      Me.Timeout_ms = Timeout_ms
    End Sub

    Public Sub New(NewValue As WriteTagRequest)
      Me.AntennaId = NewValue.AntennaId
      Me.TagData = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(NewValue.TagData)
      Me.ReWrite = NewValue.ReWrite
      Me.Timeout_ms = NewValue.Timeout_ms
    End Sub

  End Class

  Protected Class InventoryRequest
    Public TagMgr As InventoryTagManager
    Public TagTimeout_ms As Integer

    Public Sub New(TagTimeout_ms As Integer)
      TagMgr = New InventoryTagManager
      Me.TagTimeout_ms = TagTimeout_ms
    End Sub

  End Class

  Protected Class ReadTagRequest
    Public AntennaId As Integer
    Public TagDataList As List(Of NorthernApex.RFID.EPCglobal.TDS.EPCMemory)
    ''' <summary>
    ''' Default of 1000 ms. The constructor always overwrites it with the value passed in.
    ''' </summary>
    Public DurationTime_ms As UInt32 = 1000
    Protected mReadCompleteEvent As System.Threading.ManualResetEvent

    Public Sub New(DurationTime_ms As UInt32)
      Me.DurationTime_ms = DurationTime_ms
      TagDataList = New List(Of NorthernApex.RFID.EPCglobal.TDS.EPCMemory)
      mReadCompleteEvent = New ManualResetEvent(False)
    End Sub

    Public ReadOnly Property IsComplete As Boolean
      Get
        Return mReadCompleteEvent.WaitOne(0)
      End Get
    End Property

    Public ReadOnly Property WaitHandle As System.Threading.WaitHandle
      Get
        Return mReadCompleteEvent
      End Get
    End Property

    Public Function WaitForComplete(Timeout_ms As Integer) As Boolean
      Return mReadCompleteEvent.WaitOne(Timeout_ms)
    End Function

    Public Sub SetComplete()
      mReadCompleteEvent.Set()
    End Sub

  End Class

  Protected Class RecodeTagRequest

    Public AntennaId As UInt16
    Public CurrentItemNumber As String
    Public NewItemNumber As String
    Public NewProcessCode As CabineTRACK.AWC.AWC96.ProcessCodes
    Public NumberTagsToRecode As Integer = 0
    Public RecodeFromTag As NorthernApex.RFID.EPCglobal.TDS.EPCMemory
    Public RecodeToTag As NorthernApex.RFID.EPCglobal.TDS.EPCMemory
    Protected mRecodeCompleteEvent As System.Threading.ManualResetEvent

    Public Sub New(AntennaId As UInt16, CurrentItemNumber As String, NewItemNumber As String, NewProcessCode As CabineTRACK.AWC.AWC96.ProcessCodes, NumberTagsToRecode As Integer)
      Me.AntennaId = AntennaId
      Me.CurrentItemNumber = CurrentItemNumber
      Me.NewItemNumber = NewItemNumber
      Me.NewProcessCode = NewProcessCode
      Me.NumberTagsToRecode = NumberTagsToRecode
      RecodeFromTag = Nothing
      RecodeToTag = Nothing
      mRecodeCompleteEvent = New ManualResetEvent(False)
    End Sub

    Public Sub New(NewValue As RecodeTagRequest)
      Me.AntennaId = NewValue.AntennaId
      Me.CurrentItemNumber = NewValue.CurrentItemNumber
      Me.NewItemNumber = NewValue.NewItemNumber
      Me.NewProcessCode = NewValue.NewProcessCode
      Me.NumberTagsToRecode = NewValue.NumberTagsToRecode
    End Sub

    Public ReadOnly Property IsComplete As Boolean
      Get
        Return mRecodeCompleteEvent.WaitOne(0)
      End Get
    End Property

    Public ReadOnly Property WaitHandle As System.Threading.WaitHandle
      Get
        Return mRecodeCompleteEvent
      End Get
    End Property

    Public Function WaitForComplete(Timeout_ms As Integer) As Boolean
      Return mRecodeCompleteEvent.WaitOne(Timeout_ms)
    End Function

    Public Sub SetComplete()
      mRecodeCompleteEvent.Set()
    End Sub

  End Class

  Protected Class RecodeTagResponse
    Public AWCTag As CabineTRACK.AWC.AWC96
    Public AccessSpecId As UInt32
    Public WriteOpSpecResult As NorthernApex.RFID.EPCglobal.LLRP.C1G2WriteOpSpecResult
    Public AntennaId As UInt16
    Public RSSI As SByte

    Public Sub New(AWCTag As CabineTRACK.AWC.AWC96, AccessSpecId As UInt32, WriteOpSpecResult As NorthernApex.RFID.EPCglobal.LLRP.C1G2WriteOpSpecResult, AntennaId As UInt16, RSSI As SByte)
      Me.AWCTag = New CabineTRACK.AWC.AWC96(AWCTag)
      Me.AccessSpecId = AccessSpecId
      Me.WriteOpSpecResult = WriteOpSpecResult
      Me.AntennaId = AntennaId
      Me.RSSI = RSSI
    End Sub

  End Class

  ''' <summary>
  ''' Carries the tag to kill and the password. Its completion event is separate from the
  ''' controller's mKillTagStopped.
  ''' </summary>
  Protected Class KillTagRequest
    Public AntennaId As Integer
    Public TagToKill As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
    Public KillPassword As UInt32
    Public TagDataList As List(Of NorthernApex.RFID.EPCglobal.TDS.EPCMemory)
    Protected mKillCompleteEvent As System.Threading.ManualResetEvent

    Public Sub New(AntennaId As Integer, TagToKill As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, KillPassword As UInt32)
      Me.AntennaId = AntennaId
      Me.TagToKill = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagToKill)
      Me.KillPassword = KillPassword
      mKillCompleteEvent = New ManualResetEvent(False)
    End Sub

    Public ReadOnly Property IsComplete As Boolean
      Get
        Return mKillCompleteEvent.WaitOne(0)
      End Get
    End Property

    Public ReadOnly Property WaitHandle As System.Threading.WaitHandle
      Get
        Return mKillCompleteEvent
      End Get
    End Property

    Public Function WaitForComplete(Timeout_ms As Integer) As Boolean
      Return mKillCompleteEvent.WaitOne(Timeout_ms)
    End Function

    Public Sub SetComplete()
      mKillCompleteEvent.Set()
    End Sub

  End Class

  Protected Class FinishSpec
    Public ASpec As AccessSpec
    Public NumResponses As Integer = 0

    Public Sub New(ASpec As AccessSpec)
      Me.ASpec = ASpec
      NumResponses = 0
    End Sub

    Public Sub IncrementResponse()
      NumResponses += 1
    End Sub

  End Class

  ''' <summary>
  ''' Keyed by AccessSpecID. The inherited Add throws on a duplicate ID, as SortedList does.
  ''' </summary>
  Protected Class AccessSpecManager
    Inherits SortedList(Of UInt32, FinishSpec)  'Key: Access Spec Id, Value: Finish Spec

    Private LastAccessSpecId As UInt32 = 0

    Public Sub New()
    End Sub

    Public Overloads Sub Add(Spec As AccessSpec)
      Me.Add(Spec.AccessSpecID, New FinishSpec(Spec))
    End Sub

    Public Sub RemoveAccessSpec(Spec As AccessSpec)
      If (Me.ContainsKey(Spec.AccessSpecID)) Then
        Me.Remove(Spec.AccessSpecID)
      End If
    End Sub

    ''' <summary>
    ''' Never returns 0, because after UInt32.MaxValue the counter restarts at 1. An ID of 0 means
    ''' "all specs" in the delete calls, and HandleTagReport treats a 0 AccessSpecID as "not ours".
    ''' </summary>
    Public Function NextAvailableAccessSpecId() As UInt32
      If (LastAccessSpecId = UInt32.MaxValue) Then
        LastAccessSpecId = 0
      End If
      LastAccessSpecId += 1
      Return LastAccessSpecId
    End Function

  End Class

  'Public properties
  Public Property IPAddress As String
    Set(value As String)
      mIPAddress = value
    End Set
    Get
      Return mIPAddress
    End Get
  End Property

  Public ReadOnly Property IsConnected As Boolean
    Get
      If (mLLRPComm Is Nothing) Then Return False
      If (Not mLLRPComm.IsConnected) Then Return False
      Return True
    End Get
  End Property

  Public ReadOnly Property Id As String
    Get
      Return mId
    End Get
  End Property

  ''' <summary>
  ''' Maps the LLRP manufacturer code to a name. 0 means capabilities have not been read yet, and
  ''' any unlisted code is returned as its number.
  ''' </summary>
  Public ReadOnly Property MfrName As String
    Get
      Select Case mMfrNameCode
        'No data from the RFID Reader
        Case 0 : Return "Unknown"

        'These are the companies that designed LLRP RFID Readers
        Case 25882 : Return "Impinj Inc"
        Case 161 : Return "Alien Technology Corp"

        'Unknown Value returned
        Case Else : Return mMfrNameCode.ToString
      End Select

    End Get
  End Property

  ''' <summary>
  ''' Same scheme as MfrName, for the reader model code.
  ''' </summary>
  Public ReadOnly Property ModelName As String
    Get
      Select Case mModelNameCode
        'No data from the RFID Reader
        Case 0 : Return "Unknown"

        'These are the models of LLRP RFID Readers in use
        Case 1000000 : Return "Alien 9900+"
        Case 1005000 : Return "Impinj Speedway Revolution"
        Case 2001001 : Return "Impinj Speedway R420"
        Case 2001002 : Return "Impinj Speedway R420+POE"
        Case 2001003 : Return "Impinj Speedway R420+DC"

        'Unknown Value returned
        Case Else : Return mModelNameCode.ToString
      End Select

    End Get
  End Property

  Public ReadOnly Property FirmwareVersion As String
    Get
      If (Not String.IsNullOrEmpty(mFirmwareVersion)) Then
        Return mFirmwareVersion
      Else
        Return "Unknown"
      End If
    End Get
  End Property

  Public ReadOnly Property NumAntennas As Integer
    Get
      Return mNumAntennas
    End Get
  End Property

  'Required overrides
  Public Overrides ReadOnly Property Name As String
    Get
      Return "PalletScanPortal.LLRPControl"
    End Get
  End Property

  Public ReadOnly Property IsIdle As Boolean
    Get
      Return (mCurrentState = CtrlState.Idle)
    End Get
  End Property

  Public Sub ClearAntennaConfiguration()
    mAntennaConfig.Clear()
  End Sub

  ''' <summary>
  ''' Valid IDs are 1..mNumAntennas. Before InitDevice succeeds mNumAntennas is 0, so every ID is
  ''' rejected.
  ''' </summary>
  Public Function IsValidAntennaId(AntennaId As Integer) As Boolean
    If (1 > AntennaId OrElse AntennaId > mNumAntennas) Then Return False
    Return True
  End Function

  Public Sub SetAntennaConfiguration(AntennaId As Integer, TxPower_dBm As Double, RxSensitivity_dBm As Integer)
    If (mAntennaConfig.ContainsKey(AntennaId)) Then
      mAntennaConfig(AntennaId).TxPower_dBm = TxPower_dBm
      mAntennaConfig(AntennaId).RxSensitivity_dBm = RxSensitivity_dBm
    Else
      mAntennaConfig.Add(AntennaId, New AntennaConfig(TxPower_dBm, RxSensitivity_dBm))
    End If
  End Sub

  ''' <summary>
  ''' Returns 0 for an antenna with no configuration, which cannot be told apart from a configured 0
  ''' dBm.
  ''' </summary>
  Public Function GetAntennaTxPower(AntennaId As Integer) As Double
    If (mAntennaConfig.ContainsKey(AntennaId)) Then
      Return mAntennaConfig(AntennaId).TxPower_dBm
    End If
    Return 0
  End Function

  Public Function GetAntennaRxSensitivity(AntennaId As Integer) As Integer
    If (mAntennaConfig.ContainsKey(AntennaId)) Then
      Return mAntennaConfig(AntennaId).RxSensitivity_dBm
    End If
    Return 0
  End Function

  ''' <summary>
  ''' Returns Nothing for antennas without a control entry. mAntennaControlList is cleared on every
  ''' InitDevice.
  ''' </summary>
  Public Function GetAntennaStatus(AntennaId As Integer) As AntennaStatus
    If (Not mAntennaControlList.ContainsKey(AntennaId)) Then
      Return Nothing
    End If
    Dim AC As AntennaControl = mAntennaControlList(AntennaId)
    If (AC Is Nothing) Then Return Nothing
    Return New AntennaStatus(AC.IsValid, AC.IsEnabled, AC.TxPower_dBm)
  End Function

  Public Sub ReadTag()
    ReadTag(500)
  End Sub

  ''' <summary>
  ''' The duration is a UInt16, so one read cycle lasts at most 65535 ms.
  ''' </summary>
  Public Sub ReadTag(Timeout_ms As UInt16)
    Dim ReadTagReq As New ReadTagRequest(Timeout_ms)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReadTag, ReadTagReq))
  End Sub

  Public Function StopReadTagWithWait(Optional Timeout_ms As Integer = 1500) As Boolean
    Dim Retval As Boolean = False
    StopReadTag()
    ' mReadTagStopped is set by the worker after CancelReadTag is handled. As an AutoResetEvent it
    ' stays signaled until one wait consumes it.
    If (mReadTagStopped.WaitOne(Timeout_ms, False)) Then
      Retval = True
    Else
      AppLogger.LogMsgUncond(LogLevel.MustDebug, "An error occured while stopping the RFID readers for ReadTag")
    End If
    Return Retval
  End Function

  Public Sub StopReadTag()
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.CancelReadTag))
  End Sub

  Public Sub StartReadTag(TimeOut_ms As Integer)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReadTagStart))
  End Sub

  Public Sub StartInventory(TagTimeout_ms As Integer)
    Dim InventoryReq As New InventoryRequest(TagTimeout_ms)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.InventoryStart, InventoryReq))
  End Sub

  Public Function StopInventoryWithWait(Timeout_ms As Integer) As Boolean
    'NOTE: THIS WAS COPIED FROM StopRFIDReaderWithWait
    Dim Retval As Boolean = False
    StopInventory()

    ' Waits on the same event as StopReadTagWithWait, because HandleInventoryStop signals
    ' mReadTagStopped.
    If (mReadTagStopped.WaitOne(Timeout_ms, False)) Then
      Retval = True
    Else
      AppLogger.LogMsg(LogLevel.MustDebug, "An error occured while stopping the RFID readers for Inventory")
    End If
    Return Retval

  End Function

  Public Sub StopInventory()
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.InventoryStop))
  End Sub

  ''' <summary>
  ''' The write happens in two steps: a short inventory to find exactly one tag, then a write spec
  ''' aimed at that tag (see HandleWriteTagRequest and HandleWriteTagRead).
  ''' </summary>
  Public Sub StartWriteTag(AntennaId As UInt16, TimeOut_ms As UInt32, TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding)
    Dim WriteTagReq As New WriteTagRequest(AntennaId, TagData, False, TimeOut_ms)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.WriteTagStart, WriteTagReq))
  End Sub

  ''' <summary>
  ''' A rewrite changes only the first three EPC words and keeps the tag's PC and remaining EPC
  ''' words (see HandleWriteTagResponse).
  ''' </summary>
  Public Sub StartReWriteTag(AntennaId As UInt16, TimeOut_ms As UInt32, TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding)
    Dim WriteTagReq As New WriteTagRequest(AntennaId, TagData, True, TimeOut_ms)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.ReWriteTagStart, WriteTagReq))
  End Sub

  Public Function StopWriteTagWithWait(Optional Timeout_ms As Integer = 1500) As Boolean
    'NOTE: THIS WAS COPIED FROM StopRFIDReaderWithWait
    Dim Retval As Boolean = False
    StopWriteTag()

    If (mWriteTagStopped.WaitOne(Timeout_ms, False)) Then
      Retval = True
    Else
      AppLogger.LogMsgUncond(LogLevel.MustDebug, "An error occured while stopping the RFID reader(s)")
    End If
    Return Retval

  End Function

  Public Sub StopWriteTag()
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.WriteTagStop))
  End Sub

  ''' <summary>
  ''' The antenna is fixed at 1 for recoding.
  ''' </summary>
  Public Sub StartRecodeTag(CurrentItemNum As String, NewItemNum As String, NewProcCode As CabineTRACK.AWC.AWC96.ProcessCodes, NumTagsToRecode As Integer)
    Dim RecodeReq As New RecodeTagRequest(1, CurrentItemNum, NewItemNum, NewProcCode, NumTagsToRecode)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.RecodeTagStart, RecodeReq))
  End Sub

  ''' <summary>
  ''' A normal finish maps component to parent, and an un-recode maps parent to component. A
  ''' duplicate base item makes SortedList.Add throw on the caller's thread, before anything is
  ''' queued. A Nothing list queues no event.
  ''' </summary>
  Public Sub StartFinishRecodeTag(PaintedItemList As List(Of CabineTRACK.Primewood.PaintedItemRecord), IsUnRecode As Boolean)
    mFinishTagRequest = New FinishTagRequest(IsUnRecode)
    If PaintedItemList IsNot Nothing Then
      For Each PIR In PaintedItemList
        ' mFinishTagRequest is replaced here on the caller's thread. TryGetItemCrossRefId reads
        ' whichever request was set last.
        If mFinishTagRequest.IsUnRecode = False Then
          mFinishTagRequest.FinishRecodeList.Add(PIR.ComponentItemBase, PIR.ParentItemBase)
        Else
          mFinishTagRequest.FinishRecodeList.Add(PIR.ParentItemBase, PIR.ComponentItemBase)
        End If
      Next
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.FinishRecodeStart))
    Else
      AppLogger.LogMsg(LogLevel.MajorEvent, "ERROR: StartRecodeTag is Nothing")
    End If
  End Sub

  ''' <summary>
  ''' The kill always targets antenna 1 and uses KILL_PASSWORD.
  ''' </summary>
  Public Sub StartKillTag(TimeOut_ms As Integer, TagToKill As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding)
    Dim KillTagReq As New KillTagRequest(1, TagToKill, KILL_PASSWORD)
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.KillTag, KillTagReq))
  End Sub

  Public Function StopKillTagWithWait(Optional Timeout_ms As Integer = 1500) As Boolean
    'NOTE: THIS WAS COPIED FROM StopWriteTagWithWait/StopRFIDReaderWithWait
    Dim Retval As Boolean = False
    StopKillTag()

    If (mKillTagStopped.WaitOne(Timeout_ms, False)) Then
      Retval = True
    Else
      AppLogger.LogMsgUncond(LogLevel.MustDebug, "An error occured while stopping the RFID reader(s)")
    End If
    Return Retval

  End Function

  Public Sub StopKillTag()
    mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.CancelKillTag))
  End Sub

  'ThreadMain - Idles if state == idle
  '              Checks for a state change every 100ms or a new event
  '              Runs until shutdown event is signalled.
  '              After receiving a new event, processes are run until the event queue is empty
  '              The shutdown event is not checked while processing the event queue.
  Protected Overrides Sub ThreadMain()
    ' Reconnect cadence: each pass waits up to 100 ms for shutdown, and a failed connect sleeps
    ' 1000 ms more. An unreachable reader is therefore retried about every 1.1 s.
    Dim ReconnectDelay_ms As Integer = 0
    Dim waitHandles(1) As WaitHandle
    waitHandles(0) = ShutdownEvent
    waitHandles(1) = mEventQueue.WaitDequeue
    Dim bailOut As Boolean = False
    Dim waitIdx As Integer = -1
    Do
      Try
        'Check to see if we want to stop the thread
        If (ShutdownEvent.WaitOne(100, False)) Then
          ' Continue Do re-tests the loop condition, so setting bailOut here ends the loop at
          ' once.
          bailOut = True
          Continue Do
        End If

        'If state is Not connected, then connect
        If (Not IsConnected) Then
          RFIDConnect()
          Continue Do
        End If

        'Is there anything in the event queue?   - Execute until the event queue is empty
        While (Not mEventQueue.IsEmpty())
          ' The queue is drained before waiting. Events queued while a handler runs, such as
          ' StopWriteTag from TagWritten, are handled in this same pass.
          HandleEvent(mEventQueue.Dequeue())
        End While

        'Wait for events (or a shutdown)
        waitIdx = System.Threading.WaitHandle.WaitAny(waitHandles, mWakeupInterval, False)

        'Check for keep-alive
        Select Case (waitIdx)
          ' Continuing sends control back to the top check, so shutdown only completes if
          ' ShutdownEvent is still signaled when it is tested again.
          Case 0 : 'Shutdown event triggered
            Continue Do

          Case 1 : 'New entries in the event queue

          ' Nothing happened for mWakeupInterval ms.
          Case WaitHandle.WaitTimeout 'Timeout... Check to make sure the reader is connected
            ' Uses a version query as a liveness probe. On failure the connection is dropped and
            ' the next pass reconnects and re-runs InitDevice.
            If (Not mLLRPComm.GetSupportedVersion(0, 0)) Then
              SetState(CtrlState.Faulted)
              RFIDDisconnect()
            End If

        End Select

      Catch ex As Exception
        ' Any exception from a handler lands here. The state goes to Faulted but the loop keeps
        ' running, so the next event or reconnect can recover.
        SetState(CtrlState.Faulted)
        AppLogger.LogMsg(LogLevel.Normal, "ExecuteLoop: Unhandled Exception: {0}", ex.Message)
      End Try
    Loop While (Not bailOut)

    'Shutdown device if we can
    RFIDDisconnect()

    'Update our thread status
    SetState(CtrlState.Stopped)
  End Sub

  ''' <summary>
  ''' Runs only on the worker thread, so handlers never overlap with each other or with tag-report
  ''' processing.
  ''' </summary>
  Private Sub HandleEvent(e As CtrlEvent)
    Select Case (e.EventId)
      Case CtrlEventId.ReadTag
        'Reading Tags - Wait for either a broadcasted event with an AW session message
        ' or a read tag request to timeout.  Then Restart a read tag cycle
        SetState(CtrlState.ReadingTag)
        HandleReadTagRequest(TryCast(e.Data, ReadTagRequest))
      Case CtrlEventId.CancelReadTag
        SetState(CtrlState.Idle)
        HandleCancelReadTagRequest(TryCast(e.Data, ReadTagRequest))
      Case CtrlEventId.TagRead
        HandleTagReport(TryCast(e.Data, List(Of NorthernApex.RFID.EPCglobal.LLRP.TagReportData)))
      Case CtrlEventId.KillTag
        SetState(CtrlState.KillingTag)
        HandleKillTagRequest(TryCast(e.Data, KillTagRequest))
      Case CtrlEventId.CancelKillTag
        SetState(CtrlState.Idle)
        HandleCancelKillTagRequest(TryCast(e.Data, KillTagRequest))
      Case CtrlEventId.TagKilled
        RaiseEvent KillTagResponse(Me, TryCast(e.Data, NorthernApex.RFID.EPCglobal.TDS.EPCEncoding), True, Nothing)
      Case CtrlEventId.TagKillFailed
        ' Data must be non-Nothing here. Every TagKillFailed in this class is queued with a
        ' message string.
        RaiseEvent KillTagResponse(Me, Nothing, False, e.Data.ToString)

        'Reading Tags
      Case CtrlEventId.ReadTagStart
        'Reading Tags - Wait for either a broadcasted event with an AW session message
        ' or a read tag request to timeout.  Then Restart a read tag cycle
        SetState(CtrlState.ReadingTag)
        HandleReadTagStart()
      Case CtrlEventId.TagsRead
        RaiseEvent RFIDTagsRead(Me, TryCast(e.Data, List(Of TagActivity)))

        'Inventory
      Case CtrlEventId.InventoryStart
        SetState(CtrlState.Inventory)
        HandleInventoryStart(TryCast(e.Data, InventoryRequest))
      Case CtrlEventId.InventoryStop
        HandleInventoryStop()
        SetState(CtrlState.Idle)

        'Writing Tags
      Case CtrlEventId.WriteTagStart
        SetState(CtrlState.WritingTag)
        HandleWriteTagRequest(DirectCast(e.Data, WriteTagRequest))

      Case CtrlEventId.ReWriteTagStart
        SetState(CtrlState.RewritingTag)
        HandleWriteTagRequest(DirectCast(e.Data, WriteTagRequest))

      Case CtrlEventId.TagWritten
        ' Queues WriteTagStop. That event is handled later in the same drain, which returns to
        ' Idle, deletes the specs and signals mWriteTagStopped.
        StopWriteTag()
        RaiseEvent WriteDataResponse(Me, True, TryCast(e.Data, NorthernApex.RFID.EPCglobal.TDS.EPCEncoding), Nothing)
      Case CtrlEventId.TagWriteFailed
        StopWriteTag()
        RaiseEvent WriteDataResponse(Me, False, Nothing, e.Data.ToString)

      Case CtrlEventId.RecodeTagStop, CtrlEventId.WriteTagStop, CtrlEventId.ReWriteTagStop
        SetState(CtrlState.Idle)
        HandleRecodeTagStop()
    End Select

  End Sub

  ''' <summary>
  ''' The event fires only when the state actually changes. Repeated calls with the same state are
  ''' silent.
  ''' </summary>
  Protected Sub SetState(NewState As CtrlState)
    If (mCurrentState <> NewState) Then
      RaiseEvent StatusChange(Me, NewState)
    End If
    mCurrentState = NewState
  End Sub

  Private Sub RFIDConnect()
    'Set the state of the thread
    SetState(CtrlState.Initializing)

    'Connect to the device - remap to the correct port if necessary for a PC switcher cable
    Dim ConnectResult As Boolean = False
    ' Ethernet takes priority. The serial port is used only when no IP address is set, and with
    ' neither set the connect fails and the state becomes Faulted.
    If (Not String.IsNullOrEmpty(mIPAddress)) Then
      ConnectResult = RFIDConnectEthernet(mIPAddress)
    ElseIf (Not String.IsNullOrEmpty(mPortName)) Then
      ConnectResult = RFIDConnectSerial(mPortName, mBaudRate)
    End If

    If (Not ConnectResult) Then
      SetState(CtrlState.Faulted)
      ' Throttles retries, because ThreadMain calls RFIDConnect again on every pass while
      ' disconnected.
      System.Threading.Thread.Sleep(1000)
      Return
    End If

    'Attempt to Initialize the LLRP Reader
    If (InitDevice()) Then
      mWasConnected = True
      RaiseEvent ConnectionStatusChanged(True)
      SetState(CtrlState.Idle)
    Else
      ' A partly initialized reader is reset and dropped, so the next pass starts from a fresh
      ' LLRPComm.
      RFIDDisconnect()
    End If
  End Sub

  Private Function RFIDConnectSerial(PortName As String, BaudRate As Integer) As Boolean
    'Create the connection and connect
    If (mLLRPComm Is Nothing) Then
      ' Handlers are attached only when a new LLRPComm is created. RFIDDisconnect detaches them
      ' and clears mLLRPComm, so a reconnect never attaches them twice.
      mLLRPComm = New LLRPComm
      AddHandler mLLRPComm.OnRoAccessReportReceived, AddressOf mLLRPComm_OnROAccessReportReceived
      AddHandler mLLRPComm.OnReaderEventNotification, AddressOf mLLRPComm_OnReaderEventNotification
      AddHandler mLLRPComm.OnKeepAlive, AddressOf mLLRPComm_OnKeepAlive
    Else
      mLLRPComm.Disconnect()
    End If

    Return (mLLRPComm.ConnectSerialAndWait(PortName, BaudRate))
  End Function

  Private Function RFIDConnectEthernet(IPAddress As String) As Boolean
    'Create the connection and connect
    If (mLLRPComm Is Nothing) Then
      mLLRPComm = New LLRPComm
      AddHandler mLLRPComm.OnRoAccessReportReceived, AddressOf mLLRPComm_OnROAccessReportReceived
      AddHandler mLLRPComm.OnReaderEventNotification, AddressOf mLLRPComm_OnReaderEventNotification
      AddHandler mLLRPComm.OnKeepAlive, AddressOf mLLRPComm_OnKeepAlive
    Else
      mLLRPComm.Disconnect()
    End If

    Return (mLLRPComm.ConnectAndWait(IPAddress))

  End Function

  ''' <summary>
  ''' Always raises ConnectionStatusChanged(False), even when no connection existed. Handlers come
  ''' off first so no report arrives during the reset.
  ''' </summary>
  Private Sub RFIDDisconnect()
    RaiseEvent ConnectionStatusChanged(False)
    If (mLLRPComm IsNot Nothing) Then
      RemoveHandler mLLRPComm.OnRoAccessReportReceived, AddressOf mLLRPComm_OnROAccessReportReceived
      RemoveHandler mLLRPComm.OnReaderEventNotification, AddressOf mLLRPComm_OnReaderEventNotification
      RemoveHandler mLLRPComm.OnKeepAlive, AddressOf mLLRPComm_OnKeepAlive
      If (mLLRPComm.IsConnected) Then
        ' Resetting before disconnecting leaves no ROSpec or AccessSpec of ours running on the
        ' reader.
        ResetDevice()
        mLLRPComm.Disconnect()
      End If
      mLLRPComm = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Order matters. The reset clears specs left from earlier sessions. Capabilities fill the TX
  ''' power table that SetReaderConfiguration indexes. The Impinj extensions are enabled before the
  ''' configuration, because it carries an Impinj search mode. Events and reports are enabled last.
  ''' </summary>
  Protected Function InitDevice() As Boolean
    'Reset the device to factory properties
    'Extract data from the device properties
    'Set scan properties
    mNumAntennas = 0
    mAntennaControlList.Clear()

    'Clear all previous configuration
    If (Not ResetDevice()) Then Return False

    'Get Reader Identification Information
    If (Not GetReaderIdentification()) Then Return False

    'Get Reader Capabilities
    If (Not GetReaderCapabilities()) Then Return False
    ' A reader with no antennas or no TX power table cannot be configured, so initialization fails
    ' and the reader is disconnected.
    If (mNumAntennas <= 0 OrElse mTxPowerList.Count <= 0) Then Return False

    'Enable the device for Impinj (if not using devices on the pallet scanner, this is not required
    If (Not EnableImpinjExtensions()) Then Return False

    'Set the global LLRP Device Properties
    If (Not SetReaderConfiguration()) Then Return False

    'Enable Events and Reports
    If (Not mLLRPComm.EnableEventsAndReports()) Then Return False

    Return True
  End Function

  Protected Function ResetDevice() As Boolean
    Dim Retval As Boolean = mLLRPComm.ResetToFactoryDefaults()
    If (Retval) Then
      ' ROSpec ID 0 deletes every ROSpec on the reader.
      Retval = mLLRPComm.DeleteROSpec(0)
    End If
    Return Retval
  End Function

  ''' <summary>
  ''' Returns True only when the reader answers with an IMPINJ_ENABLE_EXTENSIONS_RESPONSE whose
  ''' status is M_Success. No response or an error message is logged and returns False.
  ''' </summary>
  Protected Function EnableImpinjExtensions() As Boolean
    Dim Retval As Boolean = False

    Dim EnableImpinjExtMsg As IMPINJ_ENABLE_EXTENSIONS = New IMPINJ_ENABLE_EXTENSIONS(0)
    Dim Response As Message = Nothing
    Dim Err As ERROR_MESSAGE = Nothing
    mLLRPComm.SendMessage(EnableImpinjExtMsg, Response, Err)

    If (Response IsNot Nothing) Then
      'we got a response 
      Dim ResponseStatus As IMPINJ_ENABLE_EXTENSIONS_RESPONSE = TryCast(Response, IMPINJ_ENABLE_EXTENSIONS_RESPONSE)
      If (ResponseStatus IsNot Nothing) Then
        If (ResponseStatus.LLRPStatus.StatusCode = NorthernApex.RFID.EPCglobal.LLRP.StatusCode.M_Success) Then
          Retval = True
        Else
          AppLogger.LogMsg(NorthernApex.Logger.LogLevel.MustDebug, "{0}", ResponseStatus.LLRPStatus.ToString())
        End If
      End If
    Else
      If (Err IsNot Nothing) Then
        AppLogger.LogMsg(LogLevel.MustDebug, "ERROR: code={0}, scode={1}, msg={2}", CUShort(Err.LLRPStatus.StatusCode), Err.LLRPStatus.StatusCode.ToString, Err.LLRPStatus.ErrorDescription)
      Else
        AppLogger.LogMsg(LogLevel.Normal, "No response from reader.")
      End If
    End If
    Return Retval
  End Function

  Protected Function GetReaderIdentification() As Boolean
    'Read the basic identification info
    Dim Params As List(Of Parameter) = Nothing
    If (mLLRPComm.GetReaderConfig(GetReaderConfigRequestedData.Identification, Params, 0, 0, 0)) Then
      For Each Param In Params
        Select Case (Param.Type)
          Case PARAMETER_TYPE_IDENTIFICATION
            Dim Id As Identification = Param

            Select Case (Id.IDType)
              Case IdentificationType.MACAddress
                ' MAC form uses ArrayEx's default separator. The other forms pass an empty
                ' separator.
                mId = ArrayEx.AsString(Id.ReaderID.ToArray, "x2")
              Case IdentificationType.EPC
                ' The bit count is bytes times 8, so a 12-byte ID gives "EPC-96: " followed by 24
                ' hex digits.
                mId = String.Format("EPC-{0}: {1}", Id.ReaderID.Count * 8, ArrayEx.AsString(Id.ReaderID.ToArray, "x2", ""))
              Case Else
                mId = ArrayEx.AsString(Id.ReaderID.ToArray, "x2", "")
            End Select
        End Select
      Next
      Return True
    Else
      AppLogger.LogMsg(LogLevel.Normal, "ERROR: Couldn't read reader configuration")
      Return False
    End If
  End Function

  Protected Function GetReaderCapabilities() As Boolean
    ' Cleared first so tables from a previous connection are not mixed with this reader's values.
    mTxPowerList.Clear()
    mRxSensitivityList.Clear()

    Dim Caps As List(Of Parameter) = Nothing

    If (mLLRPComm.GetReaderCapabilities(GetReaderCapabilitiesRequestedData.All, Caps)) Then
      For Each Param In Caps

        Select Case (Param.Type)
          Case PARAMETER_TYPE_GENERAL_DEVICE_CAPABILITIES 'Manufacturer, Model and FW version as well as NumAntennas
            Dim GDC As GeneralDeviceCapabilities = Param

            mMfrNameCode = GDC.DeviceManufacturerName
            mModelNameCode = GDC.ModelName
            mFirmwareVersion = GDC.ReaderFirmwareVersion
            mNumAntennas = Math.Min(GDC.MaxNumberOfAntennaSupported, MAX_ANTENNAS)

            'Get the min/max gain settings
            For Each GDCParam In GDC.SubParameters
              Select Case (GDCParam.Type)
                Case PARAMETER_TYPE_RECEIVE_SENSITIVITY_TABLE_ENTRY
                  Dim RxSensParam As ReceiveSensitivityTableEntry = GDCParam
                  mRxSensitivityList.Add(RxSensParam.Index, RxSensParam.ReceiveSensitivityValue)
              End Select
            Next
          Case PARAMETER_TYPE_REGULATORY_CAPABILITIES     'Regulatory Capabilities are not included, unless detailed list is requested
            Dim RC As RegulatoryCapabilities = Param

            'Check the regulatory capabilities to see if it is in compliance with our expected behavior
            For Each RCParam In RC.SubParameters
              Select Case (RCParam.Type)
                Case PARAMETER_TYPE_UHF_BAND_CAPABILITIES
                  Dim UBC As UHFBandCapabilities = RCParam
                  For Each UBCParam In UBC.SubParameters
                    Select Case (UBCParam.Type)
                      Case PARAMETER_TYPE_TRANSMIT_POWER_LEVEL_TABLE_ENTRY
                        Dim TxParam As TransmitPowerLevelTableEntry = UBCParam
                        ' TX power levels come only from the UHF band capabilities under
                        ' RegulatoryCapabilities. If that branch is missing, the table stays empty
                        ' and InitDevice fails.
                        mTxPowerList.Add(TxParam.Index, TxParam.TransmitPowerValue)
                    End Select
                  Next

              End Select
            Next

          Case PARAMETER_TYPE_C1G2LLRP_CAPABILITIES       'C1G2 LLRP Capabilities are not included, unless specifically requested
          Case Else
        End Select
      Next
      Return True
    Else
      AppLogger.LogMsg(LogLevel.Normal, "ERROR: Couldn't read reader capabilities")
      Return False
    End If
  End Function

  ''' <summary>
  ''' Sends one SET_READER_CONFIG for all antennas. Returns True only on an M_Success response.
  ''' </summary>
  Protected Function SetReaderConfiguration() As Boolean
    Dim AC As AntennaConfiguration = Nothing
    Dim EN As ReaderEventNotificationSpec = New ReaderEventNotificationSpec

    ' ROSpec and AISpec events stay off. The tag reports drive the state machine, and only buffer
    ' warnings, reader exceptions and antenna events are requested.
    EN.EventNotificationState.Add(New EventNotificationState(NotificationEventType.RoSpecEvent, False)) 'Not Requested
    EN.EventNotificationState.Add(New EventNotificationState(NotificationEventType.ReportBufferFillWarning, True))
    EN.EventNotificationState.Add(New EventNotificationState(NotificationEventType.ReaderExceptionEvent, True))
    EN.EventNotificationState.Add(New EventNotificationState(NotificationEventType.AISpecEvent, False)) 'Not Requested
    EN.EventNotificationState.Add(New EventNotificationState(NotificationEventType.AntennaEvent, True))


    'Get the device-wide TxPower, RxSensitivity or OpSequence indices and configure the readers accordingly
    Dim TxPowerIndex As UInt16 = mTxPowerList.GetTxPowerIndex(mTxPower_dBm)
    Dim RxSensitivityIndex As UInt16 = mRxSensitivityList.GetRxSensitivityIndex(mRxSensitivity_dBm)

    ' Antenna ID 0 addresses every antenna. Per-antenna settings come later through
    ' BuildAntennaConfiguration inside each ROSpec.
    AC = New AntennaConfiguration(0)  ' Applies to all antennas
    AC.RFReceiver.Add(New RFReceiver(RxSensitivityIndex))
    AC.RFTransmitter.Add(New RFTransmitter(1, 0, TxPowerIndex))

    Dim InvComm As C1G2InventoryCommand = New C1G2InventoryCommand(False)
    InvComm.SubParameters.Add(New C1G2RFControl(1000, 0))
    InvComm.SubParameters.Add(New C1G2SingulationControl(1, 36, 0))
    InvComm.SubParameters.Add(New ImpinjInventorySearchMode(ImpinjInventorySearchType.DualTarget))
    AC.AirProtocolInventoryCommandSettings.Add(InvComm)

    Dim SetReaderCfgMsg As SET_READER_CONFIG = New SET_READER_CONFIG(0, False)
    SetReaderCfgMsg.SubParameters.Add(EN)
    SetReaderCfgMsg.SubParameters.Add(AC)

    Dim Response As Message = Nothing
    Dim Err As ERROR_MESSAGE = Nothing
    mLLRPComm.SendMessage(SetReaderCfgMsg, Response, Err)
    Dim Retval As Boolean = False

    If (Response IsNot Nothing) Then
      Dim ResponseStatus As SET_READER_CONFIG_RESPONSE = TryCast(Response, SET_READER_CONFIG_RESPONSE)
      If (ResponseStatus IsNot Nothing) Then
        If (ResponseStatus.LLRPStatus.StatusCode = NorthernApex.RFID.EPCglobal.LLRP.StatusCode.M_Success) Then
          Retval = True
        Else
          AppLogger.LogMsg(NorthernApex.Logger.LogLevel.MustDebug, "{0}", ResponseStatus.LLRPStatus.ToString())
        End If
      End If
    Else
      If (Err IsNot Nothing) Then
        AppLogger.LogMsg(LogLevel.MustDebug, "ERROR: code={0}, scode={1}, msg={2}", CUShort(Err.LLRPStatus.StatusCode), Err.LLRPStatus.StatusCode.ToString, Err.LLRPStatus.ErrorDescription)
      Else
        AppLogger.LogMsg(LogLevel.Normal, "No response from reader.")
      End If
    End If
    Return Retval
  End Function

  Protected Function DeleteAllSpecs() As Boolean
    Dim Retval As Boolean = False
    ' ID 0 on both calls deletes every spec. AccessSpecs are removed before the ROSpec they refer
    ' to.
    Retval = mLLRPComm.DeleteAccessSpec(0)
    Retval = mLLRPComm.DeleteROSpec(0)
    Return Retval
  End Function

  Protected Sub mLLRPComm_OnROAccessReportReceived(sender As LLRPComm, ROAccessReport As RO_ACCESS_REPORT)
    If (ROAccessReport IsNot Nothing) Then
      ' Runs on LLRPComm's thread. It only queues the report, so all tag handling happens on the
      ' worker thread in order with other events.
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagRead, ROAccessReport.TagReportData))
    End If
  End Sub

  Protected Sub mLLRPComm_OnReaderEventNotification(sender As LLRPComm, ReaderEventNtfData As ReaderEventNotificationData)
  End Sub

  Protected Sub mLLRPComm_OnKeepAlive(sender As LLRPComm)
  End Sub

  ''' <summary>
  ''' Snaps the requested power and sensitivity to the nearest table entry before looking up the
  ''' index, so the index lookup always gets a value that exists in the table.
  ''' </summary>
  Protected Function BuildAntennaConfiguration(AntennaId As UInt16, TxPower_dBm As Double, RxSensitivity_dBm As Integer, C1G2IC As C1G2InventoryCommand) As AntennaConfiguration

    'Validate the TxPowerIndex and Inventory Sequence Number for the specified antenna
    TxPower_dBm = mTxPowerList.FindClosestTxPower(TxPower_dBm)
    RxSensitivity_dBm = mRxSensitivityList.FindClosestRxSensitivity(RxSensitivity_dBm)

    'Set the TX power index for the specified antenna
    Dim Retval As New AntennaConfiguration(AntennaId)
    Retval.RFReceiver.Add(New RFReceiver(mRxSensitivityList.GetRxSensitivityIndex(RxSensitivity_dBm)))
    Retval.RFTransmitter.Add(New RFTransmitter(1, 0, mTxPowerList.GetTxPowerIndex(TxPower_dBm)))
    ' The same C1G2InventoryCommand instance is added to every antenna's configuration in a
    ' ROSpec.
    Retval.AirProtocolInventoryCommandSettings.Add(C1G2IC)
    Return Retval

  End Function

  ''' <summary>
  ''' Continuous ROSpec. Its immediate start trigger runs it as soon as it is enabled, so callers
  ''' never send StartROSpec. It runs until deleted and reports after every tag (N=1), so each tag
  ''' becomes its own TagRead event carrying its antenna ID.
  ''' </summary>
  Protected Function BuildROSpec() As ROSpec
    'Creates a boundary spec 
    '  Start trigger (Immediate)
    '  Stop trigger (None)
    'Creates a set of AI Specs
    '  Entry 1:
    '    Stop trigger (None)
    '    Add an inventory command (Not Tag Inventory State Aware, C1G2 Control RF Mode, Index = 1000, Current Profile, Current Session)
    'Creates a Report spec
    '  Tag Report trigger: N=1 tag report
    '  Add a Ro Report Spec Parameter 
    '     Add the tag content selector parameter
    '        EPC Memory Selector Parameter:  Enabled, !SecondOmitTerminating, EPC NO PC
    Dim ROBoundary As New ROBoundarySpec()
    ROBoundary.ROSpecStartTrigger = New ROSpecStartTrigger(ROSpecStartTriggerType.Immediate)
    ROBoundary.ROSpecStopTrigger = New ROSpecStopTrigger(ROSpecStopTriggerType.Null, 0)

    'Setup the inventory command to search for C1G2 tags
    Dim AISST As AISpecStopTrigger = New AISpecStopTrigger(AISpecStopTriggerType.Null, 0)

    'Create an Air Protocol Inventory command
    Dim C1G2IC As C1G2InventoryCommand = New C1G2InventoryCommand(False)
    C1G2IC.SubParameters.Add(New C1G2RFControl(1000, 0)) 'M-microsecond delay (zero is recommended for readers running in M=8 mode)
    C1G2IC.SubParameters.Add(New C1G2SingulationControl(1, 36, 0))  'Default=1,36,0
    C1G2IC.SubParameters.Add(New ImpinjInventorySearchMode(ImpinjInventorySearchType.DualTarget))


    'Setup the inventory spec
    Dim IPSpec As InventoryParameterSpec = New InventoryParameterSpec(1, AirProtocols.C1G2)

    'Add the antenna configurations - set individually based upon configured antennas
    For Each Ant In mAntennaConfig
      IPSpec.SubParameters.Add(BuildAntennaConfiguration(Ant.Key, Ant.Value.TxPower_dBm, Ant.Value.RxSensitivity_dBm, C1G2IC))
    Next

    'Add the antenna ids into the AI-Spec
    Dim AISpec As AISpec = New AISpec()
    ' Only antennas with a configuration entry take part. With an empty mAntennaConfig the AISpec
    ' lists no antennas.
    For Each AntId As Integer In mAntennaConfig.Keys
      AISpec.AntennaIDs.Add(AntId)
    Next
    AISpec.SubParameters.Add(AISST)
    AISpec.SubParameters.Add(IPSpec)

    'Request a tag report (including antenna ID), for all asserted EPC fields
    Dim tagContent As TagReportContentSelector = New TagReportContentSelector()
    tagContent.EnableAccessSpecID = True
    tagContent.EnableAntennaID = True
    tagContent.EnableChannelIndex = False
    tagContent.EnableFirstSeenTimestamp = False
    tagContent.EnableInventoryParameterSpecID = False
    tagContent.EnableLastSeenTimestamp = False
    tagContent.EnablePeakRSSI = True
    tagContent.EnableROSpecID = False
    tagContent.EnableSpecIndex = False
    tagContent.EnableTagSeenCount = False
    Dim EPCS As C1G2EPCMemorySelector = New C1G2EPCMemorySelector(False, True)
    tagContent.SubParameters.Add(EPCS)

    'Specify when the inventory report is created
    Dim ROReportSpec As ROReportSpec = New ROReportSpec(ROReportTriggerType.Upon_N_Tags_Or_End_Of_AISpec, 1)
    ROReportSpec.SubParameters.Add(tagContent)

    'Construct the ROSpec including all of the previously defined parameters
    Dim ROSpec As ROSpec = New ROSpec(ROSPEC_ID, 0, ROSpecState.Disabled)
    ROSpec.SubParameters.Add(ROBoundary)
    ROSpec.SubParameters.Add(AISpec)
    ROSpec.SubParameters.Add(ROReportSpec)

    Return ROSpec

  End Function

  ''' <summary>
  ''' Timed ROSpec. It must be started explicitly, and its AISpec stops after DurationTime_ms. With
  ''' N=0 the report is sent only at the end of the AISpec, so one TagRead event holds every tag
  ''' seen in the window. HandleWriteTagRead depends on that to count tags.
  ''' </summary>
  Protected Function BuildROSpec(DurationTime_ms As UInt32) As ROSpec
    'Creates a boundary spec 
    '  Start trigger (None) - started explicitly
    '  Stop trigger (None)
    'Creates a set of AI Specs
    '  Entry 1:
    '    Stop trigger (Duration)
    '    Add an inventory command (Not Tag Inventory State Aware, C1G2 Control RF Mode, Index = 1000, Current Profile, Current Session)
    'Creates a Report spec
    '  Add a Ro Report Spec Parameter 
    '     Add the tag content selector parameter
    '        EPC Memory Selector Parameter:  Enabled, !SecondOmitTerminating, EPC NO PC
    Dim ROBoundary As New ROBoundarySpec()

    ' A Null start trigger means enabling alone does not run it. StartROSpec is required.
    ROBoundary.ROSpecStartTrigger = New ROSpecStartTrigger(ROSpecStartTriggerType.Null)
    ROBoundary.ROSpecStopTrigger = New ROSpecStopTrigger(ROSpecStopTriggerType.Null, 0)

    'Setup the inventory command to search for C1G2 tags
    Dim AISST As AISpecStopTrigger = New AISpecStopTrigger(AISpecStopTriggerType.Duration, DurationTime_ms)

    'Create an Air Protocol Inventory command
    Dim C1G2IC As C1G2InventoryCommand = New C1G2InventoryCommand(False)
    C1G2IC.SubParameters.Add(New C1G2RFControl(1000, 0)) 'M-microsecond delay (zero is recommended for readers running in M=8 mode)
    C1G2IC.SubParameters.Add(New C1G2SingulationControl(1, 36, 0))  'Default=1,36,0
    C1G2IC.SubParameters.Add(New ImpinjInventorySearchMode(ImpinjInventorySearchType.DualTarget))


    'Setup the inventory spec
    Dim IPSpec As InventoryParameterSpec = New InventoryParameterSpec(1, AirProtocols.C1G2)

    'Add the antenna config
    For Each Ant In mAntennaConfig
      IPSpec.SubParameters.Add(BuildAntennaConfiguration(Ant.Key, Ant.Value.TxPower_dBm, Ant.Value.RxSensitivity_dBm, C1G2IC))
    Next

    'Add the antenna ids into the AI-Spec
    Dim AISpec As AISpec = New AISpec()
    For Each AntId As Integer In mAntennaConfig.Keys
      AISpec.AntennaIDs.Add(AntId)
    Next
    AISpec.SubParameters.Add(AISST)
    AISpec.SubParameters.Add(IPSpec)

    'Request a tag report, but don't request the antenna ID
    Dim tagContent As TagReportContentSelector = New TagReportContentSelector()
    tagContent.EnableAccessSpecID = True
    tagContent.EnableAntennaID = False
    tagContent.EnableChannelIndex = False
    tagContent.EnableFirstSeenTimestamp = False
    tagContent.EnableInventoryParameterSpecID = False
    tagContent.EnableLastSeenTimestamp = False
    tagContent.EnablePeakRSSI = True
    tagContent.EnableROSpecID = False
    tagContent.EnableSpecIndex = False
    tagContent.EnableTagSeenCount = False
    Dim EPCS As C1G2EPCMemorySelector = New C1G2EPCMemorySelector(False, True)
    tagContent.SubParameters.Add(EPCS)

    'Specify when the inventory report is created
    Dim ROReportSpec As ROReportSpec = New ROReportSpec(ROReportTriggerType.Upon_N_Tags_Or_End_Of_AISpec, 0)
    ROReportSpec.SubParameters.Add(tagContent)

    'Construct the ROSpec including all of the previously defined parameters
    Dim ROSpec As ROSpec = New ROSpec(ROSPEC_ID, 0, ROSpecState.Disabled)
    ROSpec.SubParameters.Add(ROBoundary)
    ROSpec.SubParameters.Add(AISpec)
    ROSpec.SubParameters.Add(ROReportSpec)

    Return ROSpec
  End Function

  ''' <summary>
  ''' Like the single-duration overload, but the ROSpec as a whole also stops after
  ''' ROSpecDuration_ms.
  ''' </summary>
  Protected Function BuildROSpec(ROSpecDuration_ms As UInt32, AISpecDurationTime_ms As UInt32) As ROSpec
    'Creates a boundary spec 
    '  Start trigger (None) - started explicitly
    '  Stop trigger (Duration)
    'Creates a set of AI Specs
    '  Entry 1:
    '    Stop trigger (Duration)
    '    Add an inventory command (Not Tag Inventory State Aware, C1G2 Control RF Mode, Index = 1000, Current Profile, Current Session)
    'Creates a Report spec
    '  Add a Ro Report Spec Parameter 
    '     Add the tag content selector parameter
    '        EPC Memory Selector Parameter:  Enabled, !SecondOmitTerminating, EPC NO PC
    Dim ROBoundary As New ROBoundarySpec()
    ROBoundary.ROSpecStartTrigger = New ROSpecStartTrigger(ROSpecStartTriggerType.Null)
    ROBoundary.ROSpecStopTrigger = New ROSpecStopTrigger(ROSpecStopTriggerType.Duration, ROSpecDuration_ms)

    'Setup the inventory command to search for C1G2 tags
    Dim AISST As AISpecStopTrigger = New AISpecStopTrigger(AISpecStopTriggerType.Duration, AISpecDurationTime_ms)

    'Create an Air Protocol Inventory command
    Dim C1G2IC As C1G2InventoryCommand = New C1G2InventoryCommand(False)
    C1G2IC.SubParameters.Add(New C1G2RFControl(1000, 0)) 'M-microsecond delay (zero is recommended for readers running in M=8 mode)
    C1G2IC.SubParameters.Add(New C1G2SingulationControl(1, 36, 0))  'Default=1,36,0
    C1G2IC.SubParameters.Add(New ImpinjInventorySearchMode(ImpinjInventorySearchType.DualTarget))

    'Setup the inventory spec
    Dim IPSpec As InventoryParameterSpec = New InventoryParameterSpec(1, AirProtocols.C1G2)

    'Add the antenna config
    For Each Ant In mAntennaConfig
      IPSpec.SubParameters.Add(BuildAntennaConfiguration(Ant.Key, Ant.Value.TxPower_dBm, Ant.Value.RxSensitivity_dBm, C1G2IC))
    Next

    'Add the antenna ids into the AI-Spec
    Dim AISpec As AISpec = New AISpec()
    For Each AntId As Integer In mAntennaConfig.Keys
      AISpec.AntennaIDs.Add(AntId)
    Next
    AISpec.SubParameters.Add(AISST)
    AISpec.SubParameters.Add(IPSpec)

    'Request a tag report, but don't request the antenna ID
    Dim tagContent As TagReportContentSelector = New TagReportContentSelector()
    tagContent.EnableAccessSpecID = True
    tagContent.EnableAntennaID = False
    tagContent.EnableChannelIndex = False
    tagContent.EnableFirstSeenTimestamp = False
    tagContent.EnableInventoryParameterSpecID = False
    tagContent.EnableLastSeenTimestamp = False
    tagContent.EnablePeakRSSI = True
    tagContent.EnableROSpecID = False
    tagContent.EnableSpecIndex = False
    tagContent.EnableTagSeenCount = False
    Dim EPCS As C1G2EPCMemorySelector = New C1G2EPCMemorySelector(False, True)
    tagContent.SubParameters.Add(EPCS)

    'Specify when the inventory report is created
    Dim ROReportSpec As ROReportSpec = New ROReportSpec(ROReportTriggerType.Upon_N_Tags_Or_End_Of_AISpec, 0)
    ROReportSpec.SubParameters.Add(tagContent)

    'Construct the ROSpec including all of the previously defined parameters
    Dim ROSpec As ROSpec = New ROSpec(ROSPEC_ID, 0, ROSpecState.Disabled)
    ROSpec.SubParameters.Add(ROBoundary)
    ROSpec.SubParameters.Add(AISpec)
    ROSpec.SubParameters.Add(ROReportSpec)

    Return ROSpec
  End Function

  ''' <summary>
  ''' Read spec for every antenna (ID 0). A zero-length target mask matches any tag, and the Null
  ''' stop trigger keeps it active until it is deleted, so every inventoried tag also has its TID
  ''' read.
  ''' </summary>
  Protected Function BuildReadAccessSpec(AccessSpecId As UInt32, AntennaId As UInt16, ROSpecId As UInt32) As AccessSpec
    Dim ASStopTrigger As AccessSpecStopTrigger = New AccessSpecStopTrigger(AccessSpecStopTriggerType.Null, 0)

    'TAG Spec message
    Dim tsp As C1G2TagSpec = New C1G2TagSpec()
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, True, 0, 0, Nothing, 0, Nothing))

    Dim ReadCmd As AccessCommand = New AccessCommand()
    ReadCmd.SubParameters.Add(tsp)

    'OpSpec (Read)
    Dim rspecEPC As C1G2Read = New C1G2Read(1, 0, C1G2MemoryBank.TID, 0, 6)
    ' Reads 6 words, 96 bits, of TID from word 0. The result reaches TagActivity.TID as a hex
    ' string.
    ReadCmd.SubParameters.Add(rspecEPC)

    Dim AccessReportSpec As AccessReportSpec = New AccessReportSpec(AccessReportTriggerType.End_Of_AccessSpec)

    Dim AccessSpec As AccessSpec = New AccessSpec(AccessSpecId, AntennaId, AirProtocols.C1G2, AccessSpecState.Disabled, ROSpecId)
    AccessSpec.SubParameters.Add(ASStopTrigger)
    AccessSpec.SubParameters.Add(ReadCmd)
    AccessSpec.SubParameters.Add(AccessReportSpec)

    Return AccessSpec
  End Function

  ''' <summary>
  ''' Write spec that runs at most once (Operation_Count 1). It targets only the tag seen in the
  ''' preceding inventory.
  ''' </summary>
  Protected Function BuildTagWriteAccessSpec(TagToEncode As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, TagDataToWrite As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, _
                                             AccessSpecId As UInt32, AntennaId As UInt16, ROSpecId As UInt32) As AccessSpec
    Dim ASStopTrigger As AccessSpecStopTrigger = New AccessSpecStopTrigger(AccessSpecStopTriggerType.Operation_Count, 1)

    'TAG Spec message:  match on the full EPC field
    Dim tsp As C1G2TagSpec = New C1G2TagSpec()
    ' Match starts at bit 16 (&H10) and covers 112 bits (&H70), which is 7 words: the PC plus the
    ' 96-bit EPC. The mask has 14 bytes of 0xFF, so all 112 bits must match the tag's current
    ' data.
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, True, &H10, &H70, New Byte() {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 112, TagToEncode.GetFullDataAsBytes))

    Dim AccessCmd As AccessCommand = New AccessCommand()
    AccessCmd.SubParameters.Add(tsp)

    'OpSpec 1: Write Operation - ProtocolControl & ItemRef - Write bits 16-63
    Dim PCITemRef As New List(Of UInt16)(TagDataToWrite.GetFullData())
    ' Word pointer 1 starts at the PC word. HandleWriteTagResponse expects 7 words back, meaning
    ' GetFullData is the PC plus six EPC words.
    AccessCmd.SubParameters.Add(New C1G2Write(3, 0, C1G2MemoryBank.EPC, 1, PCITemRef))

    Dim AccessReportSpec As AccessReportSpec = New AccessReportSpec(AccessReportTriggerType.End_Of_AccessSpec)

    Dim AccessSpec As AccessSpec = New AccessSpec(AccessSpecId, AntennaId, AirProtocols.C1G2, AccessSpecState.Disabled, ROSpecId)
    AccessSpec.SubParameters.Add(ASStopTrigger)
    AccessSpec.SubParameters.Add(AccessCmd)
    AccessSpec.SubParameters.Add(AccessReportSpec)

    Return AccessSpec
  End Function

  ''' <summary>
  ''' Rewrite spec, also run at most once. It changes the first three EPC words and leaves the PC
  ''' and the last three EPC words as they are.
  ''' </summary>
  Protected Function BuildTagReWriteAccessSpec(TagToEncode As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, TagDataToWrite As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, _
                                               AccessSpecId As UInt32, AntennaId As UInt16, ROSpecId As UInt32) As AccessSpec
    Dim ASStopTrigger As AccessSpecStopTrigger = New AccessSpecStopTrigger(AccessSpecStopTriggerType.Operation_Count, 1)

    'TAG Spec message:  match on the EPC field, ignoring the item reference words
    Dim tsp As C1G2TagSpec = New C1G2TagSpec()
    ' Mask bytes 2 to 7 are zero, so the 48 bits being overwritten are not compared. The spec
    ' still matches the tag if those words already differ from what was inventoried, while the PC
    ' and the last three EPC words must match.
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, True, 16, 112, New Byte() {&HFF, &HFF, &H0, &H0, &H0, &H0, &H0, &H0, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 112, TagToEncode.GetFullDataAsBytes))

    Dim AccessCmd As AccessCommand = New AccessCommand()
    AccessCmd.SubParameters.Add(tsp)

    'OpSpec 1: Write Operation - ItemRef - Write bits 32-63       ' No longer using: Header, ManagerNum, ObjectClass
    Dim ItemRef As New List(Of UInt16)(ArrayEx.GetSubset(TagDataToWrite.GetEPCData, 0, 3))
    ' Word pointer 2 is the first EPC word after the PC. Three words are written, which matches
    ' WordsWritten = 3 in HandleWriteTagResponse.
    AccessCmd.SubParameters.Add(New C1G2Write(4, 0, C1G2MemoryBank.EPC, 2, ItemRef))

    Dim AccessReportSpec As AccessReportSpec = New AccessReportSpec(AccessReportTriggerType.End_Of_AccessSpec)

    Dim AccessSpec As AccessSpec = New AccessSpec(AccessSpecId, AntennaId, AirProtocols.C1G2, AccessSpecState.Disabled, ROSpecId)
    AccessSpec.SubParameters.Add(ASStopTrigger)
    AccessSpec.SubParameters.Add(AccessCmd)
    AccessSpec.SubParameters.Add(AccessReportSpec)

    Return AccessSpec
  End Function

  ''' <summary>
  ''' Recode spec that can execute up to 5 times, so several tags carrying the same original data
  ''' can be recoded in one pass.
  ''' </summary>
  Protected Function BuildRecodeAccessSpec(TagRec As TagRecord, AccessSpecId As UInt32, AntennaId As UInt16, ROSpecId As UInt32) As AccessSpec
    Dim ASStopTrigger As AccessSpecStopTrigger = New AccessSpecStopTrigger(AccessSpecStopTriggerType.Operation_Count, 5)

    'TAG Spec message:  match on the original tag, and not on the new tag
    Dim tsp As C1G2TagSpec = New C1G2TagSpec()
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, True, 16, 112, New Byte() {&HFF, &HFF, &H0, &H0, &H0, &H0, &H0, &H0, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 112, TagRec.OriginalTag.GetFullDataAsBytes))  'Unencoded EPC
    ' A second target with match set to False excludes tags that already carry the new data, so a
    ' recoded tag is not written again.
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, False, 16, 112, New Byte() {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 112, TagRec.NewTag.GetFullDataAsBytes))

    Dim AccessCmd As AccessCommand = New AccessCommand()
    AccessCmd.SubParameters.Add(tsp)

    'OpSpec: Write Operation - 
    Dim AWCData As New List(Of UInt16)(ArrayEx.GetSubset(TagRec.NewTag.GetEPCData, 0, 3))
    ' Writes the first three EPC words from word 2, the same range left unmasked in the first
    ' target.
    AccessCmd.SubParameters.Add(New C1G2Write(1, 0, C1G2MemoryBank.EPC, 2, AWCData))

    Dim AccessReportSpec As AccessReportSpec = New AccessReportSpec(AccessReportTriggerType.End_Of_AccessSpec)

    Dim AccessSpec As AccessSpec = New AccessSpec(AccessSpecId, AntennaId, AirProtocols.C1G2, AccessSpecState.Disabled, ROSpecId)
    AccessSpec.SubParameters.Add(ASStopTrigger)
    AccessSpec.SubParameters.Add(AccessCmd)
    AccessSpec.SubParameters.Add(AccessReportSpec)

    Return AccessSpec
  End Function

  ''' <summary>
  ''' The kill password is written to the Reserved bank at word 0 (OpSpec 1) before the Kill (OpSpec
  ''' 2) uses it, so the kill succeeds whatever password the tag had. Results arrive with the RO
  ''' reports, and the spec runs at most once.
  ''' </summary>
  Protected Function BuildKillAccessSpec(EPCTag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, AccessSpecId As UInt32, AntennaId As UInt16, ROSpecId As UInt32) As AccessSpec
    Dim ASStopTrigger As AccessSpecStopTrigger = New AccessSpecStopTrigger(AccessSpecStopTriggerType.Operation_Count, 1)

    'TAG Spec message:  match on the full EPC field
    Dim tsp As C1G2TagSpec = New C1G2TagSpec()
    tsp.SubParameters.Add(New C1G2TargetTag(C1G2MemoryBank.EPC, True, &H10, &H70, New Byte() {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}, 112, EPCTag.GetFullDataAsBytes))

    Dim AccessCmd As AccessCommand = New AccessCommand()
    AccessCmd.SubParameters.Add(tsp)

    'OpSpec: Write Operation - Kill Password
    AccessCmd.SubParameters.Add(New C1G2Write(1, 0, C1G2MemoryBank.Reserved, 0, KILL_PASSWORD_LIST))

    'OpSpec: Kill 
    AccessCmd.SubParameters.Add(New C1G2Kill(2, KILL_PASSWORD))

    Dim AccessReportSpec As AccessReportSpec = New AccessReportSpec(AccessReportTriggerType.Whenever_ROReport_Is_Generated)

    Dim AccessSpec As AccessSpec = New AccessSpec(AccessSpecId, AntennaId, AirProtocols.C1G2, AccessSpecState.Disabled, ROSpecId)
    AccessSpec.SubParameters.Add(ASStopTrigger)
    AccessSpec.SubParameters.Add(AccessCmd)
    AccessSpec.SubParameters.Add(AccessReportSpec)

    Return AccessSpec
  End Function

  Protected Sub HandleTagReport(TRDList As List(Of TagReportData))
    If (TRDList Is Nothing) Then
      AppLogger.LogMsg(LogLevel.Normal, "Error (Hardware): Tag report discarded (TRDList is NULL)")
      Return
    End If

    Try
      Dim TagAntennaId As UInt16 = 0
      Dim EpcWords As UInt16() = Nothing
      Dim PcBits As UInt16 = 0
      Dim ReportAccessSpecId As UInt32 = 0
      Dim TagRssi As SByte = 0
      Dim WriteOperationResult As C1G2WriteOpSpecResult = Nothing
      Dim KillOperationResult As C1G2KillOpSpecResult = Nothing
      Dim EPCTagList As New List(Of NorthernApex.RFID.EPCglobal.TDS.EPCEncoding)
      Dim ReadOpSpecResult As C1G2ReadOpSpecResult = Nothing
      Dim TagActivityList As New List(Of TagActivity)

      ' An empty report while killing means no tag answered, and it is reported as a failed kill.
      If (TRDList.Count() = 0) Then
        If (mCurrentState = CtrlState.KillingTag) Then
          HandleKillTagResponse(Nothing, Nothing, Nothing)
        End If
      End If

      For Each TRData In TRDList
        ' Each entry is read on its own, so no result carries over from the entry before it.
        ReportAccessSpecId = 0
        WriteOperationResult = Nothing
        KillOperationResult = Nothing
        ReadOpSpecResult = Nothing

        For Each Param In TRData.SubParameters
          Select Case (Param.Type)
            Case PARAMETER_TYPE_EPC96
              Dim EPC96Param As EPC96 = DirectCast(Param, EPC96)
              EpcWords = EPC96Param.EPCAsWords
            Case PARAMETER_TYPE_EPC_DATA 'Impinj extension
              Dim EPCDataParam As EPCData = DirectCast(Param, EPCData)
              EpcWords = EPCDataParam.EPCAsWords
            Case PARAMETER_TYPE_ROSPEC_ID
            Case PARAMETER_TYPE_ANTENNA_ID
              Dim AntennaIdParam As AntennaID = DirectCast(Param, AntennaID)
              TagAntennaId = AntennaIdParam.AntennaID

            Case PARAMETER_TYPE_PEAK_RSSI
              Dim PeakRssiParam As PeakRSSI = DirectCast(Param, PeakRSSI)
              TagRssi = PeakRssiParam.PeakRSSI
            Case PARAMETER_TYPE_CHANNEL_INDEX
            Case PARAMETER_TYPE_FIRST_SEEN_TIMESTAMP_UTC
            Case PARAMETER_TYPE_FIRST_SEEN_TIMESTAMP_UPTIME
            Case PARAMETER_TYPE_LAST_SEEN_TIMESTAMP_UTC
            Case PARAMETER_TYPE_LAST_SEEN_TIMESTAMP_UPTIME
            Case PARAMETER_TYPE_TAG_SEEN_COUNT
            Case PARAMETER_TYPE_C1G2_PC
              Dim PcParam As C1G2PC = DirectCast(Param, C1G2PC)
              PcBits = PcParam.PCBits
            Case PARAMETER_TYPE_ACCESSSPEC_ID
              Dim AccessSpecParam As AccessSpecID = TryCast(Param, AccessSpecID)
              If (AccessSpecParam IsNot Nothing) Then
                ReportAccessSpecId = AccessSpecParam.AccessSpecID
              End If
            Case PARAMETER_TYPE_C1G2_READ_OP_SPEC_RESULT
              Dim RespParam As C1G2ReadOpSpecResult = DirectCast(Param, C1G2ReadOpSpecResult)
              ReadOpSpecResult = RespParam
            Case PARAMETER_TYPE_C1G2_WRITE_OP_SPEC_RESULT
              Dim RespParam As C1G2WriteOpSpecResult = TryCast(Param, C1G2WriteOpSpecResult)
              WriteOperationResult = RespParam
            Case PARAMETER_TYPE_C1G2_KILL_OP_SPEC_RESULT
              Dim RespParam As C1G2KillOpSpecResult = TryCast(Param, C1G2KillOpSpecResult)
              KillOperationResult = RespParam
            Case Else
          End Select
        Next

        'This message does not include the AccessSpec or the OpSpec.  Therefore, WriteTagOpSpec with a successful response
        'must be discarded or treated as an unsuccessful write operation because we cannot be certain that it belongs
        'to this reader.
        'This is because we get an Access Report message for each result from our AccessSpec.  We cannot
        'determine which report goes with which result without the result.

        'Create a result data structure
        Dim TagData As NorthernApex.RFID.EPCglobal.TDS.EPCMemory = Nothing
        If (EpcWords IsNot Nothing) Then
          TagData = New NorthernApex.RFID.EPCglobal.TDS.EPCMemory(PcBits, EpcWords)
        End If

        'Treat tag reads differently during read vs write operations
        'Treat inventory differently from recode operation
        Select Case (mCurrentState)
          ' Reports that arrive after returning to Idle are discarded whole, including reports
          ' still queued from a spec that was being deleted.
          Case CtrlState.Idle
            Return

          Case CtrlState.KillingTag
            Dim TagToKill As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding = Nothing
            ' Only reports tied to an AccessSpec (nonzero ID) name a tag. Otherwise TagToKill
            ' stays Nothing and HandleKillTagResponse reports "No tags present".
            If (ReportAccessSpecId <> 0) Then  'Nonzero AccessSpecId's are responses from our access specs
              TagToKill = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData)
            End If
            HandleKillTagResponse(TagToKill, WriteOperationResult, KillOperationResult)

            'Inventory uses TagReportData to report tag IDs in the Event Queue, but should be treated the same as ReadTag
          Case CtrlState.ReadingTag, CtrlState.Inventory
            'RunReadTag processing - in a read operation, return tag ids and data
            EPCTagList.Add(NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData))
            ' Inventory and ReadingTag both collect tags here. Only the dispatch after the loop
            ' differs.
            TagActivityList.Add(New TagActivity(NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData), TagRssi, TagAntennaId, If(ReadOpSpecResult IsNot Nothing, ReadOpSpecResult.ReadDataHexString, Nothing)))

            'WritingTag uses Report Content to report tag writes in the Event Queue
            'Responses to write operation
          Case CtrlState.WritingTag, CtrlState.RewritingTag
            ' During a write, entries without a write result are inventory sightings that are
            ' counted by HandleWriteTagRead. Entries with a result are write outcomes.
            If (WriteOperationResult Is Nothing) Then
              'No response to write operation
              EPCTagList.Add(NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData))
            Else
              'We have a response to the write operation
              HandleWriteTagResponse(NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(TagData), WriteOperationResult)
            End If

        End Select
      Next


      Select Case (mCurrentState)
        Case CtrlState.WritingTag, CtrlState.RewritingTag
          ' A report that carries the write's result answers the write. Only a plain inventory
          ' report goes on to look for the one tag to write.
          If (WriteOperationResult Is Nothing) Then HandleWriteTagRead(EPCTagList)

        Case CtrlState.ReadingTag
          ' Queued rather than raised here, so RFIDTagsRead fires from HandleEvent after the
          ' current report is fully processed.
          mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagsRead, TagActivityList))
        Case CtrlState.Inventory
          HandleInventory(TagActivityList)
        Case CtrlState.RecodingTag, CtrlState.KillingTag, CtrlState.FinishRecodingTag
      End Select
    Catch ex As Exception
      AppLogger.LogMsg(LogLevel.MustDebug, "ERROR: mLLRPComm_OnROAccessReportReceived - {0}", ex)
    End Try
  End Sub

  ''' <summary>
  ''' Exactly one tag must be present. Zero or several fail the write instead of writing whichever
  ''' tag answers.
  ''' </summary>
  Protected Sub HandleWriteTagRead(TagList As List(Of NorthernApex.RFID.EPCglobal.TDS.EPCEncoding))
    If (TagList.Count() = 0) Then
      'Tag no longer present (or not present)
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWriteFailed, "No tags present"))

    ElseIf (TagList.Count() > 1) Then
      'Multiple tags present
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWriteFailed, "Multiple tags present"))

    Else
      'Tag is present and readable... Let's write a tag
      DeleteAllSpecs()

      'Get the current tag and set up the AccessSpec to program it
      Dim Tag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding = TagList(0)

      ' The 500 ms inventory spec is replaced by one lasting the request timeout, during which
      ' AccessSpec 42 can write the single tag found.
      mROSpec = BuildROSpec(mWriteTagReq.Timeout_ms) 'Use a long duration time for this write if we don't stop it

      'Build the write Accessspec
      If (mWriteTagReq.ReWrite) Then
        mAccessSpec = BuildTagReWriteAccessSpec(Tag, mWriteTagReq.TagData, 42, mWriteTagReq.AntennaId, mROSpec.ROSpecID)
      Else
        mAccessSpec = BuildTagWriteAccessSpec(Tag, mWriteTagReq.TagData, 42, mWriteTagReq.AntennaId, mROSpec.ROSpecID)
      End If

      'Add the ROSpec and the Write Access Spec
      mLLRPComm.AddROSpec(mROSpec)
      ' The AccessSpec names the ROSpec ID, so the ROSpec is added first. The AccessSpec is
      ' enabled before the ROSpec starts, so it applies from the first inventory round.
      mLLRPComm.AddAccessSpec(mAccessSpec)
      mLLRPComm.EnableAccessSpec(mAccessSpec.AccessSpecID)
      mLLRPComm.EnableROSpec(mROSpec.ROSpecID)
      mLLRPComm.StartROSpec(mROSpec.ROSpecID)
    End If
  End Sub

  ''' <summary>
  ''' Success requires the reader's result code and the expected word count: 3 for a rewrite, 7 for
  ''' a full write.
  ''' </summary>
  Protected Sub HandleWriteTagResponse(EPCTag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, WriteResult As C1G2WriteOpSpecResult)
    If (WriteResult.Result = C1G2WriteResultType.Success) Then
      Dim WordsWritten As UInt16 = 3
      Dim TagData As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding = Nothing
      If (mWriteTagReq.ReWrite) Then
        WordsWritten = 3   'Only the item reference is rewritten
        ' Example: requested EPC words A0 A1 A2 A3 A4 A5 on a tag holding B0 B1 B2 B3 B4 B5 gives
        ' A0 A1 A2 B3 B4 B5 with the tag's own PC.
        TagData = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Create(EPCTag.ProtocolControl, NorthernApex.Utility.ArrayEx.Concat(Of UInt16)(ArrayEx.GetSubset(mWriteTagReq.TagData.GetEPCData, 0, 3), ArrayEx.GetSubset(EPCTag.GetEPCData, 3, 3)))
      Else
        WordsWritten = 7   '7 = PC + ItemRef + 4 Extra Bits
        TagData = mWriteTagReq.TagData
      End If

      If (WriteResult.NumWordsWritten = WordsWritten) Then
        mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWritten, TagData))
      Else
        AppLogger.LogMsg(LogLevel.Normal, "ERROR: Write failed. WordsWritten={0}, Status={1}", WriteResult.NumWordsWritten, WriteResult.Result.ToString)
      End If
    Else
      AppLogger.LogMsg(NorthernApex.Logger.LogLevel.MinorEvent, "AFS422: Write tag failed ({0})", WriteResult.Result.ToString())
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagWriteFailed, WriteResult.Result.ToString))

    End If
  End Sub

  ''' <summary>
  ''' First phase of a write. It runs a 500 ms inventory with no AccessSpec, and the end-of-AISpec
  ''' report drives HandleWriteTagRead. The request is copied into mWriteTagReq, which later steps
  ''' read.
  ''' </summary>
  Protected Function HandleWriteTagRequest(WTR As WriteTagRequest) As Boolean

    'Clear all existing commands
    DeleteAllSpecs()

    ' The specs are already deleted even when the request is Nothing, so the reader is left with
    ' nothing running.
    If (WTR Is Nothing) Then Return False

    'Get the correct timeout from the sub requests
    mWriteTagReq = New WriteTagRequest(WTR)

    'Potential accessspec (depending upon the result of an inventory cycle
    mROSpec = BuildROSpec(500) 'short duration time for inventory

    'Start the inventory cycle
    'Add a new ROSpec
    mLLRPComm.AddROSpec(mROSpec)
    mLLRPComm.EnableROSpec(mROSpec.ROSpecID)
    Return mLLRPComm.StartROSpec(mROSpec.ROSpecID)
  End Function

  Protected Function HandleReadTagStart() As Boolean
    Dim Retval As Boolean

    DeleteAllSpecs()
    mROSpec = BuildROSpec()
    mLLRPComm.AddROSpec(mROSpec)

    ' AccessSpec ID 14 on all antennas adds the TID read to every sighting. No StartROSpec call is
    ' needed because the ROSpec starts on enable.
    Dim AS1 = BuildReadAccessSpec(14, 0, mROSpec.ROSpecID)
    mLLRPComm.AddAccessSpec(AS1)
    mLLRPComm.EnableAccessSpec(14)
    Retval = mLLRPComm.EnableROSpec(mROSpec.ROSpecID)

    Return Retval
  End Function

  Protected Function HandleReadTagRequest(ReadTagReq As ReadTagRequest) As Boolean
    DeleteAllSpecs()
    ' A Nothing request throws here, and ThreadMain's handler sets the state to Faulted.
    mROSpec = BuildROSpec(ReadTagReq.DurationTime_ms)
    mLLRPComm.AddROSpec(mROSpec)
    mLLRPComm.EnableROSpec(mROSpec.ROSpecID)
    Return mLLRPComm.StartROSpec(mROSpec.ROSpecID)
  End Function

  Protected Function HandleCancelReadTagRequest(ReadTagReq As ReadTagRequest) As Boolean
    DeleteAllSpecs()
    ' Releases a caller blocked in StopReadTagWithWait.
    mReadTagStopped.Set()
    Return True
  End Function

  ''' <summary>
  ''' Handles the write, rewrite and recode stops, and releases StopWriteTagWithWait.
  ''' </summary>
  Protected Sub HandleRecodeTagStop()
    DeleteAllSpecs()
    mWriteTagStopped.Set()
  End Sub

  Protected Function HandleInventoryStart(IR As InventoryRequest) As Boolean
    DeleteAllSpecs()
    ' Must be set before reports arrive, because HandleInventory reads mInventoryReq.TagMgr.
    mInventoryReq = IR
    mROSpec = BuildROSpec()
    mLLRPComm.AddROSpec(mROSpec)

    Dim AS1 = BuildReadAccessSpec(14, 0, mROSpec.ROSpecID)
    mLLRPComm.AddAccessSpec(AS1)
    mLLRPComm.EnableAccessSpec(14)
    Return mLLRPComm.EnableROSpec(mROSpec.ROSpecID)
  End Function

  ''' <summary>
  ''' Signals mReadTagStopped, which StopInventoryWithWait waits on.
  ''' </summary>
  Protected Function HandleInventoryStop() As Boolean
    DeleteAllSpecs()
    mReadTagStopped.Set()
    Return True
  End Function

  ''' <summary>
  ''' Raises InventoryTagRead for a tag's first sighting, and again only when it reappears after
  ''' being unseen for longer than TagTimeout_ms. For example, with a 2000 ms timeout a tag last
  ''' seen 3000 ms ago is raised again, while one seen 1500 ms ago is not.
  ''' </summary>
  Protected Sub HandleInventory(TagList As List(Of TagActivity))
    If (TagList IsNot Nothing) Then
      If (TagList.Count < 1) Then Return

      Try
        For Each TA In TagList
          Dim Tag As CabineTRACK.AWC.AWC96 = Nothing
          Tag = TryCast(TA.TagData, CabineTRACK.AWC.AWC96)
          Dim TID As String = String.Empty
          If (Tag IsNot Nothing) Then
            ' AWC96 tags are keyed by their full hex data. Other tags are keyed by the TID
            ' returned from the read AccessSpec.
            TID = TA.TagData.GetHexStringFull
          Else
            TID = TA.TID
          End If
          ' VB string comparison treats Nothing as equal to String.Empty, so a tag with no TID is
          ' skipped as well.
          If (TID <> String.Empty) Then

            'Add a tag to the tag manager, or update the LastRead time for an existing one
            If (mInventoryReq.TagMgr IsNot Nothing) Then

              'New or already seen tag?
              Dim ExistingTag As TagRecord = Nothing
              mInventoryReq.TagMgr.TryGetValue(TID, ExistingTag)

              If (ExistingTag IsNot Nothing) Then
                'Already in the Tag Manager
                Dim LastRead As Date = Now
                Dim LastUpdateSpan As TimeSpan = LastRead.Subtract(ExistingTag.LastSeen)

                'Tag is gone and then it has returned
                If (LastUpdateSpan.TotalMilliseconds > mInventoryReq.TagTimeout_ms) Then
                  RaiseEvent InventoryTagRead(Me, TA)
                End If
                ExistingTag.Update(TagRecord.TagStatus.Read)

              Else
                'Add a new entry into the dictionary
                Dim TR As TagRecord = New TagRecord(TID, "") 'Blank for the Item Ref
                mInventoryReq.TagMgr.UpsertTagRecord(TR)
                RaiseEvent InventoryTagRead(Me, TA)
              End If
            Else
              RaiseEvent InventoryTagRead(Me, TA)
            End If
          End If
        Next
      Catch ex As Exception
        AppLogger.LogMsg(NorthernApex.Logger.LogLevel.Normal, "HandleInventory - ERROR: {0}", ex)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' Runs a 1000 ms inventory with AccessSpec 42 on antenna 1, so the kill applies only to a tag
  ''' whose full EPC matches mTagToKill. Building the ROSpec before DeleteAllSpecs sends nothing, so
  ''' it does not interfere.
  ''' </summary>
  Protected Function HandleKillTagRequest(KillTagReq As KillTagRequest) As Boolean
    If (KillTagReq Is Nothing) Then Return False

    mTagToKill = KillTagReq.TagToKill

    'Potential accessspec (depending upon the result of an inventory cycle
    mROSpec = BuildROSpec(1000) 'short duration time for inventory
    DeleteAllSpecs()

    mLLRPComm.AddROSpec(mROSpec)
    mLLRPComm.EnableROSpec(mROSpec.ROSpecID)

    mAccessSpec = BuildKillAccessSpec(mTagToKill, 42, 1, mROSpec.ROSpecID)
    mLLRPComm.AddAccessSpec(mAccessSpec)
    mLLRPComm.EnableAccessSpec(42)

    Return mLLRPComm.StartROSpec(mROSpec.ROSpecID)
  End Function

  ''' <summary>
  ''' When EPCTag is set, both results must be present, because their Result properties are read.
  ''' Every path ends in StopKillTag, so the controller returns to Idle whether the kill worked or
  ''' not.
  ''' </summary>
  Protected Sub HandleKillTagResponse(EPCTag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding, WriteOpSpecResult As C1G2WriteOpSpecResult, KillOpSpecResult As C1G2KillOpSpecResult)
    'Was this response in response to a kill tag request?
    If (EPCTag Is Nothing) Then
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKillFailed, "No tags present"))
    ElseIf (WriteOpSpecResult.Result = C1G2WriteResultType.Success AndAlso KillOpSpecResult.Result = C1G2KillResultType.Success) Then
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKilled, EPCTag))
    ElseIf (WriteOpSpecResult.Result <> C1G2WriteResultType.Success) Then
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKillFailed, WriteOpSpecResult.Result.ToString))
    ElseIf (KillOpSpecResult.Result <> C1G2KillResultType.Success) Then
      mEventQueue.Enqueue(New CtrlEvent(CtrlEventId.TagKillFailed, KillOpSpecResult.Result.ToString))
    End If

    StopKillTag()
  End Sub

  Protected Function HandleCancelKillTagRequest(KillTagReq As KillTagRequest) As Boolean
    DeleteAllSpecs()
    mKillTagStopped.Set()
    Return True
  End Function


  ''' <summary>
  ''' mFinishTagRequest must already be set by StartFinishRecodeTag. Returns False and sets
  ''' NewItemRefId to Nothing when the item is not in the list.
  ''' </summary>
  Protected Function TryGetItemCrossRefId(ItemRefId As String, ByRef NewItemRefId As String) As Boolean
    'Search for the item ref id in the FinishRecodeList
    Dim Retval As Boolean = False
    NewItemRefId = Nothing

    If (mFinishTagRequest.FinishRecodeList.ContainsKey(ItemRefId)) Then
      NewItemRefId = mFinishTagRequest.FinishRecodeList(ItemRefId)
      Retval = True
    End If

    Return Retval
  End Function

  Protected Shared Sub DebugPrintReaderCapabilities(Caps As List(Of Parameter))
    Dim GDC As GeneralDeviceCapabilities = Nothing
    Dim RC As RegulatoryCapabilities = Nothing
    Dim UBC As UHFBandCapabilities = Nothing
    Dim C1G2LLRPC As C1G2LLRPCapabilities = Nothing

    'Use this to display the data or read the data
    For Each Param In Caps

      Select Case (Param.Type)
        Case PARAMETER_TYPE_GENERAL_DEVICE_CAPABILITIES 'Manufacturer, Model and FW version as well as NumAntennas
          GDC = Param
        Case PARAMETER_TYPE_REGULATORY_CAPABILITIES     'Regulatory Capabilities are not included, unless detailed list is requested
          RC = Param
          For Each RCSub In RC.SubParameters
            Select Case (RCSub.Type)
              Case PARAMETER_TYPE_UHF_BAND_CAPABILITIES
                UBC = RCSub
            End Select
          Next
        Case PARAMETER_TYPE_C1G2LLRP_CAPABILITIES       'C1G2 LLRP Capabilities are not included, unless specifically requested
          C1G2LLRPC = Param
        Case Else
      End Select

    Next
  End Sub

#End Region

End Class
