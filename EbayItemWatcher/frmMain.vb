Imports System.Threading
Imports System.ComponentModel
Imports System.Reflection.Assembly
Imports System.Text
Imports System.IO
Imports Balloon

Partial Public Class frmMain
    Public Event ShowInfo(ByVal DisplayPos As Point, ByVal AuctionItem As AuctionItem)
    Private _LastPos As Point
    Private _LastListItem As ListViewItem
    Private _LastSubItemIndex As Integer
    Private _FrmInfo As frmInfo
    ''' <summary>
    ''' Indexes into ImageList1 for the alert markers.
    ''' </summary>
    Private Const ALERT_IMAGE_HIGHLIGHT_INDEX As Long = 4
    Private Const ALERT_IMAGE_INDEX As Long = 5

    Friend WithEvents notifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents myBalloonEvents As Balloon.NotifyIconBalloon

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

        RefreshListView()

        ' The browser is added to Panel1 only here, after Splitter1 and lvWatches. Windows Forms
        ' docks the control added last first, so the browser takes the bottom edge, the splitter
        ' sits just above it and the listview fills the rest. Adding it earlier would change that
        ' stacking.
        Me.Panel1.Controls.Add(Me.AxWebBrowser1)
    End Sub

#Region " Form Events "
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Load the system tray icon and context menu
        Try
            Me.notifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
            ' The icon file is read from the program folder. If it is missing, the error is shown
            ' and loading goes on without a tray icon.
            Me.notifyIcon1.Icon = New System.Drawing.Icon(Application.StartupPath + "\ebayLogoSm.ico")
            Me.notifyIcon1.ContextMenu = Me.ContextMenu2
            Me.notifyIcon1.Text = Me.Text
            Me.notifyIcon1.Visible = True
            Me.myBalloonEvents = Balloon.HookBalloonEvents(Me.notifyIcon1)
        Catch ex As Exception
            ShowErrorMsg(New Exception("Function 'frmMain_Load' has failed. The system tray icon could not be loaded.", ex))
        End Try

        ' Silent keeps the browser from showing script error dialogs.
        Me.AxWebBrowser1.Silent = True

        ' A failed start page navigation is ignored so the form still loads.
        Try
            'Populate the integrated web browser control
            Me.AxWebBrowser1.Navigate(AppSettings.AppValues.StartPage)
        Catch ex As Exception
        End Try

        'Assign a nice informative title to the form
        Me.Text = [Global].AssemblyTitle

        With AppSettings
            'Load the main form size, location and state from the settings file
            If AppSettings.MainFormSettings.Top > -1 Then Me.Top = AppSettings.MainFormSettings.Top
            If AppSettings.MainFormSettings.Left > -1 Then Me.Left = AppSettings.MainFormSettings.Left
            If AppSettings.MainFormSettings.Width > -1 Then Me.Width = AppSettings.MainFormSettings.Width
            If AppSettings.MainFormSettings.Height > -1 Then Me.Height = AppSettings.MainFormSettings.Height
            If AppSettings.MainFormSettings.BrowserHeight > -1 Then Me.AxWebBrowser1.Height = AppSettings.MainFormSettings.BrowserHeight


            For i As Integer = 0 To AppSettings.AppValues.ColumnWidths.Count - 1
                Me.lvWatches.Columns(i).Width = AppSettings.AppValues.ColumnWidths(i)
            Next
            'Apply the preferences to the main form listview
            If AppSettings.AppValues.SortColumn > -1 Then
                ApplySort(AppSettings.AppValues.SortColumn)
                CType(Me.lvWatches.ListViewItemSorter, WatchListItemSorter).SortDirection = AppSettings.AppValues.SortOrder
            End If

            Me.WindowState = AppSettings.MainFormSettings.WindowState

            'Start the monitor automatically if the settings file is set to autostart
            If AppSettings.AppValues.AutoStart Then StartStopToggle()
        End With

        'Display / Hide the control bar on the main form
        ShowControlBar()


        'Populate the menu used to show / hide columns with data from the listview control
        PopulateColumnsMenu()

        'If the settings file indicates yes, check if any updates exist
        If AppSettings.AppValues.CheckVersion Then
            'Set up a thread to check if any udpates exist on the auction monitoring engine                
            Dim oThread As New Thread(AddressOf CheckVersion)
            oThread.Start()
        End If

        'Display / hide the ticker
        Ticker.Visible = AppSettings.AppValues.ShowTicker

    End Sub

    Private Sub frmMain_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        'Close the ticker
        [Global].Ticker.Close()
        'Reference the settings files
        With AppSettings
            ' Only a maximised state is kept. A minimised state is saved as Normal so the next
            ' start does not open minimised or hidden in the tray.
            If Me.WindowState = FormWindowState.Maximized Then
                'Only a maximised state is kept, any other state is saved as normal
                .MainFormSettings.WindowState = FormWindowState.Maximized
            Else
                .MainFormSettings.WindowState = FormWindowState.Normal
            End If

            'Set the form state back to normal to avoid overwriting the size data previously stored in the settings file
            Me.WindowState = FormWindowState.Normal

            'Retrieve the top left hand corner of the form and the form width and height
            .MainFormSettings.Top = Me.Top
            .MainFormSettings.Left = Me.Left
            .MainFormSettings.Width = Me.Width
            .MainFormSettings.Height = Me.Height
            .MainFormSettings.BrowserHeight = Me.AxWebBrowser1.Height


            ' Widths are stored in column order. Loading applies them by index, so the stored list
            ' must not hold more entries than the listview has columns.
            .AppValues.ColumnWidths.Clear()
            For iWidthIndex = 0 To Me.lvWatches.Columns.Count - 1
                .AppValues.ColumnWidths.Add(Me.lvWatches.Columns(iWidthIndex).Width)
            Next

            If Not IsNothing(Me.lvWatches.ListViewItemSorter) Then
                'Store the sort preferences
                AppSettings.AppValues.SortColumn = CType(Me.lvWatches.ListViewItemSorter, WatchListItemSorter).SortColumn
                AppSettings.AppValues.SortOrder = CType(Me.lvWatches.ListViewItemSorter, WatchListItemSorter).SortDirection
            End If


            'Save the preferences before the app closes
            .Save()
        End With

        'Dispose of the system tay icon
        If Not IsNothing(Me.notifyIcon1) Then Me.notifyIcon1.Dispose()
        'Close the info window if it is open
        If Not IsNothing(_FrmInfo) Then _FrmInfo.Close()

        'End the application completely. If code is ever running on some worker thread then an End command is needed 
        End
    End Sub

    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'Display the applications in OnTopMost condition if required with the forms state has changed.
        Me.TopMost = AppSettings.AppValues.AlwaysOnTop

        'Refresh the contents of the listview and set focus
        Me.lvWatches.Refresh()
        Me.lvWatches.Focus()

        ShowBrowser()
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' When minimising to the tray, the form is hidden and is brought back through the tray
        ' icon or balloon.
        If AppSettings.AppValues.MinimiseToSysTray And Me.WindowState = FormWindowState.Minimized Then
            'Hide the application is it is to be minised to the system tray
            Me.Visible = False
        Else
            ' Caps the browser so the list keeps some room. With a form height of 417, the browser
            ' can be at most 282 pixels tall.
            If Me.AxWebBrowser1.Height > Me.Height - 135 Then Me.AxWebBrowser1.Height = Me.Height - 135
        End If
    End Sub
#End Region

#Region " Listview Events "
    Private Sub lvWatches_MouseHover(ByVal sender As Object, ByVal e As EventArgs) Handles lvWatches.MouseHover
        'Hide the previous infobubble
        If AppSettings.AppValues.ShowInfoBubble Then
            ' The bubble text is cleared before the listener fills it for the row under the
            ' cursor, or for no row.
            InfoBubble.Text = ""
            If IsNothing(_LastListItem) = False Then
                RaiseEvent ShowInfo(_LastPos, AuctionItems.Item(_LastListItem.Tag))
            Else
                RaiseEvent ShowInfo(_LastPos, Nothing)
            End If
        End If
    End Sub

    Private Sub lvWatches_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWatches.MouseLeave
        InfoBubble.Visible = False
    End Sub

    Private Sub lvWatches_SubItemMouseOver(ByVal sender As ListViewVBX.ListViewVBX.ListViewFF, ByVal e As ListViewVBX.ListViewVBX.SubItemMouseOverEventArgs) Handles lvWatches.SubItemMouseOver
        If AppSettings.AppValues.ShowInfoBubble = False Then
            InfoBubble.Visible = False
            Exit Sub
        End If
        ' The stored row and the control's mouse state are replaced only when the cursor moves
        ' onto a different auction's row.
        If Me.ListItemHasChanged(e.ListItem) Then
            _LastListItem = e.ListItem
            Me.lvWatches.ResetMouseEventArgs()
        End If
        ' Screen position for the info bubble, taken as the sum of the form, listview and panel
        ' offsets plus the mouse point, moved 20 right and 50 down. Example: form Left 100,
        ' listview Left 0, panel Left 8, e.X 30 gives X = 158.
        _LastPos = New Point(Me.Left + sender.Left + sender.Parent.Left + e.X + 20, Me.Top + sender.Top + sender.Parent.Top + e.Y + 50)
        _LastSubItemIndex = e.SubItemIndex
    End Sub

    ''' <summary>
    ''' Returns False when both rows are Nothing and True when exactly one is Nothing. Otherwise it
    ''' compares the Tag, which holds the item URL, so two row objects for the same auction count as
    ''' unchanged.
    ''' </summary>
    Private Function ListItemHasChanged(ByVal CurrentListItem As ListViewItem) As Boolean
        If IsNothing(CurrentListItem) And IsNothing(_LastListItem) Then
            ListItemHasChanged = False
        ElseIf IsNothing(CurrentListItem) And IsNothing(_LastListItem) = False Or IsNothing(CurrentListItem) = False And IsNothing(_LastListItem) Then
            ListItemHasChanged = True
        Else
            ListItemHasChanged = CurrentListItem.Tag.Equals(_LastListItem.Tag) = False
        End If
    End Function

    Private Sub myBalloonEvents_BallonClicked() Handles myBalloonEvents.BallonClicked
        'Restore the form state to normal if hidden in the system tray
        If Me.Visible = False Then
            ' The form is made visible before its state is set to Normal, because a hidden form
            ' cannot be restored on screen.
            Me.Visible = True
            Me.BringToFront()
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub

    Private Sub notifyIcon1_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles notifyIcon1.DoubleClick
        'Restore the form state to normal if hidden in the system tray
        If Me.Visible = False Then
            Me.Visible = True
            Me.BringToFront()
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub

    Private Sub lvWatches_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWatches.DoubleClick
        Me.OpenSelectedItems()
        Me.lvWatches.Refresh()
    End Sub

    Private Sub lvWatches_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvWatches.DragEnter
        'If the dragged object is of text then allow the drag
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.All
        Else
            e.Effect = DragDropEffects.None
        End If
        Me.lvWatches.Refresh()
    End Sub

    ''' <summary>
    ''' The dropped text is taken as the item URL.
    ''' </summary>
    Private Sub lvWatches_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lvWatches.DragDrop
        'Add a new item and present it in its default state
        Me.AddNewItem(e.Data.GetData(DataFormats.Text).ToString)
        Me.lvWatches.Refresh()
    End Sub

    Private Sub lvWatches_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvWatches.ColumnClick
        'Sort by the clicked column
        Me.ApplySort(e.Column)
        Me.lvWatches.Refresh()
    End Sub

    Private Sub lvWatches_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvWatches.Click
        'When clicking in the listview control the first column is selected.
        'This 'feature' doesn't seem to want to go away so lets just make 'lemonade'
        Me.lvWatches.Refresh()
    End Sub

    Private Sub lvWatches_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lvWatches.KeyUp
        'Delete an object if the delete button is pressed
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            Me.RemoveItems()
        End If
    End Sub
#End Region

#Region " Control bar events "

    ''' <summary>
    ''' Gives the button a pressed look until the mouse is released or leaves it.
    ''' </summary>
    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbStart.MouseDown, pbAdd.MouseDown, pbRemove.MouseDown, pbSettings.MouseDown, pbClose.MouseDown, pbStop.MouseDown, pbSearch.MouseDown
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbStart.MouseLeave, pbAdd.MouseLeave, pbRemove.MouseLeave, pbSettings.MouseLeave, pbClose.MouseLeave, pbStop.MouseLeave, pbSearch.MouseLeave
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' A second overload is needed because MouseUp passes MouseEventArgs while MouseLeave passes
    ''' plain EventArgs.
    ''' </summary>
    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbStart.MouseUp, pbAdd.MouseUp, pbRemove.MouseUp, pbSettings.MouseUp, pbClose.MouseUp, pbStop.MouseUp, pbSearch.MouseUp
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub


    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    Private Sub pbAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbAdd.Click
        Me.AddNewItem()
    End Sub

    Private Sub pbRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbRemove.Click
        Me.RemoveItems()
    End Sub

    ''' <summary>
    ''' The tray menu opens the same dialog from mnuPreferences_Click, but centred on screen.
    ''' </summary>
    Private Sub pbSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbSettings.Click, mnuPreferencesMain.Click
        Dim oFrm As New frmSettings
        oFrm.ShowDialog(Me)
    End Sub

    Private Sub StopStartHandle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbStop.Click, pbStart.Click
        Me.StartStopToggle()
    End Sub
#End Region

    Private Sub pbSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbSearch.Click
        AddSearchURL()
    End Sub

    ''' <summary>
    ''' Keeps the browser height the user set with the splitter for the next show and for the
    ''' settings file.
    ''' </summary>
    Private Sub Splitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.EventArgs) Handles Splitter1.SplitterMoved
        AppSettings.MainFormSettings.BrowserHeight = Me.AxWebBrowser1.Height
    End Sub

#Region " Context Menu Events "

    'Right click context menu events
#Region " 1st level context menu items "
    Private Sub mnuClearAlerts_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuClearAlerts.Click, mnuClearAlertsMain.Click
        ClearAlerts()
    End Sub

    Private Sub mnuSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSelectAll.Click, mnuSelectAllMain.Click
        'Select each item
        For Each itm As ListViewItem In Me.lvWatches.Items
            itm.Selected = True
        Next
    End Sub

    Private Sub mnuOpenURL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenURL.Click
        Me.OpenSelectedItems()
    End Sub

    Private Sub mnuAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAddNew.Click, mnuAddNewMain.Click
        Me.AddNewItem()
    End Sub

    Private Sub mnuRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRemove.Click, mnuRemoveMain.Click
        Me.RemoveItems()
    End Sub
#End Region

#Region " 1st level alert context menu items "
    Private Sub ToggleHighBidder(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHighBidderEnable.Click, mnuHighBidderDisable.Click
        'When a highest bidder changed alert is changed for an item note that the item details are out of date
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            Dim oItem As AuctionItem = AuctionItems.Item(itm.Tag)
            ' One handler serves both menu items. The menu text decides the value, so the captions
            ' must stay exactly "Enable" and "Disable".
            oItem.AlertHighBidderChanged = CType(sender, MenuItem).Text = "Enable"
            'update the item detail on screen
            ApplyItemDetail(oItem)
        Next
    End Sub

    Private Sub mnuShowDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuShowDetail.Click
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            ShowDetail(AuctionItems.Item(itm.Tag))
        Next
    End Sub

    Private Sub TogglePriceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPriceChangedEnable.Click, mnuPriceChangedDisabled.Click
        'When a price changed alert is changed for an item note that the item details are out of date
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            Dim oItem As AuctionItem = AuctionItems.Item(itm.Tag)
            oItem.AlertPriceChanged = CType(sender, MenuItem).Text.Equals("Enable")
            'update the item detail on screen
            ApplyItemDetail(oItem)
        Next
    End Sub

    Private Sub ToggleQuantityChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuQuantityAlertEnable.Click, mnuQuantityAlertDisable.Click
        'When a quantity changed alert is changed for an item note that the item details are out of date
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            Dim oItem As AuctionItem = AuctionItems.Item(itm.Tag)
            oItem.AlertQuantityChanged = CType(sender, MenuItem).Text.Equals("Enable")
            'update the item detail on screen
            ApplyItemDetail(oItem)
        Next
    End Sub

    Private Sub ToggleAuctionEnds(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAuctionEndDisable.Click, mnuAuctionEndEnable.Click
        'When an auction ending alert is changed for an item note that the item details are out of date
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            Dim oItem As AuctionItem = AuctionItems.Item(itm.Tag)
            oItem.AlertAuctionEnded = CType(sender, MenuItem).Text.Equals("Enable")
            'update the item detail on screen
            ApplyItemDetail(oItem)
        Next
    End Sub
    Private Sub ToggleNewBids(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuNewBidEnable.Click, mnuNewBidDisable.Click
        'When a new bid alert is changed for an item note that the item details are out of date
        For Each itm As ListViewItem In Me.lvWatches.SelectedItems
            Dim oItem As AuctionItem = AuctionItems.Item(itm.Tag)
            oItem.AlertNewBid = CType(sender, MenuItem).Text.Equals("Enable")
            'update the item detail on screen
            ApplyItemDetail(oItem)
        Next
    End Sub
#End Region

#Region " 2nd level alert context menu items "
    Private Sub ToggleAllAlerts(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuEnableAllAlerts.Click, mnuDisableAllAlerts.Click
        Dim oMenu As MenuItem = CType(sender, MenuItem)
        ' Applies to every tracked item, not only the selected rows.
        For Each itm As AuctionItem In AuctionItems
            itm.AlertHighBidderChanged = oMenu.Text.Equals("Enable")
            itm.AlertAuctionEnded = oMenu.Text.Equals("Enable")
            itm.AlertPriceChanged = oMenu.Text.Equals("Enable")
            itm.AlertQuantityChanged = oMenu.Text.Equals("Enable")
            itm.AlertNewBid = oMenu.Text.Equals("Enable")
            'Update the display
            ApplyItemDetail(itm)
        Next
    End Sub
#End Region


#Region " Columns menu "
    Private Sub mnuRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRefresh.Click
        Me.lvWatches.Refresh()
    End Sub

    Private Sub mnuColumns_Select(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.PopulateColumnsMenu()
    End Sub

    ''' <summary>
    ''' Columns are matched by header text. Hiding sets the width to 0 and showing always sets it to
    ''' 100, and width 0 is what the CSV export and the column menu treat as hidden.
    ''' </summary>
    Private Sub ColumnSelector_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oColumn As ColumnHeader
        Dim oMenu As MenuItem = CType(sender, MenuItem)
        For Each oColumn In Me.lvWatches.Columns
            If oColumn.Text.Equals(oMenu.Text) Then Exit For
        Next
        If IsNothing(oColumn) Then Exit Sub
        If oMenu.Checked Then
            oMenu.Checked = False
            oColumn.Width = 0
        Else
            oMenu.Checked = True
            oColumn.Width = 100
        End If
    End Sub

    ''' <summary>
    ''' The menu is rebuilt from scratch, with one item per column, checked when that column's width
    ''' is above 0.
    ''' </summary>
    Private Sub PopulateColumnsMenu()
        Me.mnuColumnsMain.MenuItems.Clear()
        Dim oMenu As MenuItem
        For Each oColumn As ColumnHeader In Me.lvWatches.Columns
            'Assign menu strip item colums
            oMenu = New MenuItem
            oMenu.Text = oColumn.Text
            oMenu.Checked = oColumn.Width > 0
            AddHandler oMenu.Click, AddressOf Me.ColumnSelector_Click
            Me.mnuColumnsMain.MenuItems.Add(oMenu)
        Next
    End Sub
#End Region
#End Region


#Region " Context mnu strip events "
    Private Sub mnuPreferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPreferences.Click
        Dim oFrm As New frmSettings
        oFrm.StartPosition = FormStartPosition.CenterScreen
        oFrm.ShowDialog(Me)
    End Sub

    Private Sub mnuStart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStart.Click, mnuStartMain.Click
        StartStopToggle()
    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click, mnuExitMain.Click
        Me.Close()
    End Sub

    Private Sub mnuRestore_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRestore.Click
        'Continue displaying the form if necessary
        If Me.Visible = False Then
            Me.Visible = True
            Me.WindowState = FormWindowState.Normal
        End If
        Me.Activate()
    End Sub
#End Region

    ''' <summary>
    ''' The search dialog may add rows, so the alternating colours are applied again afterwards.
    ''' </summary>
    Private Sub AddSearchURL(Optional ByVal SearchURL As String = "")
        Dim frm As New frmSearch
        frm.ShowDialog(Me)
        ApplyBackGroundColour()
    End Sub

    Private Sub ShowControlBar()
        With AppSettings.AppValues
            Me.mnuToggleControlBar.Checked = .ShowControlBar
            Me.lblControlBarBG.Visible = .ShowControlBar
            Me.pbControlBarImage.Visible = .ShowControlBar
            Me.pbAdd.Visible = .ShowControlBar
            Me.pbClose.Visible = .ShowControlBar
            Me.pbRemove.Visible = .ShowControlBar
            Me.pbSettings.Visible = .ShowControlBar
            Me.pbSearch.Visible = .ShowControlBar
            ' Start and stop share the same spot, so only the one matching the monitor state is
            ' shown.
            If Monitor.IsRunning Then
                Me.pbStop.Visible = .ShowControlBar
            Else
                Me.pbStart.Visible = .ShowControlBar
            End If

            ' Both layouts leave 70 pixels below the panel for the menu, status bar and borders:
            ' Height - 56 - (Height - 126) = 70, and Height - 4 - (Height - 74) = 70.
            If .ShowControlBar Then
                Me.Panel1.Top = 56
                Me.Panel1.Height = Me.Height - 126
            Else
                Me.Panel1.Top = 4
                Me.Panel1.Height = Me.Height - 74
            End If
        End With

    End Sub

    ''' <summary>
    ''' Both branches end by resetting all items to Pending. Stopping also clears every alert.
    ''' </summary>
    Private Sub StartStopToggle()
        Try
            If Monitor.IsRunning Then
                'Stop the monitor if it is running
                Monitor.Stop()
                'Change the MnuStrips text
                Me.mnuStart.Text = "Start Monitor"
                Me.mnuStartMain.Text = "Start Monitor"
                Me.notifyIcon1.Text = Me.Text
                'Hide the stop button if the monitor has been stopped, and show start on a shown bar
                Me.pbStop.Visible = False
                Me.pbStart.Visible = AppSettings.AppValues.ShowControlBar
                'Clear all alerts
                ClearAlerts()
            Else
                Monitor.Start()
                'Change the MnuStrips text
                Me.mnuStart.Text = "Stop Monitor"
                Me.mnuStartMain.Text = "Stop Monitor"
                'Show the stop button on a shown bar if the monitor has been started
                Me.pbStop.Visible = AppSettings.AppValues.ShowControlBar
                Me.notifyIcon1.Text = Me.Text & " - Running"
            End If

            'Reset all items to pending
            RefreshListView()

        Catch ex As Exception
            ShowErrorMsg(New Exception("Function 'StartStopToggle' has failed.", ex))
        End Try
    End Sub

    ''' <summary>
    ''' Every item is put back to Pending, so any Success, Ended or Failed state is lost. This runs
    ''' on start, on stop and after a list is loaded.
    ''' </summary>
    Private Sub RefreshListView()
        SyncLock Me.lvWatches
            Me.lvWatches.BeginUpdate()

            'Reset all items to pending
            For Each itm As AuctionItem In AuctionItems
                itm.State = AuctionItemState.Pending
                'Update the items details on screen
                ApplyItemDetail(itm)
            Next
            'Re-apply the alternating background colour of the rows
            ApplyBackGroundColour()

            Me.lvWatches.EndUpdate()
        End SyncLock
    End Sub

    Private Sub ApplyBackGroundColour()
        'When a new item is added to the end of the listview it could add the same backround colour as the previous last record
        'or it could clash. Lets just re-apply the background colour with every screen refresh and then we know they are 100% correct
        Dim oNewColor As Color
        Dim oItem As ListViewItem
        For x = 0 To Me.lvWatches.Items.Count - 1
            oItem = Me.lvWatches.Items(x)
            'Alternate the row colours
            If oNewColor.GetHashCode = Color.AliceBlue.GetHashCode Then
                oNewColor = Color.White
            Else
                oNewColor = Color.AliceBlue
            End If
            oItem.BackColor = oNewColor
        Next
    End Sub

    ''' <summary>
    ''' Only items with IsDirty set are drawn. The first call creates the row and stores it on the
    ''' item, and the last step clears IsDirty, so a later change shows only if the item is dirty
    ''' again when this is called.
    ''' </summary>
    Public Sub ApplyItemDetail(ByVal inAuctionItem As AuctionItem)
        Try
            Dim oItem As ListViewItem
            Try
                If IsNothing(inAuctionItem) Then Exit Sub
                If inAuctionItem.IsDirty = False Then Exit Sub
                ' Other code that locks the listview waits here. Monitor locks are re-entrant, so
                ' calls from RefreshListView, which already holds this lock on the same thread, do
                ' not block.
                SyncLock Me.lvWatches
                    oItem = inAuctionItem.ListViewItem
                    If IsNothing(oItem) Then
                        'If an entry doesn't already exist for the auction item
                        'then add a new entry to the listview
                        oItem = New ListViewItem
                        'Add the correct number of sub items to the list view item
                        Do While oItem.SubItems.Count < Me.lvWatches.Columns.Count
                            oItem.SubItems.Add("")
                        Loop
                        'Add the new list view item to the listview collection
                        Me.lvWatches.Items.Add(oItem)
                        'Save a reference to this item in the auction record for future reference
                        inAuctionItem.ListViewItem = oItem
                    End If

                    lvWatches.BeginUpdateItem(oItem.Index)
                    If inAuctionItem.AboutToEnd AndAlso AppSettings.AppValues.HighlightEndingAuctions Then
                        'Ends in a day or so, bold the entry's font
                        oItem.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                        oItem.ForeColor = Color.Blue
                    Else
                        'Doesn't end for a little while so back with the normal font
                        oItem.Font = New Font("Microsoft Sans Serif", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                        oItem.ForeColor = Color.Black
                    End If


                    'Apply a tag to the list view item to make it sortable
                    'The '.Tag' is not actually a sub item in the list view but
                    'it can be referenced for sorting data but not displayed
                    UpdateIfDirty(oItem.Tag, inAuctionItem.ItemURL)

                    UpdateIfDirty(oItem.SubItems(Me.clmTitle.Index).Text, inAuctionItem.Title)
                    UpdateIfDirty(oItem.SubItems(Me.clmItemNumber.Index).Text, inAuctionItem.ItemNumber)
                    UpdateIfDirty(oItem.SubItems(Me.clmPrice.Index).Text, inAuctionItem.Price)
                    UpdateIfDirty(oItem.SubItems(Me.clmPostage.Index).Text, inAuctionItem.Postage)
                    UpdateIfDirty(oItem.SubItems(Me.clmHighestBidder.Index).Text, inAuctionItem.HighestBidder)
                    UpdateIfDirty(oItem.SubItems(Me.clmTimeLeft.Index).Text, inAuctionItem.TimeLeft)
                    UpdateIfDirty(oItem.SubItems(Me.clmEndTime.Index).Text, inAuctionItem.EndTime)
                    UpdateIfDirty(oItem.SubItems(Me.clmBuyItNowPrice.Index).Text, inAuctionItem.BuyItNowPrice)
                    UpdateIfDirty(oItem.SubItems(Me.clmQuantity.Index).Text, inAuctionItem.Quantity)
                    UpdateIfDirty(oItem.SubItems(Me.clmLastChecked.Index).Text, inAuctionItem.LastChecked)
                    UpdateIfDirty(oItem.SubItems(Me.clmSeller.Index).Text, inAuctionItem.Seller)
                    UpdateIfDirty(oItem.SubItems(Me.clmBids.Index).Text, inAuctionItem.Bids)
                    UpdateIfDirty(oItem.SubItems(Me.clmPostTo.Index).Text, inAuctionItem.PostTo)
                    UpdateIfDirty(oItem.SubItems(Me.clmItemLocation.Index).Text, inAuctionItem.ItemLocation)
                    UpdateIfDirty(oItem.SubItems(Me.clmStartPrice.Index).Text, inAuctionItem.StartBid)
                    UpdateIfDirty(oItem.SubItems(Me.clmStartTime.Index).Text, inAuctionItem.StartTime)
                    UpdateIfDirty(oItem.SubItems(Me.clmDuration.Index).Text, inAuctionItem.Duration)
                    ' The numeric value of State is used directly as the row's image index, so the
                    ' order of AuctionItemState has to match the first images in ImageList1.
                    ' Indexes 4 and 5 are taken by the alert images.
                    If Not oItem.ImageIndex.Equals(inAuctionItem.State) Then oItem.ImageIndex = inAuctionItem.State

                    'Add / Remove alert images mapped to the same index of the relevant sub item
                    If inAuctionItem.AlertHighBidderChanged Then
                        ' Each alert image sits on the column of the value it watches.
                        Me.lvWatches.AddSubItemImage(oItem, Me.clmHighestBidder.Index, GetAlertImageIndex(inAuctionItem.ActiveAlertHighBidderChanged))
                    Else
                        Me.lvWatches.RemoveSubItemImage(oItem, Me.clmHighestBidder.Index)
                    End If
                    If inAuctionItem.AlertPriceChanged Then
                        Me.lvWatches.AddSubItemImage(oItem, Me.clmPrice.Index, GetAlertImageIndex(inAuctionItem.ActiveAlertPriceChanged))
                    Else
                        Me.lvWatches.RemoveSubItemImage(oItem, Me.clmPrice.Index)
                    End If
                    If inAuctionItem.AlertQuantityChanged Then
                        Me.lvWatches.AddSubItemImage(oItem, Me.clmQuantity.Index, GetAlertImageIndex(inAuctionItem.ActiveAlertQuantityChanged))
                    Else
                        Me.lvWatches.RemoveSubItemImage(oItem, Me.clmQuantity.Index)
                    End If
                    If inAuctionItem.AlertAuctionEnded Then
                        Me.lvWatches.AddSubItemImage(oItem, Me.clmEndTime.Index, GetAlertImageIndex(inAuctionItem.ActiveAlertAuctionEnded))
                    Else
                        Me.lvWatches.RemoveSubItemImage(oItem, Me.clmEndTime.Index)
                    End If
                    If inAuctionItem.AlertNewBid Then
                        Me.lvWatches.AddSubItemImage(oItem, Me.clmBids.Index, GetAlertImageIndex(inAuctionItem.ActiveAlertNewBid))
                    Else
                        Me.lvWatches.RemoveSubItemImage(oItem, Me.clmBids.Index)
                    End If
                    inAuctionItem.IsDirty = False
                End SyncLock
            Catch ex As System.NullReferenceException
                'Who knows, we still try and provide some sort of resilience
            Catch ex As Exception
                ShowErrorMsg(New Exception("Function 'ApplyItemDetail' has failed.", ex))
            End Try
        Finally
            ' This outer Finally runs on every exit, including the early Exit Sub checks that come
            ' before BeginUpdateItem is called.
            Me.lvWatches.EndUpdateItem()
        End Try

    End Sub

    ''' <summary>
    ''' Callers pass properties such as SubItem.Text and Tag. Visual Basic passes a property ByRef
    ''' through a temporary copy and assigns that copy back to the property after the call returns.
    ''' </summary>
    Private Sub UpdateIfDirty(ByRef Target As String, ByVal NewText As String)
        If String.Compare(Target, NewText) <> 0 Then
            Target = NewText
        End If
    End Sub

    Public Sub AddNewItem(Optional ByVal ItemURL As String = "")
        Try
            'If no item is supplied then display the add new item dialog
            If ItemURL.Equals(String.Empty) Then
                Dim oFrm As New frmAddItem
                oFrm.ShowDialog(Me)
                Exit Sub
            End If
            'All items should be accounted for here, so write back dummy data to appear on the list
            If ItemURL.Equals(String.Empty) Then Exit Sub

            ' Items are keyed by URL. Adding a URL that is already tracked leaves the existing
            ' entry as it is.
            Dim oAuctionItem As AuctionItem = AuctionItems(ItemURL)
            'If the auction item isn't to be tracked then add an entry
            If IsNothing(oAuctionItem) Then
                oAuctionItem = New AuctionItem
                AuctionItems.Add(oAuctionItem)
                oAuctionItem.ItemURL = ItemURL
                oAuctionItem.Title = "New Item"
                oAuctionItem.ItemNumber = "???????????"
                Me.ApplyItemDetail(oAuctionItem)
                'Manually add the item to the monitor queue if the monitor is running
                If Monitor.IsRunning Then
                    ' Items added while the monitor runs are queued here. Otherwise the running
                    ' monitor would not pick them up.
                    Monitor.Queue.Enqueue(oAuctionItem)
                End If
            End If

        Catch ex As Exception
            ShowErrorMsg(New Exception("Function 'AddNewItem' has failed.", ex))
        End Try
    End Sub

    Private Sub RemoveItems()
        Try
            If Me.lvWatches.SelectedItems.Count = 0 Then Exit Sub
            If MessageBox.Show("Delete selected items?", "Remove Items", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then Exit Sub

            Dim oAuctionItem As AuctionItem
            Dim oCacheItem As ImageCacheItem
            For Each itm As ListViewItem In Me.lvWatches.SelectedItems
                ' The row is removed first, then its Tag (the URL) finds the auction record, its
                ' cached image and the record itself.
                Me.lvWatches.Items.Remove(itm)
                oAuctionItem = AuctionItems.Item(itm.Tag)
                If Not IsNothing(oAuctionItem) Then
                    ' Holds the item's lock while its cache entry and record are removed, for any
                    ' other code that locks the same item.
                    SyncLock oAuctionItem
                        oCacheItem = ImageCache(oAuctionItem.ImageURL)
                        If Not IsNothing(oCacheItem) Then ImageCache.Remove(oCacheItem)
                        AuctionItems.Remove(oAuctionItem)
                    End SyncLock
                End If
            Next
            'Force the garbage collector to clean up and free memory for all the objects 
            'that were just deleted from the listview
            System.GC.Collect()

        Catch ex As Exception
            ShowErrorMsg(New Exception("Function 'RemoveItems' has failed.", ex))
        End Try
    End Sub

    Private Sub OpenSelectedItems()
        Try
            'Exit if no items have been selected
            If Me.lvWatches.SelectedItems.Count = 0 Then Exit Sub

            ' Only the first selected item is opened. Its Tag holds the item URL.
            If AppSettings.AppValues.IntegratedBrowser Then
                AxWebBrowser1.Navigate(Me.lvWatches.SelectedItems(0).Tag)
            Else
                OpenWebPage(Me.lvWatches.SelectedItems(0).Tag)
            End If
        Catch ex As Exception
            ShowErrorMsg(New Exception("Function 'OpenSelectedItems' has failed.", ex))
        End Try
    End Sub

    Private Sub ApplySort(ByVal ColumnNumber As Integer)
        'Ensure the sorter has been initialised
        If IsNothing(Me.lvWatches.ListViewItemSorter) Then Me.lvWatches.ListViewItemSorter = New WatchListItemSorter
        'Apply the column number to be be ordered by the list view sorter
        CType(Me.lvWatches.ListViewItemSorter, WatchListItemSorter).SortColumn = ColumnNumber
        'Apply the default sort order
        Me.lvWatches.Sort()
        'Deal with the new row order by assigning colours as previously set out
        ApplyBackGroundColour()
    End Sub

    Private Sub ShowBrowser()
        Dim bShowBrowser As Boolean = AppSettings.AppValues.IntegratedBrowser
        mnuToggleBrowser.Checked = bShowBrowser
        ' Returning early when the visibility already matches keeps each Activated event from
        ' resetting the height the user dragged the splitter to.
        If Me.AxWebBrowser1.Visible = bShowBrowser Then Exit Sub
        Me.AxWebBrowser1.Visible = bShowBrowser
        Me.Splitter1.Visible = bShowBrowser
        If bShowBrowser Then
            ' A stored height under 20 is treated as unset, and the browser gets half the panel.
            ' Example: a panel height of 336 gives 168.
            If AppSettings.MainFormSettings.BrowserHeight < 20 Then AppSettings.MainFormSettings.BrowserHeight = Me.Panel1.Height / 2
            Me.AxWebBrowser1.Height = AppSettings.MainFormSettings.BrowserHeight
        Else
            Me.AxWebBrowser1.Height = 0
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    '''     Save all auction items to a csv file
    ''' </summary>
    ''' <param name="Path">The file path of where the list of auction items will be saved</param>
    ''' <returns>True or False indicating save status</returns>
    ''' -----------------------------------------------------------------------------
    Public Function SaveAsCSV(ByVal Path As String) As Boolean
        Dim oStreamWriter As StreamWriter
        Dim oStringBuilder As New StringBuilder
        Dim blnSelectionSaved As Boolean = False
        Dim blnFirstColumn As Boolean = True

        ' Columns hidden with a width of 0 are left out of the header and of every row.
        For Each itm As ColumnHeader In MainForm.lvWatches.Columns
            If itm.Width <> 0 Then
                If blnFirstColumn Then
                    blnFirstColumn = False
                Else
                    oStringBuilder.Append(",")
                End If
                oStringBuilder.Append(itm.Text)
            End If
        Next
        oStringBuilder.Append(vbCrLf)

        'For every auction item
        For Each oListviewItem As ListViewItem In Me.lvWatches.Items
            blnFirstColumn = True
            For Each itm As ColumnHeader In MainForm.lvWatches.Columns
                If itm.Width <> 0 Then
                    If blnFirstColumn Then
                        blnFirstColumn = False
                    Else
                        oStringBuilder.Append(",")
                    End If
                    ' Fields are not quoted, so commas in cell text become spaces to keep the
                    ' column count. Example: "1,234.00" is written as "1 234.00".
                    oStringBuilder.Append(oListviewItem.SubItems(itm.Index).Text.Replace(",", " "))
                End If
            Next
            oStringBuilder.Append(vbCrLf)
        Next

        Try
            oStreamWriter = New StreamWriter(Path, False)
            oStreamWriter.Write(oStringBuilder)
            blnSelectionSaved = True
        Catch ex As Exception
            ' Failure is reported by throwing, with the path in the message. The menu handler
            ' shows the error.
            Throw New Exception("Unable to save the item list to CSV file. Please ensure file: '" & Path & "' is valid and accessable.", ex)
        Finally
            If Not IsNothing(oStreamWriter) Then
                oStreamWriter.Close()
                oStreamWriter = Nothing
            End If
        End Try

        SaveAsCSV = blnSelectionSaved
    End Function

    ''' <summary>
    ''' Image 4 marks an alert that has fired and not been cleared. Image 5 marks an alert that is
    ''' enabled but quiet.
    ''' </summary>
    Private Function GetAlertImageIndex(ByVal IsActive As Boolean) As Long
        If IsActive Then
            GetAlertImageIndex = ALERT_IMAGE_HIGHLIGHT_INDEX
        Else
            GetAlertImageIndex = ALERT_IMAGE_INDEX
        End If
    End Function

    ''' <summary>
    ''' Clears the alert list and every active flag. Only items that became dirty are redrawn.
    ''' </summary>
    Private Sub ClearAlerts()
        [Global].Alerter.Alerts.Clear()
        For Each oItem As AuctionItem In AuctionItems
            oItem.ActiveAlertAuctionEnded = False
            oItem.ActiveAlertHighBidderChanged = False
            oItem.ActiveAlertPriceChanged = False
            oItem.ActiveAlertQuantityChanged = False
            oItem.ActiveAlertNewBid = False
            If oItem.IsDirty Then ApplyItemDetail(oItem)


        Next
    End Sub

    ''' <summary>
    ''' Sets the active flag that matches the alert type. Types not listed here change nothing but
    ''' still trigger a redraw.
    ''' </summary>
    Public Sub HighlightAlert(ByVal Alert As Alerter.Alert)
        Select Case Alert.AlertType
            Case Alerter.AlertTypes.Ended
                Alert.AuctionItem.ActiveAlertAuctionEnded = True
            Case Alerter.AlertTypes.HighestBidderChanged
                Alert.AuctionItem.ActiveAlertHighBidderChanged = True
            Case Alerter.AlertTypes.PriceChanged
                Alert.AuctionItem.ActiveAlertPriceChanged = True
            Case Alerter.AlertTypes.QuantityChanged
                Alert.AuctionItem.ActiveAlertQuantityChanged = True
            Case Alerter.AlertTypes.NewBid
                Alert.AuctionItem.ActiveAlertNewBid = True

        End Select
        'Update the display
        ApplyItemDetail(Alert.AuctionItem)
    End Sub

    Private Sub mnuToggleControlBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuToggleControlBar.Click
        With AppSettings.AppValues
            .ShowControlBar = Not .ShowControlBar
        End With
        ShowControlBar()
    End Sub

    Private Sub mnuOpenWatchList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOpenWatchList.Click

        ' The list is redrawn even when loading fails, so the rows match whatever AuctionItems now
        ' holds.
        If Me.OpenFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Try
                AuctionItems.Load(Me.OpenFileDialog1.FileName)
            Catch ex As Exception
                ShowErrorMsg(ex)
            End Try
            Me.RefreshListView()

        End If
    End Sub

    Private Sub mnuSaveWatchList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveWatchList.Click
        If Me.SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Try
                AuctionItems.Save(Me.SaveFileDialog1.FileName)
            Catch ex As Exception
                ShowErrorMsg(ex)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The shared save dialog is switched to CSV settings and restored afterwards, so the XML save
    ''' keeps its own title, filter and extension.
    ''' </summary>
    Private Sub mnuSaveAsCSV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSaveAsCSV.Click
        Dim sOldTitle, sOldFilter, sOldDefaultExt As String
        sOldTitle = Me.SaveFileDialog1.Title
        sOldFilter = Me.SaveFileDialog1.Filter
        sOldDefaultExt = Me.SaveFileDialog1.DefaultExt

        Me.SaveFileDialog1.Title = "Select the save location for the CSV file"
        Me.SaveFileDialog1.Filter = "CSV files|*.csv"
        Me.SaveFileDialog1.DefaultExt = "csv"

        If Me.SaveFileDialog1.ShowDialog(Me) = DialogResult.OK Then
            Try
                SaveAsCSV(Me.SaveFileDialog1.FileName)
            Catch ex As Exception
                ShowErrorMsg(ex)
            End Try
        End If

        Me.SaveFileDialog1.Title = sOldTitle
        Me.SaveFileDialog1.Filter = sOldFilter
        Me.SaveFileDialog1.DefaultExt = sOldDefaultExt
    End Sub

    Private Sub mnuBrowseHomePage_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBrowseHomePage.Click
        Try
            System.Diagnostics.Process.Start("http://www.watcher-home.example/EbayItemWatcher/")
        Catch ex As Exception
            ShowErrorMsg(New Exception("Open the home web page has failed.", ex))
        End Try
    End Sub

    Private Sub mnuBrowseHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBrowseHelp.Click
        OpenWebPage("http://www.watcher-home.example/EbayItemWatcher/help.aspx")
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frm As New frmAbout
        frm.ShowDialog(Me)
    End Sub

    Private Sub mnuGetLicenseKey_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuGetLicenseKey.Click
        Dim oFrm As New frmValidate
        oFrm.ShowDialog(Me)
    End Sub

    Private Sub mnuAddSearchURL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAddSearchURL.Click
        AddSearchURL()
    End Sub

    Private Sub mnuToggleBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToggleBrowser.Click
        With AppSettings.AppValues
            .IntegratedBrowser = Not .IntegratedBrowser
        End With
        ShowBrowser()
    End Sub

    ''' <summary>
    ''' Timer1 fires every 1000 ms, so the counts refresh once a second.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        UpdateStatusBar()
    End Sub

    Private Sub UpdateStatusBar()
        If Monitor.IsRunning Then
            Me.sbpStatus.Text = "Running"
        Else
            Me.sbpStatus.Text = "Stopped"
        End If
        Dim intSuccess, intEnded, intFailure, intPending As Integer
        For Each itm As AuctionItem In AuctionItems
            Select Case itm.State
                Case AuctionItemState.Ended
                    intEnded += 1
                Case AuctionItemState.Failed
                    intFailure += 1
                Case AuctionItemState.Pending
                    intPending += 1
                Case AuctionItemState.Success
                    intSuccess += 1
            End Select
        Next
        ' Example: 10 items with 2 pending, 5 successful, 2 ended and 1 failed give "10 (2 - 5 - 2
        ' - 1)". Success fills the "Active" slot of the panel label.
        Me.sbpCounter.Text = AuctionItems.Count & " (" & intPending & " - " & intSuccess & " - " & intEnded & " - " & intFailure & ")"
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
