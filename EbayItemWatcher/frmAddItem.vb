Public Class frmAddItem

    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Separate overload because MouseUp carries MouseEventArgs; restores the flat look on release.
    ''' </summary>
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

    Private Sub butAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAdd.Click
        ' Get item / url details
        Dim strItemDetail As String = txtItemDetail.Text

        ' Only a completely empty box is ignored; spaces are not trimmed.
        If strItemDetail.Equals(String.Empty) = True Then
            Return
        End If

        ' An entry of digits alone, spaces around them aside, is treated as an item number and
        ' built into a view-item address; anything else is passed on as an address.
        If System.Text.RegularExpressions.Regex.IsMatch(strItemDetail, "^\s*\d+\s*$") Then
            MainForm.AddNewItem("http://cgi.ebay.com/ws/eBayISAPI.dll?ViewItem&item=" & strItemDetail.Trim)
        Else
            MainForm.AddNewItem(strItemDetail)
        End If

    End Sub
End Class
