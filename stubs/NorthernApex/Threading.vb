' Replacement for the maker's NorthernApex.Threading: a worker thread with a shutdown event.
Namespace NorthernApex.Threading

    Public MustInherit Class ThreadManager
        Private mThread As System.Threading.Thread
        Private ReadOnly mShutdownEvent As New System.Threading.ManualResetEvent(False)

        Protected MustOverride Sub ThreadMain()

        Public Overridable ReadOnly Property Name As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

        Protected ReadOnly Property ShutdownEvent As System.Threading.WaitHandle
            Get
                Return mShutdownEvent
            End Get
        End Property

        Public ReadOnly Property IsRunning As Boolean
            Get
                Return mThread IsNot Nothing AndAlso mThread.IsAlive
            End Get
        End Property

        Public Sub Start()
            If IsRunning Then Return
            mShutdownEvent.Reset()
            mThread = New System.Threading.Thread(AddressOf ThreadMain) With {.IsBackground = True, .Name = Name}
            mThread.Start()
        End Sub

        Public Sub Shutdown()
            mShutdownEvent.Set()
        End Sub

        ''' <summary>Signals shutdown and waits for the thread; a negative timeout waits without limit.</summary>
        Public Function ShutdownWithWait(Timeout_ms As Integer) As Boolean
            Shutdown()
            If mThread Is Nothing Then Return True
            Return If(Timeout_ms < 0, mThread.Join(System.Threading.Timeout.Infinite), mThread.Join(Timeout_ms))
        End Function

        Public Shared Function ShutdownThreads(Timeout_ms As Integer, Threads As ThreadManager()) As Boolean
            Dim Running = Threads.Where(Function(t) t IsNot Nothing).ToList()
            Running.ForEach(Sub(t) t.Shutdown())
            Return Running.All(Function(t) t.ShutdownWithWait(Timeout_ms))
        End Function
    End Class

End Namespace
