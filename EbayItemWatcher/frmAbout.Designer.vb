<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents pbClose As System.Windows.Forms.PictureBox
    Friend WithEvents pbControlBarImage As PictureBox
    Friend WithEvents lblControlBarBG As Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents lnkHome As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.pbClose = New System.Windows.Forms.PictureBox
        Me.pbControlBarImage = New System.Windows.Forms.PictureBox
        Me.lblControlBarBG = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.lblInfo = New System.Windows.Forms.Label
        Me.lnkHome = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'pbClose
        '
        Me.pbClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbClose.Image = CType(resources.GetObject("pbClose.Image"), System.Drawing.Image)
        Me.pbClose.Location = New System.Drawing.Point(208, 8)
        Me.pbClose.Name = "pbClose"
        Me.pbClose.Size = New System.Drawing.Size(30, 30)
        Me.pbClose.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbClose.TabIndex = 15
        Me.pbClose.TabStop = False
        '
        'pbControlBarImage
        '
        Me.pbControlBarImage.Image = CType(resources.GetObject("pbControlBarImage.Image"), System.Drawing.Image)
        Me.pbControlBarImage.Location = New System.Drawing.Point(1, 1)
        Me.pbControlBarImage.Name = "pbControlBarImage"
        Me.pbControlBarImage.Size = New System.Drawing.Size(85, 41)
        Me.pbControlBarImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbControlBarImage.TabIndex = 14
        Me.pbControlBarImage.TabStop = False
        '
        'lblControlBarBG
        '
        Me.lblControlBarBG.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblControlBarBG.BackColor = System.Drawing.Color.White
        Me.lblControlBarBG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblControlBarBG.Location = New System.Drawing.Point(0, 0)
        Me.lblControlBarBG.Name = "lblControlBarBG"
        Me.lblControlBarBG.Size = New System.Drawing.Size(248, 48)
        Me.lblControlBarBG.TabIndex = 13
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(8, 56)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(232, 16)
        Me.lblTitle.TabIndex = 16
        Me.lblTitle.Text = "eBay Item Watcher"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(0, 80)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(240, 56)
        Me.lblInfo.TabIndex = 17
        Me.lblInfo.Text = "Label1"
        '
        'lnkHome
        '
        Me.lnkHome.Location = New System.Drawing.Point(0, 136)
        Me.lnkHome.Name = "lnkHome"
        Me.lnkHome.Size = New System.Drawing.Size(240, 23)
        Me.lnkHome.TabIndex = 18
        Me.lnkHome.TabStop = True
        Me.lnkHome.Text = "LinkLabel1"
        Me.lnkHome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(242, 160)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lnkHome)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.pbClose)
        Me.Controls.Add(Me.pbControlBarImage)
        Me.Controls.Add(Me.lblControlBarBG)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eBay Item Watcher - About"
        Me.ResumeLayout(False)

    End Sub

End Class
