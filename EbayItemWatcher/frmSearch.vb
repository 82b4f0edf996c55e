''' <summary>
''' Imports auction items in bulk from one page. The import button trims the entry and uses it as
''' the address when it is already an absolute address. Otherwise it builds a seller-listing or
''' title-search address, depending on the seller option. It reads that page through GetURLStream
''' and passes each newly found item address to MainForm.AddNewItem. The close image closes the
''' form, and the mouse handlers give that image a pressed look while it is held.
''' </summary>
Public Class frmSearch

    Private Const SEARCH_URL As String = "http://search.ebay.com/search/search.dll?satitle="
    Private Const SELLER_URL As String = "http://cgi6.ebay.com/ws/eBayISAPI.dll?ViewListedItems&userid="
    ''' <summary>
    ''' Every imported item is keyed as this prefix plus its digits, so links written in other forms
    ''' still meet the keys AuctionItems already holds.
    ''' </summary>
    Private Const ITEM_URL As String = "http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item="

    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    ''' <summary>
    ''' MouseLeave and MouseUp need separate overloads because their event argument types differ;
    ''' both clear the pressed look.
    ''' </summary>
    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseUp
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the page of the address as given, or of the search or seller listing built from the
    ''' entry, and adds every item address found on it that isn't in the list yet.
    ''' </summary>
    Private Sub butImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butImport.Click
        Dim strEntry As String = txtSearch.Text.Trim
        ' A blank entry returns before any request and leaves lblResult untouched.
        If strEntry.Equals(String.Empty) Then Return

        Dim strURL As String
        ' The absolute check comes first, so a pasted address is used as it is even when the
        ' seller option is checked.
        If Uri.IsWellFormedUriString(strEntry, UriKind.Absolute) Then
            strURL = strEntry
        ElseIf rbSeller.Checked Then
            strURL = SELLER_URL & Uri.EscapeDataString(strEntry)
        Else
            strURL = SEARCH_URL & Uri.EscapeDataString(strEntry)
        End If

        Try
            Dim strPage As String
            Using oReader As New IO.StreamReader(GetURLStream(New Uri(strURL)))
                strPage = oReader.ReadToEnd
            End Using
            Dim colAdded As New Specialized.StringCollection
            ' The optional "amp;" also matches HTML-encoded links, e.g. "ViewItem&amp;item=110002"
            ' gives group 1 = "110002".
            For Each oMatch As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(strPage, "ViewItem&(?:amp;)?item=(\d+)")
                Dim strItemURL As String = ITEM_URL & oMatch.Groups(1).Value
                ' colAdded catches an item linked twice on the same page; the AuctionItems lookup
                ' skips items already watched.
                If Not colAdded.Contains(strItemURL) AndAlso IsNothing(AuctionItems(strItemURL)) Then
                    colAdded.Add(strItemURL)
                    MainForm.AddNewItem(strItemURL)
                End If
            Next
            lblResult.Text = colAdded.Count & " items added."
        Catch ex As Exception
            ' On failure lblResult keeps its previous text, and the error names the address that
            ' was read.
            ShowErrorMsg(New Exception("Importing the items of '" & strURL & "' has failed.", ex))
        End Try
    End Sub
End Class
