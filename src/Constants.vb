''' <summary>Texts and file conventions shared by the forms.</summary>
Module Constants

    ' Pallet build files are named OLD_PALLET_FILE_PREFIX & pallet ID & ".txt", fields split by the delimiter.
    Public Const OLD_PALLET_FILE_PREFIX As String = "Pallet_"
    ''' <summary>
    ''' A pallet with ID P17, for example, is kept in Pallet_P17.txt, and each of its lines holds
    ''' comma-separated fields.
    ''' </summary>
    Public Const DEFAULT_ITEM_NUM_FILE_DELIMITER As String = ","

    ' The scanned count a line starts with.
    Public Const UIVal_Overage As String = "0"

    Public Const CAPTION_EXCEPTION As String = "Exception"
    ''' <summary>
    ''' Begins with a space so it can follow a name directly: "Station1" &amp; STR_OPTION gives
    ''' "Station1 Options". STR_OPTIONS is the bare word.
    ''' </summary>
    Public Const STR_OPTION As String = " Options"
    Public Const STR_OPTIONS As String = "Options"

    Public Const MsgInvalidData As String = "Invalid Data"
    Public Const MsgWhereIsFolder As String = "The item number file folder does not exist. Please choose an existing folder."
    Public Const MsgWhatAreStationName As String = "Please enter the station name."
    Public Const MsgWhatAreIPAddress As String = "Please enter a valid host IP address."
    Public Const MsgWhatArePort As String = "Please enter a valid port number."
    Public Const MsgWhatAreSpeedwayAddress As String = "Please enter a valid reader IP address."
    ''' <summary>
    ''' The range is only wording. Nothing in this module holds 10 or 32 as a value, so changing the
    ''' accepted range means editing this text as well.
    ''' </summary>
    Public Const MsgWhatAreRFIDPower As String = "Please enter a transmit power from 10 to 32 dBm."
    Public Const MsgWhatAreRFIDSensitivity As String = "Please enter a valid receive sensitivity."
    Public Const Msg_Database As String = "Database"
    Public Const Msg_User_Sure_SQL_Connection_Empty As String = "The SQL connection string is empty. Are you sure?"
    Public Const Msg_User_Sure_SQL_Connection_Changed As String = "The SQL connection string has changed. Are you sure?"
    Public Const MsgWhatAreSMTPSrvr As String = "Please enter the SMTP server."
    Public Const MsgWhatAreID As String = "Please enter the e-mail user ID."
    Public Const MsgWhatArePass As String = "Please enter the e-mail password."
    Public Const MsgWhatIsEmailFrom As String = "Please enter the sender's e-mail address."
    Public Const MsgWhatIsEmailRecipient As String = "Please enter the recipient's e-mail address."

End Module
