Imports System.IO
Imports NorthernApex.CabineTRACK.AWC

''' <summary>A pallet file folder, a tag field file and the settings that point the program at them.</summary>
Public Class Station
    ''' <summary>
    ''' Prepare deletes and recreates this folder, removing pallet files, prints and the field file
    ''' left by earlier tests.
    ''' </summary>
    Public Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "palletscan-tests")
    ''' <summary>
    ''' The tests rely on the tag lines in this file being the ones the scan reports, with one tag
    ''' ID per line.
    ''' </summary>
    Public Shared ReadOnly FieldFile As String = Path.Combine(Folder, "field.txt")
    ''' <summary>
    ''' The header has 12 columns, and WritePallet fills them in the same order.
    ''' </summary>
    Public Const HEADER As String = "PalletID,SerialNumber,PWItem,PWDescription,Item,Description,Quantity,HomeLocation,PickLocation,CreateDate,CreateTime,CreateUser"

    ''' <summary>
    ''' Each test calls this first, because it resets the shared configuration that earlier tests
    ''' may have changed.
    ''' </summary>
    Public Shared Sub Prepare(Optional ScanSeconds As Integer = 20)
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        ' The environment variable named by FIELD_VARIABLE points the reader code at FieldFile.
        Environment.SetEnvironmentVariable(NorthernApex.RFID.EPCglobal.LLRP.LLRPComm.FIELD_VARIABLE, FieldFile)
        App.Configuration.ItemNumberFileLocation = Folder
        App.Configuration.StationName = "Station1"
        App.Configuration.InstalledResourceCode = NorthernApex.Security.EncryptStringSHA256("portal")
        App.Configuration.VerboseLoggingEnabled = False
        App.Configuration.ReaderIPAdrs = "127.0.0.1"
        App.Configuration.HostIPAddress = "127.0.0.1"
        App.Configuration.RunSystemStandAlone = True
        ' Both overage limits start at 0, so a test that needs any allowance sets it itself.
        App.Configuration.MaxOverage_Item = 0
        App.Configuration.MaxOverage_Pallet = 0
        With Global.PalletScanPortal.My.MySettings.Default
            ' ScanSeconds becomes the scan timer. The default of 20 keeps a scan running longer
            ' than the tests' waits.
            .PalletScanTimer = TimeSpan.FromSeconds(ScanSeconds)
            .Shift1StartTime = TimeSpan.FromHours(4)
            .Shift2StartTime = TimeSpan.FromHours(12)
            .Shift3StartTime = TimeSpan.FromHours(20)
        End With
        AWC96Factory.Register()
    End Sub

    ''' <summary>Writes the pallet file with a header and the given lines of item,quantity.</summary>
    Public Shared Function WritePallet(PalletId As String, ParamArray Lines As String()) As String
        Dim FilePath = Path.Combine(Folder, OLD_PALLET_FILE_PREFIX & PalletId & ".txt")
        File.WriteAllLines(FilePath, {HEADER}.Concat(Lines.Select(Function(l)
                                                                      Dim p = l.Split(","c)
                                                                      ' "A,3" on pallet W1234567 becomes
                                                                      ' "W1234567,SN1,PWA,PW desc,A,Desc
                                                                      ' A,3,H1,P1,20261215,1200,op". A line without a
                                                                      ' comma throws on p(1).
                                                                      Return String.Join(",", {PalletId, "SN1", "PW" & p(0), "PW desc", p(0), "Desc " & p(0), p(1), "H1", "P1", "20261215", "1200", "op"})
                                                                  End Function)))
        Return FilePath
    End Function

    Public Shared Function Tag(Item As String, Serial As UShort) As String
        ' The tag holds the item and serial, with Finished process codes and the Component filter,
        ' and is returned as its full hex string. The serial is a UShort, so it ranges from 0 to
        ' 65535.
        Return New AWC96(Item, Serial, AWC96.ProcessCodes.Finished, AWC96.ProcessCodes.Finished, AWC96.FilterValues.Component, 1, 1, 1).GetHexStringFull()
    End Function

    Public Shared Sub SetField(ParamArray Tags As String())
        ' This replaces the whole field, while AddToField appends one line to it.
        File.WriteAllLines(FieldFile, Tags)
    End Sub

    Public Shared Sub AddToField(TagLine As String)
        File.AppendAllLines(FieldFile, {TagLine})
    End Sub

    Public Shared Function Field() As String()
        Return File.ReadAllLines(FieldFile)
    End Function
End Class
