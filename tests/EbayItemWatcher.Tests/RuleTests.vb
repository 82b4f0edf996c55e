''' <summary>
''' The rules that the jobs rest on: times left, settings, the item list and its file, sorting and
''' the CSV export.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' Shares the one running program started by the job tests.
    ''' </summary>
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub TimeLeftIsReadAsASpanAndMarksAnAuctionAboutToEnd()
        ' Time left is turned into an offset from Date.MinValue: "2d 04h 10m" gives two days, four
        ' hours and ten minutes. Unreadable text such as "soon" gives Date.MinValue itself.
        Assert.Equal(Date.MinValue.AddDays(2).AddHours(4).AddMinutes(10), GetDateTimeFromTimeLeft("2d 04h 10m"))
        Assert.Equal(Date.MinValue.AddMinutes(3).AddSeconds(20), GetDateTimeFromTimeLeft("3 mins 20 secs"))
        Assert.Equal(Date.MinValue, GetDateTimeFromTimeLeft("soon"))
        ' With a threshold of 10 minutes, 7 minutes left counts as about to end and 12 minutes
        ' does not.
        AppSettings.AppValues.AboutToEndMinutes = 10
        Dim oItem As New AuctionItem
        oItem.TimeLeft = "7 mins 0 secs"
        Assert.True(oItem.AboutToEnd)
        oItem.TimeLeft = "0d 00h 12m"
        Assert.False(oItem.AboutToEnd)
        oItem.TimeLeft = "7 mins 0 secs"
        ' "Ended" must clear the flag that the previous time set.
        oItem.TimeLeft = "Ended"
        Assert.False(oItem.AboutToEnd)
    End Sub

    <Fact>
    Public Sub MarkersLoseLineBreaksAndTabsButKeepSpaces()
        Dim oQualifier As New TextQualifier
        ' The setter drops CR, LF and tab characters but keeps the space, so "<span" + CRLF + tab
        ' + " id" becomes "<span id".
        oQualifier.StartText = "<span" & vbCrLf & vbTab & " id=""price"">"
        Assert.Equal("<span id=""price"">", oQualifier.StartText)
        ' With True, spaces go as well: " a" + LF + " b " becomes "ab".
        Assert.Equal("ab", StripWhiteSpace(" a" & vbLf & " b ", True))
    End Sub

    <Fact>
    Public Sub SettingsSurviveARestartAndAMissingFileGivesTheDefaults()
        Dim strPath As String = IO.Path.GetTempFileName()
        IO.File.Delete(strPath)
        ' A missing file still loads, with the defaults BrowserHeight -1 and MaxQueries 5.
        Dim oSettings As Settings = Settings.Load(strPath)
        Assert.Equal(-1, oSettings.MainFormSettings.BrowserHeight)
        Assert.Equal(5, oSettings.AppValues.MaxQueries)
        oSettings.MainFormSettings.Width = 640
        oSettings.MainFormSettings.WindowState = FormWindowState.Maximized
        oSettings.AppValues.ColumnWidths.AddRange(New Integer() {120, 0, 60})
        oSettings.AppValues.SortColumn = 2
        oSettings.AppValues.TickerSpeed = TickerSpeed.Slow
        Dim oQualifier As New TextQualifier
        oQualifier.Field = "Price"
        oQualifier.EndText = "</b>"
        oSettings.TextQualifiers.Add(oQualifier)
        ' Save writes back to the path that Load read from.
        oSettings.Save()
        Dim oLoaded As Settings = Settings.Load(strPath)
        Assert.Equal(640, oLoaded.MainFormSettings.Width)
        Assert.Equal(FormWindowState.Maximized, oLoaded.MainFormSettings.WindowState)
        Assert.Equal(New Integer() {120, 0, 60}, oLoaded.AppValues.ColumnWidths.ToArray)
        Assert.Equal(2, oLoaded.AppValues.SortColumn)
        Assert.Equal(TickerSpeed.Slow, oLoaded.AppValues.TickerSpeed)
        ' The key "price" finds the qualifier saved as "Price", so lookups by field ignore case.
        Assert.Equal("</b>", oLoaded.TextQualifiers("price").EndText)
    End Sub

    <Fact>
    Public Sub TheShippedSettingsReadEveryFieldTheMonitorFills()
        ' Each field the monitor fills must have a qualifier in the shipped settings; a missing
        ' one comes back as Nothing.
        For Each strField As String In New String() {"Title", "ItemNumber", "Price", "Postage", "PostTo", "ItemLocation", "Quantity", "BuyItNowPrice", "HighestBidder", "Seller", "TimeLeft", "EndTime", "StartTime", "StartBid", "Bids", "Duration", "ImageURL"}
            Assert.NotNull(AppSettings.TextQualifiers(strField))
        Next
    End Sub

    <Fact>
    Public Sub AssigningByKeyReplacesTheEntryWithThatKey()
        Dim oQualifiers As New TextQualifierArray
        Dim oQualifier As New TextQualifier
        oQualifier.Field = "Price"
        oQualifiers.Add(New TextQualifier)
        oQualifiers.Add(New TextQualifier)
        oQualifiers(1).Field = "Price"
        ' Assigning by key replaces the entry at its current index instead of appending, in all
        ' three kinds of list.
        oQualifiers("price") = oQualifier
        Assert.Same(oQualifier, oQualifiers(1))
        Dim oCategories As New CategoryArray
        Dim oCategory As New CategoryItem
        oCategory.Value = "2"
        oCategories.Add(New CategoryItem)
        oCategories(0).Value = "2"
        oCategories("2") = oCategory
        Assert.Same(oCategory, oCategories(0))
        Dim oCache As New ImageCacheArray
        Dim oCacheItem As New ImageCacheItem("")
        oCache.Add(New ImageCacheItem(""))
        oCache("") = oCacheItem
        Assert.Same(oCacheItem, oCache(0))
        ' The cache still holds a single entry after the replacement.
        Assert.Equal(1, oCache.Count)
    End Sub

    <Fact>
    Public Sub AListFileMergesIntoTheListByAddress()
        Dim oList As New AuctionItemArray
        Dim oItem As New AuctionItem
        oItem.ItemURL = "http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item=1"
        oItem.Title = "Saved"
        oItem.AlertPriceChanged = True
        oList.Add(oItem)
        Dim strPath As String = IO.Path.GetTempFileName()
        oList.Save(strPath)
        Dim oOpen As New AuctionItemArray
        Dim oOld As New AuctionItem
        oOld.ItemURL = oItem.ItemURL
        oOpen.Add(oOld)
        ' Loading merges by item address: the open entry with the same address takes the saved
        ' title and alert flag, and no second entry appears.
        Assert.True(oOpen.Load(strPath))
        Assert.Equal(1, oOpen.Count)
        Assert.Equal("Saved", oOpen(oItem.ItemURL).Title)
        Assert.True(oOpen(0).AlertPriceChanged)
        IO.File.WriteAllText(strPath, "not a list")
        ' xUnit's Throws matches the exact type, so a file that isn't a list must raise a plain
        ' Exception.
        Assert.Throws(Of Exception)(Function() oOpen.Load(strPath))
    End Sub

    <Fact>
    Public Sub SortingTheSameColumnAgainFlipsTheOrder()
        Dim oSorter As New WatchListItemSorter
        Dim oLow As New ListViewItem(New String() {"b", "apple"})
        Dim oHigh As New ListViewItem(New String() {"a", "Banana"})
        oSorter.SortColumn = 1
        ' "apple" sorts before "Banana", so the comparison doesn't go by character codes, in which
        ' upper-case letters come first.
        Assert.True(oSorter.Compare(oLow, oHigh) < 0)
        ' Setting the same column again flips the order to descending.
        oSorter.SortColumn = 1
        Assert.Equal(SortOrder.Descending, oSorter.SortDirection)
        Assert.True(oSorter.Compare(oLow, oHigh) > 0)
    End Sub

    <Fact>
    Public Sub TheCsvExportLeavesOutHiddenColumnsAndCommas()
        Dim oItem As AuctionItem = NewItem("130001")
        ' The comma in "1,234.00" must come out as a space, so that it cannot split the CSV field.
        oItem.Price = "1,234.00"
        MainForm.ApplyItemDetail(oItem)
        Dim iWidth As Integer = MainForm.clmItemNumber.Width
        ' A column of width 0 counts as hidden and is left out of the export, so the header reads
        ' "Title,Price,"; the width is restored in Finally for later tests.
        MainForm.clmItemNumber.Width = 0
        Dim strPath As String = IO.Path.GetTempFileName()
        Try
            Assert.True(MainForm.SaveAsCSV(strPath))
        Finally
            MainForm.clmItemNumber.Width = iWidth
        End Try
        Dim strLines() As String = IO.File.ReadAllLines(strPath)
        Assert.StartsWith("Title,Price,", strLines(0))
        Assert.Contains(strLines, Function(l) l.StartsWith("New Item,1 234.00,"))
    End Sub

End Class
