Imports System.Threading

''' <summary>
''' Borderless pop-up for one watched item. When no item is set, it shows start-up help instead.
''' </summary>
Public Class frmInfo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim rm As New System.Resources.ResourceManager(GetType(frmInfo))
        Dim bm As Bitmap
        ' Uses the same background bitmap the designer assigns, so the window's outline and its
        ' painted image come from one resource.
        bm = CType(rm.GetObject("$this.BackgroundImage"), Bitmap)
        BitmapRegion.CreateControlRegion(Me, bm)
        ' The window is made on the program's own thread, which LoadImage hands each picture to.
        Me.CreateHandle()

        lblStartUpInfo.Text = "To add auction items to the list you can either:" & vbNewLine
        lblStartUpInfo.Text &= vbNewLine
        lblStartUpInfo.Text &= " * Click the 'add item' button and enter an auction web address or number." & vbNewLine
        lblStartUpInfo.Text &= vbNewLine
        lblStartUpInfo.Text &= " * Click the 'search' button and enter a search term or web page address to import." & vbNewLine
        lblStartUpInfo.Text &= vbNewLine
        lblStartUpInfo.Text &= " - Drag an auction web link from your browser into this window."
    End Sub

#Region "Private Variables"

    Private _Item As AuctionItem

#End Region

#Region "Private Properties"

    Private ReadOnly Property HasItem() As Boolean
        Get
            Return Not IsNothing(_Item)
        End Get
    End Property

#End Region

#Region "Methods"

    'fade in opacity for the window
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' At 50 ms ticks and 0.1 steps, the fade from 0 takes about 10 ticks, roughly half a
        ' second.
        If (Me.Opacity < 1) Then
            Me.Opacity = Me.Opacity + 0.1
        Else
            Timer1.Stop()
        End If

    End Sub

    ''' <summary>
    ''' Show alert
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ShowInfo()
        ' Starts fully transparent so the Timer1.Start at the end can fade it in from zero.
        Me.Opacity = 0.0

        ' A blank 72x72 bitmap, the size of pbImage, replaces the previous item's picture while
        ' the new one loads.
        pbImage.Image = New Bitmap(72, 72)

        Dim s As String = String.Empty
        If HasItem Then
            'Call load image in new thread
            Dim t As New System.Threading.Thread(AddressOf LoadImage)
            t.Start()

            With _Item
                lblTitle.Text = .Title
                lblDetail.Text = "Price:" & vbNewLine
                lblDetailValue.Text = .Price & vbNewLine
                lblDetail.Text &= "Buy It Now:" & vbNewLine
                lblDetailValue.Text &= .BuyItNowPrice & vbNewLine
                lblDetail.Text &= "Quantity:" & vbNewLine
                lblDetailValue.Text &= .Quantity & vbNewLine
                lblDetail.Text &= "End Time:" & vbNewLine
                lblDetailValue.Text &= .EndTime & vbNewLine
                lblDetail.Text &= "Time Left:" & vbNewLine
                lblDetailValue.Text &= .TimeLeft & vbNewLine
                lblDetail.Text &= "Last Checked:" & vbNewLine
                lblDetailValue.Text &= .LastChecked & vbNewLine

                ' Assigned rather than appended, so text from the previous item never carries
                ' over. The alert line is appended after it.
                If .AboutToEnd Then
                    lblAdditional.Text = "This auction is about to end" & vbNewLine
                Else
                    lblAdditional.Text = String.Empty
                End If

                ' Alert names are joined with " ~ " only between entries. For example, ended plus
                ' price gives "Ended ~ Price".
                If (.ActiveAlertAuctionEnded) Then
                    If Not (s.Equals(String.Empty)) Then
                        s &= " ~ "
                    End If
                    s &= "Ended"
                End If
                If (.ActiveAlertHighBidderChanged) Then
                    If Not (s.Equals(String.Empty)) Then
                        s &= " ~ "
                    End If
                    s &= "High Bidder"
                End If
                If (.ActiveAlertPriceChanged) Then
                    If Not (s.Equals(String.Empty)) Then
                        s &= " ~ "
                    End If
                    s &= "Price"
                End If
                If (.ActiveAlertQuantityChanged) Then
                    If Not (s.Equals(String.Empty)) Then
                        s &= " ~ "
                    End If
                    s &= "Quantity"
                End If
                If (.ActiveAlertNewBid) Then
                    If Not (s.Equals(String.Empty)) Then
                        s &= " ~ "
                    End If
                    s &= "New Bid"
                End If

                ' With no active alerts, no ALERTS line is shown.
                If Not (s.Equals(String.Empty)) Then
                    lblAdditional.Text &= "ALERTS: " & s
                End If
            End With

            lblStartUpInfo.Visible = False
        Else
            lblDetail.Text = String.Empty
            lblDetailValue.Text = String.Empty
            lblAdditional.Text = String.Empty
            lblTitle.Text = "Welcome to the Ebay Item Monitor"
            lblStartUpInfo.Visible = True
        End If

        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Load the image in the background
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub LoadImage()
        ' Any exception is swallowed, leaving the blank placeholder set in ShowInfo.
        Try
            Dim oItem As AuctionItem = _Item
            Dim oImage As Image
            ' An entry is added to ImageCache only when none exists for this URL; later calls
            ' reuse it. One loader at a time looks and adds, so a URL gets one entry.
            SyncLock ImageCache
                If (IsNothing(ImageCache.Item(oItem.ImageURL))) Then
                    ImageCache.Add(New ImageCacheItem(oItem.ImageURL))
                End If
                oImage = ImageCache.Item(oItem.ImageURL).Image
            End SyncLock

            ' Shown by the window's own thread, and only while it still shows this item.
            Me.BeginInvoke(New MethodInvoker(Sub() If oItem Is _Item Then pbImage.Image = oImage))

        Catch ex As System.Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Handles show info request
    ''' </summary>
    ''' <param name="DisplayPos"></param>
    ''' <param name="AuctionItem"></param>
    ''' <remarks></remarks>
    Public Sub Handle_ShowInfo(ByVal DisplayPos As Point, ByVal AuctionItem As AuctionItem)

        Me.Left = DisplayPos.X
        Me.Top = DisplayPos.Y
        ' _Item must be set before ShowInfo, which reads it.
        _Item = AuctionItem
        ShowInfo()

        Me.Visible = True
        ' Focus goes back to MainForm after the pop-up appears.
        MainForm.Focus()

    End Sub

End Class
