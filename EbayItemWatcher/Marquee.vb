Option Explicit On 


''' <summary>
''' The alert ticker: a small borderless top-most window whose TickerControls.Marquee scrolls the
''' alerts, with a TickerControls.MiniFormControl at its end to close or resize it.
''' </summary>
Public Class Marquee
    Inherits Form

    Private WithEvents _Marquee As New TickerControls.Marquee
    Private _EndControl As New TickerControls.MiniFormControl

    Public Sub New()
        MyBase.New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.TopMost = True
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.Manual
        Me._Marquee.Dock = DockStyle.Fill
        Me._Marquee.BackColor = Color.Black
        Me._Marquee.ForeColor = Color.Yellow
        Me._EndControl.Dock = DockStyle.Right
        ' Sized before the docked controls are added, while the end control keeps its image's height.
        Me.ClientSize = New Size(400, Me._EndControl.Height)
        Me.Controls.Add(Me._Marquee)
        Me.Controls.Add(Me._EndControl)
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Right - Me.Width, Screen.PrimaryScreen.WorkingArea.Bottom - Me.Height)
        ' The window and its scrolling control are made on the program's own thread, whichever thread
        ' shows it or draws the scroll later, so the pointer's messages reach the control.
        Me.CreateHandle()
        Dim hMarquee As IntPtr = Me._Marquee.Handle
        SetTickerSpeed()
        Me._Marquee.StartScroll()
    End Sub

    ''' <summary>
    ''' The window is shown and hidden on its own thread, whichever thread asks.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Me.InvokeRequired Then
            Me.BeginInvoke(New Action(Of Boolean)(AddressOf Me.SetVisibleCore), value)
        Else
            MyBase.SetVisibleCore(value)
        End If
    End Sub

    Public Sub AddAlert(ByVal Alert As Alerter.Alert)
        Me._Marquee.Messages.Add(Alert.Message.Replace(vbCrLf, " "))
    End Sub

    Public Sub SetTickerSpeed()
        Me._Marquee.PauseDuration = AppSettings.AppValues.TickerSpeed
    End Sub

    ''' <summary>
    ''' Dragging the ticker moves the window, keeping the point where the drag began under the
    ''' pointer.
    ''' </summary>
    Private Sub _Marquee_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _Marquee.MouseMove
        If e.Button = MouseButtons.Left Then Me.Location = New Point(Control.MousePosition.X - Me._Marquee.MouseOffset.X, Control.MousePosition.Y - Me._Marquee.MouseOffset.Y)
    End Sub

    Private Sub Marquee_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Me._Marquee.Stop()
    End Sub

End Class
