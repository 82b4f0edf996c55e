' Keeps the watched auctions in an ArrayList whose entries are matched by their ItemURL text.
' Adding an item whose address is already present replaces the old entry in place instead of
' appending it. Load deserialises a saved list into a temporary instance and merges it through
' Add, and Save writes the whole list back, both through one cached XmlSerializer.
Imports System.Xml.Serialization
Imports System.IO

Public Class AuctionItemArray
    Inherits ArrayList

#Region "Variables"

    Private _XMLSerialiser As XmlSerializer

#End Region


#Region "Properties"


    Private ReadOnly Property XMLSerialiser() As XmlSerializer
        Get
            If IsNothing(_XMLSerialiser) Then _XMLSerialiser = New XmlSerializer(Me.GetType)
            Return _XMLSerialiser
        End Get
    End Property


    Default Public Overloads Property Item(ByVal Index As Integer) As AuctionItem
        Get
            Return CType(MyBase.Item(Index), AuctionItem)
        End Get
        Set(ByVal Value As AuctionItem)
            MyBase.Item(Index) = Value
        End Set
    End Property

    Default Public Overloads Property Item(ByVal URL As String) As AuctionItem
        Get
            Dim v As AuctionItem
            For Each v In Me
                ' String.Compare returns 0 for equal strings and Nothing converts to 0, so this is
                ' an exact, case-sensitive match; the first match wins, and no match returns
                ' Nothing.
                If String.Compare(v.ItemURL, URL) = Nothing Then Return v
            Next
            Return Nothing
        End Get
        Set(ByVal Value As AuctionItem)
            ' Replaces only the first entry with that address; if none matches, nothing is added.
            Dim i As Integer
            For i = 0 To Me.Count - 1
                If String.Compare(Me(i).ItemURL, URL) = Nothing Then
                    Me(i) = Value
                    Return
                End If
            Next
        End Set
    End Property

#End Region


#Region "Methods"

    Public Overloads Function Add(ByVal newAuctionItem As AuctionItem) As Integer
        Dim i As Integer
        For i = 0 To Me.Count - 1
            ' Example: with items at addresses A and B, adding another item for B overwrites index
            ' 1 and returns 1, leaving Count at 2.
            If String.Compare(Me(i).ItemURL, newAuctionItem.ItemURL) = Nothing Then
                Me(i) = newAuctionItem
                Return i
            End If
        Next

        Return MyBase.Add(newAuctionItem)
    End Function



    'This method Will open the xml file with the specific items and load them to this class.
    Public Function Load(ByVal Path As String) As Boolean
        Dim ErrorMessage As String
        Dim fs As StreamReader
        Dim tmp As AuctionItemArray
        Dim Result As Boolean
        Try
            'First open the file
            If File.Exists(Path) Then
                fs = New StreamReader(Path)
                ' Deserialising into a separate instance first means a file that fails to parse
                ' adds nothing to this list.
                tmp = CType(XMLSerialiser.Deserialize(fs), AuctionItemArray)
                'Add to this instance
                Dim item As AuctionItem
                For Each item In tmp
                    Me.Add(item)
                Next
                Result = True
            End If
        Catch e As Exception
            ErrorMessage = "Unable to load the item list file. Please ensure file: '" & Path & "' is in the correct format and accessable."
            Throw New Exception(ErrorMessage, e)
        Finally
            If Not IsNothing(fs) Then fs.Close()
        End Try
        ' Stays False when the file does not exist; every caught failure is rethrown with the path
        ' in the message.
        Return Result
    End Function


    'This method will save the items into a xml file.
    Public Function Save(ByVal Path As String) As Boolean
        Dim ErrorMessage As String
        Dim fs As StreamWriter
        Dim bRet As Boolean
        Try
            fs = New StreamWriter(Path, False)
            XMLSerialiser.Serialize(fs, Me)
            fs.Flush()
            fs.Close()
            bRet = True
        Catch e As Exception
            ErrorMessage = "Unable to save the item list file. Please ensure file: '" & Path & "' is valid and accessable."
            Throw New Exception(ErrorMessage, e)
        Finally
            ' Closing again after the explicit Close is harmless and releases the file if
            ' serialising throws.
            If Not IsNothing(fs) Then fs.Close()
        End Try
        Return bRet
    End Function

#End Region


End Class
