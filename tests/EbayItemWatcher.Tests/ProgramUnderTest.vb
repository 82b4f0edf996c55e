Imports System.Net
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program's parts once, as Sub Main joins them but without its message loop, with the
''' stand-in site on a free local port as the proxy, serving a copy of its listings.
''' </summary>
Public Module ProgramUnderTest

    Public ReadOnly Listings As String = IO.Path.Combine(IO.Path.GetTempPath(), "listings-" & Guid.NewGuid.ToString("N") & ".xml")
    Public Const ITEM_URL As String = "http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item="
    Private _Started As Boolean

    Public Sub Start()
        If _Started Then Return
        _Started = True
        IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "listings.xml"), Listings)
        Dim oListener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        oListener.Start()
        Dim iPort As Integer = CType(oListener.LocalEndpoint, IPEndPoint).Port
        oListener.Stop()
        Dim oSite As New Thread(Sub() EbaySite.Program.Main(New String() {iPort.ToString, Listings}))
        oSite.IsBackground = True
        oSite.Start()
        Thread.Sleep(500)
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & iPort)

        ' frmMain_Load reads the tray icon from the folder of the running program, here the test host.
        Dim strIcon As String = IO.Path.Combine(Application.StartupPath, "ebayLogoSm.ico")
        If Not IO.File.Exists(strIcon) Then IO.File.Copy(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ebayLogoSm.ico"), strIcon)

        AppSettings = Settings.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "settings.xml"))
        AppSettings.Path = IO.Path.GetTempFileName()
        AppSettings.AppValues.CheckVersion = False
        AppSettings.AppValues.PlayAlertSound = False
        [Global].Alerter = New Alerter
        [Global].Ticker = New Marquee
        InfoBubble = New frmInfo
        MainForm = New frmMain
        AddHandler MainForm.ShowInfo, AddressOf InfoBubble.Handle_ShowInfo
        MainForm.Show()
    End Sub

    ''' <summary>
    ''' Runs the form thread's messages until the condition holds or the seconds run out.
    ''' </summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 10) As Boolean
        Dim dtEnd As Date = Now.AddSeconds(Seconds)
        Do Until Condition() OrElse Now > dtEnd
            Application.DoEvents()
            Thread.Sleep(50)
        Loop
        Return Condition()
    End Function

    ''' <summary>
    ''' Changes one attribute of a listing in the stand-in site's data file.
    ''' </summary>
    Public Sub SetListing(ByVal Number As String, ByVal Name As String, ByVal Value As String)
        Dim oData As XDocument = XDocument.Load(Listings)
        oData.Root.Elements("item").First(Function(i) i.Attribute("number").Value = Number).SetAttributeValue(Name, Value)
        oData.Save(Listings)
    End Sub

    Public Function NewItem(ByVal Number As String) As AuctionItem
        MainForm.AddNewItem(ITEM_URL & Number)
        Return AuctionItems(ITEM_URL & Number)
    End Function

End Module
