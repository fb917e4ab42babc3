' Holds module-wide option flags and label-file helpers for the station program. SetOptions stores
' three flags in private fields, and SetStationIndicators forwards status to StationHost once
' frmMain2 has assigned it. The file helpers work on a fixed label folder under C:\Atlas:
' CreateDirectory makes sure it exists, FileCount reports whether any .prn files are present, and
' CleanUpLabels picks out files older than 30 days for deletion. The helpers catch their
' exceptions and report failure as False rather than throwing.
Imports NorthernApex.CabineTRACK.Common


Module Globals
    Private bSQLAuth As Boolean = False
    Private bSendEmailNotifications As Boolean = False
    Private bEnableMonitorThread As Boolean = False

    ''' <summary>
    ''' The host connection that carries the station status. frmMain2 hands it on when it loads.
    ''' </summary>
    Public StationHost As NorthernApex.CabineTRACK.Primewood.HostControl

    Public Sub SetStationIndicators(ByVal Active As Boolean, ByVal Scanning As Boolean, ByVal ReaderConnected As Boolean)
        ' Calls made before the host is assigned are ignored.
        If StationHost IsNot Nothing Then StationHost.SetStationStatus(Active, Scanning, ReaderConnected)
    End Sub


    Public Sub SetOptions(ByVal SQLAuth As Boolean, ByVal SendEmailNotifications As Boolean, ByVal EnableMonitorThread As Boolean)
        bSQLAuth = SQLAuth
        bSendEmailNotifications = SendEmailNotifications
        bEnableMonitorThread = EnableMonitorThread

    End Sub


    Public Function FileCount(ByVal Path As String) As Boolean

        Dim bFileCount As Boolean = False

        Try

            ' Only .prn files count, searched through every subfolder; a missing or unreadable
            ' path throws, which is caught and gives False.
            Dim LabelFiles = My.Computer.FileSystem.GetFiles(Path, FileIO.SearchOption.SearchAllSubDirectories, {"*.prn"})

            If LabelFiles.Count > 0 Then
                bFileCount = True
            End If


        Catch ex As Exception

        End Try

        Return bFileCount
    End Function

    Public Function FileDirectoryExists() As Boolean

        Try
            If My.Computer.FileSystem.DirectoryExists("S") Then

            End If
        Catch ex As Exception

        End Try
    End Function


    Public Function CreateDirectory() As Boolean
        Dim sResult As Boolean = False
        Try
            ' Creating the full path also creates missing parent folders, so both branches end
            ' with the label folder present.
            If My.Computer.FileSystem.DirectoryExists("C:\Atlas") Then

                If My.Computer.FileSystem.DirectoryExists("C:\Atlas\Labels") Then
                    sResult = True
                    Return sResult
                Else
                    My.Computer.FileSystem.CreateDirectory("C:\Atlas\Labels")
                    sResult = True
                    Return sResult
                End If

            Else
                My.Computer.FileSystem.CreateDirectory("C:\Atlas\Labels")
                sResult = True

            End If
        Catch ex As Exception
            sResult = False
        End Try
        Return sResult
    End Function


    Public Function CleanUpLabels() As Boolean

        Dim bReturnValue As Boolean = False
        Dim LabelFiles As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Dim deleteItems As New List(Of String)
        Try

            LabelFiles = My.Computer.FileSystem.GetFiles("C:\Atlas\Labels")
            For Each item As String In LabelFiles
                Dim f As New IO.FileInfo(My.Computer.FileSystem.CombinePath("C:\Atlas\Labels", item))
                ' The cutoff keeps the time of day: a file written 31 days ago is selected, one
                ' written 29 days ago is kept.
                If f.LastWriteTime < Now.AddDays(-30) Then
                    deleteItems.Add(item)
                End If
            Next
            If deleteItems.Count > 0 Then
                ' The first failing delete jumps to the catch, so later files stay and the result
                ' is False.
                For Each Deletelabel As String In deleteItems
                    My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.CombinePath("C:\Atlas\Label\Archived", Deletelabel))
                Next

            End If
            bReturnValue = True

        Catch ex As Exception
            bReturnValue = False
        End Try
        Return bReturnValue
    End Function

End Module
