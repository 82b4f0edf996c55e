Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.clmTitle = New System.Windows.Forms.ColumnHeader()
        Me.clmItemNumber = New System.Windows.Forms.ColumnHeader()
        Me.clmPrice = New System.Windows.Forms.ColumnHeader()
        Me.clmPostage = New System.Windows.Forms.ColumnHeader()
        Me.clmBuyItNowPrice = New System.Windows.Forms.ColumnHeader()
        Me.clmQuantity = New System.Windows.Forms.ColumnHeader()
        Me.clmHighestBidder = New System.Windows.Forms.ColumnHeader()
        Me.clmTimeLeft = New System.Windows.Forms.ColumnHeader()
        Me.clmEndTime = New System.Windows.Forms.ColumnHeader()
        Me.clmLastChecked = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenu1 = New System.Windows.Forms.ContextMenu()
        Me.mnuOpenURL = New System.Windows.Forms.MenuItem()
        Me.mnuShowDetail = New System.Windows.Forms.MenuItem()
        Me.MenuItem4 = New System.Windows.Forms.MenuItem()
        Me.mnuAddNew = New System.Windows.Forms.MenuItem()
        Me.mnuRemove = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.MenuItem7 = New System.Windows.Forms.MenuItem()
        Me.MenuItem8 = New System.Windows.Forms.MenuItem()
        Me.mnuAuctionEndEnable = New System.Windows.Forms.MenuItem()
        Me.mnuAuctionEndDisable = New System.Windows.Forms.MenuItem()
        Me.mnuHighBidder = New System.Windows.Forms.MenuItem()
        Me.mnuHighBidderEnable = New System.Windows.Forms.MenuItem()
        Me.mnuHighBidderDisable = New System.Windows.Forms.MenuItem()
        Me.MenuItem3 = New System.Windows.Forms.MenuItem()
        Me.mnuQuantityAlertEnable = New System.Windows.Forms.MenuItem()
        Me.mnuQuantityAlertDisable = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.mnuPriceChangedEnable = New System.Windows.Forms.MenuItem()
        Me.mnuPriceChangedDisabled = New System.Windows.Forms.MenuItem()
        Me.MenuItem12 = New System.Windows.Forms.MenuItem()
        Me.mnuNewBidEnable = New System.Windows.Forms.MenuItem()
        Me.mnuNewBidDisable = New System.Windows.Forms.MenuItem()
        Me.MenuItem11 = New System.Windows.Forms.MenuItem()
        Me.mnuEnableAllAlerts = New System.Windows.Forms.MenuItem()
        Me.mnuDisableAllAlerts = New System.Windows.Forms.MenuItem()
        Me.MenuItem6 = New System.Windows.Forms.MenuItem()
        Me.mnuRefresh = New System.Windows.Forms.MenuItem()
        Me.mnuSelectAll = New System.Windows.Forms.MenuItem()
        Me.mnuClearAlerts = New System.Windows.Forms.MenuItem()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenu2 = New System.Windows.Forms.ContextMenu()
        Me.mnuRestore = New System.Windows.Forms.MenuItem()
        Me.mnuStart = New System.Windows.Forms.MenuItem()
        Me.mnuPreferences = New System.Windows.Forms.MenuItem()
        Me.MenuItem5 = New System.Windows.Forms.MenuItem()
        Me.mnuExit = New System.Windows.Forms.MenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbStart = New System.Windows.Forms.PictureBox()
        Me.pbAdd = New System.Windows.Forms.PictureBox()
        Me.pbRemove = New System.Windows.Forms.PictureBox()
        Me.pbSettings = New System.Windows.Forms.PictureBox()
        Me.pbClose = New System.Windows.Forms.PictureBox()
        Me.pbStop = New System.Windows.Forms.PictureBox()
        Me.pbSearch = New System.Windows.Forms.PictureBox()
        Me.lblControlBarBG = New System.Windows.Forms.Label()
        Me.pbControlBarImage = New System.Windows.Forms.PictureBox()
        Me.clmStartPrice = New System.Windows.Forms.ColumnHeader()
        Me.clmPostTo = New System.Windows.Forms.ColumnHeader()
        Me.clmItemLocation = New System.Windows.Forms.ColumnHeader()
        Me.clmBids = New System.Windows.Forms.ColumnHeader()
        Me.clmSeller = New System.Windows.Forms.ColumnHeader()
        Me.clmStartTime = New System.Windows.Forms.ColumnHeader()
        Me.clmDuration = New System.Windows.Forms.ColumnHeader()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu()
        Me.MenuItem9 = New System.Windows.Forms.MenuItem()
        Me.mnuOpenWatchList = New System.Windows.Forms.MenuItem()
        Me.mnuSaveWatchList = New System.Windows.Forms.MenuItem()
        Me.mnuSaveAsCSV = New System.Windows.Forms.MenuItem()
        Me.MenuItem14 = New System.Windows.Forms.MenuItem()
        Me.mnuExitMain = New System.Windows.Forms.MenuItem()
        Me.MenuItem20 = New System.Windows.Forms.MenuItem()
        Me.mnuStartMain = New System.Windows.Forms.MenuItem()
        Me.mnuAddNewMain = New System.Windows.Forms.MenuItem()
        Me.mnuRemoveMain = New System.Windows.Forms.MenuItem()
        Me.mnuAddSearchURL = New System.Windows.Forms.MenuItem()
        Me.MenuItem27 = New System.Windows.Forms.MenuItem()
        Me.mnuSelectAllMain = New System.Windows.Forms.MenuItem()
        Me.mnuClearAlertsMain = New System.Windows.Forms.MenuItem()
        Me.MenuItem31 = New System.Windows.Forms.MenuItem()
        Me.mnuPreferencesMain = New System.Windows.Forms.MenuItem()
        Me.MenuItem16 = New System.Windows.Forms.MenuItem()
        Me.mnuToggleBrowser = New System.Windows.Forms.MenuItem()
        Me.mnuToggleControlBar = New System.Windows.Forms.MenuItem()
        Me.mnuColumnsMain = New System.Windows.Forms.MenuItem()
        Me.MenuItem19 = New System.Windows.Forms.MenuItem()
        Me.mnuBrowseHelp = New System.Windows.Forms.MenuItem()
        Me.mnuBrowseHomePage = New System.Windows.Forms.MenuItem()
        Me.mnuGetLicenseKey = New System.Windows.Forms.MenuItem()
        Me.MenuItem10 = New System.Windows.Forms.MenuItem()
        Me.mnuAbout = New System.Windows.Forms.MenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lvWatches = New ListViewVBX.ListViewVBX.ListViewFF()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.AxWebBrowser1 = New AxSHDocVw.AxWebBrowser()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar()
        Me.sbPanel1 = New System.Windows.Forms.StatusBarPanel()
        Me.sbpStatus = New System.Windows.Forms.StatusBarPanel()
        Me.sbPanel3 = New System.Windows.Forms.StatusBarPanel()
        Me.sbpCounter = New System.Windows.Forms.StatusBarPanel()
        Me.sbPanel4 = New System.Windows.Forms.StatusBarPanel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbpCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sbPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'clmTitle
        '
        Me.clmTitle.Text = "Title"
        Me.clmTitle.Width = 100
        '
        'clmItemNumber
        '
        Me.clmItemNumber.Text = "Item Number"
        Me.clmItemNumber.Width = 80
        '
        'clmPrice
        '
        Me.clmPrice.Text = "Price"
        '
        'clmPostage
        '
        Me.clmPostage.Text = "Postage"
        '
        'clmBuyItNowPrice
        '
        Me.clmBuyItNowPrice.Text = "Buy It Now Price"
        Me.clmBuyItNowPrice.Width = 100
        '
        'clmQuantity
        '
        Me.clmQuantity.Text = "Quantity"
        '
        'clmHighestBidder
        '
        Me.clmHighestBidder.Text = "Highest Bidder"
        Me.clmHighestBidder.Width = 100
        '
        'clmTimeLeft
        '
        Me.clmTimeLeft.Text = "Time Left"
        Me.clmTimeLeft.Width = 100
        '
        'clmEndTime
        '
        Me.clmEndTime.Text = "End Time"
        Me.clmEndTime.Width = 100
        '
        'clmLastChecked
        '
        Me.clmLastChecked.Text = "Last Checked"
        Me.clmLastChecked.Width = 100
        '
        'ContextMenu1
        '
        Me.ContextMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenURL, Me.mnuShowDetail, Me.MenuItem4, Me.mnuAddNew, Me.mnuRemove, Me.MenuItem1, Me.MenuItem7, Me.MenuItem11, Me.MenuItem6, Me.mnuRefresh, Me.mnuSelectAll, Me.mnuClearAlerts})
        '
        'mnuOpenURL
        '
        Me.mnuOpenURL.DefaultItem = True
        Me.mnuOpenURL.Index = 0
        Me.mnuOpenURL.Text = "Open"
        '
        'mnuShowDetail
        '
        Me.mnuShowDetail.Index = 1
        Me.mnuShowDetail.Text = "View Details"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "-"
        '
        'mnuAddNew
        '
        Me.mnuAddNew.Index = 3
        Me.mnuAddNew.Text = "Add New Item"
        '
        'mnuRemove
        '
        Me.mnuRemove.Index = 4
        Me.mnuRemove.Text = "Delete Selected Item(s)"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 5
        Me.MenuItem1.Text = "-"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem8, Me.mnuHighBidder, Me.MenuItem3, Me.MenuItem2, Me.MenuItem12})
        Me.MenuItem7.Text = "Alerts - Selected Item(s)"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 0
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuAuctionEndEnable, Me.mnuAuctionEndDisable})
        Me.MenuItem8.Text = "Auction Ends"
        '
        'mnuAuctionEndEnable
        '
        Me.mnuAuctionEndEnable.Index = 0
        Me.mnuAuctionEndEnable.Text = "Enable"
        '
        'mnuAuctionEndDisable
        '
        Me.mnuAuctionEndDisable.Index = 1
        Me.mnuAuctionEndDisable.Text = "Disable"
        '
        'mnuHighBidder
        '
        Me.mnuHighBidder.Index = 1
        Me.mnuHighBidder.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHighBidderEnable, Me.mnuHighBidderDisable})
        Me.mnuHighBidder.Text = "New High Bidder Alert"
        '
        'mnuHighBidderEnable
        '
        Me.mnuHighBidderEnable.Index = 0
        Me.mnuHighBidderEnable.Text = "Enable"
        '
        'mnuHighBidderDisable
        '
        Me.mnuHighBidderDisable.Index = 1
        Me.mnuHighBidderDisable.Text = "Disable"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuQuantityAlertEnable, Me.mnuQuantityAlertDisable})
        Me.MenuItem3.Text = "Quantity Changed Alert"
        '
        'mnuQuantityAlertEnable
        '
        Me.mnuQuantityAlertEnable.Index = 0
        Me.mnuQuantityAlertEnable.Text = "Enable"
        '
        'mnuQuantityAlertDisable
        '
        Me.mnuQuantityAlertDisable.Index = 1
        Me.mnuQuantityAlertDisable.Text = "Disable"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPriceChangedEnable, Me.mnuPriceChangedDisabled})
        Me.MenuItem2.Text = "Price Changed Alert"
        '
        'mnuPriceChangedEnable
        '
        Me.mnuPriceChangedEnable.Index = 0
        Me.mnuPriceChangedEnable.Text = "Enable"
        '
        'mnuPriceChangedDisabled
        '
        Me.mnuPriceChangedDisabled.Index = 1
        Me.mnuPriceChangedDisabled.Text = "Disable"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 4
        Me.MenuItem12.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuNewBidEnable, Me.mnuNewBidDisable})
        Me.MenuItem12.Text = "New Bid Alert"
        '
        'mnuNewBidEnable
        '
        Me.mnuNewBidEnable.Index = 0
        Me.mnuNewBidEnable.Text = "Enable"
        '
        'mnuNewBidDisable
        '
        Me.mnuNewBidDisable.Index = 1
        Me.mnuNewBidDisable.Text = "Disable"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 7
        Me.MenuItem11.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEnableAllAlerts, Me.mnuDisableAllAlerts})
        Me.MenuItem11.Text = "Alerts - All Items All Alerts"
        '
        'mnuEnableAllAlerts
        '
        Me.mnuEnableAllAlerts.Index = 0
        Me.mnuEnableAllAlerts.Text = "Enable"
        '
        'mnuDisableAllAlerts
        '
        Me.mnuDisableAllAlerts.Index = 1
        Me.mnuDisableAllAlerts.Text = "Disable"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 8
        Me.MenuItem6.Text = "-"
        '
        'mnuRefresh
        '
        Me.mnuRefresh.Index = 9
        Me.mnuRefresh.Text = "Refresh Screen"
        '
        'mnuSelectAll
        '
        Me.mnuSelectAll.Index = 10
        Me.mnuSelectAll.Text = "Select All"
        '
        'mnuClearAlerts
        '
        Me.mnuClearAlerts.Index = 11
        Me.mnuClearAlerts.Text = "Clear Alerts"
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'ContextMenu2
        '
        Me.ContextMenu2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRestore, Me.mnuStart, Me.mnuPreferences, Me.MenuItem5, Me.mnuExit})
        '
        'mnuRestore
        '
        Me.mnuRestore.DefaultItem = True
        Me.mnuRestore.Index = 0
        Me.mnuRestore.Text = "Restore"
        '
        'mnuStart
        '
        Me.mnuStart.Index = 1
        Me.mnuStart.Text = "Start Monitor"
        '
        'mnuPreferences
        '
        Me.mnuPreferences.Index = 2
        Me.mnuPreferences.Text = "Preferences"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "-"
        '
        'mnuExit
        '
        Me.mnuExit.Index = 4
        Me.mnuExit.Text = "Exit"
        '
        'pbStart
        '
        Me.pbStart.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbStart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbStart.Image = CType(resources.GetObject("pbStart.Image"), System.Drawing.Image)
        Me.pbStart.Location = New System.Drawing.Point(180, 8)
        Me.pbStart.Name = "pbStart"
        Me.pbStart.Size = New System.Drawing.Size(30, 30)
        Me.pbStart.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbStart.TabIndex = 8
        Me.pbStart.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbStart, "Start the monitor")
        '
        'pbAdd
        '
        Me.pbAdd.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbAdd.Image = CType(resources.GetObject("pbAdd.Image"), System.Drawing.Image)
        Me.pbAdd.Location = New System.Drawing.Point(260, 8)
        Me.pbAdd.Name = "pbAdd"
        Me.pbAdd.Size = New System.Drawing.Size(30, 30)
        Me.pbAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbAdd.TabIndex = 9
        Me.pbAdd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbAdd, "Add a new item")
        '
        'pbRemove
        '
        Me.pbRemove.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbRemove.Image = CType(resources.GetObject("pbRemove.Image"), System.Drawing.Image)
        Me.pbRemove.Location = New System.Drawing.Point(300, 8)
        Me.pbRemove.Name = "pbRemove"
        Me.pbRemove.Size = New System.Drawing.Size(30, 30)
        Me.pbRemove.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbRemove.TabIndex = 10
        Me.pbRemove.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbRemove, "Remove selected item(s)")
        '
        'pbSettings
        '
        Me.pbSettings.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbSettings.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbSettings.Image = CType(resources.GetObject("pbSettings.Image"), System.Drawing.Image)
        Me.pbSettings.Location = New System.Drawing.Point(340, 8)
        Me.pbSettings.Name = "pbSettings"
        Me.pbSettings.Size = New System.Drawing.Size(30, 30)
        Me.pbSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbSettings.TabIndex = 11
        Me.pbSettings.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbSettings, "Open the Preferences dialog")
        '
        'pbClose
        '
        Me.pbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbClose.Image = CType(resources.GetObject("pbClose.Image"), System.Drawing.Image)
        Me.pbClose.Location = New System.Drawing.Point(472, 8)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(30, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 12
        Me.pbClose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbClose, "Close the application")
        '
        'pbStop
        '
        Me.pbStop.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbStop.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbStop.Image = CType(resources.GetObject("pbStop.Image"), System.Drawing.Image)
        Me.pbStop.Location = New System.Drawing.Point(180, 8)
        Me.pbStop.Name = "pbStop"
        Me.pbStop.Size = New System.Drawing.Size(30, 30)
        Me.pbStop.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbStop.TabIndex = 13
        Me.pbStop.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbStop, "Stop the monitor")
        Me.pbStop.Visible = False
        '
        'pbSearch
        '
        Me.pbSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pbSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbSearch.Image = CType(resources.GetObject("pbSearch.Image"), System.Drawing.Image)
        Me.pbSearch.Location = New System.Drawing.Point(220, 8)
        Me.pbSearch.Name = "pbSearch"
        Me.pbSearch.Size = New System.Drawing.Size(30, 30)
        Me.pbSearch.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbSearch.TabIndex = 15
        Me.pbSearch.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbSearch, "Search ebay, Import from web page or by seller name")
        '
        'lblControlBarBG
        '
        Me.lblControlBarBG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblControlBarBG.BackColor = System.Drawing.Color.White
        Me.lblControlBarBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblControlBarBG.Location = New System.Drawing.Point(0, 0)
        Me.lblControlBarBG.Name = "lblControlBarBG"
        Me.lblControlBarBG.Size = New System.Drawing.Size(520, 48)
        Me.lblControlBarBG.TabIndex = 1
        '
        'pbControlBarImage
        '
        Me.pbControlBarImage.Image = CType(resources.GetObject("pbControlBarImage.Image"), System.Drawing.Image)
        Me.pbControlBarImage.Location = New System.Drawing.Point(2, 3)
        Me.pbControlBarImage.Name = "pbControlBarImage"
        Me.pbControlBarImage.Size = New System.Drawing.Size(85, 41)
        Me.pbControlBarImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbControlBarImage.TabIndex = 7
        Me.pbControlBarImage.TabStop = False
        '
        'clmStartPrice
        '
        Me.clmStartPrice.Text = "Start Price"
        '
        'clmPostTo
        '
        Me.clmPostTo.Text = "Post To"
        '
        'clmItemLocation
        '
        Me.clmItemLocation.Text = "Item Location"
        '
        'clmBids
        '
        Me.clmBids.Text = "Bids"
        '
        'clmSeller
        '
        Me.clmSeller.Text = "Seller"
        '
        'clmStartTime
        '
        Me.clmStartTime.Text = "Start Time"
        '
        'clmDuration
        '
        Me.clmDuration.Text = "Duration"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem9, Me.MenuItem20, Me.MenuItem16, Me.MenuItem19})
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 0
        Me.MenuItem9.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOpenWatchList, Me.mnuSaveWatchList, Me.mnuSaveAsCSV, Me.MenuItem14, Me.mnuExitMain})
        Me.MenuItem9.Shortcut = System.Windows.Forms.Shortcut.CtrlF
        Me.MenuItem9.Text = "File"
        '
        'mnuOpenWatchList
        '
        Me.mnuOpenWatchList.Index = 0
        Me.mnuOpenWatchList.Text = "Open"
        '
        'mnuSaveWatchList
        '
        Me.mnuSaveWatchList.Index = 1
        Me.mnuSaveWatchList.Text = "Save"
        '
        'mnuSaveAsCSV
        '
        Me.mnuSaveAsCSV.Index = 2
        Me.mnuSaveAsCSV.Text = "Save As CSV"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 3
        Me.MenuItem14.Text = "-"
        '
        'mnuExitMain
        '
        Me.mnuExitMain.Index = 4
        Me.mnuExitMain.Text = "Exit"
        '
        'MenuItem20
        '
        Me.MenuItem20.Index = 1
        Me.MenuItem20.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuStartMain, Me.mnuAddNewMain, Me.mnuRemoveMain, Me.mnuAddSearchURL, Me.MenuItem27, Me.mnuSelectAllMain, Me.mnuClearAlertsMain, Me.MenuItem31, Me.mnuPreferencesMain})
        Me.MenuItem20.Text = "Edit"
        '
        'mnuStartMain
        '
        Me.mnuStartMain.Index = 0
        Me.mnuStartMain.Text = "Start Monitor"
        '
        'mnuAddNewMain
        '
        Me.mnuAddNewMain.Index = 1
        Me.mnuAddNewMain.Text = "Add New Item"
        '
        'mnuRemoveMain
        '
        Me.mnuRemoveMain.Index = 2
        Me.mnuRemoveMain.Text = "Delete Selected Item(s)"
        '
        'mnuAddSearchURL
        '
        Me.mnuAddSearchURL.Index = 3
        Me.mnuAddSearchURL.Text = "Search or import eBay items"
        '
        'MenuItem27
        '
        Me.MenuItem27.Index = 4
        Me.MenuItem27.Text = "-"
        '
        'mnuSelectAllMain
        '
        Me.mnuSelectAllMain.Index = 5
        Me.mnuSelectAllMain.Text = "Select All"
        '
        'mnuClearAlertsMain
        '
        Me.mnuClearAlertsMain.Index = 6
        Me.mnuClearAlertsMain.Text = "Clear Alerts"
        '
        'MenuItem31
        '
        Me.MenuItem31.Index = 7
        Me.MenuItem31.Text = "-"
        '
        'mnuPreferencesMain
        '
        Me.mnuPreferencesMain.Index = 8
        Me.mnuPreferencesMain.Text = "Preferences"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuToggleBrowser, Me.mnuToggleControlBar, Me.mnuColumnsMain})
        Me.MenuItem16.Text = "View"
        '
        'mnuToggleBrowser
        '
        Me.mnuToggleBrowser.Index = 0
        Me.mnuToggleBrowser.Text = "Integrated Browser"
        '
        'mnuToggleControlBar
        '
        Me.mnuToggleControlBar.Index = 1
        Me.mnuToggleControlBar.Text = "Control Bar"
        '
        'mnuColumnsMain
        '
        Me.mnuColumnsMain.Index = 2
        Me.mnuColumnsMain.Text = "Columns"
        '
        'MenuItem19
        '
        Me.MenuItem19.Index = 3
        Me.MenuItem19.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBrowseHelp, Me.mnuBrowseHomePage, Me.mnuGetLicenseKey, Me.MenuItem10, Me.mnuAbout})
        Me.MenuItem19.Text = "Help"
        '
        'mnuBrowseHelp
        '
        Me.mnuBrowseHelp.Index = 0
        Me.mnuBrowseHelp.Text = "Browse Online Help"
        '
        'mnuBrowseHomePage
        '
        Me.mnuBrowseHomePage.Index = 1
        Me.mnuBrowseHomePage.Text = "Browse Home Page"
        '
        'mnuGetLicenseKey
        '
        Me.mnuGetLicenseKey.Index = 2
        Me.mnuGetLicenseKey.Text = "Add A License Key"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 3
        Me.MenuItem10.Text = "-"
        '
        'mnuAbout
        '
        Me.mnuAbout.Index = 4
        Me.mnuAbout.Text = "About"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "xml"
        Me.OpenFileDialog1.Filter = "List files|*.xml"
        Me.OpenFileDialog1.InitialDirectory = "watches"
        Me.OpenFileDialog1.Title = "Select the item list to import"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xml"
        Me.SaveFileDialog1.Filter = "List files|*.xml"
        Me.SaveFileDialog1.InitialDirectory = "watches"
        Me.SaveFileDialog1.Title = "Select the item list save location"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.lvWatches)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Location = New System.Drawing.Point(8, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 336)
        Me.Panel1.TabIndex = 17
        '
        'lvWatches
        '
        Me.lvWatches.AllowDrop = True
        Me.lvWatches.BackColor = System.Drawing.Color.White
        Me.lvWatches.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.clmTitle, Me.clmItemNumber, Me.clmPrice, Me.clmStartPrice, Me.clmBuyItNowPrice, Me.clmPostage, Me.clmPostTo, Me.clmItemLocation, Me.clmQuantity, Me.clmBids, Me.clmHighestBidder, Me.clmSeller, Me.clmStartTime, Me.clmEndTime, Me.clmTimeLeft, Me.clmDuration, Me.clmLastChecked})
        Me.lvWatches.ContextMenu = Me.ContextMenu1
        Me.lvWatches.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lvWatches.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvWatches.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvWatches.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lvWatches.FullRowSelect = True
        Me.lvWatches.HideSelection = False
        Me.lvWatches.Location = New System.Drawing.Point(0, 0)
        Me.lvWatches.Name = "lvWatches"
        Me.lvWatches.Size = New System.Drawing.Size(504, 333)
        Me.lvWatches.SmallImageList = Me.ImageList1
        Me.lvWatches.TabIndex = 14
        Me.lvWatches.View = System.Windows.Forms.View.Details
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 333)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(504, 3)
        Me.Splitter1.TabIndex = 21
        Me.Splitter1.TabStop = False
        '
        'AxWebBrowser1
        '
        Me.AxWebBrowser1.ContainingControl = Me
        Me.AxWebBrowser1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxWebBrowser1.Enabled = True
        Me.AxWebBrowser1.Location = New System.Drawing.Point(0, 248)
        Me.AxWebBrowser1.OcxState = CType(resources.GetObject("AxWebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWebBrowser1.Size = New System.Drawing.Size(488, 104)
        Me.AxWebBrowser1.TabIndex = 20
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 399)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sbPanel1, Me.sbpStatus, Me.sbPanel3, Me.sbpCounter, Me.sbPanel4})
        Me.StatusBar1.ShowPanels = True
        Me.StatusBar1.Size = New System.Drawing.Size(520, 18)
        Me.StatusBar1.TabIndex = 18
        '
        'sbPanel1
        '
        Me.sbPanel1.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.sbPanel1.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbPanel1.Text = "Status:"
        Me.sbPanel1.Width = 40
        '
        'sbpStatus
        '
        Me.sbpStatus.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpStatus.Text = "Stopped"
        Me.sbpStatus.Width = 55
        '
        'sbPanel3
        '
        Me.sbPanel3.Alignment = System.Windows.Forms.HorizontalAlignment.Right
        Me.sbPanel3.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbPanel3.Text = "Listed (Pending - Active - Ended - Failed):"
        Me.sbPanel3.Width = 205
        '
        'sbpCounter
        '
        Me.sbpCounter.Alignment = System.Windows.Forms.HorizontalAlignment.Center
        Me.sbpCounter.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Contents
        Me.sbpCounter.Text = "0 / 0 / 0 / 0"
        Me.sbpCounter.Width = 67
        '
        'sbPanel4
        '
        Me.sbPanel4.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.sbPanel4.BorderStyle = System.Windows.Forms.StatusBarPanelBorderStyle.None
        Me.sbPanel4.Width = 137
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 417)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pbSearch)
        Me.Controls.Add(Me.pbStop)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbSettings)
        Me.Controls.Add(Me.pbRemove)
        Me.Controls.Add(Me.pbAdd)
        Me.Controls.Add(Me.pbStart)
        Me.Controls.Add(Me.pbControlBarImage)
        Me.Controls.Add(Me.lblControlBarBG)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(400, 200)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eBay Item Watcher"
        Me.Panel1.ResumeLayout(False)
        CType(Me.AxWebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbpCounter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sbPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemove As System.Windows.Forms.MenuItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents mnuAddNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenURL As System.Windows.Forms.MenuItem
    Friend WithEvents ContextMenu1 As System.Windows.Forms.ContextMenu
    Friend WithEvents clmQuantity As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmBuyItNowPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenu2 As System.Windows.Forms.ContextMenu
    Friend WithEvents clmLastChecked As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuRestore As System.Windows.Forms.MenuItem
    Friend WithEvents clmEndTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStart As System.Windows.Forms.MenuItem
    Friend WithEvents clmTimeLeft As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmSeller As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents pbSearch As System.Windows.Forms.PictureBox
    Friend WithEvents mnuPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents clmHighestBidder As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmPostage As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHighBidder As System.Windows.Forms.MenuItem
    Friend WithEvents clmPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuHighBidderEnable As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHighBidderDisable As System.Windows.Forms.MenuItem
    Friend WithEvents clmItemNumber As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuShowDetail As System.Windows.Forms.MenuItem
    Friend WithEvents clmTitle As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPriceChangedEnable As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPriceChangedDisabled As System.Windows.Forms.MenuItem
    Friend WithEvents pbStart As System.Windows.Forms.PictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pbAdd As System.Windows.Forms.PictureBox
    Friend WithEvents pbRemove As System.Windows.Forms.PictureBox
    Friend WithEvents pbSettings As System.Windows.Forms.PictureBox
    Friend WithEvents pbStop As System.Windows.Forms.PictureBox
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuantityAlertEnable As System.Windows.Forms.MenuItem
    Friend WithEvents mnuQuantityAlertDisable As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRefresh As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddSearchURL As System.Windows.Forms.MenuItem
    Friend WithEvents sbPanel4 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuGetLicenseKey As System.Windows.Forms.MenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents clmStartPrice As System.Windows.Forms.ColumnHeader
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents mnuSaveAsCSV As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBrowseHomePage As System.Windows.Forms.MenuItem
    Friend WithEvents lblControlBarBG As System.Windows.Forms.Label
    Friend WithEvents mnuBrowseHelp As System.Windows.Forms.MenuItem
    Friend WithEvents pbControlBarImage As System.Windows.Forms.PictureBox
    Friend WithEvents mnuStartMain As System.Windows.Forms.MenuItem
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents sbpCounter As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuAbout As System.Windows.Forms.MenuItem
    Friend WithEvents mnuColumnsMain As System.Windows.Forms.MenuItem
    Friend WithEvents clmPostTo As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuToggleControlBar As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPreferencesMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearAlertsMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectAllMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRemoveMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAddNewMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExitMain As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSaveWatchList As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOpenWatchList As System.Windows.Forms.MenuItem
    Friend WithEvents sbPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents clmItemLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents MenuItem31 As System.Windows.Forms.MenuItem
    Friend WithEvents clmBids As System.Windows.Forms.ColumnHeader
    Friend WithEvents clmDuration As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents AxWebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents mnuToggleBrowser As System.Windows.Forms.MenuItem
    Friend WithEvents lvWatches As ListViewVBX.ListViewVBX.ListViewFF
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents MenuItem27 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem20 As System.Windows.Forms.MenuItem
    Friend WithEvents sbpStatus As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem19 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuEnableAllAlerts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuClearAlerts As System.Windows.Forms.MenuItem
    Friend WithEvents clmStartTime As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuDisableAllAlerts As System.Windows.Forms.MenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.MenuItem
    Friend WithEvents mnuAuctionEndDisable As System.Windows.Forms.MenuItem
    Friend WithEvents sbPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnuAuctionEndEnable As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewBidEnable As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewBidDisable As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
End Class
