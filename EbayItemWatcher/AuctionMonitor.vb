Imports System.Threading

''' <summary>
''' The auction monitoring engine: checks every item's page, at most AppValues.MaxQueries at once,
''' and queues all items again every AppValues.RefreshDuration seconds until it is stopped.
''' </summary>
Public Class AuctionMonitor

    Private _Queue As Queue = Queue.Synchronized(New Queue)
    Private _IsRunning As Boolean
    Private _Checking As Integer

    ''' <summary>
    ''' Items waiting for their check.
    ''' </summary>
    Public ReadOnly Property Queue() As Queue
        Get
            Return _Queue
        End Get
    End Property

    Public ReadOnly Property IsRunning() As Boolean
        Get
            Return _IsRunning
        End Get
    End Property

    Public Sub Start()
        _IsRunning = True
        Dim oThread As New Thread(AddressOf Run)
        oThread.Name = "AuctionMonitor"
        oThread.IsBackground = True
        oThread.Start()
    End Sub

    Public Sub [Stop]()
        _IsRunning = False
        _Queue.Clear()
    End Sub

    ''' <summary>
    ''' Hands queued items to pool threads, which never keep the program alive.
    ''' </summary>
    Private Sub Run()
        Dim dtNextRound As Date = Date.MinValue
        Do While _IsRunning
            If Now >= dtNextRound Then
                For Each oItem As AuctionItem In AuctionItems.ToArray
                    _Queue.Enqueue(oItem)
                Next
                dtNextRound = Now.AddSeconds(AppSettings.AppValues.RefreshDuration)
            End If
            Do While _IsRunning AndAlso _Queue.Count > 0 AndAlso _Checking < AppSettings.AppValues.MaxQueries
                Interlocked.Increment(_Checking)
                ThreadPool.QueueUserWorkItem(AddressOf CheckQueued, _Queue.Dequeue)
            Loop
            Thread.Sleep(100)
        Loop
    End Sub

    Private Sub CheckQueued(ByVal Item As Object)
        Try
            If _IsRunning Then CheckItem(CType(Item, AuctionItem))
        Finally
            Interlocked.Decrement(_Checking)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the item's page and sets each field that a TextQualifier finds on it. The state is
    ''' Failed when the page can't be read or yields no title, Ended when the time left reads
    ''' "Ended", and Success otherwise. LastChecked is set after the values, so the first check
    ''' raises no alert.
    ''' </summary>
    Public Sub CheckItem(ByVal Item As AuctionItem)
        SyncLock Item
            Try
                Dim strPage As String
                Using oReader As New IO.StreamReader(GetURLStream(New Uri(Item.ItemURL)))
                    strPage = StripWhiteSpace(oReader.ReadToEnd, False)
                End Using
                Dim bHasTitle As Boolean = False
                For Each oQualifier As TextQualifier In AppSettings.TextQualifiers
                    Dim strValue As String = ReadField(strPage, oQualifier)
                    If Not IsNothing(strValue) Then
                        GetType(AuctionItem).GetProperty(oQualifier.Field).SetValue(Item, strValue, Nothing)
                        If oQualifier.Field = "Title" Then bHasTitle = True
                    End If
                Next
                If Not bHasTitle Then
                    Item.State = AuctionItemState.Failed
                ElseIf Item.TimeLeft = "Ended" Then
                    Item.State = AuctionItemState.Ended
                Else
                    Item.State = AuctionItemState.Success
                End If
            Catch ex As Exception
                Item.State = AuctionItemState.Failed
            End Try
            Item.LastChecked = Now
        End SyncLock
        If Not IsNothing(MainForm) AndAlso MainForm.IsHandleCreated Then MainForm.BeginInvoke(New Action(Of AuctionItem)(AddressOf MainForm.ApplyItemDetail), Item)
    End Sub

    ''' <summary>
    ''' The text between the qualifier's start and end text, or of the node its XPath selects;
    ''' Nothing when it isn't there.
    ''' </summary>
    Private Function ReadField(ByVal Page As String, ByVal Qualifier As TextQualifier) As String
        If Qualifier.XPath <> "" Then
            Try
                Dim oDocument As New Xml.XmlDocument
                oDocument.LoadXml(Page)
                Dim oNode As Xml.XmlNode = oDocument.SelectSingleNode(Qualifier.XPath)
                If Not IsNothing(oNode) Then Return oNode.InnerText.Trim
            Catch ex As Exception
            End Try
            Return Nothing
        End If
        Dim iStart As Integer = Page.IndexOf(Qualifier.StartText, StringComparison.Ordinal)
        If iStart < 0 Then Return Nothing
        iStart += Qualifier.StartText.Length
        Dim iEnd As Integer = Page.IndexOf(Qualifier.EndText, iStart, StringComparison.Ordinal)
        If iEnd < 0 Then Return Nothing
        Return Page.Substring(iStart, iEnd - iStart).Trim
    End Function

End Class
