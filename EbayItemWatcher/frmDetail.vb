' Shows one auction item in its own window and lets the user switch that item's alerts on or off.
' The item comes in through the AuctionItem property, and a timer then copies its current values
' into the text boxes, check boxes and picture on each tick, so later changes to the same object
' show up without setting it again. Toggling an alert box writes the flag back onto the item and
' passes the item to MainForm.ApplyItemDetail. The picture is read through the shared ImageCache,
' and the window removes itself from DetailForms when it closes.
Imports SHDocVw
Imports System.Drawing
Public Class frmDetail
    Inherits System.Windows.Forms.Form
    Private _AuctionItem As AuctionItem
    ''' <summary>
    ''' Holds the last bitmap read from the cache, so EbayImage still returns it (or Nothing, before
    ''' any load) when the item has no image URL.
    ''' </summary>
    Private _Image As Bitmap

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Untyped, so any object is accepted here and the cast in the setter throws
    ''' InvalidCastException for anything that is not an AuctionItem.
    ''' </summary>
    Public WriteOnly Property AuctionItem()
        Set(ByVal AuctionItemSetter)
            _AuctionItem = CType(AuctionItemSetter, AuctionItem)
        End Set
    End Property

    Public ReadOnly Property EbayImage() As Bitmap
        Get

            ' Reads _AuctionItem without testing it for Nothing, so this must only run after an
            ' item is assigned; Timer1_Tick checks that first.
            If Not _AuctionItem.ImageURL.Equals(String.Empty) Then
                ' Each URL is added to ImageCache once, and later reads reuse that entry.
                ' The cache is locked meanwhile, as the info bubble's loader fills it too.
                SyncLock ImageCache
                    ' A lookup for an unknown URL gives Nothing, and only then is a new entry
                    ' built from that URL.
                    If IsNothing(ImageCache.Item(_AuctionItem.ImageURL)) Then ImageCache.Add(New ImageCacheItem(_AuctionItem.ImageURL))
                    _Image = CType(ImageCache.Item(_AuctionItem.ImageURL).Image, Bitmap)
                End SyncLock
            End If
            EbayImage = _Image
        End Get
    End Property
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Not IsNothing(_AuctionItem) Then
            Try
                ' Compares first so TopMost is only written when it differs, letting a changed
                ' AlwaysOnTop setting reach an open window within one tick.
                If Me.TopMost <> AppSettings.AppValues.AlwaysOnTop Then Me.TopMost = AppSettings.AppValues.AlwaysOnTop
                With _AuctionItem
                    Me.txtBuyItNowPrice.Text = .BuyItNowPrice
                    Me.txtEndTime.Text = .EndTime
                    Me.txtHighestBidder.Text = .HighestBidder
                    Me.txtItemNumber.Text = .ItemNumber
                    Me.txtItemURL.Text = .ItemURL
                    Me.txtLastChecked.Text = .LastChecked.ToString
                    Me.txtPrice.Text = .Price
                    Me.txtQuantity.Text = .Quantity
                    Me.txtTimeLeft.Text = .TimeLeft
                    Me.txtTitle.Text = .Title

                    ' For these first three boxes, changing Checked here raises CheckedChanged,
                    ' which writes the same value back and calls ApplyItemDetail again whenever
                    ' the item's flag changed elsewhere.
                    Me.chkHighestBidderChanged.Checked = .AlertHighBidderChanged
                    Me.chkPriceChanged.Checked = .AlertPriceChanged
                    Me.chkQuantityChanged.Checked = .AlertQuantityChanged
                    Me.chkAuctionEnds.Checked = .AlertAuctionEnded
                    Me.PictureBox1.Image = EbayImage
                    Me.lblAboutToEnd.Visible = .AboutToEnd
                    Me.txtDuration.Text = .Duration
                    Me.txtHistory.Text = .Bids
                    Me.txtStartingBid.Text = .StartBid
                    Me.txtStartTime.Text = .StartTime
                    Me.chkNewBid.Checked = .AlertNewBid
                    Me.txtPostage.Text = .Postage
                    Me.txtPostTo.Text = .PostTo
                    Me.txtLocation.Text = .ItemLocation
                End With
            Catch Ex As Exception
                ' The timer keeps running, so the next tick tries the whole refresh again.
                ShowErrorMsg(New Exception("Detail Form Function 'Timer1_Tick' has failed.", Ex))
            End Try
        End If
    End Sub

    Private Sub ViewItemWebPage()
        OpenWebPage(_AuctionItem.ItemURL)
    End Sub


    Private Sub chkHighestBidderChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHighestBidderChanged.CheckedChanged
        If Not IsNothing(_AuctionItem) Then
            _AuctionItem.AlertHighBidderChanged = Me.chkHighestBidderChanged.Checked
            MainForm.ApplyItemDetail(_AuctionItem)
        End If
    End Sub

    Private Sub chkPriceChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPriceChanged.CheckedChanged
        If Not IsNothing(_AuctionItem) Then
            _AuctionItem.AlertPriceChanged = Me.chkPriceChanged.Checked
            MainForm.ApplyItemDetail(_AuctionItem)
        End If
    End Sub

    Private Sub chkQuantityChanged_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQuantityChanged.CheckedChanged
        If Not IsNothing(_AuctionItem) Then
            _AuctionItem.AlertQuantityChanged = Me.chkQuantityChanged.Checked
            MainForm.ApplyItemDetail(_AuctionItem)
        End If
    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so the timer's own assignments to Checked do
    ''' not set this off.
    ''' </summary>
    Private Sub chkAuctionEnds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAuctionEnds.Click
        If Not IsNothing(_AuctionItem) Then
            _AuctionItem.AlertAuctionEnded = Me.chkAuctionEnds.Checked
            MainForm.ApplyItemDetail(_AuctionItem)
        End If
    End Sub

    ''' <summary>
    ''' Shared by both picture buttons: the border sinks on press and clears on release or leave,
    ''' with two RemoveBorder overloads because MouseUp and MouseLeave pass different argument
    ''' types.
    ''' </summary>
    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown, pbOpen.MouseDown
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave, pbOpen.MouseLeave
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseUp, pbOpen.MouseUp
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub
    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    Private Sub pbOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbOpen.Click
        ViewItemWebPage()
    End Sub

    Private Sub frmDetail_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        DetailForms.Remove(Me)
    End Sub

    ''' <summary>
    ''' Also handled on Click, so only a user's toggle writes AlertNewBid back and calls
    ''' ApplyItemDetail.
    ''' </summary>
    Private Sub chkNewBid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNewBid.Click
        If Not IsNothing(_AuctionItem) Then
            _AuctionItem.AlertNewBid = Me.chkNewBid.Checked
            MainForm.ApplyItemDetail(_AuctionItem)
        End If
    End Sub


End Class
