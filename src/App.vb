Imports Westwind.Utilities.Configuration

''' <summary>
''' Gives the program's settings, read from PalletScanPortal.config.xml beside the program. A missing file
''' is written with the defaults below.
''' </summary>
Public Class App
    ''' <summary>
    ''' Initialized by the shared constructor the first time App is used, so the settings file is
    ''' read at that moment, and every caller then shares this one object and sees any property
    ''' changed on it.
    ''' </summary>
    Public Shared ReadOnly Configuration As PortalConfiguration = PortalConfiguration.Load()
End Class

''' <summary>
''' Settings object kept by Westwind's AppConfiguration: each public read-write property below is
''' one setting, and its initializer is its default.
''' </summary>
Public Class PortalConfiguration
    Inherits AppConfiguration

    Public Property StationName As String = "Station1"
    ''' <summary>
    ''' Evaluated when the object is built, so the default follows the program's own folder: a
    ''' program in C:\Portal\ gets C:\Portal\Pallets.
    ''' </summary>
    Public Property ItemNumberFileLocation As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Pallets")
    Public Property RunSystemStandAlone As Boolean = False
    Public Property VerboseLoggingEnabled As Boolean = False
    Public Property PalletID_IsMandatory As Boolean = True
    Public Property MaxOverage_Item As Decimal = 0
    Public Property MaxOverage_Pallet As Decimal = 0

    Public Property ReaderIPAdrs As String = "127.0.0.1"
    ''' <summary>
    ''' 30 dBm sits inside the 10 to 32 dBm range quoted by MsgWhatAreRFIDPower.
    ''' </summary>
    Public Property ReaderTxPower_dBm As Double = 30.0
    Public Property ReaderRxSens_dBm As Integer = -70

    Public Property HostIPAddress As String = "127.0.0.1"
    Public Property HostPort As Integer = 5150
    Public Property HostDBConnectionString As String = "Driver={MariaDB Unicode};Server=127.0.0.1;Database=palletscan;User=palletscan;Password=palletscan;"

    ''' <summary>SHA-256 hash of the options password; the starting password is "portal".</summary>
    Public Property InstalledResourceCode As String = "d0960501f8971be812f2e5494426e08cdbb2cbc3b3190ba60075f14b8da7178a"

    Public Property EnableEmailNotifications As Boolean = False
    Public Property EmailServer As String = "127.0.0.1"
    Public Property EmailPort As Integer = 25
    Public Property EmailUser As String = ""
    Public Property EmailPass As String = ""
    Public Property EmailAddress As String = ""
    Public Property EmailFrom As String = ""
    Public Property EmailSubj As String = "Pallet Scan Portal"

    Public Property Zebra_Com As String = "COM1"
    Public Property AWC96_MfrCode As Byte = 1
    Public Property AWC96_PlantCode As Byte = 1
    Public Property AWC96_StationId As Byte = 1
    Public Property AWC96_FilterValue As Byte = 0

    Public Shared ReadOnly Property FilePath As String
        Get
            ' Built from the program's base directory, not the current working directory, so the
            ' same file is found however the program is started.
            Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PalletScanPortal.config.xml")
        End Get
    End Property

    Public Shared Function Load() As PortalConfiguration
        ' Starts from the initializer defaults above; Initialize then binds the XML provider to
        ' FilePath and loads the settings through it before the instance is returned.
        Dim Config As New PortalConfiguration()
        Config.Initialize(New XmlFileConfigurationProvider(Of PortalConfiguration)() With {.XmlConfigurationFile = FilePath})
        Return Config
    End Function
End Class
