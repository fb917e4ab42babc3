' Replacement for the maker's NorthernApex.CabineTRACK.Primewood: the host connection, tag
' observations and records, the shift clock and the tag managers.
Imports System.Net.Sockets
Imports System.IO

Namespace NorthernApex.CabineTRACK.Primewood

    Public Class RFIDItemBaseRecord
        Public Description As String
    End Class

    Public Class PaintedItemRecord
        Public ComponentItemBase As String
        Public ParentItemBase As String
    End Class

    Public Class TagObservation
        Public Enum ObservationType
            PrimeWoodKitComplete
        End Enum

        Public ObsType As ObservationType
        Public GroupId As String
        Public TagId As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
        Public Code3 As String
        Public Code4 As String
        Public Timestamp As DateTime
        Public StationName As String
        Public Comment As String

        Public Function Clone() As TagObservation
            Return DirectCast(MemberwiseClone(), TagObservation)
        End Function

        ''' <summary>The line sent to the host: fields separated by '|'.</summary>
        Public Overrides Function ToString() As String
            Return String.Join("|", "OBS", Timestamp.ToString("yyyy-MM-ddTHH:mm:ss.fff"), StationName, GroupId,
                               If(TagId Is Nothing, "", TagId.GetHexStringFull()), ObsType, Code3, Code4, Comment)
        End Function
    End Class

    ''' <summary>
    ''' Keeps a TCP connection to the host and sends it the stored tag observations and the station status,
    ''' one line each. It reconnects when the connection drops.
    ''' </summary>
    Public Class HostControl
        Inherits NorthernApex.Threading.ThreadManager

        Public Delegate Sub ConnectionStatusChangedDelegate(sender As HostControl, connected As Boolean)
        Public Delegate Sub TagObservationSentDelegate(sender As HostControl, count As Integer)
        Public Delegate Sub TagObservationStoredDelegate(sender As HostControl, count As Integer)

        Public Event ConnectionStatusChanged As ConnectionStatusChangedDelegate
        Public Event TagObservationSent As TagObservationSentDelegate
        Public Event TagObservationStored As TagObservationStoredDelegate

        Private ReadOnly mPort As Integer
        Private ReadOnly mStored As New Queue(Of String)
        Private mStatus As String
        Private mClient As TcpClient
        Private mConnected As Boolean

        Public Sub New(HostIPAddress As String, HostPort As Integer, HostDBConnectionString As String)
            Me.HostIPAddress = HostIPAddress
            mPort = HostPort
        End Sub

        ''' <summary>The address the next Start connects to.</summary>
        Public Property HostIPAddress As String

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

        ''' <summary>Observations stored and not yet sent.</summary>
        Public ReadOnly Property TagObservationCount As Integer
            Get
                SyncLock mStored
                    Return mStored.Count
                End SyncLock
            End Get
        End Property

        Public Function LogTagObservation(Obs As TagObservation) As Boolean
            Dim Count As Integer
            SyncLock mStored
                mStored.Enqueue(Obs.ToString())
                Count = mStored.Count
            End SyncLock
            RaiseEvent TagObservationStored(Me, Count)
            Return True
        End Function

        Public Sub SetStationStatus(Active As Boolean, Scanning As Boolean, ReaderConnected As Boolean)
            SyncLock mStored
                mStatus = String.Join("|", "STATUS", Active, Scanning, ReaderConnected)
            End SyncLock
        End Sub

        Protected Overrides Sub ThreadMain()
            Do
                Try
                    If Not mConnected Then
                        Connect()
                    Else
                        SendPending()
                    End If
                Catch ex As Exception
                    SetConnected(False)
                End Try
            Loop Until ShutdownEvent.WaitOne(If(mConnected, 100, 1000))
            SendPendingQuietly()
            SetConnected(False)
        End Sub

        Private Sub Connect()
            Dim Client As New TcpClient()
            If Client.ConnectAsync(HostIPAddress, mPort).Wait(1000) AndAlso Client.Connected Then
                mClient = Client
                SetConnected(True)
            Else
                Client.Close()
            End If
        End Sub

        Private Sub SendPending()
            ' A peer that closed the connection reads as readable with nothing to read.
            If mClient.Client.Poll(0, SelectMode.SelectRead) AndAlso mClient.Available = 0 Then Throw New IOException("Host closed the connection")
            Dim Writer = mClient.GetStream()
            Dim Status As String
            SyncLock mStored
                Status = mStatus
                mStatus = Nothing
            End SyncLock
            If Status IsNot Nothing Then WriteLine(Writer, Status)
            Dim Sent As Integer = 0
            Do
                Dim Line As String
                SyncLock mStored
                    If mStored.Count = 0 Then Exit Do
                    Line = mStored.Peek()
                End SyncLock
                WriteLine(Writer, Line)
                SyncLock mStored
                    mStored.Dequeue()
                End SyncLock
                Sent += 1
            Loop
            If Sent > 0 Then RaiseEvent TagObservationSent(Me, Sent)
        End Sub

        Private Sub SendPendingQuietly()
            Try
                If mConnected Then SendPending()
            Catch ex As Exception
            End Try
        End Sub

        Private Shared Sub WriteLine(Stream As NetworkStream, Line As String)
            Dim Data = System.Text.Encoding.UTF8.GetBytes(Line & vbLf)
            Stream.Write(Data, 0, Data.Length)
        End Sub

        Private Sub SetConnected(Connected As Boolean)
            If Not Connected AndAlso mClient IsNot Nothing Then
                mClient.Close()
                mClient = Nothing
            End If
            If mConnected = Connected Then Return
            mConnected = Connected
            RaiseEvent ConnectionStatusChanged(Me, Connected)
        End Sub
    End Class

    ''' <summary>Tells the current shift from three daily start times and raises OnShiftChange when one starts.</summary>
    Public Class ShiftManager
        Public Delegate Sub OnShiftChangeDelegate(shiftmgr As ShiftManager)
        Public Event OnShiftChange As OnShiftChangeDelegate

        Private ReadOnly mStarts As TimeSpan()
        Private mCurrentStart As DateTime
        Private ReadOnly mTimer As System.Threading.Timer

        Public Sub New(Shift1Start As TimeSpan, Shift2Start As TimeSpan, Shift3Start As TimeSpan)
            mStarts = {Shift1Start, Shift2Start, Shift3Start}
            mCurrentStart = StartAt(Now).Value
            mTimer = New System.Threading.Timer(AddressOf CheckShift, Nothing, 1000, 1000)
        End Sub

        Public ReadOnly Property CurrentShiftNum As Integer
            Get
                Return StartAt(Now).Key
            End Get
        End Property

        Public ReadOnly Property CurrentStartShiftDateTime As DateTime
            Get
                Return StartAt(Now).Value
            End Get
        End Property

        ''' <summary>The shift number and start of the latest shift start at or before the time.</summary>
        Public Function StartAt(Time As DateTime) As KeyValuePair(Of Integer, DateTime)
            Return Enumerable.Range(0, 3).SelectMany(Function(i) {New KeyValuePair(Of Integer, DateTime)(i + 1, Time.Date.Add(mStarts(i))),
                                                                  New KeyValuePair(Of Integer, DateTime)(i + 1, Time.Date.AddDays(-1).Add(mStarts(i)))}) _
                                     .Where(Function(s) s.Value <= Time).OrderByDescending(Function(s) s.Value).First()
        End Function

        Private Sub CheckShift(State As Object)
            Dim Start = StartAt(Now).Value
            If Start = mCurrentStart Then Return
            mCurrentStart = Start
            RaiseEvent OnShiftChange(Me)
        End Sub
    End Class

    Public Class TagManager
        Private ReadOnly mShiftManager As ShiftManager

        Public Sub New(ShiftManager As ShiftManager)
            mShiftManager = ShiftManager
        End Sub
    End Class

End Namespace

Namespace NorthernApex

    Public Class TagRecord
        Public Enum TagStatus
            Read
        End Enum

        Public ReadOnly TagId As String
        Public ReadOnly ItemRef As String
        Public LastSeen As DateTime
        Public Status As TagStatus
        Public OriginalTag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding
        Public NewTag As NorthernApex.RFID.EPCglobal.TDS.EPCEncoding

        Public Sub New(TagId As String, ItemRef As String)
            Me.TagId = TagId
            Me.ItemRef = ItemRef
            LastSeen = Now
        End Sub

        Public Sub Update(Status As TagStatus)
            Me.Status = Status
            LastSeen = Now
        End Sub
    End Class

    Public Class InventoryTagManager
        Private ReadOnly mTags As New Dictionary(Of String, TagRecord)

        Public Function TryGetValue(TagId As String, ByRef Record As TagRecord) As Boolean
            Return mTags.TryGetValue(TagId, Record)
        End Function

        Public Sub UpsertTagRecord(Record As TagRecord)
            mTags(Record.TagId) = Record
        End Sub
    End Class

End Namespace
