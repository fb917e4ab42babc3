' Replacement for the maker's NorthernApex.Utility: a blocking queue and array helpers.
Namespace NorthernApex.Utility

    ''' <summary>A thread-safe queue whose WaitDequeue handle is signalled while it holds items.</summary>
    Public Class BlockingQueue(Of T)
        Private ReadOnly mQueue As New Queue(Of T)
        Private ReadOnly mHasItems As New System.Threading.ManualResetEvent(False)

        Public ReadOnly Property WaitDequeue As System.Threading.WaitHandle
            Get
                Return mHasItems
            End Get
        End Property

        Public Sub Enqueue(Item As T)
            SyncLock mQueue
                mQueue.Enqueue(Item)
                mHasItems.Set()
            End SyncLock
        End Sub

        Public Function Dequeue() As T
            mHasItems.WaitOne()
            SyncLock mQueue
                Dim Item As T = mQueue.Dequeue()
                If mQueue.Count = 0 Then mHasItems.Reset()
                Return Item
            End SyncLock
        End Function

        Public Function IsEmpty() As Boolean
            SyncLock mQueue
                Return mQueue.Count = 0
            End SyncLock
        End Function
    End Class

    Public Class ArrayEx
        Public Shared Function AsString(Of T As IFormattable)(Data As T(), Format As String, Optional Separator As String = ":") As String
            Return String.Join(Separator, Data.Select(Function(d) d.ToString(Format, Nothing)))
        End Function

        Public Shared Function GetSubset(Of T)(Data As T(), Start As Integer, Count As Integer) As T()
            Dim Result(Count - 1) As T
            Array.Copy(Data, Start, Result, 0, Count)
            Return Result
        End Function

        Public Shared Function Concat(Of T)(First As T(), Second As T()) As T()
            Return First.Concat(Second).ToArray()
        End Function
    End Class

End Namespace
