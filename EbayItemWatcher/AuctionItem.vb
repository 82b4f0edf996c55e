' Holds one watched auction listing as string fields read from the listing, plus per-item alert
' switches, and persists both through XmlSerializer, with runtime-only state marked XmlIgnore.
' Every setter that sees a real change sets the dirty flag. The Price, Quantity, HighestBidder,
' Bids and TimeLeft setters can also raise Alert when the matching switch is on. Alerts are held
' back while LastChecked still has its default value. The caller therefore has to fill the fields
' once and then set LastChecked before later changes are reported. The constructor routes Alert to
' the shared Alerter in [Global].
Imports EbayItemWatcher.[Global]
Imports System.Xml.Serialization

Public Class AuctionItem



#Region "Events"
    ''' <summary>
    ''' Raised synchronously from inside property setters after the new value is stored, so a
    ''' handler that reads the item already sees the changed value; the second argument says which
    ''' kind of change fired.
    ''' </summary>
    Public Event Alert(ByVal caller As AuctionItem, ByVal Type As Alerter.AlertTypes)
#End Region

#Region "Variables"

    ''' <summary>
    ''' Kept as a parsed Uri so ItemURL hands back the normalised AbsoluteUri form, which
    ''' AuctionItemArray then matches items by.
    ''' </summary>
    Private _ItemURL As Uri

    Private _ImageURL As Uri
    Private _Title As String
    Private _ItemNumber As String
    Private _Price As String
    Private _Postage As String
    Private _PostTo As String
    Private _ItemLocation As String
    Private _Quantity As String
    Private _BuyItNowPrice As String
    Private _HighestBidder As String
    Private _Seller As String
    Private _TimeLeft As String
    Private _EndTime As String
    Private _StartTime As String
    Private _StartBid As String
    ''' <summary>
    ''' A default Date (zero ticks) means the item has never been checked; FirstCheck reads this to
    ''' suppress alerts.
    ''' </summary>
    Private _LastChecked As Date
    ''' <summary>
    ''' Set by any setter that sees a changed value; only the IsDirty property clears it.
    ''' </summary>
    Private _IsDirty As Boolean
    Private _Bids As String
    Private _Duration As String
    Private _State As [Global].AuctionItemState

    'Alert Variables. Booleans are whether the alert is enabled or not
    Private _AlertHighBidderChanged As Boolean
    Private _AlertPriceChanged As Boolean
    Private _AlertQuantityChanged As Boolean
    Private _AlertAuctionEnded As Boolean
    Private _AlertNewBid As Boolean
    ''' <summary>
    ''' Derived from TimeLeft rather than being an enabled switch like its neighbours; it has no
    ''' setter and is not serialised.
    ''' </summary>
    Private _AboutToEnd As Boolean

    Private _ActiveAlertHighBidderChanged As Boolean
    Private _ActiveAlertPriceChanged As Boolean
    Private _ActiveAlertQuantityChanged As Boolean
    Private _ActiveAlertAuctionEnded As Boolean
    Private _ActiveAlertNewBid As Boolean

    ''' <summary>
    ''' Link to the row showing this item, held only at run time.
    ''' </summary>
    Private _ListItem As ListViewItem

#End Region

#Region "Properties"

    ''' <summary>
    ''' Every item's alerts go to the program's Alerter.
    ''' </summary>
    Public Sub New()
        ' The handler is attached only if the Alerter already exists when the item is built,
        ' including when XmlSerializer builds items during a load; items built before then get no
        ' handler here.
        If Not IsNothing([Global].Alerter) Then AddHandler Alert, AddressOf [Global].Alerter.HandleAlertEvent
    End Sub

    Public Sub AlertTest()
        ' Fires a Test alert unconditionally, ignoring both the enabled switches and FirstCheck.
        RaiseEvent Alert(Me, Alerter.AlertTypes.Test)
    End Sub

    <XmlElement(ElementName:="ITEM_URL")> _
    Property ItemURL() As String
        Get
            ' An unset address reads as an empty string, which the setter's comparison relies on.
            If IsNothing(_ItemURL) Then Return String.Empty
            Return _ItemURL.AbsoluteUri
        End Get
        Set(ByVal value As String)
            ' The new text is compared with the normalised AbsoluteUri, not with the text given: a
            ' host name without a trailing slash reads back with one added, so setting the same
            ' original text again still counts as a change.
            If value <> ItemURL Then
                ' The dirty flag is set before parsing, so a rejected address leaves the item
                ' dirty while the stored Uri keeps its old value.
                _IsDirty = True
                Try
                    _ItemURL = New Uri(value)
                Catch ex As Exception
                    ' Wraps the parse error in a message meant for the user and keeps the original
                    ' as the inner exception.
                    Throw New Exception("The web address you have entered is invalid. Please check the format and try again", ex)
                End Try
            End If
        End Set
    End Property

    <XmlElement(ElementName:="IMAGE_URL")> _
    Property ImageURL() As String
        Get
            If IsNothing(_ImageURL) Then Return String.Empty
            Return _ImageURL.AbsoluteUri
        End Get
        Set(ByVal value As String)
            If value <> ImageURL Then
                _IsDirty = True
                ' Unlike ItemURL, a malformed address here propagates the Uri constructor's own
                ' exception unwrapped.
                _ImageURL = New Uri(value)
            End If
        End Set
    End Property

    <XmlElement(ElementName:="TITLE")> _
    Public Property Title() As String

        Get
            Return _Title
        End Get
        Set(ByVal Value As String)
            ' VB string comparison treats Nothing and an empty string as equal, so assigning "" to
            ' an unset field is not a change and does not mark the item dirty; the same holds for
            ' every string setter below.
            If _Title <> Value Then
                _IsDirty = True
                _Title = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="ITEM_NUMBER")> _
    Public Property ItemNumber() As String
        Get
            Return _ItemNumber
        End Get
        Set(ByVal Value As String)
            If _ItemNumber <> Value Then
                _IsDirty = True
                _ItemNumber = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Alert switches are written as XML attributes of the item element, and listing values are
    ''' written as child elements.
    ''' </summary>
    <XmlAttribute(AttributeName:="HIGH_BIDDER_CHANGED_ALERT")> _
    Public Property AlertHighBidderChanged() As Boolean
        Get
            Return _AlertHighBidderChanged
        End Get
        Set(ByVal Value As Boolean)
            If _AlertHighBidderChanged <> Value Then
                _AlertHighBidderChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlAttribute(AttributeName:="PRICE_CHANGED_ALERT")> _
    Public Property AlertPriceChanged() As Boolean
        Get
            Return _AlertPriceChanged
        End Get
        Set(ByVal Value As Boolean)
            If _AlertPriceChanged <> Value Then
                _AlertPriceChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlAttribute(AttributeName:="QUANTITY_CHANGED_ALERT")> _
    Public Property AlertQuantityChanged() As Boolean
        Get
            Return _AlertQuantityChanged
        End Get
        Set(ByVal Value As Boolean)
            If _AlertQuantityChanged <> Value Then
                _AlertQuantityChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlAttribute(AttributeName:="AUCTION_ENDED_ALERT")> _
    Public Property AlertAuctionEnded() As Boolean
        Get
            Return _AlertAuctionEnded
        End Get
        Set(ByVal Value As Boolean)
            If _AlertAuctionEnded <> Value Then
                _AlertAuctionEnded = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlAttribute(AttributeName:="NEW_BID_ALERT")> _
    Public Property AlertNewBid() As Boolean
        Get
            Return _AlertNewBid
        End Get
        Set(ByVal Value As Boolean)
            If _AlertNewBid <> Value Then
                _AlertNewBid = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlElement(ElementName:="PRICE")> _
    Public Property Price() As String
        Get
            Return _Price
        End Get
        Set(ByVal Value As String)
            If _Price <> Value Then
                _IsDirty = True
                _Price = Value
                ' Held back during the first fill, and while XmlSerializer restores fields on
                ' load, because LastChecked is not saved and FirstCheck is true at those times.
                If AlertPriceChanged And Not FirstCheck Then
                    RaiseEvent Alert(Me, Alerter.AlertTypes.PriceChanged)
                End If
            End If
        End Set
    End Property

    <XmlElement(ElementName:="POSTAGE")> _
    Public Property Postage() As String
        Get
            Return _Postage
        End Get
        Set(ByVal Value As String)
            If _Postage <> Value Then
                _IsDirty = True
                _Postage = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="QUANTITY")> _
    Public Property Quantity() As String
        Get
            Return _Quantity
        End Get
        Set(ByVal Value As String)
            If _Quantity <> Value Then
                _IsDirty = True
                _Quantity = Value
                If AlertQuantityChanged And Not FirstCheck Then
                    RaiseEvent Alert(Me, Alerter.AlertTypes.QuantityChanged)
                End If
            End If
        End Set
    End Property

    <XmlElement(ElementName:="HIGHEST_BIDDER")> _
    Public Property HighestBidder() As String
        Get
            Return _HighestBidder
        End Get
        Set(ByVal Value As String)
            If _HighestBidder <> Value Then
                _IsDirty = True
                _HighestBidder = Value
                If AlertHighBidderChanged And Not FirstCheck Then
                    RaiseEvent Alert(Me, Alerter.AlertTypes.HighestBidderChanged)
                End If
            End If
        End Set
    End Property

    <XmlElement(ElementName:="END_TIME")> _
    Public Property EndTime() As String
        Get
            Return _EndTime
        End Get
        Set(ByVal Value As String)
            If _EndTime <> Value Then
                _IsDirty = True
                _EndTime = Value
            End If
        End Set
    End Property


    <XmlElement(ElementName:="BUY_IT_PRICE")> _
    Public Property BuyItNowPrice() As String
        Get
            Return _BuyItNowPrice
        End Get
        Set(ByVal Value As String)
            If _BuyItNowPrice <> Value Then
                _IsDirty = True
                _BuyItNowPrice = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="SELLER")> _
    Public Property Seller() As String
        Get
            Return _Seller
        End Get
        Set(ByVal Value As String)
            If _Seller <> Value Then
                _IsDirty = True
                _Seller = Value
            End If
        End Set
    End Property


    <XmlElement(ElementName:="BIDS")> _
    Public Property Bids() As String
        Get
            Return _Bids
        End Get
        Set(ByVal Value As String)
            If Value <> _Bids Then
                _IsDirty = True
                _Bids = Value
                ' Fires on any difference in the bid text, not just an increase: a count going
                ' from "3" to "4" raises NewBid, and so would a change in its wording.
                If AlertNewBid And Not FirstCheck Then
                    RaiseEvent Alert(Me, Alerter.AlertTypes.NewBid)
                End If
            End If
        End Set
    End Property

    <XmlElement(ElementName:="POST_TO")> _
    Public Property PostTo() As String
        Get
            Return _PostTo
        End Get
        Set(ByVal Value As String)
            If Value <> _PostTo Then
                _IsDirty = True
                _PostTo = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="ITEM_LOCATION")> _
    Public Property ItemLocation() As String
        Get
            Return _ItemLocation
        End Get
        Set(ByVal Value As String)
            If Value <> _ItemLocation Then
                _IsDirty = True
                _ItemLocation = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="START_TIME")> _
    Public Property StartTime() As String
        Get
            Return _StartTime
        End Get
        Set(ByVal Value As String)
            If Value <> _StartTime Then
                _IsDirty = True
                _StartTime = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="START_BID")> _
    Public Property StartBid() As String
        Get
            Return _StartBid
        End Get
        Set(ByVal Value As String)
            If Value <> _StartBid Then
                _IsDirty = True
                _StartBid = Value
            End If
        End Set
    End Property

    <XmlElement(ElementName:="DURATION")> _
    Public Property Duration() As String
        Get
            Return _Duration
        End Get
        Set(ByVal Value As String)
            If Value <> _Duration Then
                _IsDirty = True
                _Duration = Value
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property TimeLeft() As String
        Get
            Return _TimeLeft
        End Get
        Set(ByVal Value As String)
            If _TimeLeft <> Value Then
                _IsDirty = True
                _TimeLeft = Value
                'Check for an ending auction

                If Not FirstCheck Then
                    'Make sure we just havent opened the tool and an auction has already ended. If we havent missed the ending raise the alert
                    If _AlertAuctionEnded AndAlso Value.Equals("Ended") Then
                        ' The ended test is a case-sensitive match on the exact text "Ended", the
                        ' same text that switches off AboutToEnd below.
                        RaiseEvent Alert(Me, Alerter.AlertTypes.Ended)
                    End If
                End If
                'Check for an about to end auction, continue if its not ended
                If Not Value.Equals("Ended") Then
                    ' The comparison below treats the returned DateTime as a span counted up from
                    ' Date.MinValue; a result with zero ticks is taken as unreadable and leaves
                    ' AboutToEnd unchanged.
                    Dim TheTime As DateTime = GetDateTimeFromTimeLeft(Value)
                    ' Example: with AboutToEndMinutes at 10, a time left worth 5 minutes gives
                    ' fewer ticks than MinValue plus 10 minutes, so AboutToEnd becomes true; 15
                    ' minutes gives false. Unlike the alerts, this runs even on the first check.
                    If TheTime.Ticks <> Nothing Then _AboutToEnd = (TheTime.Ticks < Date.MinValue.AddMinutes(AppSettings.AppValues.AboutToEndMinutes).Ticks)
                Else
                    ' An ended auction is never flagged as about to end.
                    _AboutToEnd = False
                End If


            End If
        End Set
    End Property


    <XmlIgnore()> _
    Public Property LastChecked() As Date
        Get
            Return _LastChecked
        End Get
        Set(ByVal Value As Date)
            ' Changing LastChecked does not mark the item dirty and it is not saved, so a reloaded
            ' item starts with FirstCheck true again.
            If _LastChecked <> Value Then
                _LastChecked = Value
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property IsDirty() As Boolean
        Get

            ' Deserialising runs the setters above, so an item loaded with any non-empty field
            ' comes back dirty.
            Return _IsDirty
        End Get
        Set(ByVal Value As Boolean)
            ' Assigns without a change check, so callers can clear the flag.
            _IsDirty = Value
        End Set
    End Property

    <XmlIgnore()> _
    Public Property State() As [Global].AuctionItemState
        Get
            Return _State
        End Get
        Set(ByVal Value As [Global].AuctionItemState)
            If Not _State = Value Then
                _State = Value
                _IsDirty = True
                ' Going to Failed replaces Title through the Title setter; moving to another state
                ' later does not restore the old title.
                If _State = AuctionItemState.Failed Then Title = "Invalid Web Address - Can't resolve details."
            End If

        End Set
    End Property

    'ACtive Alert properties
    <XmlIgnore()> _
    Public ReadOnly Property AboutToEnd() As Boolean
        Get
            Return _AboutToEnd
        End Get
    End Property

    <XmlIgnore()> _
    Public ReadOnly Property FirstCheck() As Boolean
        Get
            ' A default Date has 0 ticks and Nothing converts to 0 for Long, so this is true until
            ' LastChecked is first given a real time.
            Return (LastChecked.Ticks = Nothing)
        End Get
    End Property

    ''' <summary>
    ''' Not serialised, yet a change still marks the item dirty, unlike LastChecked and
    ''' ListViewItem.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ActiveAlertHighBidderChanged() As Boolean
        Get
            Return _ActiveAlertHighBidderChanged
        End Get
        Set(ByVal Value As Boolean)
            If _ActiveAlertHighBidderChanged <> Value Then
                _ActiveAlertHighBidderChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ActiveAlertPriceChanged() As Boolean
        Get
            Return _ActiveAlertPriceChanged
        End Get
        Set(ByVal Value As Boolean)
            If _ActiveAlertPriceChanged <> Value Then
                _ActiveAlertPriceChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ActiveAlertQuantityChanged() As Boolean
        Get
            Return _ActiveAlertQuantityChanged
        End Get
        Set(ByVal Value As Boolean)
            If _ActiveAlertQuantityChanged <> Value Then
                _ActiveAlertQuantityChanged = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ActiveAlertAuctionEnded() As Boolean
        Get
            Return _ActiveAlertAuctionEnded
        End Get
        Set(ByVal Value As Boolean)
            If _ActiveAlertAuctionEnded <> Value Then
                _ActiveAlertAuctionEnded = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ActiveAlertNewBid() As Boolean
        Get
            Return _ActiveAlertNewBid
        End Get
        Set(ByVal Value As Boolean)
            If _ActiveAlertNewBid <> Value Then
                _ActiveAlertNewBid = Value
                _IsDirty = True
            End If
        End Set
    End Property

    <XmlIgnore()> _
    Public Property ListViewItem() As ListViewItem
        Get
            Return _ListItem
        End Get
        Set(ByVal Value As ListViewItem)
            ' Plain assignment with no change check and no dirty mark.
            _ListItem = Value
        End Set
    End Property


#End Region


End Class
