Partial Class frmDetail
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtItemURL As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtItemNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtBuyItNowPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtHighestBidder As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTimeLeft As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLastChecked As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtEndTime As System.Windows.Forms.TextBox
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents pbOpen As System.Windows.Forms.PictureBox
    Friend WithEvents txtQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkQuantityChanged As System.Windows.Forms.CheckBox
    Friend WithEvents chkPriceChanged As System.Windows.Forms.CheckBox
    Friend WithEvents chkHighestBidderChanged As System.Windows.Forms.CheckBox
    Friend WithEvents chkAuctionEnds As System.Windows.Forms.CheckBox
    Friend WithEvents lblAboutToEnd As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtStartingBid As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtPostTo As System.Windows.Forms.TextBox
    Friend WithEvents txtHistory As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtStartTime As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtDuration As System.Windows.Forms.TextBox
    Friend WithEvents chkNewBid As System.Windows.Forms.CheckBox
    Friend WithEvents txtPostage As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmDetail))
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtItemURL = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtItemNumber = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtBuyItNowPrice = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtHighestBidder = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTimeLeft = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtLastChecked = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtEndTime = New System.Windows.Forms.TextBox
        Me.pbClose = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.pbOpen = New System.Windows.Forms.PictureBox
        Me.txtQuantity = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkNewBid = New System.Windows.Forms.CheckBox
        Me.chkPriceChanged = New System.Windows.Forms.CheckBox
        Me.chkQuantityChanged = New System.Windows.Forms.CheckBox
        Me.chkHighestBidderChanged = New System.Windows.Forms.CheckBox
        Me.chkAuctionEnds = New System.Windows.Forms.CheckBox
        Me.lblAboutToEnd = New System.Windows.Forms.Label
        Me.txtStartingBid = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtHistory = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtStartTime = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtDuration = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtPostage = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtPostTo = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(88, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 23)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Item URL"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemURL
        '
        Me.txtItemURL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemURL.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtItemURL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemURL.Location = New System.Drawing.Point(184, 56)
        Me.txtItemURL.Name = "txtItemURL"
        Me.txtItemURL.ReadOnly = True
        Me.txtItemURL.Size = New System.Drawing.Size(184, 13)
        Me.txtItemURL.TabIndex = 0
        Me.txtItemURL.TabStop = False
        Me.txtItemURL.Text = ""
        '
        'txtTitle
        '
        Me.txtTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTitle.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTitle.Location = New System.Drawing.Point(184, 80)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.ReadOnly = True
        Me.txtTitle.Size = New System.Drawing.Size(184, 13)
        Me.txtTitle.TabIndex = 1
        Me.txtTitle.TabStop = False
        Me.txtTitle.Text = ""
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(88, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Title"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtItemNumber
        '
        Me.txtItemNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtItemNumber.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtItemNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtItemNumber.Location = New System.Drawing.Point(184, 104)
        Me.txtItemNumber.Name = "txtItemNumber"
        Me.txtItemNumber.ReadOnly = True
        Me.txtItemNumber.Size = New System.Drawing.Size(184, 13)
        Me.txtItemNumber.TabIndex = 2
        Me.txtItemNumber.TabStop = False
        Me.txtItemNumber.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(88, 104)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 23)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Item Number"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPrice.Location = New System.Drawing.Point(96, 136)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.ReadOnly = True
        Me.txtPrice.Size = New System.Drawing.Size(88, 13)
        Me.txtPrice.TabIndex = 3
        Me.txtPrice.TabStop = False
        Me.txtPrice.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Price"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBuyItNowPrice
        '
        Me.txtBuyItNowPrice.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtBuyItNowPrice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtBuyItNowPrice.Location = New System.Drawing.Point(96, 160)
        Me.txtBuyItNowPrice.Name = "txtBuyItNowPrice"
        Me.txtBuyItNowPrice.ReadOnly = True
        Me.txtBuyItNowPrice.Size = New System.Drawing.Size(88, 13)
        Me.txtBuyItNowPrice.TabIndex = 4
        Me.txtBuyItNowPrice.TabStop = False
        Me.txtBuyItNowPrice.Text = ""
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Buy it now price"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHighestBidder
        '
        Me.txtHighestBidder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHighestBidder.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtHighestBidder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHighestBidder.Location = New System.Drawing.Point(280, 184)
        Me.txtHighestBidder.Name = "txtHighestBidder"
        Me.txtHighestBidder.ReadOnly = True
        Me.txtHighestBidder.Size = New System.Drawing.Size(88, 13)
        Me.txtHighestBidder.TabIndex = 8
        Me.txtHighestBidder.TabStop = False
        Me.txtHighestBidder.Text = ""
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(192, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 23)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Highest Bidder"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(192, 304)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 23)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "End Time"
        '
        'txtTimeLeft
        '
        Me.txtTimeLeft.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTimeLeft.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtTimeLeft.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtTimeLeft.Location = New System.Drawing.Point(280, 328)
        Me.txtTimeLeft.Name = "txtTimeLeft"
        Me.txtTimeLeft.ReadOnly = True
        Me.txtTimeLeft.Size = New System.Drawing.Size(88, 13)
        Me.txtTimeLeft.TabIndex = 14
        Me.txtTimeLeft.TabStop = False
        Me.txtTimeLeft.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(192, 328)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 23)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Time Left"
        '
        'txtLastChecked
        '
        Me.txtLastChecked.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastChecked.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtLastChecked.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLastChecked.Location = New System.Drawing.Point(280, 376)
        Me.txtLastChecked.Name = "txtLastChecked"
        Me.txtLastChecked.ReadOnly = True
        Me.txtLastChecked.Size = New System.Drawing.Size(88, 13)
        Me.txtLastChecked.TabIndex = 16
        Me.txtLastChecked.TabStop = False
        Me.txtLastChecked.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(192, 376)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 23)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Last Checked"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(8, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 72)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'txtEndTime
        '
        Me.txtEndTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEndTime.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtEndTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtEndTime.Location = New System.Drawing.Point(280, 304)
        Me.txtEndTime.Name = "txtEndTime"
        Me.txtEndTime.ReadOnly = True
        Me.txtEndTime.Size = New System.Drawing.Size(88, 13)
        Me.txtEndTime.TabIndex = 13
        Me.txtEndTime.TabStop = False
        Me.txtEndTime.Text = ""
        '
        'pbClose
        '
        Me.pbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbClose.Image = CType(resources.GetObject("pbClose.Image"), System.Drawing.Image)
        Me.pbClose.Location = New System.Drawing.Point(344, 8)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(30, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 26
        Me.pbClose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbClose, "Close dialog")
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(1, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(85, 41)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 25
        Me.PictureBox2.TabStop = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(384, 48)
        Me.Label10.TabIndex = 3
        '
        'pbOpen
        '
        Me.pbOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbOpen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbOpen.Image = CType(resources.GetObject("pbOpen.Image"), System.Drawing.Image)
        Me.pbOpen.Location = New System.Drawing.Point(296, 8)
        Me.pbOpen.Name = "pbOpen"
        Me.pbOpen.Size = New System.Drawing.Size(30, 30)
        Me.pbOpen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbOpen.TabIndex = 27
        Me.pbOpen.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbOpen, "Open auction web page")
        '
        'txtQuantity
        '
        Me.txtQuantity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtQuantity.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtQuantity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQuantity.Location = New System.Drawing.Point(280, 136)
        Me.txtQuantity.Name = "txtQuantity"
        Me.txtQuantity.ReadOnly = True
        Me.txtQuantity.Size = New System.Drawing.Size(88, 13)
        Me.txtQuantity.TabIndex = 6
        Me.txtQuantity.TabStop = False
        Me.txtQuantity.Text = ""
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(192, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 23)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Quantity"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNewBid)
        Me.GroupBox1.Controls.Add(Me.chkPriceChanged)
        Me.GroupBox1.Controls.Add(Me.chkQuantityChanged)
        Me.GroupBox1.Controls.Add(Me.chkHighestBidderChanged)
        Me.GroupBox1.Controls.Add(Me.chkAuctionEnds)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 208)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(168, 152)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alert me when:"
        '
        'chkNewBid
        '
        Me.chkNewBid.Location = New System.Drawing.Point(8, 120)
        Me.chkNewBid.Name = "chkNewBid"
        Me.chkNewBid.Size = New System.Drawing.Size(144, 24)
        Me.chkNewBid.TabIndex = 4
        Me.chkNewBid.Text = "New bid is made"
        '
        'chkPriceChanged
        '
        Me.chkPriceChanged.Location = New System.Drawing.Point(8, 48)
        Me.chkPriceChanged.Name = "chkPriceChanged"
        Me.chkPriceChanged.Size = New System.Drawing.Size(144, 24)
        Me.chkPriceChanged.TabIndex = 1
        Me.chkPriceChanged.Text = "Price Changes"
        '
        'chkQuantityChanged
        '
        Me.chkQuantityChanged.Location = New System.Drawing.Point(8, 72)
        Me.chkQuantityChanged.Name = "chkQuantityChanged"
        Me.chkQuantityChanged.Size = New System.Drawing.Size(144, 24)
        Me.chkQuantityChanged.TabIndex = 2
        Me.chkQuantityChanged.Text = "Quantity Changes"
        '
        'chkHighestBidderChanged
        '
        Me.chkHighestBidderChanged.Location = New System.Drawing.Point(8, 24)
        Me.chkHighestBidderChanged.Name = "chkHighestBidderChanged"
        Me.chkHighestBidderChanged.Size = New System.Drawing.Size(152, 24)
        Me.chkHighestBidderChanged.TabIndex = 0
        Me.chkHighestBidderChanged.Text = "Highest Bidder Changes"
        '
        'chkAuctionEnds
        '
        Me.chkAuctionEnds.Location = New System.Drawing.Point(8, 96)
        Me.chkAuctionEnds.Name = "chkAuctionEnds"
        Me.chkAuctionEnds.Size = New System.Drawing.Size(144, 24)
        Me.chkAuctionEnds.TabIndex = 3
        Me.chkAuctionEnds.Text = "Auction Ends"
        '
        'lblAboutToEnd
        '
        Me.lblAboutToEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAboutToEnd.ForeColor = System.Drawing.Color.Red
        Me.lblAboutToEnd.Location = New System.Drawing.Point(0, 376)
        Me.lblAboutToEnd.Name = "lblAboutToEnd"
        Me.lblAboutToEnd.Size = New System.Drawing.Size(176, 23)
        Me.lblAboutToEnd.TabIndex = 31
        Me.lblAboutToEnd.Text = "This auction is about to end."
        Me.lblAboutToEnd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAboutToEnd.Visible = False
        '
        'txtStartingBid
        '
        Me.txtStartingBid.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtStartingBid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStartingBid.Location = New System.Drawing.Point(96, 184)
        Me.txtStartingBid.Name = "txtStartingBid"
        Me.txtStartingBid.ReadOnly = True
        Me.txtStartingBid.Size = New System.Drawing.Size(88, 13)
        Me.txtStartingBid.TabIndex = 5
        Me.txtStartingBid.TabStop = False
        Me.txtStartingBid.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 176)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 23)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Starting Bid"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHistory
        '
        Me.txtHistory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtHistory.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtHistory.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtHistory.Location = New System.Drawing.Point(280, 160)
        Me.txtHistory.Name = "txtHistory"
        Me.txtHistory.ReadOnly = True
        Me.txtHistory.Size = New System.Drawing.Size(88, 13)
        Me.txtHistory.TabIndex = 7
        Me.txtHistory.TabStop = False
        Me.txtHistory.Text = ""
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(192, 160)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 23)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "History"
        '
        'txtStartTime
        '
        Me.txtStartTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartTime.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtStartTime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStartTime.Location = New System.Drawing.Point(280, 280)
        Me.txtStartTime.Name = "txtStartTime"
        Me.txtStartTime.ReadOnly = True
        Me.txtStartTime.Size = New System.Drawing.Size(88, 13)
        Me.txtStartTime.TabIndex = 12
        Me.txtStartTime.TabStop = False
        Me.txtStartTime.Text = ""
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(192, 280)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(88, 23)
        Me.Label14.TabIndex = 37
        Me.Label14.Text = "Start Time"
        '
        'txtDuration
        '
        Me.txtDuration.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDuration.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtDuration.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDuration.Location = New System.Drawing.Point(280, 352)
        Me.txtDuration.Name = "txtDuration"
        Me.txtDuration.ReadOnly = True
        Me.txtDuration.Size = New System.Drawing.Size(88, 13)
        Me.txtDuration.TabIndex = 15
        Me.txtDuration.TabStop = False
        Me.txtDuration.Text = ""
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(192, 352)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 23)
        Me.Label15.TabIndex = 39
        Me.Label15.Text = "Duration"
        '
        'txtPostage
        '
        Me.txtPostage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPostage.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPostage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPostage.Location = New System.Drawing.Point(280, 208)
        Me.txtPostage.Name = "txtPostage"
        Me.txtPostage.ReadOnly = True
        Me.txtPostage.Size = New System.Drawing.Size(88, 13)
        Me.txtPostage.TabIndex = 9
        Me.txtPostage.TabStop = False
        Me.txtPostage.Text = ""
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(192, 208)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 23)
        Me.Label16.TabIndex = 41
        Me.Label16.Text = "Postage Cost"
        '
        'txtPostTo
        '
        Me.txtPostTo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPostTo.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtPostTo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtPostTo.Location = New System.Drawing.Point(280, 232)
        Me.txtPostTo.Name = "txtPostTo"
        Me.txtPostTo.ReadOnly = True
        Me.txtPostTo.Size = New System.Drawing.Size(88, 13)
        Me.txtPostTo.TabIndex = 10
        Me.txtPostTo.TabStop = False
        Me.txtPostTo.Text = ""
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(192, 232)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 23)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Ship To"
        '
        'txtLocation
        '
        Me.txtLocation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLocation.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocation.Location = New System.Drawing.Point(280, 256)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(88, 13)
        Me.txtLocation.TabIndex = 11
        Me.txtLocation.TabStop = False
        Me.txtLocation.Text = ""
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(192, 256)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 23)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "Location"
        '
        'frmDetail
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(384, 406)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtPostTo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtPostage)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtDuration)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtStartTime)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtHistory)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtStartingBid)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblAboutToEnd)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtQuantity)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.pbOpen)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtEndTime)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtLastChecked)
        Me.Controls.Add(Me.txtTimeLeft)
        Me.Controls.Add(Me.txtHighestBidder)
        Me.Controls.Add(Me.txtBuyItNowPrice)
        Me.Controls.Add(Me.txtPrice)
        Me.Controls.Add(Me.txtItemNumber)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtItemURL)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(392, 440)
        Me.Name = "frmDetail"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "Ebay Item Detail"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
