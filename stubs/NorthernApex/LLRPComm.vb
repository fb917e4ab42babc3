' Replacement for the maker's LLRPComm. It holds a simulated Speedway reader in this process (the
' reader is a device): it connects only to an address of this machine, and its field of tags is the
' text file named by the environment variable PALLETSCAN_TAG_FIELD, one tag a line: the EPC in hex,
' then optionally a space and the TID in hex. The file is read anew every round, and writes and
' kills change it.
Imports System.IO
Imports System.Net
Imports System.Threading

Namespace NorthernApex.RFID.EPCglobal.LLRP

    Public Class LLRPComm
        Public Const FIELD_VARIABLE As String = "PALLETSCAN_TAG_FIELD"
        Private Const ROUND_MS As Integer = 150
        Private Const NUM_ANTENNAS As UInt16 = 4

        Public Event OnRoAccessReportReceived(sender As LLRPComm, Report As RO_ACCESS_REPORT)
        ''' <summary>
        ''' Neither this event nor OnKeepAlive is ever raised in this stub, whereas an LLRP reader
        ''' sends a reader event notification when a connection opens and keepalives when configured
        ''' to.
        ''' </summary>
        Public Event OnReaderEventNotification(sender As LLRPComm, Data As ReaderEventNotificationData)
        Public Event OnKeepAlive(sender As LLRPComm)

        Private Class FieldTag
            Public PC As UInt16
            Public EPC As UInt16()
            Public TID As String
        End Class

        Private Class RunningSpec
            Public Spec As ROSpec
            Public Stopped As Boolean
        End Class

        Private ReadOnly mLock As New Object
        Private mConnected As Boolean
        Private ReadOnly mROSpecs As New Dictionary(Of UInt32, ROSpec)
        Private ReadOnly mAccessSpecs As New List(Of AccessSpec)
        Private ReadOnly mEnabledAccessSpecs As New HashSet(Of UInt32)
        Private ReadOnly mOperationsLeft As New Dictionary(Of UInt32, Integer)
        Private mRunning As RunningSpec

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        ''' <summary>Connects when the address is this machine's loopback; any other fails as an unreachable reader would.</summary>
        Public Function ConnectAndWait(IPAddressText As String) As Boolean
            Dim Address As IPAddress = Nothing
            mConnected = IPAddress.TryParse(If(IPAddressText, "").Trim(), Address) AndAlso IPAddress.IsLoopback(Address)
            Return mConnected
        End Function

        Public Function ConnectSerialAndWait(PortName As String, BaudRate As Integer) As Boolean
            Return False
        End Function

        Public Sub Disconnect()
            StopRunning()
            mConnected = False
        End Sub

        Public Function GetSupportedVersion(a As Integer, b As Integer) As Boolean
            Return mConnected
        End Function

        Public Function ResetToFactoryDefaults() As Boolean
            If Not mConnected Then Return False
            DeleteAccessSpec(0)
            Return DeleteROSpec(0)
        End Function

        Public Function EnableEventsAndReports() As Boolean
            Return mConnected
        End Function

        Public Function GetReaderConfig(Requested As GetReaderConfigRequestedData, ByRef Params As List(Of Parameter), AntennaId As UInt16, GPIPortNum As UInt16, GPOPortNum As UInt16) As Boolean
            If Not mConnected Then Return False
            ' Whatever is requested, only a fixed Identification comes back, and the antenna and
            ' GPI/GPO arguments are ignored; a real reader returns the configuration that was
            ' requested from it.
            Params = New List(Of Parameter) From {New Identification(IdentificationType.MACAddress, {&H0, &H16, &H25, &H10, &H20, &H30})}
            Return True
        End Function

        ''' <summary>Four antennas, Rx sensitivity -80..-30 dBm and Tx power 10.00..32.50 dBm in quarter steps.</summary>
        Public Function GetReaderCapabilities(Requested As GetReaderCapabilitiesRequestedData, ByRef Caps As List(Of Parameter)) As Boolean
            If Not mConnected Then Return False
            Dim GDC As New GeneralDeviceCapabilities(25882, 2001002, "5.6.2", NUM_ANTENNAS)
            For i As UInt16 = 1 To 51
                GDC.SubParameters.Add(New ReceiveSensitivityTableEntry(i, CShort(-81 + i)))
            Next
            Dim UBC As New UHFBandCapabilities()
            For i As UInt16 = 1 To 91
                UBC.SubParameters.Add(New TransmitPowerLevelTableEntry(i, CShort(1000 + (i - 1) * 25)))
            Next
            Dim RC As New RegulatoryCapabilities()
            RC.SubParameters.Add(UBC)
            Caps = New List(Of Parameter) From {GDC, RC, New C1G2LLRPCapabilities()}
            Return True
        End Function

        Public Sub SendMessage(Msg As Message, ByRef Response As Message, ByRef Err As ERROR_MESSAGE)
            Response = Nothing
            Err = Nothing
            If Not mConnected Then Return
            If TypeOf Msg Is NorthernApex.RFID.Impinj.LLRP.IMPINJ_ENABLE_EXTENSIONS Then
                Response = New NorthernApex.RFID.Impinj.LLRP.IMPINJ_ENABLE_EXTENSIONS_RESPONSE(Msg.MessageID, New LLRPStatus(StatusCode.M_Success, ""))
            ElseIf TypeOf Msg Is SET_READER_CONFIG Then
                ' Only the transmit power indexes are checked and nothing is kept, so these
                ' settings never change which tags this stub reports, unlike a reader, which
                ' applies them.
                Dim BadTx = Msg.SubParameters.OfType(Of AntennaConfiguration)().SelectMany(Function(a) a.RFTransmitter).Any(Function(t) t.TransmitPower < 1 OrElse t.TransmitPower > 91)
                Response = New SET_READER_CONFIG_RESPONSE(Msg.MessageID, If(BadTx, New LLRPStatus(StatusCode.M_FieldError, "TransmitPower index out of range"), New LLRPStatus(StatusCode.M_Success, "")))
            Else
                Err = New ERROR_MESSAGE(Msg.MessageID, New LLRPStatus(StatusCode.M_UnsupportedMessage, "Unsupported message " & Msg.GetType().Name))
            End If
        End Sub

        Public Function AddROSpec(Spec As ROSpec) As Boolean
            SyncLock mLock
                If Not mConnected OrElse mROSpecs.ContainsKey(Spec.ROSpecID) Then Return False
                mROSpecs(Spec.ROSpecID) = Spec
                Return True
            End SyncLock
        End Function

        ''' <summary>A spec with an immediate start trigger starts running when it is enabled.</summary>
        Public Function EnableROSpec(Id As UInt32) As Boolean
            Dim Spec = FindROSpec(Id)
            If Spec IsNot Nothing AndAlso SubOf(Of ROBoundarySpec)(Spec).ROSpecStartTrigger.TriggerType = ROSpecStartTriggerType.Immediate Then Run(Spec)
            Return Spec IsNot Nothing
        End Function

        Public Function StartROSpec(Id As UInt32) As Boolean
            Dim Spec = FindROSpec(Id)
            If Spec IsNot Nothing Then Run(Spec)
            Return Spec IsNot Nothing
        End Function

        Private Function FindROSpec(Id As UInt32) As ROSpec
            Dim Spec As ROSpec = Nothing
            SyncLock mLock
                mROSpecs.TryGetValue(Id, Spec)
            End SyncLock
            Return Spec
        End Function

        ''' <summary>ID 0 deletes every ROSpec.</summary>
        Public Function DeleteROSpec(Id As UInt32) As Boolean
            SyncLock mLock
                If mRunning IsNot Nothing AndAlso (Id = 0 OrElse mRunning.Spec.ROSpecID = Id) Then StopRunning()
                If Id = 0 Then mROSpecs.Clear() Else mROSpecs.Remove(Id)
            End SyncLock
            Return mConnected
        End Function

        Public Function AddAccessSpec(Spec As AccessSpec) As Boolean
            SyncLock mLock
                If Not mConnected Then Return False
                mAccessSpecs.Add(Spec)
                Dim Trigger = SubOf(Of AccessSpecStopTrigger)(Spec)
                mOperationsLeft(Spec.AccessSpecID) = If(Trigger.TriggerType = AccessSpecStopTriggerType.Operation_Count, Trigger.OperationCountValue, -1)
                Return True
            End SyncLock
        End Function

        Public Function EnableAccessSpec(Id As UInt32) As Boolean
            SyncLock mLock
                If Not mAccessSpecs.Any(Function(a) a.AccessSpecID = Id) Then Return False
                mEnabledAccessSpecs.Add(Id)
                Return True
            End SyncLock
        End Function

        ''' <summary>ID 0 deletes every AccessSpec.</summary>
        Public Function DeleteAccessSpec(Id As UInt32) As Boolean
            SyncLock mLock
                mAccessSpecs.RemoveAll(Function(s) Id = 0 OrElse s.AccessSpecID = Id)
                If Id = 0 Then mEnabledAccessSpecs.Clear() Else mEnabledAccessSpecs.Remove(Id)
            End SyncLock
            Return mConnected
        End Function

        Private Shared Function SubOf(Of T As Parameter)(Param As Parameter) As T
            Return Param.SubParameters.OfType(Of T)().FirstOrDefault()
        End Function

        Private Sub StopRunning()
            SyncLock mLock
                If mRunning IsNot Nothing Then mRunning.Stopped = True
                mRunning = Nothing
            End SyncLock
        End Sub

        Private Sub Run(Spec As ROSpec)
            Dim Job As New RunningSpec With {.Spec = Spec}
            SyncLock mLock
                StopRunning()
                mRunning = Job
            End SyncLock
            Dim Worker As New Thread(Sub() RunSpec(Job)) With {.IsBackground = True, .Name = "Simulated reader"}
            Worker.Start()
        End Sub

        ''' <summary>
        ''' Inventories the field every round. With N=1 each tag is reported at once, every round; with N=0
        ''' the tags seen are reported once when the AISpec's duration ends.
        ''' </summary>
        Private Sub RunSpec(Job As RunningSpec)
            Dim AI = SubOf(Of AISpec)(Job.Spec)
            Dim StopTrigger = SubOf(Of AISpecStopTrigger)(AI)
            Dim ReportSpec = SubOf(Of ROReportSpec)(Job.Spec)
            Dim Content = SubOf(Of TagReportContentSelector)(ReportSpec)
            ' In LLRP an antenna ID of 0 means every antenna; this stub then uses antenna 1 alone,
            ' and otherwise only the first listed antenna.
            Dim Antenna As UInt16 = If(AI.AntennaIDs.FirstOrDefault() = 0, 1US, AI.AntennaIDs.First())
            Dim Timed = StopTrigger.TriggerType = AISpecStopTriggerType.Duration
            Dim EndTime = Date.Now.AddMilliseconds(If(Timed, StopTrigger.DurationTrigger, 0))
            Dim Seen As New Dictionary(Of String, TagReportData)
            Do
                For Each Report In InventoryRound(Job, Antenna, Content)
                    ' Any nonzero N sends each tag report alone, whereas in LLRP N is how many tag
                    ' reports the reader gathers into one report.
                    If ReportSpec.N = 0 Then
                        Dim EPC = Report.SubParameters(0)
                        Dim Key = String.Concat(If(TypeOf EPC Is EPC96, DirectCast(EPC, EPC96).EPCAsWords, DirectCast(EPC, EPCData).EPCAsWords).Select(Function(w) w.ToString("X4")))
                        If Not Seen.ContainsKey(Key) OrElse Report.SubParameters.Count > Seen(Key).SubParameters.Count Then Seen(Key) = Report
                    Else
                        Send(Job, New List(Of TagReportData) From {Report})
                    End If
                Next
                Thread.Sleep(ROUND_MS)
            Loop While Not Job.Stopped AndAlso (Not Timed OrElse Date.Now < EndTime)
            If Timed Then Send(Job, Seen.Values.ToList())
            SyncLock mLock
                If mRunning Is Job Then mRunning = Nothing
            End SyncLock
        End Sub

        Private Sub Send(Job As RunningSpec, Reports As List(Of TagReportData))
            If Job.Stopped Then Return
            RaiseEvent OnRoAccessReportReceived(Me, New RO_ACCESS_REPORT(0, Reports))
        End Sub

        Private Function InventoryRound(Job As RunningSpec, Antenna As UInt16, Content As TagReportContentSelector) As List(Of TagReportData)
            Dim Reports As New List(Of TagReportData)
            SyncLock mLock
                If Job.Stopped Then Return Reports
                Dim Field = ReadField()
                Dim FieldChanged As Boolean = False
                For Each Tag In Field.ToList()
                    Dim Report As New TagReportData()
                    Report.SubParameters.Add(If(Tag.EPC.Length = 6, CType(New EPC96(Tag.EPC), Parameter), New EPCData(Tag.EPC)))
                    Report.SubParameters.Add(New C1G2PC(Tag.PC))
                    If Content.EnableAntennaID Then Report.SubParameters.Add(New AntennaID(Antenna))
                    ' The peak RSSI is always -55 here; a real reader reports what it measured for
                    ' each tag.
                    If Content.EnablePeakRSSI Then Report.SubParameters.Add(New PeakRSSI(-55))
                    For Each Spec In mAccessSpecs.Where(Function(s) mEnabledAccessSpecs.Contains(s.AccessSpecID) AndAlso
                                                            (s.ROSpecID = 0 OrElse s.ROSpecID = Job.Spec.ROSpecID) AndAlso
                                                            (s.AntennaID = 0 OrElse s.AntennaID = Antenna)).ToList()
                        If Not TargetsMatch(SubOf(Of C1G2TagSpec)(SubOf(Of AccessCommand)(Spec)), Tag) Then Continue For
                        If Content.EnableAccessSpecID Then Report.SubParameters.Add(New AccessSpecID(Spec.AccessSpecID))
                        FieldChanged = FieldChanged Or ApplyOperations(Spec, Tag, Report, Field)
                        If mOperationsLeft(Spec.AccessSpecID) > 0 Then
                            mOperationsLeft(Spec.AccessSpecID) -= 1
                            If mOperationsLeft(Spec.AccessSpecID) = 0 Then
                                DeleteAccessSpec(Spec.AccessSpecID)
                                If SubOf(Of AccessReportSpec)(Spec).AccessReportTrigger = AccessReportTriggerType.End_Of_AccessSpec Then
                                    Send(Job, New List(Of TagReportData) From {Report})
                                    Report = Nothing
                                End If
                            End If
                        End If
                        Exit For
                    Next
                    If Report IsNot Nothing Then Reports.Add(Report)
                Next
                If FieldChanged Then WriteField(Field)
            End SyncLock
            Return Reports
        End Function

        ''' <summary>Every target must hold: the masked bits of the EPC bank equal the data (or differ, when Match is False).</summary>
        Private Shared Function TargetsMatch(TagSpec As C1G2TagSpec, Tag As FieldTag) As Boolean
            ' The target's memory bank is ignored and the mask always applies to the EPC bank,
            ' with word 0 taken as zero instead of the tag's stored CRC; a real reader checks the
            ' bank each target names.
            Dim Bank = {0US, Tag.PC}.Concat(Tag.EPC).ToArray()
            For Each Target In TagSpec.SubParameters.OfType(Of C1G2TargetTag)()
                Dim Equal As Boolean = True
                For b = 0 To Target.MaskBitCount - 1
                    If ((Target.TagMask(b \ 8) >> (7 - b Mod 8)) And 1) = 0 Then Continue For
                    Dim Pos = Target.Pointer + b
                    Dim TagBit = If(Pos \ 16 < Bank.Length, (Bank(Pos \ 16) >> (15 - Pos Mod 16)) And 1, -1)
                    If TagBit <> ((Target.TagData(b \ 8) >> (7 - b Mod 8)) And 1) Then Equal = False
                Next
                If Equal <> Target.Match Then Return False
            Next
            Return True
        End Function

        ''' <summary>Runs the spec's operations on the tag and adds their results; True when the field changed.</summary>
        Private Shared Function ApplyOperations(Spec As AccessSpec, Tag As FieldTag, Report As TagReportData, Field As List(Of FieldTag)) As Boolean
            Dim Changed As Boolean = False
            ' Operations other than read, write and kill are skipped and add no result, while a
            ' reader reports a result for each operation it runs.
            For Each Op In SubOf(Of AccessCommand)(Spec).SubParameters
                If TypeOf Op Is C1G2Read Then
                    Dim Read = DirectCast(Op, C1G2Read)
                    Dim TIDWords = If(String.IsNullOrEmpty(Tag.TID), New UInt16() {}, NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.WordsFromHex(Tag.TID))
                    ' Only TID reads that fit within its words succeed; reading any other bank
                    ' gives No_Response_From_Tag, where a real tag returns the words asked for.
                    If Read.MB = C1G2MemoryBank.TID AndAlso TIDWords.Length >= Read.WordPointer + Read.WordCount Then
                        Report.SubParameters.Add(New C1G2ReadOpSpecResult(C1G2ReadResultType.Success, Read.OpSpecID, TIDWords.Skip(Read.WordPointer).Take(Read.WordCount).ToArray()))
                    Else
                        Report.SubParameters.Add(New C1G2ReadOpSpecResult(C1G2ReadResultType.No_Response_From_Tag, Read.OpSpecID, New UInt16() {}))
                    End If
                ElseIf TypeOf Op Is C1G2Write Then
                    Dim Write = DirectCast(Op, C1G2Write)
                    Dim Result = C1G2WriteResultType.Success
                    ' A write to any bank but EPC reports success yet stores nothing, where a real
                    ' tag keeps the data.
                    If Write.MB = C1G2MemoryBank.EPC Then
                        Dim Bank = {0US, Tag.PC}.Concat(Tag.EPC).ToList()
                        If Write.WordPointer + Write.WriteData.Count > Bank.Count OrElse Write.WordPointer < 1 Then
                            Result = C1G2WriteResultType.Tag_Memory_Overrun_Error
                        Else
                            For i = 0 To Write.WriteData.Count - 1
                                Bank(Write.WordPointer + i) = Write.WriteData(i)
                            Next
                            Tag.PC = Bank(1)
                            Tag.EPC = Bank.Skip(2).ToArray()
                            Changed = True
                        End If
                    End If
                    Report.SubParameters.Add(New C1G2WriteOpSpecResult(Result, Write.OpSpecID, If(Result = C1G2WriteResultType.Success, CUShort(Write.WriteData.Count), 0US)))
                ElseIf TypeOf Op Is C1G2Kill Then
                    Dim Kill = DirectCast(Op, C1G2Kill)
                    ' Field tags hold no kill password, so any nonzero one kills here, while a
                    ' real Gen2 tag is killed only when the password matches its own.
                    If Kill.KillPassword = 0 Then
                        Report.SubParameters.Add(New C1G2KillOpSpecResult(C1G2KillResultType.Zero_Kill_Password_Error, Kill.OpSpecID))
                    Else
                        Field.Remove(Tag)
                        Changed = True
                        Report.SubParameters.Add(New C1G2KillOpSpecResult(C1G2KillResultType.Success, Kill.OpSpecID))
                    End If
                End If
            Next
            Return Changed
        End Function

        Private Shared Function FieldPath() As String
            Return Environment.GetEnvironmentVariable(FIELD_VARIABLE)
        End Function

        Private Shared Function ReadField() As List(Of FieldTag)
            Dim Tags As New List(Of FieldTag)
            Dim FilePath = FieldPath()
            If String.IsNullOrEmpty(FilePath) OrElse Not File.Exists(FilePath) Then Return Tags
            For Each Line In File.ReadAllLines(FilePath)
                Dim Parts = Line.Split({" "c, ControlChars.Tab, ","c}, StringSplitOptions.RemoveEmptyEntries)
                If Parts.Length = 0 OrElse Parts(0).StartsWith("#") Then Continue For
                Try
                    Dim Words = NorthernApex.RFID.EPCglobal.TDS.EPCEncodingFactory.WordsFromHex(Parts(0))
                    Tags.Add(New FieldTag With {.PC = CUShort(Words.Length << 11), .EPC = Words, .TID = If(Parts.Length > 1, Parts(1), Nothing)})
                Catch ex As FormatException
                End Try
            Next
            Return Tags
        End Function

        Private Shared Sub WriteField(Tags As List(Of FieldTag))
            File.WriteAllLines(FieldPath(), Tags.Select(Function(t) (String.Concat(t.EPC.Select(Function(w) w.ToString("X4"))) & " " & t.TID).Trim()))
        End Sub

    End Class

End Namespace
