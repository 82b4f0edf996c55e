Imports System.Threading

''' <summary>
''' One test a job of the program, run through its forms as Sub Main joins them.
''' </summary>
Public Class JobTests

    Public Sub New()
        Start()
    End Sub

    Private Shared Sub ClickOn(ByVal Target As Control)
        ' PictureBox has no PerformClick, so the protected OnClick is invoked through reflection
        ' to raise the same Click handlers that a user's click would.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

    Private Shared Sub SelectOnly(ByVal Item As AuctionItem)
        For Each oRow As ListViewItem In MainForm.lvWatches.Items
            ' Deselects every other row, so menu commands that act on the selection touch this
            ' item only.
            oRow.Selected = oRow Is Item.ListViewItem
        Next
    End Sub

    <Fact>
    Public Sub AddItemTurnsAnItemNumberIntoItsPageAddress()
        Dim oForm As New frmAddItem
        oForm.Show()
        oForm.txtItemDetail.Text = "120001"
        oForm.butAdd.PerformClick()
        oForm.Close()
        ' The bare number "120001" must come back keyed as ITEM_URL & "120001", with the
        ' placeholder title "New Item" until a check fills it in.
        Dim oItem As AuctionItem = AuctionItems(ITEM_URL & "120001")
        Assert.Equal("New Item", oItem.Title)
        Assert.Equal(ITEM_URL & "120001", oItem.ListViewItem.Tag)
    End Sub

    <Fact>
    Public Sub CheckingAnItemFillsItsRowFromItsPage()
        Dim oItem As AuctionItem = NewItem("110001")
        ' CheckItem runs on the test thread, and the assertions that follow rely on the item's
        ' fields being filled by the time it returns.
        Monitor.CheckItem(oItem)
        Assert.Equal(AuctionItemState.Success, oItem.State)
        Assert.Equal("Brass Desk Lamp", oItem.Title)
        Assert.Equal("lampfan", oItem.HighestBidder)
        Assert.Equal("oldthings", oItem.Seller)
        Assert.Equal("http://pics.ebay.com/item/110001.png", oItem.ImageURL)
        ' Only the shape is checked, such as "2d 04h 10m", not the value.
        Assert.Matches("^\d+d \d\dh \d\dm$", oItem.TimeLeft)
        Assert.False(oItem.FirstCheck)
        ' The row's text changes only once WaitFor pumps the window thread's messages.
        Assert.True(WaitFor(Function() oItem.ListViewItem.SubItems(MainForm.clmTitle.Index).Text = "Brass Desk Lamp"))
    End Sub

    <Fact>
    Public Sub AnEndedAuctionEndsAndAnUnknownItemFails()
        Dim oEnded As AuctionItem = NewItem("110003")
        Dim oUnknown As AuctionItem = NewItem("999999")
        Monitor.CheckItem(oEnded)
        Monitor.CheckItem(oUnknown)
        Assert.Equal(AuctionItemState.Ended, oEnded.State)
        Assert.Equal(AuctionItemState.Failed, oUnknown.State)
        ' An item number the site doesn't know fails and gets this fixed title instead of page
        ' details.
        Assert.Equal("Invalid Web Address - Can't resolve details.", oUnknown.Title)
    End Sub

    <Fact>
    Public Sub APriceChangeAlertsOnlyTheItemWatchingThePrice()
        Dim oWatched As AuctionItem = NewItem("110004")
        Dim oOther As AuctionItem = NewItem("110005")
        ' Only this item watches its price; the other one shows that a price change alone raises
        ' no alert.
        oWatched.AlertPriceChanged = True
        Dim colAlerts As New ArrayList
        AddHandler oWatched.Alert, Sub(c, t) colAlerts.Add(t)
        AddHandler oOther.Alert, Sub(c, t) colAlerts.Add(t)
        Monitor.CheckItem(oWatched)
        Monitor.CheckItem(oOther)
        ' The first checks only record the starting prices, so neither item alerts yet.
        Assert.Empty(colAlerts)
        ' SetListing rewrites the site's data file, so the next checks see the new prices.
        SetListing("110004", "price", "£31.00")
        SetListing("110005", "price", "£23.00")
        Monitor.CheckItem(oWatched)
        Monitor.CheckItem(oOther)
        Assert.Equal("£23.00", oOther.Price)
        Assert.Equal(New Object() {Alerter.AlertTypes.PriceChanged}, colAlerts.ToArray)
        ' The alert reaches the Alerter, which has this thread, the windows' own, mark it on the item.
        Thread.Sleep(1500)
        ' Without message pumping the flag is still false after the sleep, which shows that the
        ' marking waits for the window thread.
        Assert.False(oWatched.ActiveAlertPriceChanged)
        Assert.True(WaitFor(Function() oWatched.ActiveAlertPriceChanged))
    End Sub

    <Fact>
    Public Sub StartChecksEveryItemAgainUntilStop()
        Dim oItem As AuctionItem = NewItem("110002")
        ' A refresh duration of 1 lets a second round start well within WaitFor's ten seconds.
        AppSettings.AppValues.RefreshDuration = 1
        ' mnuStartMain toggles: this click starts the monitor, and the click in Finally stops it.
        MainForm.mnuStartMain.PerformClick()
        Try
            Assert.True(Monitor.IsRunning)
            ' Every item in the shared list leaving Pending marks the end of the first round.
            Assert.True(WaitFor(Function() AuctionItems.Cast(Of AuctionItem).All(Function(i) i.State <> AuctionItemState.Pending)))
            Dim dtFirst As Date = oItem.LastChecked
            Assert.True(WaitFor(Function() oItem.LastChecked > dtFirst))
            Assert.True(WaitFor(Function() MainForm.sbpStatus.Text = "Running"))
        Finally
            ' Stopping and restoring 60 happen in Finally, because later tests share the monitor
            ' and settings even when an assertion fails here.
            MainForm.mnuStartMain.PerformClick()
            AppSettings.AppValues.RefreshDuration = 60
        End Try
        Assert.False(Monitor.IsRunning)
        ' The pause lets a check already under way finish before LastChecked is sampled; after
        ' that, no new round may move it.
        Thread.Sleep(300)
        Dim dtStopped As Date = oItem.LastChecked
        Thread.Sleep(1500)
        Assert.Equal(dtStopped, oItem.LastChecked)
        Assert.Equal(AuctionItemState.Pending, oItem.State)
    End Sub

    <Fact>
    Public Sub SearchImportsTheItemsOfATermAPageOrASeller()
        For Each strNumber As String In New String() {"110001", "110002", "110003", "110004", "110005"}
            ' Removes the items that earlier tests added, so each import's count starts from a
            ' known list.
            AuctionItems.Remove(AuctionItems(ITEM_URL & strNumber))
        Next
        Dim oForm As New frmSearch
        oForm.Show()
        oForm.butImport.PerformClick()
        ' Importing with an empty box sends nothing and leaves the label empty.
        Assert.Equal("", oForm.lblResult.Text)
        Assert.Null(AuctionItems(ITEM_URL & "110001"))
        oForm.txtSearch.Text = "brass"
        oForm.butImport.PerformClick()
        Assert.Equal("2 items added.", oForm.lblResult.Text)
        Assert.NotNull(AuctionItems(ITEM_URL & "110002"))
        ' Both brass items are in the list already, so only the knife is new.
        oForm.txtSearch.Text = "http://search.ebay.com/search/search.dll?satitle=s"
        oForm.butImport.PerformClick()
        Assert.Equal("1 items added.", oForm.lblResult.Text)
        ' A seller name is not an absolute address, so the seller option decides which listing is
        ' read.
        oForm.rbSeller.Checked = True
        oForm.txtSearch.Text = "woodworks"
        oForm.butImport.PerformClick()
        Assert.Equal("1 items added.", oForm.lblResult.Text)
        oForm.Close()
        Assert.Null(AuctionItems(ITEM_URL & "110003"))
        ' The three imports added four items (2 + 1 + 1), and 110003, which none of the pages
        ' links, stays out of the list.
        Assert.Equal(4, AuctionItems.Cast(Of AuctionItem).Count(Function(i) i.ItemURL.StartsWith(ITEM_URL & "11000")))
    End Sub

    <Fact>
    Public Sub TheLicenceCheckRefusesAnEmptyKeyAtOnceAndTheSiteRefusesAKey()
        Dim oForm As New frmValidate
        oForm.Show()
        oForm.butValidate.PerformClick()
        Assert.Equal("Please enter a license key.", oForm.lblResult.Text)
        oForm.txtLicenseKey.Text = "ABCD-1234"
        oForm.butValidate.PerformClick()
        ' The site's reply is shown word for word as the result.
        Assert.Equal("The license key is not valid.", oForm.lblResult.Text)
        oForm.Close()
    End Sub

    <Fact>
    Public Sub PreferencesShowAndKeepTheSettings()
        AppSettings.AppValues.MaxQueries = 7
        Dim oForm As New frmSettings
        oForm.Show()
        ' The form shows the stored MaxQueries value on its slider when it opens.
        Assert.Equal(7, oForm.tbMaxConnections.Value)
        oForm.tbRefreshDuration.Value = 30
        oForm.ddlTickerSpeed.Text = "Fast"
        ' Closing through the close image stores the slider and drop-down values in AppSettings.
        ClickOn(oForm.pbClose)
        Assert.Equal(30, AppSettings.AppValues.RefreshDuration)
        Assert.Equal(TickerSpeed.Fast, AppSettings.AppValues.TickerSpeed)
        AppSettings.AppValues.RefreshDuration = 60
    End Sub

    <Fact>
    Public Sub ATestAlertShowsItsBalloonAndReopensTheClosedTickerOnTheWindowsThread()
        ' The marquee's message count before the alert gives the index where the new message must
        ' appear.
        Dim oMarquee As TickerControls.Marquee = [Global].Ticker.Controls.OfType(Of TickerControls.Marquee).First
        Dim iBefore As Integer = oMarquee.Messages.Count
        Dim oForm As New frmSettings
        oForm.Show()
        oForm.ddlAlertStyle.Text = "Balloon"
        oForm.chkShowTicker.Checked = True
        ' Closed as a click on its end image does.
        [Global].Ticker.Hide()
        oForm.btnTestAlert.PerformClick()
        oForm.Close()
        ' The alert thread adds the alert, but only this thread, the windows' own, shows the ticker.
        Assert.True(SpinWait.SpinUntil(Function() oMarquee.Messages.Count = iBefore + 1, 10000))
        Thread.Sleep(300)
        ' Until this thread pumps messages, the ticker stays hidden even though the message is
        ' already there.
        Assert.False([Global].Ticker.Visible)
        Assert.True(WaitFor(Function() [Global].Ticker.Visible))
        Assert.Contains("This is a test alert message.", oMarquee.Messages(iBefore).ToString)
        ' The scrolling control's pointer messages reach it only if its window is this thread's too.
        Assert.False(oMarquee.InvokeRequired)
        Dim oBalloon As Func(Of Form) = Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Text.Contains("This is a test alert message."))
        Assert.True(WaitFor(Function() Not IsNothing(oBalloon())))
        ' The balloon window must also belong to this thread.
        Assert.False(oBalloon().InvokeRequired)
        ' Switched off again so that later alerts in other tests don't reopen the ticker.
        AppSettings.AppValues.ShowTicker = False
    End Sub

    <Fact>
    Public Sub HoveringTheListShowsTheInfoBubble()
        InfoBubble.Visible = False
        GetType(Control).GetMethod("OnMouseHover", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MainForm.lvWatches, New Object() {EventArgs.Empty})
        ' With the info bubble setting on, hovering over the list shows the bubble with its
        ' start-up help.
        Assert.True(InfoBubble.Visible)
        Assert.True(InfoBubble.lblStartUpInfo.Visible)
    End Sub

    <Fact>
    Public Sub TheInfoBubbleShowsThePictureOfTheItemItShowsNowOnTheWindowsThread()
        ' The first item's picture comes from a pipe, which ends only once another program opens and
        ' closes it. The loader holds it open for reading meanwhile.
        Dim strPipe As String = IO.Path.GetTempFileName()
        ' Only the unique temporary name is kept; mkfifo then creates a named pipe at that path,
        ' which needs the mkfifo command on the host.
        IO.File.Delete(strPipe)
        Diagnostics.Process.Start("mkfifo", strPipe).WaitForExit()
        ' A pointer resting on the list would show the bubble's start-up help instead.
        AppSettings.AppValues.ShowInfoBubble = False
        Dim oSlow As New AuctionItem
        ' As a file address, the pipe makes the first loader block on its read until a writer
        ' comes.
        oSlow.ImageURL = New Uri(strPipe).AbsoluteUri
        Dim oItem As AuctionItem = NewItem("110002")
        Monitor.CheckItem(oItem)
        ' Loaders fill ImageCache on their own threads, so lookups take the same lock.
        Dim oCached As Func(Of AuctionItem, ImageCacheItem) = Function(i)
                                                                 SyncLock ImageCache
                                                                     Return ImageCache(i.ImageURL)
                                                                 End SyncLock
                                                             End Function
        InfoBubble.Handle_ShowInfo(Drawing.Point.Empty, oSlow)
        Thread.Sleep(300)
        ' The real item is shown while the slow one is still loading, so its picture must win
        ' whichever loader ends last.
        InfoBubble.Handle_ShowInfo(Drawing.Point.Empty, oItem)
        Dim oBlank As Drawing.Image = InfoBubble.pbImage.Image
        ' cp opens the pipe, writes nothing and closes it, which ends the blocked read.
        Diagnostics.Process.Start("cp", "/dev/null " & strPipe).WaitForExit()
        Assert.True(SpinWait.SpinUntil(Function() Not IsNothing(oCached(oSlow)) AndAlso Not IsNothing(oCached(oItem)), 10000))
        ' Each loader hands its picture to this thread, the window's own.
        Thread.Sleep(300)
        ' Without message pumping, neither loader has changed the bubble yet.
        Assert.Same(oBlank, InfoBubble.pbImage.Image)
        Assert.True(WaitFor(Function() InfoBubble.pbImage.Image Is oCached(oItem).Image))
        ' Whichever order the two loaders end in, the picture stays the shown item's.
        WaitFor(Function() False, 1)
        Assert.NotNull(InfoBubble.pbImage.Image)
        Assert.Same(oCached(oItem).Image, InfoBubble.pbImage.Image)
        IO.File.Delete(strPipe)
        AppSettings.AppValues.ShowInfoBubble = True
    End Sub

    <Fact>
    Public Sub ViewDetailsOpensTheSelectedItemsDetailWindow()
        Dim oItem As AuctionItem = NewItem("110005")
        Monitor.CheckItem(oItem)
        ' Waiting until IsDirty clears ensures the detail window opens on filled-in data.
        Assert.True(WaitFor(Function() Not oItem.IsDirty))
        SelectOnly(oItem)
        Dim iOpen As Integer = DetailForms.Count
        MainForm.mnuShowDetail.PerformClick()
        ' Each detail window is appended to DetailForms, and closing it removes it again.
        Assert.Equal(iOpen + 1, DetailForms.Count)
        Dim oForm As frmDetail = DetailForms(iOpen)
        Assert.True(WaitFor(Function() oForm.txtTitle.Text = "Silver Pocket Knife"))
        oForm.Close()
        Assert.Equal(iOpen, DetailForms.Count)
    End Sub

    <Fact>
    Public Sub ClickingTheAlertBalloonBringsBackTheHiddenMainWindow()
        MainForm.Visible = False
        ' NotifyIcon is not a Control, so its own protected OnBalloonTipClicked is invoked by
        ' reflection.
        GetType(NotifyIcon).GetMethod("OnBalloonTipClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(MainForm.notifyIcon1, New Object() {EventArgs.Empty})
        Assert.True(MainForm.Visible)
    End Sub

    <Fact>
    Public Sub OpenWithTheIntegratedBrowserShowsTheItemInThePane()
        Dim oItem As AuctionItem = NewItem("110001")
        Assert.True(WaitFor(Function() Not IsNothing(oItem.ListViewItem)))
        SelectOnly(oItem)
        AppSettings.AppValues.IntegratedBrowser = True
        MainForm.mnuOpenURL.PerformClick()
        ' The setting is reset before the assertion, so a failure cannot leave it on for other
        ' tests.
        AppSettings.AppValues.IntegratedBrowser = False
        Assert.Equal(ITEM_URL & "110001", MainForm.AxWebBrowser1.Text)
    End Sub

End Class
