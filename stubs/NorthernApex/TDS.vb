' Replacement for the maker's NorthernApex.RFID.EPCglobal.TDS: EPC memory, encodings and the factory
' that picks an encoding for a tag's EPC.
Namespace NorthernApex.RFID.EPCglobal.TDS

    ''' <summary>The PC word and the EPC words of a tag's EPC bank.</summary>
    Public Class EPCMemory
        Public ReadOnly ProtocolControl As UInt16
        Public ReadOnly EPCWords As UInt16()

        Public Sub New(ProtocolControl As UInt16, EPCWords As UInt16())
            Me.ProtocolControl = ProtocolControl
            Me.EPCWords = CType(EPCWords.Clone(), UInt16())
        End Sub
    End Class

    ''' <summary>An EPC of no known encoding; known encodings inherit from it.</summary>
    Public Class EPCEncoding
        Protected ReadOnly mMemory As EPCMemory

        Public Sub New(Memory As EPCMemory)
            mMemory = New EPCMemory(Memory.ProtocolControl, Memory.EPCWords)
        End Sub

        Public ReadOnly Property Memory As EPCMemory
            Get
                Return mMemory
            End Get
        End Property

        Public ReadOnly Property ProtocolControl As UInt16
            Get
                Return mMemory.ProtocolControl
            End Get
        End Property

        Public Function GetEPCData() As UInt16()
            Return CType(mMemory.EPCWords.Clone(), UInt16())
        End Function

        ''' <summary>The PC word followed by the EPC words.</summary>
        Public Function GetFullData() As UInt16()
            Return {mMemory.ProtocolControl}.Concat(mMemory.EPCWords).ToArray()
        End Function

        Public Function GetFullDataAsBytes() As Byte()
            Return GetFullData().SelectMany(Function(w) {CByte(w >> 8), CByte(w And &HFF)}).ToArray()
        End Function

        ''' <summary>All EPC words as upper-case hex, four digits a word.</summary>
        Public Function GetHexStringFull() As String
            Return String.Concat(mMemory.EPCWords.Select(Function(w) w.ToString("X4")))
        End Function

        Public Overrides Function ToString() As String
            Return GetHexStringFull()
        End Function
    End Class

    Public Class EPCEncodingFactory
        Private Shared ReadOnly mDecoders As New List(Of Func(Of EPCMemory, EPCEncoding))

        ''' <summary>Adds a decoder that returns its encoding for memory it recognises, else Nothing.</summary>
        Public Shared Sub Register(Decoder As Func(Of EPCMemory, EPCEncoding))
            SyncLock mDecoders
                mDecoders.Add(Decoder)
            End SyncLock
        End Sub

        Public Shared Function Create(Memory As EPCMemory) As EPCEncoding
            If Memory Is Nothing Then Return Nothing
            SyncLock mDecoders
                For Each Decoder In mDecoders
                    Dim Encoding = Decoder(Memory)
                    If Encoding IsNot Nothing Then Return Encoding
                Next
            End SyncLock
            Return New EPCEncoding(Memory)
        End Function

        Public Shared Function Create(Encoding As EPCEncoding) As EPCEncoding
            If Encoding Is Nothing Then Return Nothing
            Return Create(Encoding.Memory)
        End Function

        Public Shared Function Create(ProtocolControl As UInt16, EPCWords As UInt16()) As EPCEncoding
            Return Create(New EPCMemory(ProtocolControl, EPCWords))
        End Function

        ''' <summary>Decodes an EPC given as hex; the PC carries its length in words.</summary>
        Public Shared Function ParseHex(Hex As String) As EPCEncoding
            Dim Words = WordsFromHex(Hex)
            Return Create(CUShort(Words.Length << 11), Words)
        End Function

        Public Shared Function WordsFromHex(Hex As String) As UInt16()
            Hex = Hex.Trim()
            If Hex.Length Mod 4 <> 0 Then Throw New FormatException("EPC hex must have four digits a word: " & Hex)
            Return Enumerable.Range(0, Hex.Length \ 4).Select(Function(i) Convert.ToUInt16(Hex.Substring(i * 4, 4), 16)).ToArray()
        End Function
    End Class

End Namespace
