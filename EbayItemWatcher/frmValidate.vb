''' <summary>
''' Checks a licence key against a fixed site. The validate button escapes the trimmed key into the
''' query, downloads the reply through GetURLStream and shows it in lblResult. Validity is decided
''' only by the site's wording. The close image and its border handlers work as they do on the
''' search form.
''' </summary>
Public Class frmValidate

    Private Const VALIDATE_URL As String = "http://www.watcher-home.example/EbayItemWatcher/validate.aspx?key="

    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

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
    ''' Sends the key to the home site's licence check and shows its answer. An empty box is
    ''' refused without asking the site.
    ''' </summary>
    Private Sub butValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butValidate.Click
        Dim strKey As String = txtLicenseKey.Text.Trim
        ' An empty key is answered locally, without any request.
        If strKey.Equals(String.Empty) Then
            lblResult.Text = "Please enter a license key."
            Return
        End If

        Try
            ' Escaping keeps characters such as "&" or "=" in a key from splitting the query.
            Using oReader As New IO.StreamReader(GetURLStream(New Uri(VALIDATE_URL & Uri.EscapeDataString(strKey))))
                lblResult.Text = oReader.ReadToEnd.Trim
            End Using
        Catch ex As Exception
            ' Any failure, whether network or reading, ends up in the label instead of escaping
            ' the click handler.
            lblResult.Text = "The license key could not be checked: " & ex.Message
        End Try
    End Sub
End Class
