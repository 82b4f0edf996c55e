<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents tbRefreshDuration As System.Windows.Forms.TrackBar
    Friend WithEvents chkAutoStart As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tbMaxConnections As System.Windows.Forms.TrackBar
    Friend WithEvents txtMaxConnections As System.Windows.Forms.TextBox
    Friend WithEvents txtRefreshDuration As System.Windows.Forms.TextBox
    Friend WithEvents chkAlwaysOnTop As System.Windows.Forms.CheckBox
    Friend WithEvents chkMinToSysTray As System.Windows.Forms.CheckBox
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkHighlightEnding As System.Windows.Forms.CheckBox
    Friend WithEvents txtAboutToEndDuration As System.Windows.Forms.TextBox
    Friend WithEvents tbAboutToEnd As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkShowInfoBubble As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPlayAlertSound As System.Windows.Forms.CheckBox
    Friend WithEvents btnTestAlert As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ddlAlertStyle As System.Windows.Forms.ComboBox
    Friend WithEvents chkCheckVersion As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowTicker As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStartPage As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ddlTickerSpeed As System.Windows.Forms.ComboBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSettings))
        Me.tbMaxConnections = New System.Windows.Forms.TrackBar
        Me.tbRefreshDuration = New System.Windows.Forms.TrackBar
        Me.chkAutoStart = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtMaxConnections = New System.Windows.Forms.TextBox
        Me.txtRefreshDuration = New System.Windows.Forms.TextBox
        Me.chkAlwaysOnTop = New System.Windows.Forms.CheckBox
        Me.chkMinToSysTray = New System.Windows.Forms.CheckBox
        Me.pbClose = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkHighlightEnding = New System.Windows.Forms.CheckBox
        Me.txtAboutToEndDuration = New System.Windows.Forms.TextBox
        Me.tbAboutToEnd = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkShowInfoBubble = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ddlTickerSpeed = New System.Windows.Forms.ComboBox
        Me.chkShowTicker = New System.Windows.Forms.CheckBox
        Me.chkPlayAlertSound = New System.Windows.Forms.CheckBox
        Me.btnTestAlert = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.ddlAlertStyle = New System.Windows.Forms.ComboBox
        Me.chkCheckVersion = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtStartPage = New System.Windows.Forms.TextBox
        CType(Me.tbMaxConnections, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbRefreshDuration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbAboutToEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbMaxConnections
        '
        Me.tbMaxConnections.Location = New System.Drawing.Point(16, 72)
        Me.tbMaxConnections.Maximum = 20
        Me.tbMaxConnections.Minimum = 1
        Me.tbMaxConnections.Name = "tbMaxConnections"
        Me.tbMaxConnections.Size = New System.Drawing.Size(256, 45)
        Me.tbMaxConnections.TabIndex = 0
        Me.tbMaxConnections.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.tbMaxConnections, "Select the maximum internet connection limit")
        Me.tbMaxConnections.Value = 1
        '
        'tbRefreshDuration
        '
        Me.tbRefreshDuration.LargeChange = 20
        Me.tbRefreshDuration.Location = New System.Drawing.Point(16, 136)
        Me.tbRefreshDuration.Maximum = 360
        Me.tbRefreshDuration.Minimum = 5
        Me.tbRefreshDuration.Name = "tbRefreshDuration"
        Me.tbRefreshDuration.Size = New System.Drawing.Size(256, 45)
        Me.tbRefreshDuration.SmallChange = 5
        Me.tbRefreshDuration.TabIndex = 1
        Me.tbRefreshDuration.TickFrequency = 18
        Me.tbRefreshDuration.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.tbRefreshDuration, "Select the number of seconds to pause before refreshing data")
        Me.tbRefreshDuration.Value = 5
        '
        'chkAutoStart
        '
        Me.chkAutoStart.Location = New System.Drawing.Point(24, 240)
        Me.chkAutoStart.Name = "chkAutoStart"
        Me.chkAutoStart.Size = New System.Drawing.Size(312, 24)
        Me.chkAutoStart.TabIndex = 3
        Me.chkAutoStart.Text = "Auto start monitor on launch"
        Me.ToolTip1.SetToolTip(Me.chkAutoStart, "Start the monitor process when the application launches")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(312, 23)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Maximum Simultaneous Connections"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(24, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(312, 23)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Refresh Duration (Seconds)"
        '
        'txtMaxConnections
        '
        Me.txtMaxConnections.Location = New System.Drawing.Point(280, 80)
        Me.txtMaxConnections.Name = "txtMaxConnections"
        Me.txtMaxConnections.ReadOnly = True
        Me.txtMaxConnections.Size = New System.Drawing.Size(56, 20)
        Me.txtMaxConnections.TabIndex = 6
        Me.txtMaxConnections.TabStop = False
        Me.txtMaxConnections.Text = ""
        '
        'txtRefreshDuration
        '
        Me.txtRefreshDuration.Location = New System.Drawing.Point(280, 144)
        Me.txtRefreshDuration.Name = "txtRefreshDuration"
        Me.txtRefreshDuration.ReadOnly = True
        Me.txtRefreshDuration.Size = New System.Drawing.Size(56, 20)
        Me.txtRefreshDuration.TabIndex = 7
        Me.txtRefreshDuration.TabStop = False
        Me.txtRefreshDuration.Text = ""
        '
        'chkAlwaysOnTop
        '
        Me.chkAlwaysOnTop.Location = New System.Drawing.Point(24, 259)
        Me.chkAlwaysOnTop.Name = "chkAlwaysOnTop"
        Me.chkAlwaysOnTop.Size = New System.Drawing.Size(312, 24)
        Me.chkAlwaysOnTop.TabIndex = 4
        Me.chkAlwaysOnTop.Text = "Main form always on top"
        Me.ToolTip1.SetToolTip(Me.chkAlwaysOnTop, "Show the main window on top of all other windows")
        '
        'chkMinToSysTray
        '
        Me.chkMinToSysTray.Location = New System.Drawing.Point(24, 277)
        Me.chkMinToSysTray.Name = "chkMinToSysTray"
        Me.chkMinToSysTray.Size = New System.Drawing.Size(312, 24)
        Me.chkMinToSysTray.TabIndex = 5
        Me.chkMinToSysTray.Text = "Minimise to system tray"
        Me.ToolTip1.SetToolTip(Me.chkMinToSysTray, "Send the application to the system tray when minimised")
        '
        'pbClose
        '
        Me.pbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbClose.Image = CType(resources.GetObject("pbClose.Image"), System.Drawing.Image)
        Me.pbClose.Location = New System.Drawing.Point(304, 8)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(30, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbClose.TabIndex = 15
        Me.pbClose.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pbClose, "Close Preferences window")
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(1, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(85, 41)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(344, 48)
        Me.Label3.TabIndex = 13
        '
        'chkHighlightEnding
        '
        Me.chkHighlightEnding.Location = New System.Drawing.Point(24, 295)
        Me.chkHighlightEnding.Name = "chkHighlightEnding"
        Me.chkHighlightEnding.Size = New System.Drawing.Size(312, 24)
        Me.chkHighlightEnding.TabIndex = 6
        Me.chkHighlightEnding.Text = "Highlight auctions that are about to end"
        Me.ToolTip1.SetToolTip(Me.chkHighlightEnding, "Highlight auctions that are about to end")
        '
        'txtAboutToEndDuration
        '
        Me.txtAboutToEndDuration.Location = New System.Drawing.Point(280, 202)
        Me.txtAboutToEndDuration.Name = "txtAboutToEndDuration"
        Me.txtAboutToEndDuration.ReadOnly = True
        Me.txtAboutToEndDuration.Size = New System.Drawing.Size(56, 20)
        Me.txtAboutToEndDuration.TabIndex = 21
        Me.txtAboutToEndDuration.TabStop = False
        Me.txtAboutToEndDuration.Text = ""
        '
        'tbAboutToEnd
        '
        Me.tbAboutToEnd.Location = New System.Drawing.Point(16, 194)
        Me.tbAboutToEnd.Maximum = 60
        Me.tbAboutToEnd.Minimum = 1
        Me.tbAboutToEnd.Name = "tbAboutToEnd"
        Me.tbAboutToEnd.Size = New System.Drawing.Size(256, 45)
        Me.tbAboutToEnd.TabIndex = 2
        Me.tbAboutToEnd.TickFrequency = 3
        Me.tbAboutToEnd.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.ToolTip1.SetToolTip(Me.tbAboutToEnd, "Select the number of minutes to qualify for about to end status")
        Me.tbAboutToEnd.Value = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 178)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(312, 23)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "About To End Duration (Minutes)"
        '
        'chkShowInfoBubble
        '
        Me.chkShowInfoBubble.Location = New System.Drawing.Point(24, 314)
        Me.chkShowInfoBubble.Name = "chkShowInfoBubble"
        Me.chkShowInfoBubble.Size = New System.Drawing.Size(312, 24)
        Me.chkShowInfoBubble.TabIndex = 7
        Me.chkShowInfoBubble.Text = "Show mouse over information bubble"
        Me.ToolTip1.SetToolTip(Me.chkShowInfoBubble, "Show the mouse over information bubble")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ddlTickerSpeed)
        Me.GroupBox1.Controls.Add(Me.chkShowTicker)
        Me.GroupBox1.Controls.Add(Me.chkPlayAlertSound)
        Me.GroupBox1.Controls.Add(Me.btnTestAlert)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ddlAlertStyle)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 392)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(328, 120)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alert Settings"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 16)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Ticker Scroll Speed"
        '
        'ddlTickerSpeed
        '
        Me.ddlTickerSpeed.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlTickerSpeed.Location = New System.Drawing.Point(128, 46)
        Me.ddlTickerSpeed.Name = "ddlTickerSpeed"
        Me.ddlTickerSpeed.Size = New System.Drawing.Size(184, 21)
        Me.ddlTickerSpeed.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ddlTickerSpeed, "Select the scrolling speed of the alert ticker viewer")
        '
        'chkShowTicker
        '
        Me.chkShowTicker.Location = New System.Drawing.Point(24, 89)
        Me.chkShowTicker.Name = "chkShowTicker"
        Me.chkShowTicker.Size = New System.Drawing.Size(160, 24)
        Me.chkShowTicker.TabIndex = 3
        Me.chkShowTicker.Text = "Show alert ticker viewer"
        Me.ToolTip1.SetToolTip(Me.chkShowTicker, "Display the alert ticker viewer")
        '
        'chkPlayAlertSound
        '
        Me.chkPlayAlertSound.Location = New System.Drawing.Point(24, 72)
        Me.chkPlayAlertSound.Name = "chkPlayAlertSound"
        Me.chkPlayAlertSound.Size = New System.Drawing.Size(160, 24)
        Me.chkPlayAlertSound.TabIndex = 2
        Me.chkPlayAlertSound.Text = "Include an audio alert"
        Me.ToolTip1.SetToolTip(Me.chkPlayAlertSound, "Play an audio alert when alerts are triggered")
        '
        'btnTestAlert
        '
        Me.btnTestAlert.Location = New System.Drawing.Point(202, 78)
        Me.btnTestAlert.Name = "btnTestAlert"
        Me.btnTestAlert.Size = New System.Drawing.Size(96, 23)
        Me.btnTestAlert.TabIndex = 4
        Me.btnTestAlert.Text = "Test Alert Style"
        Me.ToolTip1.SetToolTip(Me.btnTestAlert, "Test the alert display settings")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 16)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Alert Display Style:"
        '
        'ddlAlertStyle
        '
        Me.ddlAlertStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddlAlertStyle.Location = New System.Drawing.Point(128, 20)
        Me.ddlAlertStyle.Name = "ddlAlertStyle"
        Me.ddlAlertStyle.Size = New System.Drawing.Size(184, 21)
        Me.ddlAlertStyle.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ddlAlertStyle, "Select the style of the alert messages")
        '
        'chkCheckVersion
        '
        Me.chkCheckVersion.Location = New System.Drawing.Point(24, 332)
        Me.chkCheckVersion.Name = "chkCheckVersion"
        Me.chkCheckVersion.Size = New System.Drawing.Size(312, 24)
        Me.chkCheckVersion.TabIndex = 8
        Me.chkCheckVersion.Text = "Check for new version on  start up"
        Me.ToolTip1.SetToolTip(Me.chkCheckVersion, "Check for a newer version of the application on start up")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 368)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 23)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Browser Start Page:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStartPage
        '
        Me.txtStartPage.Location = New System.Drawing.Point(120, 368)
        Me.txtStartPage.Name = "txtStartPage"
        Me.txtStartPage.Size = New System.Drawing.Size(216, 20)
        Me.txtStartPage.TabIndex = 9
        Me.txtStartPage.Text = ""
        Me.ToolTip1.SetToolTip(Me.txtStartPage, "Enter the web address to use as your start page")
        '
        'frmSettings
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(346, 520)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkCheckVersion)
        Me.Controls.Add(Me.chkShowInfoBubble)
        Me.Controls.Add(Me.chkHighlightEnding)
        Me.Controls.Add(Me.chkMinToSysTray)
        Me.Controls.Add(Me.chkAlwaysOnTop)
        Me.Controls.Add(Me.txtStartPage)
        Me.Controls.Add(Me.txtAboutToEndDuration)
        Me.Controls.Add(Me.txtRefreshDuration)
        Me.Controls.Add(Me.txtMaxConnections)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tbAboutToEnd)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkAutoStart)
        Me.Controls.Add(Me.tbRefreshDuration)
        Me.Controls.Add(Me.tbMaxConnections)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        CType(Me.tbMaxConnections, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbRefreshDuration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbAboutToEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
