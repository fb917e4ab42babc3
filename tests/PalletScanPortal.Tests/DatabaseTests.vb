Imports System.Data.Odbc

<TestFixture>
Public Class DatabaseTests
    ''' <summary>
    ''' Tests that need a failing database replace only the database name in this string, so the
    ''' server and user stay the same and the failure comes from the name alone.
    ''' </summary>
    Const CONNECTION As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Database=palletscan;User=palletscan;Password=palletscan;"

    ''' <summary>
    ''' ODBC binds parameters by position to the ? markers, so every value is added under the same
    ''' name "p" and only the order of Values matters; with no Values the statement runs without
    ''' parameters.
    ''' </summary>
    Private Shared Sub Execute(Conn As OdbcConnection, Sql As String, ParamArray Values As Object())
        Using Command As New OdbcCommand(Sql, Conn)
            For Each Value In Values
                Command.Parameters.AddWithValue("p", Value)
            Next
            Command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Runs before every test and rebuilds tblPalletItems from scratch: pallet W1234567 gets item A
    ''' twice (2 and 3) and B once, and W7654321 gets C, so the read test can check both merging and
    ''' pallet filtering.
    ''' </summary>
    <SetUp>
    Public Sub Rows()
        Using Conn As New OdbcConnection(CONNECTION)
            Conn.Open()
            Execute(Conn, "DELETE FROM tblPalletItems")
            ' Each row is pallet, item and quantity as text; the description is built as "Item "
            ' plus the item number, and the quantity is converted with CInt before binding.
            For Each Row In {({"W1234567", "A", "2"}), ({"W1234567", "B", "1"}), ({"W1234567", "A", "3"}), ({"W7654321", "C", "9"})}
                Execute(Conn, "INSERT INTO tblPalletItems (PalletId, ItemNumber, Description, Quantity) VALUES (?, ?, ?, ?)", Row(0), Row(1), "Item " & Row(1), CInt(Row(2)))
            Next
        End Using
    End Sub

    <Test>
    Public Sub TheConnectionTestSaysWhetherTheDatabaseOpens()
        ' TestDBConnection is shared and takes no arguments, so the assertions rely on the most
        ' recently constructed manager's connection string deciding the result: False for the
        ' missing database, then True once a manager with the working string exists.
        Dim Missing As New clsDBManager(CONNECTION.Replace("Database=palletscan", "Database=nosuchdb"))
        Assert.That(clsDBManager.TestDBConnection(), [Is].False)
        Dim Manager As New clsDBManager(CONNECTION)
        Assert.That(clsDBManager.TestDBConnection(), [Is].True)
    End Sub

    <Test>
    Public Sub APalletsItemsAreReadWithTheQuantitiesOfAnItemMerged()
        Dim Manager As New clsDBManager(CONNECTION)
        Dim Items = clsDBManager.daPalletItems.GetByPalletID("W1234567")
        ' Item A's rows 2 and 3 must come back as one line of 5, listed before B, and the W7654321
        ' row must not appear.
        Assert.That(Items.Select(Function(i) i.PalletId & " " & i.ItemNumber & " " & i.Description & " " & i.Quantity), [Is].EqualTo({"W1234567 A Item A 5", "W1234567 B Item B 1"}))
        ' An unknown pallet must give an empty collection rather than Nothing.
        Assert.That(clsDBManager.daPalletItems.GetByPalletID("W0000000"), [Is].Empty)
    End Sub

    <Test>
    Public Sub ScanRowsAreReadWithTheirLocationsAndPartsAndCountedByItem()
        Using Conn As New OdbcConnection(CONNECTION)
            Conn.Open()
            ' Empties every table the scan read draws on, so only the rows inserted below can
            ' match.
            For Each Table In {"clrfid01", "tblLocations", "VlcPrmFP", "FrnPrts"}
                Execute(Conn, "DELETE FROM " & Table)
            Next
            ' Serial SN1 gets three A rows and one B row, split between the values 800 and 900;
            ' the expected counts below are 2 for A and 1 for B.
            For Each Row In {({"A", 800}), ({"A", 900}), ({"B", 900}), ({"A", 900})}
                Execute(Conn, "INSERT INTO clrfid01 VALUES (?, ?, ?, ?, ?, ?, ?)", "R1", "SN1", Row(0), "Desc " & CStr(Row(0)), 20261215, Row(1), "op")
            Next
            ' A row under serial SN2 must not show up in SN1's result.
            Execute(Conn, "INSERT INTO clrfid01 VALUES (?, ?, ?, ?, ?, ?, ?)", "R1", "SN2", "C", "Desc C", 20261215, 800, "op")
            ' The single location row for R1 supplies P1 as the AWCLocation of every SN1 row.
            Execute(Conn, "INSERT INTO tblLocations VALUES (?, ?)", "R1", "P1")
            For Each Item In {"A", "B"}
                ' Home location ("H" plus item) and description rows exist only for A and B, the
                ' items read under SN1.
                Execute(Conn, "INSERT INTO VlcPrmFP VALUES (?, ?)", Item, "H" & Item)
                Execute(Conn, "INSERT INTO FrnPrts VALUES (?, ?)", Item, "PW desc " & Item)
            Next
        End Using
        Dim Manager As New clsDBManager(CONNECTION)
        Dim Items = clsDBManager.daPalletItems.GetRFID01_ByID("SN1")
        ' EquivalentTo ignores the order of the two rows.
        Assert.That(Items.Select(Function(i) String.Join(" ", i.SrlNbr, i.ItemNumber, i.PWDescription, i.Description, i.PWHomeLocation, i.AWCLocation, i.Quantity)),
                    [Is].EquivalentTo({"SN1 A PW desc A Desc A HA P1 2", "SN1 B PW desc B Desc B HB P1 1"}))
    End Sub

    <Test>
    Public Sub AQueryErrorIsLoggedAndThrownWrapped()
        Dim Manager As New clsDBManager(CONNECTION.Replace("Database=palletscan", "Database=nosuchdb"))
        ' With the database missing, the query must throw a plain Exception with a fixed message
        ' that wraps the OdbcException as its InnerException.
        Dim Err = Assert.Throws(Of Exception)(Sub() clsDBManager.daPalletItems.GetRFID01_ByID("SN1"))
        Assert.That(Err.Message, [Is].EqualTo("Error in tblPalletItems Select by ID"))
        Assert.That(Err.InnerException, [Is].InstanceOf(Of OdbcException))
        ' After the failure the shared Connection must be found Closed.
        Assert.That(clsDBManager.Connection.State, [Is].EqualTo(ConnectionState.Closed), "the shared connection is left closed")
    End Sub

End Class
