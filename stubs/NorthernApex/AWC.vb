' Replacement for the maker's NorthernApex.CabineTRACK.AWC: the AWC96 tag encoding. The bit layout is
' this replacement's own (most significant bit first):
'   header &HAC (8) | filter (4) | manufacturer (4) | plant (4) | station (4) | process code (4) |
'   component process code (4) | serial number (16) | item number, 8 characters of 6 bits (48)
Namespace NorthernApex.CabineTRACK.AWC

    Public Class AWC96
        Inherits NorthernApex.RFID.EPCglobal.TDS.EPCEncoding

        Public Const HEADER As Byte = &HAC
        Private Const ITEM_CHARS As String = " 0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZ-./_"

        Public Enum ProcessCodes As Byte
            WhiteWood = 0
            Stained = 1
            Finished = 2
            Glazed = 3
            InsertPanel = 4
        End Enum

        Public Enum FilterValues As Byte
            AllOthers = 0
            Component = 1
            Kit = 2
            Pallet = 3
            EXReserved = 15
        End Enum

        Public Sub New(Memory As NorthernApex.RFID.EPCglobal.TDS.EPCMemory)
            MyBase.New(Memory)
        End Sub

        Public Sub New(Tag As AWC96)
            MyBase.New(Tag.Memory)
        End Sub

        Public Sub New(ItemNumber As String, SerialNumber As UInt16, ProcessCode As ProcessCodes, ComponentProcessCode As ProcessCodes,
                       Filter As FilterValues, MfrCode As Byte, PlantCode As Byte, StationId As Byte)
            MyBase.New(Encode(ItemNumber, SerialNumber, ProcessCode, ComponentProcessCode, Filter, MfrCode, PlantCode, StationId))
        End Sub

        Public Shared Function IsAWC96(Memory As NorthernApex.RFID.EPCglobal.TDS.EPCMemory) As Boolean
            Return Memory.EPCWords.Length = 6 AndAlso (Memory.EPCWords(0) >> 8) = HEADER
        End Function

        Public ReadOnly Property Filter As FilterValues
            Get
                Return CType(Bits(8, 4), FilterValues)
            End Get
        End Property

        Public ReadOnly Property MfrCode As Byte
            Get
                Return CByte(Bits(12, 4))
            End Get
        End Property

        Public ReadOnly Property PlantCode As Byte
            Get
                Return CByte(Bits(16, 4))
            End Get
        End Property

        Public ReadOnly Property StationId As Byte
            Get
                Return CByte(Bits(20, 4))
            End Get
        End Property

        Public ReadOnly Property ProcessCode As ProcessCodes
            Get
                Return CType(Bits(24, 4), ProcessCodes)
            End Get
        End Property

        Public ReadOnly Property ComponentProcessCode As ProcessCodes
            Get
                Return CType(Bits(28, 4), ProcessCodes)
            End Get
        End Property

        ''' <summary>The tag's process code is the one its component carries.</summary>
        Public ReadOnly Property ProcessCodesMatch As Boolean
            Get
                Return ProcessCode = ComponentProcessCode
            End Get
        End Property

        Public ReadOnly Property SerialNumber As UInt16
            Get
                Return CUShort(Bits(32, 16))
            End Get
        End Property

        Public ReadOnly Property ItemNumber As String
            Get
                Return String.Concat(Enumerable.Range(0, 8).Select(Function(i) ITEM_CHARS(CInt(Bits(48 + i * 6, 6)) Mod ITEM_CHARS.Length))).Trim()
            End Get
        End Property

        Public Function GetDisplayString() As String
            Return String.Format("{0} SN {1} ({2})", ItemNumber, SerialNumber, ProcessCode)
        End Function

        Private Function Bits(Start As Integer, Count As Integer) As ULong
            Dim Value As ULong = 0
            For b = Start To Start + Count - 1
                Value = (Value << 1) Or CULng((mMemory.EPCWords(b \ 16) >> (15 - b Mod 16)) And 1)
            Next
            Return Value
        End Function

        Private Shared Function Encode(ItemNumber As String, SerialNumber As UInt16, ProcessCode As ProcessCodes, ComponentProcessCode As ProcessCodes,
                                       Filter As FilterValues, MfrCode As Byte, PlantCode As Byte, StationId As Byte) As NorthernApex.RFID.EPCglobal.TDS.EPCMemory
            Dim Item = ItemNumber.Trim().ToUpperInvariant()
            If Item.Length > 8 OrElse Item.Any(Function(c) ITEM_CHARS.IndexOf(c) < 0) Then Throw New ArgumentException("Item number does not fit an AWC96 tag: " & ItemNumber)
            Dim Words(5) As UInt16
            Dim Pos As Integer = 0
            Dim Put = Sub(Value As ULong, Count As Integer)
                          For b = Count - 1 To 0 Step -1
                              If ((Value >> b) And 1UL) = 1UL Then Words(Pos \ 16) = Words(Pos \ 16) Or CUShort(1 << (15 - Pos Mod 16))
                              Pos += 1
                          Next
                      End Sub
            Put(HEADER, 8) : Put(Filter, 4) : Put(MfrCode, 4) : Put(PlantCode, 4) : Put(StationId, 4)
            Put(ProcessCode, 4) : Put(ComponentProcessCode, 4) : Put(SerialNumber, 16)
            For Each c In Item.PadRight(8)
                Put(CULng(ITEM_CHARS.IndexOf(c)), 6)
            Next
            Return New NorthernApex.RFID.EPCglobal.TDS.EPCMemory(&H3000US, Words)
        End Function
    End Class

    Public Class AWC96Factory
        Private Shared mRegistered As Boolean

        ''' <summary>Makes the encoding factory return AWC96 for tags that carry its header.</summary>
        Public Shared Sub Register()
            If mRegistered Then Return
            mRegistered = True
            NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.Register(Function(m) If(AWC96.IsAWC96(m), New AWC96(m), Nothing))
        End Sub
    End Class

End Namespace
