''' <summary>
''' Fills in the about dialog's labels when it loads, makes the close picture box look pressed on
''' mouse down and flat once the pointer leaves, closes the form when that box is clicked, and hands
''' the home page to OpenWebPage when the link is clicked.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Update caption and info text
        lblTitle.Text = AssemblyTitle
        lblInfo.Text = "Please visit the web site for product updates, help, FAQ and user forum." & vbNewLine & vbNewLine & "Elletra Productions - 2006"
        lnkHome.Text = "http://www.Elletra.co.uk/EbayItemWatcher/"
    End Sub

#Region " Custom UI Designs Begin "

    Private Sub AddBorder(ByVal Caller As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbClose.MouseDown
        ' The sender is cast to PictureBox, so this handler suits only picture box senders.
        CType(Caller, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub RemoveBorder(ByVal Caller As Object, ByVal e As System.EventArgs) Handles pbClose.MouseLeave
        CType(Caller, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    Private Sub pbClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbClose.Click
        Me.Close()
    End Sub

#End Region

    Private Sub lnkHome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkHome.Click
        OpenWebPage("http://www.Elletra.co.uk/EbayItemWatcher/")
    End Sub

End Class
