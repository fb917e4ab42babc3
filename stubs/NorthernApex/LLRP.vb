' Replacement for the maker's LLRP library (NorthernApex.RFID.EPCglobal.LLRP and its Impinj
' extensions): the messages and parameters that LLRPControl builds and reads, with the parameter type
' numbers of the EPCglobal LLRP standard.
Namespace NorthernApex.RFID.EPCglobal.LLRP

    Public Module ParameterTypes
        Public Const PARAMETER_TYPE_ANTENNA_ID As UInt16 = 1
        Public Const PARAMETER_TYPE_FIRST_SEEN_TIMESTAMP_UTC As UInt16 = 2
        Public Const PARAMETER_TYPE_FIRST_SEEN_TIMESTAMP_UPTIME As UInt16 = 3
        Public Const PARAMETER_TYPE_LAST_SEEN_TIMESTAMP_UTC As UInt16 = 4
        Public Const PARAMETER_TYPE_LAST_SEEN_TIMESTAMP_UPTIME As UInt16 = 5
        Public Const PARAMETER_TYPE_PEAK_RSSI As UInt16 = 6
        Public Const PARAMETER_TYPE_CHANNEL_INDEX As UInt16 = 7
        Public Const PARAMETER_TYPE_TAG_SEEN_COUNT As UInt16 = 8
        Public Const PARAMETER_TYPE_ROSPEC_ID As UInt16 = 9
        Public Const PARAMETER_TYPE_C1G2_PC As UInt16 = 12
        Public Const PARAMETER_TYPE_EPC96 As UInt16 = 13
        Public Const PARAMETER_TYPE_ACCESSSPEC_ID As UInt16 = 16
        Public Const PARAMETER_TYPE_GENERAL_DEVICE_CAPABILITIES As UInt16 = 137
        Public Const PARAMETER_TYPE_RECEIVE_SENSITIVITY_TABLE_ENTRY As UInt16 = 139
        Public Const PARAMETER_TYPE_REGULATORY_CAPABILITIES As UInt16 = 143
        Public Const PARAMETER_TYPE_UHF_BAND_CAPABILITIES As UInt16 = 144
        Public Const PARAMETER_TYPE_TRANSMIT_POWER_LEVEL_TABLE_ENTRY As UInt16 = 145
        Public Const PARAMETER_TYPE_IDENTIFICATION As UInt16 = 218
        Public Const PARAMETER_TYPE_EPC_DATA As UInt16 = 241
        Public Const PARAMETER_TYPE_C1G2LLRP_CAPABILITIES As UInt16 = 327
        Public Const PARAMETER_TYPE_C1G2_READ_OP_SPEC_RESULT As UInt16 = 349
        Public Const PARAMETER_TYPE_C1G2_WRITE_OP_SPEC_RESULT As UInt16 = 350
        Public Const PARAMETER_TYPE_C1G2_KILL_OP_SPEC_RESULT As UInt16 = 351
    End Module

    Public Enum StatusCode As UInt16
        M_Success = 0
        M_ParameterError = 100
        M_FieldError = 101
        M_UnsupportedMessage = 108
        R_DeviceError = 401
    End Enum

    Public Enum GetReaderConfigRequestedData
        All = 0
        Identification = 1
    End Enum

    Public Enum GetReaderCapabilitiesRequestedData
        All = 0
    End Enum

    Public Enum IdentificationType
        MACAddress = 0
        EPC = 1
    End Enum

    Public Enum NotificationEventType
        RoSpecEvent = 4
        ReportBufferFillWarning = 5
        ReaderExceptionEvent = 6
        AISpecEvent = 8
        AntennaEvent = 9
    End Enum

    Public Enum ROSpecStartTriggerType
        Null = 0
        Immediate = 1
    End Enum

    Public Enum ROSpecStopTriggerType
        Null = 0
        Duration = 1
    End Enum

    Public Enum AISpecStopTriggerType
        Null = 0
        Duration = 1
    End Enum

    Public Enum AirProtocols
        C1G2 = 1
    End Enum

    Public Enum ROReportTriggerType
        Upon_N_Tags_Or_End_Of_AISpec = 1
    End Enum

    Public Enum ROSpecState
        Disabled = 0
    End Enum

    Public Enum AccessSpecState
        Disabled = 0
    End Enum

    Public Enum AccessSpecStopTriggerType
        Null = 0
        Operation_Count = 1
    End Enum

    Public Enum AccessReportTriggerType
        Whenever_ROReport_Is_Generated = 0
        End_Of_AccessSpec = 1
    End Enum

    Public Enum C1G2MemoryBank
        Reserved = 0
        EPC = 1
        TID = 2
        User = 3
    End Enum

    Public Enum C1G2ReadResultType
        Success = 0
        No_Response_From_Tag = 3
    End Enum

    Public Enum C1G2WriteResultType
        Success = 0
        Tag_Memory_Overrun_Error = 1
        No_Response_From_Tag = 5
    End Enum

    Public Enum C1G2KillResultType
        Success = 0
        Zero_Kill_Password_Error = 1
        Incorrect_Password_Error = 4
        No_Response_From_Tag = 3
    End Enum

    ''' <summary>
    ''' In LLRP, parameter types 1 to 127 use the short TV form and the others TLV with a length.
    ''' This stub keeps only the type number and a child list, with no encoding at all.
    ''' </summary>
    Public Class Parameter
        Public ReadOnly [Type] As UInt16
        Public ReadOnly SubParameters As New List(Of Parameter)

        Public Sub New(ParamType As UInt16)
            Me.Type = ParamType
        End Sub
    End Class

    ''' <summary>
    ''' An LLRP message header also carries a protocol version and a message type number. This stub
    ''' keeps only the ID, so the type is known only from the subclass.
    ''' </summary>
    Public Class Message
        Public ReadOnly MessageID As UInt32
        Public ReadOnly SubParameters As New List(Of Parameter)

        Public Sub New(MessageID As UInt32)
            Me.MessageID = MessageID
        End Sub
    End Class

    ''' <summary>
    ''' In LLRP the status is parameter type 287 and may hold a FieldError or ParameterError
    ''' sub-parameter pointing at the item concerned. This stub is no Parameter and keeps only the
    ''' code and description.
    ''' </summary>
    Public Class LLRPStatus
        Public StatusCode As StatusCode
        Public ErrorDescription As String

        Public Sub New(StatusCode As StatusCode, ErrorDescription As String)
            Me.StatusCode = StatusCode
            Me.ErrorDescription = ErrorDescription
        End Sub

        Public Overrides Function ToString() As String
            Return String.Format("{0}: {1}", StatusCode, ErrorDescription)
        End Function
    End Class

    Public Class ERROR_MESSAGE
        Inherits Message
        Public ReadOnly LLRPStatus As LLRPStatus
        Public Sub New(MessageID As UInt32, Status As LLRPStatus)
            MyBase.New(MessageID)
            LLRPStatus = Status
        End Sub
    End Class

    Public Class SET_READER_CONFIG
        Inherits Message
        Public ReadOnly ResetToFactoryDefault As Boolean
        Public Sub New(MessageID As UInt32, ResetToFactoryDefault As Boolean)
            MyBase.New(MessageID)
            Me.ResetToFactoryDefault = ResetToFactoryDefault
        End Sub
    End Class

    Public Class SET_READER_CONFIG_RESPONSE
        Inherits Message
        Public ReadOnly LLRPStatus As LLRPStatus
        Public Sub New(MessageID As UInt32, Status As LLRPStatus)
            MyBase.New(MessageID)
            LLRPStatus = Status
        End Sub
    End Class

    Public Class RO_ACCESS_REPORT
        Inherits Message
        Public ReadOnly TagReportData As List(Of TagReportData)
        Public Sub New(MessageID As UInt32, TagReportData As List(Of TagReportData))
            MyBase.New(MessageID)
            Me.TagReportData = TagReportData
        End Sub
    End Class

    Public Class ReaderEventNotificationData
        Inherits Parameter
        Public Sub New()
            MyBase.New(246)
        End Sub
    End Class

    Public Class Identification
        Inherits Parameter
        Public ReadOnly IDType As IdentificationType
        Public ReadOnly ReaderID As List(Of Byte)
        Public Sub New(IDType As IdentificationType, ReaderID As IEnumerable(Of Byte))
            MyBase.New(PARAMETER_TYPE_IDENTIFICATION)
            Me.IDType = IDType
            Me.ReaderID = New List(Of Byte)(ReaderID)
        End Sub
    End Class

    Public Class GeneralDeviceCapabilities
        Inherits Parameter
        Public ReadOnly DeviceManufacturerName As UInt32
        Public ReadOnly ModelName As UInt32
        Public ReadOnly ReaderFirmwareVersion As String
        Public ReadOnly MaxNumberOfAntennaSupported As UInt16
        Public Sub New(DeviceManufacturerName As UInt32, ModelName As UInt32, ReaderFirmwareVersion As String, MaxNumberOfAntennaSupported As UInt16)
            MyBase.New(PARAMETER_TYPE_GENERAL_DEVICE_CAPABILITIES)
            Me.DeviceManufacturerName = DeviceManufacturerName
            Me.ModelName = ModelName
            Me.ReaderFirmwareVersion = ReaderFirmwareVersion
            Me.MaxNumberOfAntennaSupported = MaxNumberOfAntennaSupported
        End Sub
    End Class

    Public Class ReceiveSensitivityTableEntry
        Inherits Parameter
        Public ReadOnly Index As UInt16
        Public ReadOnly ReceiveSensitivityValue As Int16
        Public Sub New(Index As UInt16, ReceiveSensitivityValue As Int16)
            MyBase.New(PARAMETER_TYPE_RECEIVE_SENSITIVITY_TABLE_ENTRY)
            Me.Index = Index
            Me.ReceiveSensitivityValue = ReceiveSensitivityValue
        End Sub
    End Class

    Public Class RegulatoryCapabilities
        Inherits Parameter
        Public Sub New()
            MyBase.New(PARAMETER_TYPE_REGULATORY_CAPABILITIES)
        End Sub
    End Class

    Public Class UHFBandCapabilities
        Inherits Parameter
        Public Sub New()
            MyBase.New(PARAMETER_TYPE_UHF_BAND_CAPABILITIES)
        End Sub
    End Class

    ''' <summary>TransmitPowerValue is in hundredths of a dBm, as LLRP gives it.</summary>
    Public Class TransmitPowerLevelTableEntry
        Inherits Parameter
        Public ReadOnly Index As UInt16
        Public ReadOnly TransmitPowerValue As Int16
        Public Sub New(Index As UInt16, TransmitPowerValue As Int16)
            MyBase.New(PARAMETER_TYPE_TRANSMIT_POWER_LEVEL_TABLE_ENTRY)
            Me.Index = Index
            Me.TransmitPowerValue = TransmitPowerValue
        End Sub
    End Class

    Public Class C1G2LLRPCapabilities
        Inherits Parameter
        Public Sub New()
            MyBase.New(PARAMETER_TYPE_C1G2LLRP_CAPABILITIES)
        End Sub
    End Class

    ''' <summary>The reader's transmit power levels: index to hundredths of a dBm.</summary>
    Public Class TransmitPowerTable
        Inherits SortedList(Of UInt16, Int16)

        Public Function FindClosestTxPower(TxPower_dBm As Double) As Double
            If Count = 0 Then Return TxPower_dBm
            Return Values.Select(Function(v) v / 100.0).OrderBy(Function(v) Math.Abs(v - TxPower_dBm)).First()
        End Function

        ''' <summary>The index of the closest level, 0 when the table is empty.</summary>
        Public Function GetTxPowerIndex(TxPower_dBm As Double) As UInt16
            If Count = 0 Then Return 0
            Return Keys.OrderBy(Function(k) Math.Abs(Me(k) / 100.0 - TxPower_dBm)).First()
        End Function
    End Class

    ''' <summary>The reader's receive sensitivities: index to dBm.</summary>
    Public Class ReceiveSensitivityTable
        Inherits SortedList(Of UInt16, Int16)

        Public Function FindClosestRxSensitivity(RxSensitivity_dBm As Integer) As Integer
            If Count = 0 Then Return RxSensitivity_dBm
            Return Values.OrderBy(Function(v) Math.Abs(v - RxSensitivity_dBm)).First()
        End Function

        Public Function GetRxSensitivityIndex(RxSensitivity_dBm As Integer) As UInt16
            If Count = 0 Then Return 0
            Return Keys.OrderBy(Function(k) Math.Abs(Me(k) - RxSensitivity_dBm)).First()
        End Function
    End Class

    Public Class EventNotificationState
        Inherits Parameter
        Public ReadOnly EventType As NotificationEventType
        Public ReadOnly NotificationState As Boolean
        Public Sub New(EventType As NotificationEventType, NotificationState As Boolean)
            MyBase.New(245)
            Me.EventType = EventType
            Me.NotificationState = NotificationState
        End Sub
    End Class

    Public Class ReaderEventNotificationSpec
        Inherits Parameter
        Public ReadOnly EventNotificationState As New List(Of EventNotificationState)
        Public Sub New()
            MyBase.New(244)
        End Sub
    End Class

    Public Class RFReceiver
        Inherits Parameter
        Public ReadOnly ReceiverSensitivity As UInt16
        Public Sub New(ReceiverSensitivity As UInt16)
            MyBase.New(223)
            Me.ReceiverSensitivity = ReceiverSensitivity
        End Sub
    End Class

    Public Class RFTransmitter
        Inherits Parameter
        Public ReadOnly HopTableID As UInt16
        Public ReadOnly ChannelIndex As UInt16
        Public ReadOnly TransmitPower As UInt16
        Public Sub New(HopTableID As UInt16, ChannelIndex As UInt16, TransmitPower As UInt16)
            MyBase.New(224)
            Me.HopTableID = HopTableID
            Me.ChannelIndex = ChannelIndex
            Me.TransmitPower = TransmitPower
        End Sub
    End Class

    Public Class AntennaConfiguration
        Inherits Parameter
        Public ReadOnly AntennaID As UInt16
        Public ReadOnly RFReceiver As New List(Of RFReceiver)
        Public ReadOnly RFTransmitter As New List(Of RFTransmitter)
        Public ReadOnly AirProtocolInventoryCommandSettings As New List(Of Parameter)
        Public Sub New(AntennaID As UInt16)
            MyBase.New(222)
            Me.AntennaID = AntennaID
        End Sub
    End Class

    Public Class C1G2InventoryCommand
        Inherits Parameter
        Public ReadOnly TagInventoryStateAware As Boolean
        Public Sub New(TagInventoryStateAware As Boolean)
            MyBase.New(330)
            Me.TagInventoryStateAware = TagInventoryStateAware
        End Sub
    End Class

    Public Class C1G2RFControl
        Inherits Parameter
        Public ReadOnly ModeIndex As UInt16
        Public ReadOnly Tari As UInt16
        Public Sub New(ModeIndex As UInt16, Tari As UInt16)
            MyBase.New(335)
            Me.ModeIndex = ModeIndex
            Me.Tari = Tari
        End Sub
    End Class

    Public Class C1G2SingulationControl
        Inherits Parameter
        Public ReadOnly Session As Byte
        Public ReadOnly TagPopulation As UInt16
        Public ReadOnly TagTransitTime As UInt32
        Public Sub New(Session As Byte, TagPopulation As UInt16, TagTransitTime As UInt32)
            MyBase.New(336)
            Me.Session = Session
            Me.TagPopulation = TagPopulation
            Me.TagTransitTime = TagTransitTime
        End Sub
    End Class

    Public Class ROSpecStartTrigger
        Inherits Parameter
        Public ReadOnly TriggerType As ROSpecStartTriggerType
        Public Sub New(TriggerType As ROSpecStartTriggerType)
            MyBase.New(179)
            Me.TriggerType = TriggerType
        End Sub
    End Class

    Public Class ROSpecStopTrigger
        Inherits Parameter
        Public ReadOnly TriggerType As ROSpecStopTriggerType
        Public ReadOnly DurationTriggerValue As UInt32
        Public Sub New(TriggerType As ROSpecStopTriggerType, DurationTriggerValue As UInt32)
            MyBase.New(182)
            Me.TriggerType = TriggerType
            Me.DurationTriggerValue = DurationTriggerValue
        End Sub
    End Class

    Public Class ROBoundarySpec
        Inherits Parameter
        Public ROSpecStartTrigger As ROSpecStartTrigger
        Public ROSpecStopTrigger As ROSpecStopTrigger
        Public Sub New()
            MyBase.New(178)
        End Sub
    End Class

    Public Class AISpecStopTrigger
        Inherits Parameter
        Public ReadOnly TriggerType As AISpecStopTriggerType
        Public ReadOnly DurationTrigger As UInt32
        Public Sub New(TriggerType As AISpecStopTriggerType, DurationTrigger As UInt32)
            MyBase.New(184)
            Me.TriggerType = TriggerType
            Me.DurationTrigger = DurationTrigger
        End Sub
    End Class

    Public Class InventoryParameterSpec
        Inherits Parameter
        Public ReadOnly SpecID As UInt16
        Public ReadOnly ProtocolID As AirProtocols
        Public Sub New(SpecID As UInt16, ProtocolID As AirProtocols)
            MyBase.New(186)
            Me.SpecID = SpecID
            Me.ProtocolID = ProtocolID
        End Sub
    End Class

    Public Class AISpec
        Inherits Parameter
        Public ReadOnly AntennaIDs As New List(Of UInt16)
        Public Sub New()
            MyBase.New(183)
        End Sub
    End Class

    Public Class C1G2EPCMemorySelector
        Inherits Parameter
        Public ReadOnly EnableCRC As Boolean
        Public ReadOnly EnablePCBits As Boolean
        Public Sub New(EnableCRC As Boolean, EnablePCBits As Boolean)
            MyBase.New(348)
            Me.EnableCRC = EnableCRC
            Me.EnablePCBits = EnablePCBits
        End Sub
    End Class

    Public Class TagReportContentSelector
        Inherits Parameter
        Public EnableROSpecID, EnableSpecIndex, EnableInventoryParameterSpecID, EnableAntennaID, EnableChannelIndex As Boolean
        Public EnablePeakRSSI, EnableFirstSeenTimestamp, EnableLastSeenTimestamp, EnableTagSeenCount, EnableAccessSpecID As Boolean
        Public Sub New()
            MyBase.New(238)
        End Sub
    End Class

    Public Class ROReportSpec
        Inherits Parameter
        Public ReadOnly ROReportTrigger As ROReportTriggerType
        Public ReadOnly N As UInt16
        Public Sub New(ROReportTrigger As ROReportTriggerType, N As UInt16)
            MyBase.New(237)
            Me.ROReportTrigger = ROReportTrigger
            Me.N = N
        End Sub
    End Class

    Public Class ROSpec
        Inherits Parameter
        Public ReadOnly ROSpecID As UInt32
        Public ReadOnly Priority As Byte
        Public CurrentState As ROSpecState
        Public Sub New(ROSpecID As UInt32, Priority As Byte, CurrentState As ROSpecState)
            MyBase.New(177)
            Me.ROSpecID = ROSpecID
            Me.Priority = Priority
            Me.CurrentState = CurrentState
        End Sub
    End Class

    Public Class AccessSpecStopTrigger
        Inherits Parameter
        Public ReadOnly TriggerType As AccessSpecStopTriggerType
        Public ReadOnly OperationCountValue As UInt16
        Public Sub New(TriggerType As AccessSpecStopTriggerType, OperationCountValue As UInt16)
            MyBase.New(208)
            Me.TriggerType = TriggerType
            Me.OperationCountValue = OperationCountValue
        End Sub
    End Class

    Public Class C1G2TagSpec
        Inherits Parameter
        Public Sub New()
            MyBase.New(338)
        End Sub
    End Class

    Public Class C1G2TargetTag
        Inherits Parameter
        Public ReadOnly MB As C1G2MemoryBank
        Public ReadOnly Match As Boolean
        Public ReadOnly Pointer As UInt16
        Public ReadOnly MaskBitCount As UInt16
        Public ReadOnly TagMask As Byte()
        Public ReadOnly DataBitCount As UInt16
        Public ReadOnly TagData As Byte()
        Public Sub New(MB As C1G2MemoryBank, Match As Boolean, Pointer As UInt16, MaskBitCount As UInt16, TagMask As Byte(), DataBitCount As UInt16, TagData As Byte())
            MyBase.New(339)
            Me.MB = MB
            Me.Match = Match
            Me.Pointer = Pointer
            Me.MaskBitCount = MaskBitCount
            Me.TagMask = TagMask
            Me.DataBitCount = DataBitCount
            Me.TagData = TagData
        End Sub
    End Class

    Public Class AccessCommand
        Inherits Parameter
        Public Sub New()
            MyBase.New(209)
        End Sub
    End Class

    Public Class C1G2Read
        Inherits Parameter
        Public ReadOnly OpSpecID As UInt16
        Public ReadOnly AccessPassword As UInt32
        Public ReadOnly MB As C1G2MemoryBank
        Public ReadOnly WordPointer As UInt16
        Public ReadOnly WordCount As UInt16
        Public Sub New(OpSpecID As UInt16, AccessPassword As UInt32, MB As C1G2MemoryBank, WordPointer As UInt16, WordCount As UInt16)
            MyBase.New(341)
            Me.OpSpecID = OpSpecID
            Me.AccessPassword = AccessPassword
            Me.MB = MB
            Me.WordPointer = WordPointer
            Me.WordCount = WordCount
        End Sub
    End Class

    Public Class C1G2Write
        Inherits Parameter
        Public ReadOnly OpSpecID As UInt16
        Public ReadOnly AccessPassword As UInt32
        Public ReadOnly MB As C1G2MemoryBank
        Public ReadOnly WordPointer As UInt16
        Public ReadOnly WriteData As List(Of UInt16)
        Public Sub New(OpSpecID As UInt16, AccessPassword As UInt32, MB As C1G2MemoryBank, WordPointer As UInt16, WriteData As List(Of UInt16))
            MyBase.New(342)
            Me.OpSpecID = OpSpecID
            Me.AccessPassword = AccessPassword
            Me.MB = MB
            Me.WordPointer = WordPointer
            Me.WriteData = WriteData
        End Sub
    End Class

    Public Class C1G2Kill
        Inherits Parameter
        Public ReadOnly OpSpecID As UInt16
        Public ReadOnly KillPassword As UInt32
        Public Sub New(OpSpecID As UInt16, KillPassword As UInt32)
            MyBase.New(343)
            Me.OpSpecID = OpSpecID
            Me.KillPassword = KillPassword
        End Sub
    End Class

    Public Class AccessReportSpec
        Inherits Parameter
        Public ReadOnly AccessReportTrigger As AccessReportTriggerType
        Public Sub New(AccessReportTrigger As AccessReportTriggerType)
            MyBase.New(239)
            Me.AccessReportTrigger = AccessReportTrigger
        End Sub
    End Class

    Public Class AccessSpec
        Inherits Parameter
        Public ReadOnly AccessSpecID As UInt32
        Public ReadOnly AntennaID As UInt16
        Public ReadOnly ProtocolID As AirProtocols
        Public CurrentState As AccessSpecState
        Public ReadOnly ROSpecID As UInt32
        Public Sub New(AccessSpecID As UInt32, AntennaID As UInt16, ProtocolID As AirProtocols, CurrentState As AccessSpecState, ROSpecID As UInt32)
            MyBase.New(207)
            Me.AccessSpecID = AccessSpecID
            Me.AntennaID = AntennaID
            Me.ProtocolID = ProtocolID
            Me.CurrentState = CurrentState
            Me.ROSpecID = ROSpecID
        End Sub
    End Class

    Public Class TagReportData
        Inherits Parameter
        Public Sub New()
            MyBase.New(240)
        End Sub
    End Class

    ''' <summary>
    ''' LLRP's EPC-96 parameter always carries exactly 96 bits, six words. This stub accepts an
    ''' array of any length without checking it.
    ''' </summary>
    Public Class EPC96
        Inherits Parameter
        Public ReadOnly EPCAsWords As UInt16()
        Public Sub New(EPCAsWords As UInt16())
            MyBase.New(PARAMETER_TYPE_EPC96)
            Me.EPCAsWords = EPCAsWords
        End Sub
    End Class

    ''' <summary>
    ''' LLRP's EPCData also states the EPC length in bits, so an EPC need not fill its last word.
    ''' This stub keeps whole words only.
    ''' </summary>
    Public Class EPCData
        Inherits Parameter
        Public ReadOnly EPCAsWords As UInt16()
        Public Sub New(EPCAsWords As UInt16())
            MyBase.New(PARAMETER_TYPE_EPC_DATA)
            Me.EPCAsWords = EPCAsWords
        End Sub
    End Class

    Public Class AntennaID
        Inherits Parameter
        Public ReadOnly AntennaID As UInt16
        Public Sub New(Id As UInt16)
            MyBase.New(PARAMETER_TYPE_ANTENNA_ID)
            AntennaID = Id
        End Sub
    End Class

    Public Class PeakRSSI
        Inherits Parameter
        Public ReadOnly PeakRSSI As SByte
        Public Sub New(Rssi As SByte)
            MyBase.New(PARAMETER_TYPE_PEAK_RSSI)
            PeakRSSI = Rssi
        End Sub
    End Class

    Public Class C1G2PC
        Inherits Parameter
        Public ReadOnly PCBits As UInt16
        Public Sub New(PCBits As UInt16)
            MyBase.New(PARAMETER_TYPE_C1G2_PC)
            Me.PCBits = PCBits
        End Sub
    End Class

    Public Class AccessSpecID
        Inherits Parameter
        Public ReadOnly AccessSpecID As UInt32
        Public Sub New(Id As UInt32)
            MyBase.New(PARAMETER_TYPE_ACCESSSPEC_ID)
            AccessSpecID = Id
        End Sub
    End Class

    Public Class C1G2ReadOpSpecResult
        Inherits Parameter
        Public ReadOnly Result As C1G2ReadResultType
        Public ReadOnly OpSpecID As UInt16
        Public ReadOnly ReadData As UInt16()
        Public Sub New(Result As C1G2ReadResultType, OpSpecID As UInt16, ReadData As UInt16())
            MyBase.New(PARAMETER_TYPE_C1G2_READ_OP_SPEC_RESULT)
            Me.Result = Result
            Me.OpSpecID = OpSpecID
            Me.ReadData = ReadData
        End Sub
        Public ReadOnly Property ReadDataHexString As String
            Get
                Return String.Concat(ReadData.Select(Function(w) w.ToString("X4")))
            End Get
        End Property
    End Class

    Public Class C1G2WriteOpSpecResult
        Inherits Parameter
        Public ReadOnly Result As C1G2WriteResultType
        Public ReadOnly OpSpecID As UInt16
        Public ReadOnly NumWordsWritten As UInt16
        Public Sub New(Result As C1G2WriteResultType, OpSpecID As UInt16, NumWordsWritten As UInt16)
            MyBase.New(PARAMETER_TYPE_C1G2_WRITE_OP_SPEC_RESULT)
            Me.Result = Result
            Me.OpSpecID = OpSpecID
            Me.NumWordsWritten = NumWordsWritten
        End Sub
    End Class

    Public Class C1G2KillOpSpecResult
        Inherits Parameter
        Public ReadOnly Result As C1G2KillResultType
        Public ReadOnly OpSpecID As UInt16
        Public Sub New(Result As C1G2KillResultType, OpSpecID As UInt16)
            MyBase.New(PARAMETER_TYPE_C1G2_KILL_OP_SPEC_RESULT)
            Me.Result = Result
            Me.OpSpecID = OpSpecID
        End Sub
    End Class

End Namespace

Namespace NorthernApex.RFID.Impinj.LLRP

    Public Enum ImpinjInventorySearchType
        Reader_Selected = 0
        SingleTarget = 1
        DualTarget = 2
    End Enum

    Public Class ImpinjInventorySearchMode
        Inherits NorthernApex.RFID.EPCglobal.LLRP.Parameter
        Public ReadOnly InventorySearchMode As ImpinjInventorySearchType
        Public Sub New(InventorySearchMode As ImpinjInventorySearchType)
            ' 1023 is LLRP's custom parameter type, which on the wire also carries a vendor
            ' identifier and a subtype. This stub records only the 1023, so nothing here tells
            ' this parameter apart from another vendor extension.
            MyBase.New(1023)
            Me.InventorySearchMode = InventorySearchMode
        End Sub
    End Class

    ''' <summary>
    ''' An LLRP custom message likewise names a vendor and subtype. Here it is only a Message with
    ''' an ID.
    ''' </summary>
    Public Class IMPINJ_ENABLE_EXTENSIONS
        Inherits NorthernApex.RFID.EPCglobal.LLRP.Message
        Public Sub New(MessageID As UInt32)
            MyBase.New(MessageID)
        End Sub
    End Class

    Public Class IMPINJ_ENABLE_EXTENSIONS_RESPONSE
        Inherits NorthernApex.RFID.EPCglobal.LLRP.Message
        Public ReadOnly LLRPStatus As NorthernApex.RFID.EPCglobal.LLRP.LLRPStatus
        Public Sub New(MessageID As UInt32, Status As NorthernApex.RFID.EPCglobal.LLRP.LLRPStatus)
            MyBase.New(MessageID)
            LLRPStatus = Status
        End Sub
    End Class

    ''' <summary>The extension classes here are plain classes, so registering them has nothing left to do.</summary>
    Public Class ParameterFactory
        Public Shared Sub Register()
        End Sub
    End Class

    Public Class MessageFactory
        Public Shared Sub Register()
        End Sub
    End Class

End Namespace
