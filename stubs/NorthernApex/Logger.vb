' Replacement for the maker's NorthernApex.Logger: the application logger with level filtering and a
' file logger.
Imports System.IO

Namespace NorthernApex.Logger

    ''' <summary>Lower values are more severe. Exception is the same level as Error.</summary>
    Public Enum LogLevel
        MustDebug = 0
        [Error] = 1
        ERRORS = 1
        Exception = 1
        MajorEvent = 2
        Normal = 3
        MinorEvent = 4
        Info = 5
        Verbose = 6
    End Enum

    Public MustInherit Class LoggerBase
        Public ReadOnly Level As LogLevel
        Protected Sub New(Level As LogLevel)
            Me.Level = Level
        End Sub
        Public MustOverride Sub Write(Level As LogLevel, Text As String)
    End Class

    ''' <summary>Writes each message with its time and level to Logs/PalletScanPortal.log beside the program.</summary>
    Public Class FileLogger
        Inherits LoggerBase

        Private Shared ReadOnly mLock As New Object

        Public Sub New(Level As LogLevel)
            MyBase.New(Level)
        End Sub

        Public Shared ReadOnly Property FilePath As String
            Get
                Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Logs", "PalletScanPortal.log")
            End Get
        End Property

        Public Overrides Sub Write(Level As LogLevel, Text As String)
            SyncLock mLock
                Directory.CreateDirectory(Path.GetDirectoryName(FilePath))
                File.AppendAllText(FilePath, String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1,-10} {2}{3}", Now, Level, Text, Environment.NewLine))
            End SyncLock
        End Sub
    End Class

    Public Class AppLogger
        Private Shared ReadOnly mLoggers As New List(Of LoggerBase)

        Public Shared Sub Clear()
            SyncLock mLoggers
                mLoggers.Clear()
            End SyncLock
        End Sub

        Public Shared Sub Add(Logger As LoggerBase)
            SyncLock mLoggers
                mLoggers.Add(Logger)
            End SyncLock
        End Sub

        ''' <summary>True when any logger takes messages of this level.</summary>
        Public Shared Function ShouldILog(Level As LogLevel) As Boolean
            SyncLock mLoggers
                Return mLoggers.Any(Function(l) Level <= l.Level)
            End SyncLock
        End Function

        Public Shared Sub LogMsg(Level As LogLevel, Format As String, ParamArray Args As Object())
            Write(Level, Format, Args, False)
        End Sub

        ''' <summary>Logs to every logger whatever its level.</summary>
        Public Shared Sub LogMsgUncond(Level As LogLevel, Format As String, ParamArray Args As Object())
            Write(Level, Format, Args, True)
        End Sub

        Private Shared Sub Write(Level As LogLevel, Format As String, Args As Object(), Always As Boolean)
            Dim Text As String = Format
            If Args IsNot Nothing AndAlso Args.Length > 0 Then
                ' Arguments that the format does not name are added after it, so no detail is lost.
                Dim Used = System.Text.RegularExpressions.Regex.Matches(Format, "\{(\d+)").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) CInt(m.Groups(1).Value) + 1).DefaultIfEmpty(0).Max()
                Try
                    Text = String.Format(Format, Args) & String.Concat(Args.Skip(Used).Select(Function(a) " | " & Convert.ToString(a)))
                Catch ex As FormatException
                    Text = Format & " | " & String.Join(" | ", Args)
                End Try
            End If
            SyncLock mLoggers
                For Each l In mLoggers
                    If Always OrElse Level <= l.Level Then l.Write(Level, Text)
                Next
            End SyncLock
        End Sub
    End Class

End Namespace
