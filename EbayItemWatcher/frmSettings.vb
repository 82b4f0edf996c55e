''' <summary>
''' Lets the user view and edit the shared AppSettings.AppValues. On load, the two drop-downs are
''' filled with the names of the AlertStyle and TickerSpeed enum values, and each stored setting is
''' copied into its control. Clicking pbClose copies every control back into AppValues and closes
''' the form. Three settings change earlier: the test-alert button writes the alert choices, and the
''' speed drop-down writes the ticker speed and applies it to the Ticker straight away. The ticker
''' checkbox shows or hides the Ticker at once but stores nothing until close.
''' </summary>
Public Class frmSettings
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The lists hold enum names, so selecting by ToString below and every later Enum.Parse
        ' depend on the text matching a name exactly. The lists must be filled before the stored
        ' values are selected.
        For Each enumAlertValue As AlertStyle In System.Enum.GetValues(GetType(AlertStyle))
            ddlAlertStyle.Items.Add(enumAlertValue.ToString)
        Next

        For Each enumSpeedValue As TickerSpeed In System.Enum.GetValues(GetType(TickerSpeed))
            ddlTickerSpeed.Items.Add(enumSpeedValue.ToString)
        Next

        With AppSettings.AppValues

            chkAutoStart.Checked = .AutoStart
            chkAlwaysOnTop.Checked = .AlwaysOnTop
            ' Setting Value outside the trackbar's Minimum to Maximum range throws. Setting it in
            ' code does not raise Scroll, which is why each text box is also set here.
            tbMaxConnections.Value = .MaxQueries
            txtMaxConnections.Text = .MaxQueries
            tbAboutToEnd.Value = .AboutToEndMinutes
            txtAboutToEndDuration.Text = .AboutToEndMinutes
            tbRefreshDuration.Value = .RefreshDuration
            txtRefreshDuration.Text = .RefreshDuration
            chkMinToSysTray.Checked = .MinimiseToSysTray
            chkHighlightEnding.Checked = .HighlightEndingAuctions
            chkShowInfoBubble.Checked = .ShowInfoBubble
            ddlAlertStyle.Text = .AlertStyle.ToString
            chkPlayAlertSound.Checked = .PlayAlertSound
            chkCheckVersion.Checked = .CheckVersion
            chkShowTicker.Checked = .ShowTicker
            txtStartPage.Text = .StartPage
            ' If this changes the selection, SelectedIndexChanged runs and reapplies the same
            ' speed to the Ticker.
            ddlTickerSpeed.Text = .TickerSpeed.ToString

        End With

    End Sub

    ''' <summary>
    ''' The text boxes only display the trackbar values. pbClose_Click saves from the trackbars
    ''' themselves.
    ''' </summary>
    Private Sub tbMaxConnections_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbMaxConnections.Scroll
        txtMaxConnections.Text = tbMaxConnections.Value
    End Sub

    Private Sub tbRefreshDuration_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbRefreshDuration.Scroll
        txtRefreshDuration.Text = tbRefreshDuration.Value
    End Sub

    Private Sub tbAboutToEnd_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbAboutToEnd.Scroll
        txtAboutToEndDuration.Text = tbAboutToEnd.Value
    End Sub

    ''' <summary>
    ''' Gives a pressed look: MouseDown sinks the border, and MouseUp or MouseLeave clears it. The
    ''' two RemoveBorder overloads exist because those events pass different argument types.
    ''' </summary>
    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        DirectCast(Caller, PictureBox).BorderStyle = Windows.Forms.BorderStyle.Fixed3D
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        DirectCast(Caller, PictureBox).BorderStyle = Windows.Forms.BorderStyle.None
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseUp
        DirectCast(Caller, PictureBox).BorderStyle = Windows.Forms.BorderStyle.None
    End Sub

   
    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        With AppSettings.AppValues
            .AutoStart = chkAutoStart.Checked
            .MaxQueries = tbMaxConnections.Value
            .RefreshDuration = tbRefreshDuration.Value
            .AboutToEndMinutes = tbAboutToEnd.Value
            .HighlightEndingAuctions = chkHighlightEnding.Checked
            .AlwaysOnTop = chkAlwaysOnTop.Checked
            .MinimiseToSysTray = chkMinToSysTray.Checked
            ' Enum.Parse throws if the text is empty or not an enum name.
            .AlertStyle = System.Enum.Parse(GetType(AlertStyle), ddlAlertStyle.Text)
            .ShowInfoBubble = chkShowInfoBubble.Checked
            .PlayAlertSound = chkPlayAlertSound.Checked
            .CheckVersion = chkCheckVersion.Checked
            .ShowTicker = chkShowTicker.Checked
            .StartPage = txtStartPage.Text
            .TickerSpeed = System.Enum.Parse(GetType(TickerSpeed), ddlTickerSpeed.Text)
        End With
        ' The form closes only after every value has been written.
        Me.Close()
    End Sub

    Private Sub btnTestAlert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestAlert.Click
        ' These writes stay in AppValues immediately, so the test alert uses the current choices.
        ' A temporary AuctionItem then runs AlertTest.
        AppSettings.AppValues.AlertStyle = System.Enum.Parse(GetType(AlertStyle), ddlAlertStyle.Text)
        AppSettings.AppValues.PlayAlertSound = chkPlayAlertSound.Checked
        AppSettings.AppValues.ShowTicker = chkShowTicker.Checked
        With New AuctionItem()
            .Title = "Test Alert Auction Item"
            .ItemURL = "http://www.itemwatcher.example/EbayItemWatcher/"
            .AlertTest()
        End With
    End Sub

    Private Sub chkShowTicker_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowTicker.CheckedChanged
        Ticker.Visible = chkShowTicker.Checked
    End Sub

    Private Sub ddlTickerSpeed_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddlTickerSpeed.SelectedIndexChanged
        AppSettings.AppValues.TickerSpeed = System.Enum.Parse(GetType(TickerSpeed), ddlTickerSpeed.Text)
        ' The new speed is applied before the form closes.
        Ticker.SetTickerSpeed()
    End Sub
End Class
