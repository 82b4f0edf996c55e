''' <summary>
''' The program's start, and the state and helpers that every form shares.
''' </summary>
Public Module [Global]

    Private Const HOME_PAGE As String = "http://www.watcher-home.example/EbayItemWatcher/"

    ''' <summary>
    ''' The number of each state is the row's image index in frmMain's ImageList1.
    ''' </summary>
    Public Enum AuctionItemState
        Pending
        Success
        Ended
        Failed
    End Enum

    Public Enum AlertStyle
        Balloon
        MessageBox
        Both
    End Enum

    ''' <summary>
    ''' Each value is the ticker's pause between two characters, in milliseconds.
    ''' </summary>
    Public Enum TickerSpeed
        Fast = 50
        Medium = 100
        Slow = 200
    End Enum

    Public AppSettings As Settings
    Public AuctionItems As New AuctionItemArray
    Public ImageCache As New ImageCacheArray
    Public MainForm As frmMain
    Public Monitor As New AuctionMonitor
    Public Alerter As Alerter
    Public Ticker As Marquee
    Public InfoBubble As frmInfo
    Public DetailForms As New ArrayList

    <STAThread()> _
    Public Sub Main()
        AppSettings = Settings.Load(IO.Path.Combine(Application.StartupPath, "settings.xml"))
        Alerter = New Alerter
        Ticker = New Marquee
        InfoBubble = New frmInfo
        MainForm = New frmMain
        AddHandler MainForm.ShowInfo, AddressOf InfoBubble.Handle_ShowInfo
        Application.Run(MainForm)
    End Sub

    Public ReadOnly Property AssemblyTitle() As String
        Get
            Return CType(Attribute.GetCustomAttribute(Reflection.Assembly.GetExecutingAssembly(), GetType(Reflection.AssemblyTitleAttribute)), Reflection.AssemblyTitleAttribute).Title
        End Get
    End Property

    ''' <summary>
    ''' Shows the message of the exception and those of its inner exceptions, outermost first.
    ''' </summary>
    Public Sub ShowErrorMsg(ByVal ex As Exception)
        Dim strMessage As String = ex.Message
        Do While Not IsNothing(ex.InnerException)
            ex = ex.InnerException
            strMessage &= vbCrLf & vbCrLf & ex.Message
        Loop
        MessageBox.Show(strMessage, AssemblyTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Sub OpenWebPage(ByVal URL As String)
        Try
            Diagnostics.Process.Start(URL)
        Catch ex As Exception
            ShowErrorMsg(New Exception("Opening the web page '" & URL & "' has failed.", ex))
        End Try
    End Sub

    ''' <summary>
    ''' The whole content at the address, read with WebRequest into memory.
    ''' </summary>
    Public Function GetURLStream(ByVal URL As Uri) As IO.Stream
        Using oResponse As Net.WebResponse = Net.WebRequest.Create(URL).GetResponse()
            Dim oStream As New IO.MemoryStream
            oResponse.GetResponseStream().CopyTo(oStream)
            oStream.Position = 0
            Return oStream
        End Using
    End Function

    ''' <summary>
    ''' Removes line breaks and tabs, and with RemoveSpaces the spaces too.
    ''' </summary>
    Public Function StripWhiteSpace(ByVal Text As String, ByVal RemoveSpaces As Boolean) As String
        If IsNothing(Text) Then Return Text
        Text = Text.Replace(vbCr, "").Replace(vbLf, "").Replace(vbTab, "")
        If RemoveSpaces Then Text = Text.Replace(" ", "")
        Return Text
    End Function

    ''' <summary>
    ''' A time left such as "2d 04h 10m" or "3 mins 20 secs" as Date.MinValue plus that span;
    ''' Date.MinValue when no part of it can be read.
    ''' </summary>
    Public Function GetDateTimeFromTimeLeft(ByVal Text As String) As Date
        Dim oSpan As TimeSpan = TimeSpan.Zero
        If IsNothing(Text) Then Return Date.MinValue
        For Each oMatch As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(Text, "(\d+)\s*([dhms])", System.Text.RegularExpressions.RegexOptions.IgnoreCase)
            Dim iValue As Integer = CInt(oMatch.Groups(1).Value)
            Select Case oMatch.Groups(2).Value.ToLower
                Case "d"
                    oSpan = oSpan.Add(TimeSpan.FromDays(iValue))
                Case "h"
                    oSpan = oSpan.Add(TimeSpan.FromHours(iValue))
                Case "m"
                    oSpan = oSpan.Add(TimeSpan.FromMinutes(iValue))
                Case "s"
                    oSpan = oSpan.Add(TimeSpan.FromSeconds(iValue))
            End Select
        Next
        Return Date.MinValue.Add(oSpan)
    End Function

    Public Sub ShowDetail(ByVal Item As AuctionItem)
        Dim oForm As New frmDetail
        oForm.AuctionItem = Item
        DetailForms.Add(oForm)
        oForm.Show()
    End Sub

    ''' <summary>
    ''' Reads the newest version number from the home site and offers to open the home page when it
    ''' is newer than this program's. A failed read is ignored.
    ''' </summary>
    Public Sub CheckVersion()
        Try
            Dim strNewest As String
            Using oReader As New IO.StreamReader(GetURLStream(New Uri(HOME_PAGE & "version.aspx")))
                strNewest = oReader.ReadToEnd.Trim
            End Using
            If New Version(strNewest) > Reflection.Assembly.GetExecutingAssembly().GetName().Version Then
                If MessageBox.Show("Version " & strNewest & " of " & AssemblyTitle & " is available. Would you like to open its home page?", AssemblyTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then OpenWebPage(HOME_PAGE)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Module
