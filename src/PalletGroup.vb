' Tracks one pallet's RFID scan against its expected contents. PalletGroup holds three
' collections: the expected lines (PalletLineItem, keyed by item code), the IDs of accepted tags,
' and rejected reads (BadTagLineItem, keyed by tag ID). Expected lines must be loaded through
' AddPalletItem before scanning, because a read counts only when its AWC96 item number matches an
' existing line. Each read goes through AddTag, which builds a PortalTagData that parses the EPC
' hex, then calls ValidateTag, and finally either raises the line's Scanned_Qty or lands in the
' bad tag list. The count and IsValid properties are recomputed from those collections on every
' call, comparing scanned and expected quantities against the configured overage limits.
Option Explicit On
Option Strict On

Imports NorthernApex.Utilities
Imports NorthernApex.RFID
Imports NorthernApex.RFID.EPCglobal.TDS
Imports NorthernApex.CabineTRACK.Primewood
Imports NorthernApex.CabineTRACK.AWC

Public Class PalletGroup
    ''' <summary>
    ''' Rejected reads are keyed by tag ID, so one bad tag is listed once; AddTag fills this list
    ''' and ContainsTag consults it for duplicates.
    ''' </summary>
    Protected mBadTagList As New SortedList(Of String, BadTagLineItem)
    ''' <summary>
    ''' Expected lines keyed by item code; a tag counts only if its ItemNumber is a key here.
    ''' </summary>
    Protected mPalletLineItems As New SortedList(Of String, PalletLineItem)
    ''' <summary>
    ''' These scalar tallies are zeroed only by ResetPalletGroup; the count properties below compute
    ''' their results from the collections instead of reading these fields.
    ''' </summary>
    Protected mExpectedQty As Integer
    Protected mExpectedQtyScanned As Integer
    Protected mOverages As Integer
    Protected mShortages As Integer
    Protected mUnexpected As Integer
    Protected mPalletID As String
    ''' <summary>
    ''' IDs of accepted reads, used to spot duplicates and by Remove; being a List, each Contains
    ''' call is a linear search.
    ''' </summary>
    Protected mTagList As New List(Of String)
    Public TotalPalletQty As Integer
    Public StartTime As DateTime
    Public ScanDuration As TimeSpan
    Public ExpectedItemNumber As String
    Public RescanCount As Integer
    Public PalletReportID As String
    Public UserId As String
    Public LocationId As String
    Public PalletReportHeading As String
    Public PalletClosedDate As DateTime
    Public PalletFileName As String


    ''' <summary>
    ''' Sets the expected line count used by IsShort and IsOver; PalletID stays Nothing.
    ''' </summary>
    Public Sub New(ByVal TotalQty As Integer, ByVal ScanDuration As TimeSpan)
        MyBase.New()
        Me.TotalPalletQty = TotalQty
        ' StartTime stays MinValue until a caller sets it, so RemainingScanTime reports zero
        ' before a scan starts.
        Me.StartTime = DateTime.MinValue
        Me.ScanDuration = ScanDuration
        Me.RescanCount = 0
    End Sub

    ''' <summary>
    ''' Leaves TotalPalletQty at 0, so after this constructor IsShort is always False and IsOver is
    ''' True as soon as one line item exists.
    ''' </summary>
    Public Sub New(ByVal Pallet_ID As String, ByVal ScanDuration As TimeSpan)
        MyBase.New

        Me.StartTime = DateTime.MinValue
        Me.ScanDuration = ScanDuration
        Me.RescanCount = 0

        Me.mPalletID = Pallet_ID

    End Sub

    Public ReadOnly Property PalletLineItems As SortedList(Of String, PalletLineItem)
        Get
            Return Me.mPalletLineItems
        End Get
    End Property

    Public ReadOnly Property BadTagList As SortedList(Of String, BadTagLineItem)
        Get
            Return Me.mBadTagList
        End Get
    End Property

    ''' <summary>
    ''' Sums Expected_Qty over all lines; for example, lines expecting 2 and 4 give 6.
    ''' </summary>
    Public ReadOnly Property ExpectedCount As Integer
        Get
            Dim iCnt As Integer = 0
            If Not Me.mPalletLineItems Is Nothing Then
                For Each pliItem In Me.mPalletLineItems.Values
                    iCnt += pliItem.Expected_Qty
                Next
            End If
            Return iCnt
        End Get
    End Property

    Public ReadOnly Property ScannedCount As Integer
        Get
            Dim iCnt As Integer = 0
            If Not Me.mPalletLineItems Is Nothing Then
                For Each pliItem In Me.mPalletLineItems.Values
                    iCnt += pliItem.Scanned_Qty
                Next
            End If
            Return iCnt
        End Get
    End Property

    ''' <summary>
    ''' Counts only the excess above each line's expectation. A line expecting 2 with 5 scanned adds
    ''' 3, while a line expecting 4 with 1 scanned adds nothing here but 3 to ShortageCount. An
    ''' overage on one line never offsets a shortage on another.
    ''' </summary>
    Public ReadOnly Property OverageCount As Integer
        Get
            Dim iCnt As Integer = 0
            If Not Me.mPalletLineItems Is Nothing Then
                For Each pliItem In Me.mPalletLineItems.Values
                    If pliItem.Scanned_Qty > pliItem.Expected_Qty Then
                        iCnt += pliItem.Scanned_Qty - pliItem.Expected_Qty
                    End If
                Next
            End If
            Return iCnt
        End Get
    End Property

    Public ReadOnly Property ShortageCount As Integer
        Get
            Dim iCnt As Integer = 0
            If Not Me.mPalletLineItems Is Nothing Then
                For Each pliItem In Me.mPalletLineItems.Values
                    If pliItem.Scanned_Qty < pliItem.Expected_Qty Then
                        iCnt += pliItem.Expected_Qty - pliItem.Scanned_Qty
                    End If
                Next
            End If
            Return iCnt
        End Get
    End Property

    ''' <summary>
    ''' Gives the same number as BadTagCount, but returns 0 rather than failing if the list were
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property UnExpectedCount As Integer
        Get
            Dim iCnt As Integer = 0
            If Not Me.mBadTagList Is Nothing Then
                iCnt = Me.BadTagList.Count
            End If
            Return iCnt
        End Get
    End Property

    ''' <summary>
    ''' Number of distinct expected lines, not units; three lines each expecting 10 give 3.
    ''' </summary>
    Public ReadOnly Property GoodTagCount As Integer
        Get
            Return Me.mPalletLineItems.Count
        End Get
    End Property

    Public ReadOnly Property BadTagCount As Integer
        Get
            Return Me.mBadTagList.Count
        End Get
    End Property

    ''' <summary>
    ''' Adds the line count to the rejected tag count, so it mixes item lines with tag reads.
    ''' </summary>
    Public ReadOnly Property TotalQty As Integer
        Get
            Return (Me.GoodTagCount + Me.BadTagCount)
        End Get
    End Property

    ''' <summary>
    ''' Compares TotalPalletQty with the line count (GoodTagCount), not with ScannedCount; with
    ''' TotalPalletQty 5 and 3 lines, IsShort is True.
    ''' </summary>
    Public ReadOnly Property IsShort As Boolean
        Get
            Return (Me.TotalPalletQty > Me.GoodTagCount)
        End Get
    End Property

    Public ReadOnly Property IsOver As Boolean
        Get
            Return (Me.TotalPalletQty < Me.GoodTagCount)
        End Get
    End Property

    ''' <summary>
    ''' A pallet is valid only when three conditions hold: no line is short, no line is over by more
    ''' than MaxOverage_Item, and the summed overage of all lines plus every rejected tag stays
    ''' within MaxOverage_Pallet.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            Dim blnReturnVal As Boolean = False
            Dim pliItem As PalletLineItem
            Dim iTotalOverage As Integer = 0
            Dim blnIsValidOverage As Boolean = True
            Dim blnIsValidShortage As Boolean = True
            Dim blnIsValidTotalOverage As Boolean = True

            For Each pliItem In Me.mPalletLineItems.Values
                If pliItem.Scanned_Qty < pliItem.Expected_Qty Then
                    blnIsValidShortage = False
                    ' The first short line decides the result, so the loop stops there and later
                    ' lines' overages are not examined.
                    Exit For
                ElseIf pliItem.Scanned_Qty > pliItem.Expected_Qty Then
                    If (pliItem.Scanned_Qty - pliItem.Expected_Qty) > App.Configuration.MaxOverage_Item Then
                        blnIsValidOverage = False
                    End If
                    iTotalOverage += (pliItem.Scanned_Qty - pliItem.Expected_Qty)
                End If
            Next

            ' Each rejected read counts as one unit of overage. Example with MaxOverage_Item 2 and
            ' MaxOverage_Pallet 3: one line over by 2 passes on its own, but two bad tags bring
            ' the total to 4 and the pallet fails.
            iTotalOverage += Me.mBadTagList.Count

            If iTotalOverage > App.Configuration.MaxOverage_Pallet Then
                blnIsValidTotalOverage = False
            End If

            ' With no lines and no bad tags all three flags stay True, so an empty pallet is
            ' valid.
            If blnIsValidShortage And blnIsValidOverage And blnIsValidTotalOverage Then
                blnReturnVal = True
            End If

            Return blnReturnVal
        End Get
    End Property

    Public Property PalletID As String
        Get
            Return Me.mPalletID
        End Get
        Set(value As String)
            Me.mPalletID = value
        End Set
    End Property

    ''' <summary>
    ''' Empties all three collections and zeroes the scalar tallies. The line items themselves are
    ''' dropped, so AddPalletItem must be called again before scanning, and any exception is
    ''' swallowed.
    ''' </summary>
    Public Sub ResetPalletGroup()
        Try
            Me.mTagList.Clear()
            Me.mPalletLineItems.Clear()
            Me.mBadTagList.Clear()
            Me.mExpectedQty = 0
            Me.mExpectedQtyScanned = 0
            Me.mOverages = 0
            Me.mShortages = 0
            Me.mUnexpected = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Compares by the full hex string, the same form PortalTagData stores as TagID.
    ''' </summary>
    Public Function ContainsTag(ByVal AWC96Tag As AWC96) As Boolean
        Return Me.ContainsTag(AWC96Tag.GetHexStringFull)
    End Function

    ''' <summary>
    ''' A tag is contained whether it was accepted or rejected, which is how AddTag treats both
    ''' kinds as duplicates.
    ''' </summary>
    Public Function ContainsTag(ByVal TagIdStr As String) As Boolean
        Return Me.mTagList.Contains(TagIdStr) OrElse Me.mBadTagList.ContainsKey(TagIdStr)
    End Function

    Public Function IsExpectedItem(ByVal ItemNumber As String) As Boolean
        'this function is used to determine of the item number is expected on the pallet.
        Return Me.mPalletLineItems.ContainsKey(ItemNumber)
    End Function

    Public Function IsBadTag(ByVal TagIdStr As String) As Boolean

        Return Me.mBadTagList.ContainsKey(TagIdStr)
    End Function

    Public Function IsGoodTag(ByVal TagIdstr As String) As Boolean

        Return Me.mTagList.Contains(TagIdstr)
    End Function

    ''' <summary>
    ''' Maps the ErrorCode values set by ValidateTag and PortalTagData to the status text stored on
    ''' BadTagLineItem; any other value gives "Unknown error".
    ''' </summary>
    Public Shared Function ErrorCodeLookUp(ByVal ErrorCode As Integer) As String
        Select Case ErrorCode
            Case 0
                Return "Recognized Product"
            Case 1
                Return "Unable to determine tag type"
            Case 2
                Return "Process codes do not match this electronic component"
            Case 3
                Return "Unexpected Item"
            Case 4
                Return "Unrecognized tag"
            Case Else
                Return "Unknown error"
        End Select
    End Function

    ''' <summary>
    ''' Returns True only for an AWC96 tag with matching process codes whose item number is an
    ''' expected line. IsDuplicate is reported separately and does not change the return value, so a
    ''' repeat read of a good tag still returns True and the caller decides what to skip.
    ''' </summary>
    Public Function ValidateTag(ByRef NewTag As PortalTagData, ByVal CheckForDuplicates As Boolean, ByRef IsDuplicate As Boolean) As Boolean

        ValidateTag = False

        ' Placeholder code; every branch below overwrites it.
        NewTag.ErrorCode = 1

        IsDuplicate = False
        ' With CheckForDuplicates False, IsDuplicate stays False whatever was seen before.
        If CheckForDuplicates Then
            If Me.ContainsTag(NewTag.TagID) Then
                IsDuplicate = True
            End If
        End If

        ' The checks run in order: not an AWC96 tag gives 4, mismatched process codes give
        ' 2, an item not on the pallet gives 3.
        If NewTag.AWCTag IsNot Nothing Then

            If NewTag.AWCTag.ProcessCodesMatch Then
                If Me.IsExpectedItem(NewTag.AWCTag.ItemNumber) Then
                    NewTag.ErrorCode = 0
                    Return True
                Else
                    NewTag.ErrorCode = 3
                    Return False
                End If
            Else
                NewTag.ErrorCode = 2
                Return False
            End If
        Else
            NewTag.ErrorCode = 4
            Return False
        End If

    End Function

    ''' <summary>
    ''' Parses one reader event, classifies it and records it. Returns True for every read
    ''' ValidateTag accepts, duplicates included, and False for rejected ones. ItemCode is set only
    ''' for a newly accepted tag and TagStatus only for a newly rejected one, so callers cannot rely
    ''' on their values in other cases.
    ''' </summary>
    Public Function AddTag(ByVal NewTag As LLRPControl.TagActivity, ByRef TagStatus As String, ByRef ItemCode As String, ByRef PrtlTag As PortalTagData) As Boolean
        Dim blnFlag As Boolean = False

        Dim PortalTag As PortalTagData

        Dim blnIsDuplicate As Boolean

        PortalTag = New PortalTagData(NewTag.TagData.GetHexStringFull, NewTag.TID)
        ' Non-AWC96 encodings get an empty TagID from PortalTagData; falling back to the TID gives
        ' the read an identity for duplicate checks and the bad tag list.
        If PortalTag.TagID = String.Empty Then
            PortalTag.TagID = NewTag.TID
        End If

        If PortalTag IsNot Nothing Then
            PrtlTag = PortalTag
        Else
            PrtlTag = Nothing
        End If

        ItemCode = Nothing
        blnIsDuplicate = False
        ' ValidateTag sets ErrorCode on PortalTag, the same object handed back through PrtlTag, so
        ' the caller sees the final code.
        If Me.ValidateTag(PortalTag, True, blnIsDuplicate) Then
            If Not blnIsDuplicate Then
                ' Recording the ID here makes the next read of this tag a duplicate.
                Me.mTagList.Add(PortalTag.TagID)
                ItemCode = PortalTag.AWCTag.ItemNumber
                ' ValidateTag accepts a tag only when this key exists, so each newly accepted tag
                ' takes this branch.
                If Me.mPalletLineItems.ContainsKey(ItemCode) Then
                    'only increment the scanned quantity when there is 
                    ' already a line item with the item number
                    Dim pltItem As PalletLineItem = Me.mPalletLineItems(ItemCode)
                    ' Example: a line expecting 3 goes from 2 to 3 scanned and becomes exact.
                    pltItem.Scanned_Qty += 1

                    ' These setters append to the line's tag lists rather than replacing an
                    ' entry, and the getters return the first tag added. Each scan therefore
                    ' adds one entry, while EPCTag and AWCTag keep returning the first.
                    Me.mPalletLineItems(ItemCode).EPCTag = PortalTag.EPCData
                    Me.mPalletLineItems(ItemCode).AWCTag = PortalTag.AWCTag
                End If

            End If
            blnFlag = True
        Else
            ' A duplicate rejected read changes nothing, so a bad tag seen repeatedly keeps one
            ' entry with the status of its first read.
            If Not blnIsDuplicate Then
                If Not Me.mTagList.Contains(PortalTag.TagID) Then
                    If PortalTag.TagID = String.Empty Then
                        ' Gives an otherwise anonymous read a key so it can still be listed.
                        PortalTag.TagID = "Unrecognized Tag - Unkown ID"
                    End If
                    TagStatus = PalletGroup.ErrorCodeLookUp(PortalTag.ErrorCode)

                    'check if the tag is either an AWC96 tag OR has a tag id (unknown tags always have Tag ID)
                    If PortalTag.AWCTag IsNot Nothing OrElse PortalTag.TagID <> String.Empty Then
                        ' The ContainsKey guard keeps SortedList.Add from throwing on a repeated
                        ' key.
                        If Not Me.mBadTagList.ContainsKey(PortalTag.TagID) AndAlso PortalTag.TagID <> String.Empty Then
                            Dim btlItem As BadTagLineItem = New BadTagLineItem(PortalTag.TagID, TagStatus)
                            btlItem.EPCTag = PortalTag.EPCData
                            Me.mBadTagList.Add(PortalTag.TagID, btlItem)
                        End If
                    End If
                End If

            End If
        End If


        Return blnFlag
    End Function

    ''' <summary>
    ''' Refuses a second line for an item code already present and returns False, leaving the first
    ''' line's Expected_Qty unchanged; quantities for the same code are not merged.
    ''' </summary>
    Public Function AddPalletItem(ByVal PalletItem As PalletLineItem) As Boolean
        Dim blnFlag As Boolean = False
        If Me.mPalletLineItems.ContainsKey(PalletItem.ItemCode) = False Then
            Me.mPalletLineItems.Add(PalletItem.ItemCode, PalletItem)
            blnFlag = True
        End If
        Return blnFlag
    End Function

    ''' <summary>
    ''' Undoes one accepted read. Returns False for Nothing or for an ID not in the accepted list;
    ''' otherwise it takes the ID out and lowers that item's Scanned_Qty by one.
    ''' </summary>
    Public Function Remove(ByVal AWC96Tag As AWC96, ByVal LocationId As String) As Boolean
        If AWC96Tag Is Nothing Then
            Return False
        End If

        Dim strTagID As String = AWC96Tag.ToString

        If Not Me.mTagList.Contains(strTagID) Then
            Return False
        End If

        Me.mTagList.Remove(strTagID)

        ' Line items are keyed by item code, the tag's ItemNumber.
        Dim strKey As String = AWC96Tag.ItemNumber

        If Me.mPalletLineItems.ContainsKey(strKey) Then
            ' At 1 or less the whole line is removed along with its Expected_Qty, so ExpectedCount
            ' and IsExpectedItem change too, and a later read of that item is rejected as
            ' unexpected. Example: a line expecting 4 with 1 scanned disappears, lowering
            ' ExpectedCount by 4.
            If Me.mPalletLineItems(strKey).Scanned_Qty <= 1 Then
                Me.mPalletLineItems.Remove(strKey)
            Else
                Me.mPalletLineItems(strKey).Scanned_Qty -= 1
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Keeps the expected lines and their Expected_Qty but drops every read, so the same pallet
    ''' can be scanned again. Each line's AWC96 tag list is not cleared, so its AWCTag still
    ''' returns the earlier tag.
    ''' </summary>
    Public Sub ClearItemQty()

        Try
            ' Expected_Qty is left untouched, so right after this ShortageCount equals
            ' ExpectedCount.
            For Each item As PalletLineItem In Me.mPalletLineItems.Values
                item.Scanned_Qty = 0
                item.mEPCTags.Clear()
            Next

            ' Rejected reads are forgotten too, so the next pass can record them again and its
            ' counts start from zero.
            Me.mBadTagList.Clear()

            Me.mTagList.Clear()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Unlike ResetPalletGroup, this leaves the scalar tallies as they are and does not catch
    ''' exceptions.
    ''' </summary>
    Public Sub Clear()
        Me.mTagList.Clear()
        Me.mBadTagList.Clear()
        Me.mPalletLineItems.Clear()
    End Sub

    ''' <summary>
    ''' Time left is ScanDuration minus the time since StartTime, floored at zero. Example: a 30 s
    ''' duration started 10 s ago gives 20 s, while one started 40 s ago gives −10 s, which is
    ''' clamped to zero.
    ''' </summary>
    Public ReadOnly Property RemainingScanTime As TimeSpan
        Get
            Dim tsTime As TimeSpan = Me.ScanDuration.Subtract(Now.Subtract(Me.StartTime))
            If tsTime.CompareTo(TimeSpan.Zero) = -1 Then
                tsTime = New TimeSpan(0)
            End If

            Return tsTime
        End Get
    End Property


End Class

''' <summary>
''' Result of parsing one read: the decoded EPC, its AWC96 view when the encoding is one, and the ID
''' and error code used by PalletGroup.
''' </summary>
Public Class PortalTagData
    Public EPCData As EPCEncoding = Nothing
    Public ErrorCode As Integer
    Public AWCTag As AWC96 = Nothing
    Public TagID As String = String.Empty
    Public TID As String = String.Empty
    Public DisplayData As String = String.Empty

    ''' <summary>
    ''' Only AWC96 tags get a TagID and ErrorCode 0. Every other encoding gets ErrorCode 4
    ''' and an empty TagID.
    ''' </summary>
    Public Sub New(ByVal EPCHexData As String)
        EPCData = EPCEncodingFactory.ParseHex(EPCHexData)

        ErrorCode = -1

        ' TryCast yields Nothing for any other encoding, which selects the Else branch.
        AWCTag = TryCast(EPCData, AWC96)

        If AWCTag IsNot Nothing Then
            TagID = AWCTag.GetHexStringFull()
            DisplayData = AWCTag.GetDisplayString
            ErrorCode = 0
        Else
            TagID = String.Empty
            ErrorCode = 4
        End If
    End Sub

    ''' <summary>
    ''' TID is stored only after parsing, so the base constructor never sees it; AddTag uses it when
    ''' TagID is empty.
    ''' </summary>
    Public Sub New(ByVal EPCHexData As String, ByVal TID As String)
        Me.New(EPCHexData)
        Me.TID = TID
    End Sub

End Class

''' <summary>
''' One expected item on a pallet: what the build file says (Expected_Qty and descriptive fields)
''' plus what scanning found (Scanned_Qty and the tags read).
''' </summary>
Public Class PalletLineItem
    Protected mReaSN As String

    Protected mSrlNbr As String


    Protected mItemCode As String
    Protected mPWItemCode As String
    Protected mDescription As String
    Protected mPWDescription As String
    Protected mProcessCode As Byte

    Protected mExpectedQty As Integer

    Protected mScannedQty As Integer


    Protected mPickLocation As String
    Protected mPWHomeLocation As String
    Protected mCrtDte As Integer
    Protected mCrtTime As Integer
    Protected mCrtUsr As String

    Protected mAWCTags As List(Of AWC96)
    ''' <summary>
    ''' Public so ClearItemQty can empty it directly; EPCTag adds to it and reads its first entry.
    ''' </summary>
    Public mEPCTags As List(Of EPCEncoding)

    Public Sub New()
        MyBase.New

    End Sub

    ''' <summary>
    ''' Only this constructor creates the tag lists. After the parameterless one they are
    ''' Nothing, so EPCTag, AWCTag and ClearItemQty cannot be used on that item.
    ''' </summary>
    Public Sub New(ByVal ItemCode As String, ByVal ItemBase As RFIDItemBaseRecord, Optional ByVal Qty As Integer = 1)

        Me.mItemCode = ItemCode

        ' A Nothing ItemBase leaves Description Nothing.
        If ItemBase IsNot Nothing Then
            Me.mDescription = ItemBase.Description
        End If

        ' Qty defaults to 1, so a line expects one unit unless a quantity is given.
        Me.mExpectedQty = Qty
        Me.mEPCTags = New List(Of EPCEncoding)
        Me.mAWCTags = New List(Of AWC96)
    End Sub

    ''' <summary>
    ''' One line of a pallet build file, its fields in the order of the file.
    ''' </summary>
    Public Sub New(ByVal ReaSN As String, ByVal SrlNbr As String, ByVal PWItemCode As String, ByVal PWDescription As String,
                   ByVal ItemCode As String, ByVal Description As String, ByVal Qty As Integer, ByVal PWHomeLocation As String,
                   ByVal PickLocation As String, ByVal CrtDte As Integer, ByVal CrtTime As Integer, ByVal CrtUser As String)
        ' Passes Nothing as ItemBase, then sets Description from the file value instead.
        Me.New(ItemCode, Nothing, Qty)
        Me.mReaSN = ReaSN
        Me.mSrlNbr = SrlNbr
        Me.mPWItemCode = PWItemCode
        Me.mPWDescription = PWDescription
        Me.mDescription = Description
        Me.mPWHomeLocation = PWHomeLocation
        Me.mPickLocation = PickLocation
        Me.mCrtDte = CrtDte
        Me.mCrtTime = CrtTime
        Me.mCrtUsr = CrtUser
    End Sub

    Public Property ReaSN As String
        Get
            Return Me.mReaSN
        End Get
        Set(value As String)
            Me.mReaSN = value
        End Set
    End Property

    Public Property SrlNbr As String
        Get
            Return Me.mSrlNbr
        End Get
        Set(value As String)
            Me.mSrlNbr = value
        End Set
    End Property

    Public Property ItemCode As String
        Get
            Return Me.mItemCode
        End Get
        Set(value As String)
            Me.mItemCode = value
        End Set
    End Property

    Public Property PWItemCode As String
        Get
            Return Me.mPWItemCode
        End Get
        Set(value As String)
            Me.mPWItemCode = value
        End Set
    End Property

    Public Property Description As String
        Get
            Return Me.mDescription
        End Get
        Set(value As String)
            Me.mDescription = value
        End Set
    End Property

    Public Property PWDescription As String
        Get
            Return Me.mPWDescription
        End Get
        Set(value As String)
            Me.mPWDescription = value
        End Set
    End Property

    Public Property PWHomeLocation As String
        Get
            Return Me.mPWHomeLocation
        End Get
        Set(value As String)
            Me.mPWHomeLocation = value
        End Set
    End Property

    Public Property Expected_Qty As Integer
        Get
            Return Me.mExpectedQty
        End Get
        Set(value As Integer)
            Me.mExpectedQty = value
        End Set
    End Property

    Public Property Scanned_Qty As Integer
        Get
            Return Me.mScannedQty
        End Get
        Set(value As Integer)
            Me.mScannedQty = value
        End Set
    End Property

    Public Property PickLocation As String
        Get
            Return Me.mPickLocation
        End Get
        Set(value As String)
            Me.mPickLocation = value
        End Set
    End Property

    Public Property CrtDte As Integer
        Get
            Return Me.mCrtDte
        End Get
        Set(value As Integer)
            Me.mCrtDte = value
        End Set
    End Property

    Public Property CrtTime As Integer
        Get
            Return Me.mCrtTime
        End Get
        Set(value As Integer)
            Me.mCrtTime = value
        End Set
    End Property

    Public Property CrtUser As String
        Get
            Return Me.mCrtUsr
        End Get
        Set(value As String)
            Me.mCrtUsr = value
        End Set
    End Property

    ''' <summary>
    ''' Reading while the list is empty throws ArgumentOutOfRangeException from the List indexer; a
    ''' line gets tags only through AddTag's setter calls.
    ''' </summary>
    Public Property AWCTag As AWC96
        Get
            Return mAWCTags(0)
        End Get
        Set(ByVal value As AWC96)
            mAWCTags.Add(value)
        End Set
    End Property

    ''' <summary>
    ''' Follows the same first-entry rule; after ClearItemQty empties mEPCTags, reading this throws
    ''' until the next scan adds a tag.
    ''' </summary>
    Public Property EPCTag As EPCEncoding
        Get
            Return mEPCTags(0)
        End Get
        Set(ByVal value As EPCEncoding)
            mEPCTags.Add(value)
        End Set
    End Property

    ''' <summary>
    ''' Excess above Expected_Qty, never negative: expected 3 with 5 scanned gives 2, and with 2
    ''' scanned gives 0.
    ''' </summary>
    Public ReadOnly Property Overage As Integer
        Get
            Dim tOverage As Integer
            If Me.Scanned_Qty > Me.Expected_Qty Then
                tOverage = Me.Scanned_Qty - Me.Expected_Qty
            Else
                tOverage = 0
            End If
            Return tOverage
        End Get
    End Property

    ''' <summary>
    ''' A short line is never valid, and an over line is valid while its excess stays within
    ''' MaxOverage_Item. Example with a limit of 2: expected 4 with 6 scanned passes, with 7 scanned
    ''' fails. Unlike PalletGroup.IsValid, bad tags play no part.
    ''' </summary>
    Public ReadOnly Property IsValid As Boolean
        Get
            Dim blnReturnValue As Boolean = False

            ' must have the same qty
            If Me.Expected_Qty = Me.Scanned_Qty Then
                blnReturnValue = True
            ElseIf Me.Expected_Qty < Me.Scanned_Qty Then
                Dim iOverage As Integer = Me.Scanned_Qty - Me.Expected_Qty
                If iOverage <= App.Configuration.MaxOverage_Item Then
                    blnReturnValue = True
                End If
            End If

            Return blnReturnValue
        End Get
    End Property

    ''' <summary>
    ''' Ranks lines as short 1, over 2 and exact 3, so an ascending sort puts short lines first and
    ''' exact lines last.
    ''' </summary>
    Public ReadOnly Property SortValue As Integer
        Get
            Dim iSort As Integer = 1

            If Me.Scanned_Qty < Me.Expected_Qty Then
                iSort = 1
            ElseIf Me.Scanned_Qty > Me.Expected_Qty Then
                iSort = 2
            Else
                iSort = 3
            End If

            Return iSort
        End Get
    End Property

End Class

''' <summary>
''' One rejected read: its ID and the status text from ErrorCodeLookUp, stored in PalletGroup's bad
''' tag list under that same ID.
''' </summary>
Public Class BadTagLineItem
    Private pTagID As String
    Private pTID As String
    Private pError As String
    Private pIsAWCTag As Boolean
    Private pEPCTg As EPCEncoding
    Private pAWCTag As AWC96

    ''' <summary>
    ''' Only the ID and message are set here; AddTag sets EPCTag afterwards, and TID stays Nothing
    ''' unless assigned.
    ''' </summary>
    Public Sub New(ByVal TagId As String, ByVal ErrorMessage As String)
        Me.pTagID = TagId
        Me.pError = ErrorMessage
    End Sub

    Public Property TagId As String
        Get
            Return Me.pTagID
        End Get
        Set(value As String)
            Me.pTagID = value
        End Set
    End Property

    Public Property TID As String
        Get
            Return Me.pTID
        End Get
        Set(value As String)
            Me.pTID = value
        End Set
    End Property

    Public Property ErrorMessage As String
        Get
            Return Me.pError
        End Get
        Set(value As String)
            Me.pError = value
        End Set
    End Property

    Public ReadOnly Property isAWCTag As Boolean
        Get
            Return Me.pIsAWCTag
        End Get
    End Property

    Public Property EPCTag As EPCEncoding
        Get
            Return pEPCTg
        End Get
        Set(ByVal value As EPCEncoding)
            pEPCTg = value
        End Set
    End Property

End Class
