Imports System.Xml.Serialization

''' <summary>
''' The program's settings, loaded from and saved to settings.xml in the program folder.
''' </summary>
<XmlRoot(ElementName:="SETTINGS")> _
Public Class Settings

    Public AppValues As New ApplicationValues
    Public MainFormSettings As New FormSettings
    <XmlArrayItem(GetType(TextQualifier), ElementName:="TEXT_QUALIFIER")> _
    Public TextQualifiers As New TextQualifierArray

    ''' <summary>
    ''' The file that Save writes to.
    ''' </summary>
    <XmlIgnore()> _
    Public Path As String

    Public Class ApplicationValues
        Public StartPage As String = "http://www.ebay.com/"
        Public ColumnWidths As New Generic.List(Of Integer)
        Public SortColumn As Integer = -1
        Public SortOrder As SortOrder = SortOrder.Ascending
        Public AutoStart As Boolean = False
        Public CheckVersion As Boolean = True
        Public ShowTicker As Boolean = False
        Public AlwaysOnTop As Boolean = False
        Public MinimiseToSysTray As Boolean = True
        Public ShowInfoBubble As Boolean = True
        Public IntegratedBrowser As Boolean = False
        Public ShowControlBar As Boolean = True
        Public HighlightEndingAuctions As Boolean = True
        Public AboutToEndMinutes As Integer = 10
        Public MaxQueries As Integer = 5
        Public RefreshDuration As Integer = 60
        Public AlertStyle As AlertStyle = AlertStyle.Balloon
        Public PlayAlertSound As Boolean = True
        Public TickerSpeed As TickerSpeed = TickerSpeed.Medium
    End Class

    ''' <summary>
    ''' -1 means not set: frmMain_Load then keeps the designer's value.
    ''' </summary>
    Public Class FormSettings
        Public Top As Integer = -1
        Public Left As Integer = -1
        Public Width As Integer = -1
        Public Height As Integer = -1
        Public BrowserHeight As Integer = -1
        Public WindowState As FormWindowState = FormWindowState.Normal
    End Class

    ''' <summary>
    ''' The settings in the file, or the defaults when there is no such file.
    ''' </summary>
    Public Shared Function Load(ByVal Path As String) As Settings
        Dim oSettings As New Settings
        If IO.File.Exists(Path) Then
            Using oReader As New IO.StreamReader(Path)
                oSettings = CType(New XmlSerializer(GetType(Settings)).Deserialize(oReader), Settings)
            End Using
        End If
        oSettings.Path = Path
        Return oSettings
    End Function

    Public Sub Save()
        Using oWriter As New IO.StreamWriter(Path, False)
            Dim oSerialiser As New XmlSerializer(GetType(Settings))
            oSerialiser.Serialize(oWriter, Me)
        End Using
    End Sub

End Class
