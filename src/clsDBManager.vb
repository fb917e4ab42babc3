' Keeps one shared ODBC connection for the whole process and reads pallet and RFID item rows
' through it. Either constructor replaces that shared connection, so a clsDBManager must be
' constructed before the nested readers run. The readers use clsDBManager.Connection directly,
' opening it before each query and closing it in Finally. Each runs a parameterized select, maps
' every row into a row class, and folds rows that share an ItemNumber into one entry by summing
' Quantity. Reader failures are logged and rethrown wrapped, while constructor and connection-test
' failures are only logged.
Imports System.Data.Odbc
Imports NorthernApex.Logger

Public Class clsDBManager
    Const ClassName As String = "clsDBManager"
    ''' <summary>
    ''' Shared by every instance, and each constructor overwrites it, so the most recently
    ''' constructed manager decides which database all the static readers use.
    ''' </summary>
    Private Shared mConnection As OdbcConnection

    ''' <summary>
    ''' The parameterless constructor reads this value, so it has to be set before that constructor
    ''' runs.
    ''' </summary>
    Public Shared mConnectionString As String

    Public Shared Property Connection() As OdbcConnection
        Get
            Return mConnection
        End Get
        Set(ByVal value As OdbcConnection)
            mConnection = value
        End Set
    End Property

    ''' <summary>
    ''' Only creates the connection object and does not open it. If construction throws, the
    ''' assignment never happens, so the previous shared Connection stays in place and the error is
    ''' only logged.
    ''' </summary>
    Public Sub New()
        Try
            Connection = New OdbcConnection(clsDBManager.mConnectionString)
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERRORS, "clsDBManager - Failed to open DB {0}", ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' The string is stored before the connection is built, so later parameterless constructions
    ''' reuse it even if building this connection fails.
    ''' </summary>
    Sub New(ByVal pConnectionString As String)
        Try
            mConnectionString = pConnectionString
            Connection = New OdbcConnection(mConnectionString)
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERRORS, "clsDBManager - Failed to open DB {0}", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the shared connection and closes it again at once. Returns False when no connection
    ''' exists, when Open throws (the error is logged), or when the state is not Open afterwards.
    ''' Because it uses the same shared object that the readers use, calling it while a reader has
    ''' the connection open makes Open throw, and the result is False.
    ''' </summary>
    Public Shared Function TestDBConnection() As Boolean
        Dim success As Boolean = False
        Try
            If clsDBManager.Connection Is Nothing = False Then
                clsDBManager.Connection.Open()
                If clsDBManager.Connection.State = ConnectionState.Open Then
                    clsDBManager.Connection.Close()
                    success = True
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERRORS, "clsDBManager : Failed to TestDBConnection {0}", ex.Message)

        End Try
        Return success
    End Function

    ''' <summary>
    ''' Static readers over the shared connection; the constructor holds no state.
    ''' </summary>
    Public Class daPalletItems

#Region "Declarations"
        ' Constants
        Private Const TableName As String = "tblPalletItems"

#End Region
        Public Sub New()
        End Sub
        ''' <summary>
        ''' Returns RFID rows whose SrlNbr equals PalletID, joined to a location by ReaSN and,
        ''' through left joins, to part data. Rows that share an ItemNumber collapse into one entry.
        ''' Every selected row carries Quantity 1, so three distinct rows for the same part yield
        ''' one entry with Quantity 3.
        ''' </summary>
        Public Shared Function GetRFID01_ByID(ByVal PalletID As String) As List(Of rwRFID01Items)
            Dim RFIDList As New List(Of rwRFID01Items)
            Dim myDBParam As OdbcParameter       ' DB parameter object
            Dim myItem As rwRFID01Items = Nothing   ' Used to track item.
            Dim SelectSQLStm As String = "Select distinct ReaSN, SrlNbr, RFID01.FrnPrtNbr, FrnPrts.Description as PWDescription ,RFID01.FrnPrtNbr as ItemNumber, RFID01.Description, 1 as Quantity, VlcPrmFP.WrhLoc as PWHomeLoacation, loc.WrhLoc as CALVENEXLocation, RFID01.CrtDte," & _
                                                    " RFID01.CrtTme, RFID01.CrtUsr from clrfid01 RFID01 " & _
                                                    " Inner Join tblLocations loc on loc.RegionID = RFID01.ReaSN" & _
                                                    " left Join VlcPrmFP on RFID01.FrnPrtNbr = VlcPrmFP.FrnPrtNbr" & _
                                                    " left Join FrnPrts on  VlcPrmFP.FrnPrtNbr=FrnPrts.FrnPrtNbr" & _
                                                    " WHERE SrlNbr = ? " & _
                                                    " order by crtdte, crttme desc"
            Dim myCmd As OdbcCommand = Nothing
            Try
                myCmd = New OdbcCommand(SelectSQLStm, clsDBManager.Connection)
                myDBParam = myCmd.Parameters.Add("SrlNbr", OdbcType.VarChar)
                ' A Nothing PalletID is sent as an empty string, so the parameter always has a
                ' value.
                myDBParam.Value = If(PalletID, String.Empty)
                ' Opens the shared connection. If it is already open, this throws, and the Catch
                ' logs and wraps the error.
                myCmd.Connection.Open()
                Dim MyReader As OdbcDataReader = myCmd.ExecuteReader()
                RFIDList = New List(Of rwRFID01Items)()
                While MyReader.Read()
                    myItem = New rwRFID01Items
                    ' Each value is converted to the column's own reported type before CType
                    ' narrows it to the field's type.
                    For index As Integer = 0 To MyReader.VisibleFieldCount - 1
                        Dim t As Type = MyReader.GetFieldType(index)
                        ' Columns are matched by position, so the select list and these Case
                        ' numbers must change together. Positions 2 and 4 both read
                        ' RFID01.FrnPrtNbr, which means PWItemNumber and ItemNumber hold the same
                        ' value.
                        Select Case index
                            Case 0
                                myItem.ReaSN = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 1
                                myItem.SrlNbr = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 2
                                myItem.PWItemNumber = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 3
                                myItem.PWDescription = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 4
                                myItem.ItemNumber = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 5
                                myItem.Description = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 6
                                myItem.Quantity = CType(Convert.ChangeType(MyReader(index), t), Integer)
                            Case 7
                                myItem.PWHomeLocation = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 8
                                myItem.AWCLocation = CType(Convert.ChangeType(MyReader(index), t), String)
                            Case 9
                                myItem.CrtDte = CType(Convert.ChangeType(MyReader(index), t), Integer)
                            Case 10
                                myItem.CrtTime = CType(Convert.ChangeType(MyReader(index), t), Integer)
                            Case 11
                                myItem.CrtUsr = CType(Convert.ChangeType(MyReader(index), t), String)
                        End Select
                    Next index
                    'Check If the Items Already exist Just Add the Quantity.
                    Dim matchFound = False
                    ' A linear search merges the new row into the first earlier entry with the
                    ' same ItemNumber. That entry keeps its own locations, dates and user, and the
                    ' new row's values are dropped. Results are ordered by crtdte ascending and
                    ' then crttme descending, so the kept entry comes first in that order.
                    For Each temp As rwRFID01Items In RFIDList
                        If temp.ItemNumber = myItem.ItemNumber Then
                            temp.Quantity += myItem.Quantity
                            matchFound = True
                            Exit For
                        End If
                    Next

                    If matchFound = False Then
                        RFIDList.Add(myItem)
                    End If
                End While
            Catch ex As Exception
                ' The full exception is logged unconditionally. It is then rethrown wrapped, so
                ' callers see the table and operation while InnerException keeps the original
                ' cause.
                AppLogger.LogMsgUncond(LogLevel.ERRORS, "clsSQLDBManager_tblLocations : {0} {1}" & vbCrLf & "{2}: {3} {4}", _
                                daPalletItems.TableName, "Select", "by ID", ex.Message, vbCrLf, ex.ToString)
                Throw New Exception(String.Format("Error in {0} {1} {2}", daPalletItems.TableName, "Select", "by ID"), ex)
            Finally
                ' The reader is not closed directly; closing the shared connection here releases
                ' it.
                If (myCmd IsNot Nothing) Then
                    If (clsDBManager.Connection.State = ConnectionState.Open) Then
                        myCmd.Connection.Close()
                    End If
                End If
            End Try
            Return RFIDList
        End Function

        ''' <summary>
        ''' Reads every tblPalletItems row for a PalletID and matches columns by name, so column
        ''' order does not matter and unlisted columns are ignored. Duplicates merge by summing
        ''' Quantity. For example, rows (A,2), (B,1), (A,5) return A=7 and B=1, and the A entry
        ''' keeps the first A row's ID, Description and ProcessCode.
        ''' </summary>
        Public Shared Function GetByPalletID(ByVal PalletID As String) As List(Of rwPalletItems)
            Dim ItemList As New List(Of rwPalletItems)
            Dim myDBParam As OdbcParameter       ' DB parameter object
            Dim myItem As rwPalletItems = Nothing   ' Used to track item.
            ' Only the constant table name is concatenated; PalletID is bound through the ?
            ' placeholder.
            Dim SelectSQLStm As String = "Select * from " & daPalletItems.TableName & _
                                                " WHERE PalletID = ?"
            Dim myCmd As OdbcCommand = Nothing
            Try
                myCmd = New OdbcCommand(SelectSQLStm, clsDBManager.Connection)
                myDBParam = myCmd.Parameters.Add("PalletID", OdbcType.VarChar)
                myDBParam.Value = If(PalletID, String.Empty)
                myCmd.Connection.Open()
                Dim MyReader As OdbcDataReader = myCmd.ExecuteReader()
                ItemList = New List(Of rwPalletItems)()
                While MyReader.Read()
                    myItem = New rwPalletItems
                    For index As Integer = 0 To MyReader.VisibleFieldCount - 1
                        Dim ColumnName As String = MyReader.GetName(index)
                        Dim t As Type = MyReader.GetFieldType(index)

                        Select Case ColumnName
                            ' Names must match these Case labels as written for the field to be
                            ' filled; any field whose column is not found keeps its default.
                            Case "ID" : myItem._ID = CType(Convert.ChangeType(MyReader(ColumnName), t), Integer)
                            Case "PalletId" : myItem.PalletId = CType(Convert.ChangeType(MyReader(ColumnName), t), String)
                            Case "ItemNumber" : myItem.ItemNumber = CType(Convert.ChangeType(MyReader(ColumnName), t), String)
                            Case "Description" : myItem.Description = CType(Convert.ChangeType(MyReader(ColumnName), t), String)
                            Case "ProcessCode" : myItem.ProcessCode = CType(Convert.ChangeType(MyReader(ColumnName), t), Integer)
                            Case "Quantity" : myItem.Quantity = CType(Convert.ChangeType(MyReader(ColumnName), t), Integer)

                        End Select
                    Next index
                    'Check If the Items Already exist Just Add the Quantity.
                    Dim matchFound = False
                    For Each temp As rwPalletItems In ItemList
                        If temp.ItemNumber = myItem.ItemNumber Then
                            temp.Quantity += myItem.Quantity
                            matchFound = True
                            Exit For
                        End If
                    Next

                    If matchFound = False Then
                        ItemList.Add(myItem)
                    End If
                End While
            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.ERRORS, "clsSQLDBManager_tblLocations : {0} {1}" & vbCrLf & "{2}: {3} {4}", _
                                daPalletItems.TableName, "Select", "by ID", ex.Message, vbCrLf, ex.ToString)
                Throw New Exception(String.Format("Error in {0} {1} {2}", daPalletItems.TableName, "Select", "by ID"), ex)
            Finally
                If (myCmd IsNot Nothing) Then
                    If (clsDBManager.Connection.State = ConnectionState.Open) Then
                        myCmd.Connection.Close()
                    End If
                End If
            End Try
            Return ItemList
        End Function


    End Class

    ''' <summary>
    ''' Plain field holder filled by GetRFID01_ByID. That reader never sets ProcessCode, so it stays
    ''' 0.
    ''' </summary>
    Public Class rwRFID01Items
        Const ClassName As String = "rwRFID01Items"

#Region "Declarations"

        Public Sub New()

        End Sub

        Public ReaSN As String
        Public SrlNbr As String
        Public PWItemNumber As String
        Public ItemNumber As String
        Public PWDescription As String
        Public Description As String
        Public ProcessCode As Integer
        Public Quantity As Integer
        Public PWHomeLocation As String
        Public AWCLocation As String
        ''' <summary>
        ''' Date and time are stored as integers, as converted by the reader's Case 9 and Case 10.
        ''' </summary>
        Public CrtDte As Integer
        Public CrtTime As Integer
        Public CrtUsr As String

#End Region

    End Class


    ''' <summary>
    ''' Row holder for tblPalletItems. GetByPalletID sets the fields directly; the constructors
    ''' serve callers that build rows themselves.
    ''' </summary>
    Public Class rwPalletItems
        Const ClassName As String = "rwPalletItems"

#Region "Declarations"

        Public Sub New()

        End Sub

        Public Sub New(ByVal pID As Integer)
            _ID = pID
        End Sub

        Public Sub New(ByVal pID As Integer, ByVal pPalletID As String, ByVal pItemNbr As String, ByVal pDesc As String, ByVal pProcessCd As Integer, ByVal pQty As Integer)
            _ID = pID
            PalletId = pPalletID
            ItemNumber = pItemNbr
            Description = pDesc
            ProcessCode = pProcessCd
            Quantity = pQty
        End Sub
        ''' <summary>
        ''' Filled from the ID column.
        ''' </summary>
        Public _ID As Integer
        Public PalletId As String
        Public ItemNumber As String
        Public Description As String
        Public ProcessCode As Integer
        Public Quantity As Integer


#End Region

    End Class

End Class
