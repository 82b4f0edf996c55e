' Queues alerts about auction items and presents each one to the user from a background thread.
' Event callers go through HandleAlertEvent, which fills a message template and enqueues an Alert
' on a synchronized queue, the only state shared with the monitor thread. The monitor thread
' starts in the constructor and polls that queue once a second. It plays a sound and shows a
' balloon, a message box or the ticker as AppSettings chooses, and passes every non-test alert to
' the main form's thread for highlighting.
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Threading

Public Class Alerter

    ''' <summary>
    ''' HandleAlertEvent fills the placeholders with String.Replace; an item titled "Lamp" with type
    ''' Ended gives "Alert for Auction item: Lamp", a blank line, then "Alert detail: The auction
    ''' has ended."
    ''' </summary>
    Private Const ALERT_MESSAGE As String = "Alert for Auction item: %title%" & vbCrLf & vbCrLf & "Alert detail: %detail%"
    ''' <summary>
    ''' Appended only for the message box, because its OK button opens the item's page.
    ''' </summary>
    Private Const MESSAGE_BOX_TEXT As String = vbCrLf & vbCrLf & "Would you like to open the item's web page?"
    Private Const ALERT_TITLE As String = "eBay Item Watcher - Alert"

#Region "Properties"

    ''' <summary>
    ''' The wrapper serializes Enqueue from event callers with Dequeue on the monitor thread; only
    ''' the monitor thread dequeues, so an item counted there is still present when it is dequeued.
    ''' </summary>
    Private _Alerts As Queue = Queue.Synchronized(New Queue)
    Public ReadOnly Property Alerts() As Queue
        Get
            Return _Alerts
        End Get
    End Property

#End Region

#Region "Methods & Functions"

    ''' <summary>
    ''' A background thread, so it does not keep the process alive when the forms close.
    ''' </summary>
    Private _Monitor As Thread

    ''' <summary>
    ''' Each new Alerter starts its own monitor thread at once, polling its own queue.
    ''' </summary>
    Public Sub New()
        _Monitor = New Thread(AddressOf CheckAlerts)
        _Monitor.Name = "AlertMonitor"
        _Monitor.IsBackground = True
        _Monitor.Start()
    End Sub

    ''' <summary>
    ''' Runs on the monitor thread until the program ends and takes at most one alert per one-second
    ''' pass. While a message box is open the loop waits, so later alerts stay queued until it is
    ''' dismissed.
    ''' </summary>
    Private Sub CheckAlerts()

        Do

            ' Dequeue on an empty Queue throws InvalidOperationException, so the count is checked
            ' first.
            If Me.Alerts.Count <> 0 Then

                Dim objAlert As Alert

                'Get the Alert
                objAlert = CType(Me.Alerts.Dequeue, Alerter.Alert)

                'Is not a test alert: marked on the list by the main window's own thread
                If objAlert.AlertType <> AlertTypes.Test Then MainForm.BeginInvoke(New Action(Of Alert)(AddressOf MainForm.HighlightAlert), objAlert)

                'Check that we acutally have an alert
                If Not IsNothing(objAlert) Then

                    ' PlayWav returns only after the sound has played, so the sound finishes
                    ' before the balloon or message box appears.
                    If AppSettings.AppValues.PlayAlertSound Then
                        PlaySound.PlayWav(Application.StartupPath & "\BLIP2.wav")
                    End If

                    ' With style Both the balloon is shown even when the tray icon is hidden; with
                    ' style Balloon it needs the tray icon visible.
                    If AppSettings.AppValues.AlertStyle = AlertStyle.Both Or (AppSettings.AppValues.AlertStyle = AlertStyle.Balloon And MainForm.notifyIcon1.Visible = True) Then Balloon.DisplayBalloon(MainForm.notifyIcon1, ALERT_TITLE, objAlert.Message & vbCrLf & vbCrLf & "Click here to open main 'eBay Item Watcher' form.", Balloon.BalloonMessageTypes.Info, 30)

                    If AppSettings.AppValues.AlertStyle = AlertStyle.Both Or AppSettings.AppValues.AlertStyle = AlertStyle.MessageBox Then
                        ' Cancel only dismisses the box; OK opens the item's URL.
                        If MessageBox.Show(objAlert.Message & MESSAGE_BOX_TEXT, ALERT_TITLE, MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = DialogResult.OK Then OpenWebPage(objAlert.AuctionItem.ItemURL)
                    End If

                    If AppSettings.AppValues.ShowTicker Then
                        Ticker.AddAlert(objAlert)
                        ' The first alert reaching a hidden ticker makes it visible.
                        If Not Ticker.Visible Then Ticker.Visible = True
                    End If

                End If

            End If

            'Slow down the alert loop
            Thread.Sleep(1000)

        Loop

    End Sub

    ''' <summary>
    ''' Returns as soon as the alert is queued; sound, balloon, box and ticker all happen later on
    ''' the monitor thread.
    ''' </summary>
    Public Sub HandleAlertEvent(ByVal Caller As AuctionItem, ByVal Type As AlertTypes)

        Dim strMessage As String
        Dim strDetail As String

        Select Case Type
            Case AlertTypes.Ended
                strDetail = "The auction has ended."
            Case AlertTypes.HighestBidderChanged
                strDetail = "The highest bidder has changed."
            Case AlertTypes.PriceChanged
                strDetail = "The price has changed."
            Case AlertTypes.QuantityChanged
                strDetail = "The quantity remaining has changed."
            Case AlertTypes.Test
                strDetail = "This is a test alert message."
            Case AlertTypes.NewBid
                strDetail = "A new bid has been made."
        End Select

        strMessage = ALERT_MESSAGE.Replace("%title%", Caller.Title)
        strMessage = strMessage.Replace("%detail%", strDetail)
        ' The Alert's Created time is taken here, at queue time, not when it is shown.
        Me.Alerts.Enqueue(New Alert(Caller, strMessage, Type))

    End Sub

#End Region

    ''' <summary>
    ''' Read-only after construction: the item, the finished message text, the type and the creation
    ''' time.
    ''' </summary>
    Public Class Alert
        Public ReadOnly Property AuctionItem() As AuctionItem
            Get
                Return _AuctionItem
            End Get
        End Property
        Private _AuctionItem As AuctionItem

        Public ReadOnly Property Message() As String
            Get
                Return _Message
            End Get
        End Property
        Private _Message As String

        Public ReadOnly Property AlertType() As Alerter.AlertTypes
            Get
                Return _AlertType
            End Get
        End Property
        Private _AlertType As Alerter.AlertTypes

        Public ReadOnly Property Created() As Date
            Get
                Return _Created
            End Get
        End Property
        Private _Created As Date

        Public Sub New(ByVal inAuctionItem As AuctionItem, ByVal inMessage As String, ByVal inAlertType As Alerter.AlertTypes)
            Me._Message = inMessage
            Me._AuctionItem = inAuctionItem
            Me._AlertType = inAlertType
            ' Now is local time.
            Me._Created = Now
        End Sub
    End Class

    Private Class PlaySound
        ''' <summary>
        ''' SND_MEMORY makes PlaySound read its first argument as an in-memory wave image rather
        ''' than a file name; without SND_ASYNC the call is synchronous.
        ''' </summary>
        Private Const SND_MEMORY As Integer = &H4

        <System.Runtime.InteropServices.DllImport("Winmm.dll", EntryPoint:="PlaySound", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Private Shared Function PlaySoundApi(ByVal data As Byte(), ByVal hMod As IntPtr, ByVal dwFlags As Integer) As Boolean
        End Function

        ' 1) Transforms the file into a memory stream
        ' 2) Converts the memory stream into an array of bytes
        ' 3) Calls to the PlaySound APIs, which play the sound to its end before returning, so the
        '    buffer stays pinned while it plays
        Public Shared Function PlayWav(ByVal FilePath As String) As Boolean

            Dim mystream As Stream

            'Abort if the file does not exist
            If Not File.Exists(FilePath) Then Return False

            Dim success As Boolean = False

            Try
                '1)
                mystream = File.Open(FilePath, FileMode.Open, FileAccess.Read)
                Dim data As Byte() = New Byte(CInt(mystream.Length)) {}
                '2)
                mystream.Read(data, 0, CInt(mystream.Length))
                '3)
                success = PlaySoundApi(data, IntPtr.Zero, SND_MEMORY)
            Catch ex As Exception
                ' On any failure the error is reported and the function returns False, because
                ' success keeps its initial value.
                ShowErrorMsg(New Exception("Funtion 'PlaySound' has failed.", ex))
            Finally
                ' Runs whether reading or playing failed, so the file handle is always released.
                If Not IsNothing(mystream) Then
                    mystream.Close()
                    mystream = Nothing
                End If
            End Try

            Return success

        End Function

    End Class

    ''' <summary>
    ''' Test alerts are still shown but are never highlighted on the main form.
    ''' </summary>
    Public Enum AlertTypes
        HighestBidderChanged
        QuantityChanged
        PriceChanged
        Ended
        Test
        NewBid
    End Enum

End Class
