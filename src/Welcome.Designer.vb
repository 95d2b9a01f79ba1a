Partial Class Welcome
Inherits System.Windows.Forms.Form

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents AboutMenu As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.MenuItem
    Public WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents StartNewButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents ContinueButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents OptionsButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents DownloadButton As OpenNETCF.Windows.Forms.Button2

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Welcome))
        Me.HelpMenu = New System.Windows.Forms.MenuItem
        Me.AboutMenu = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.StartNewButton = New OpenNETCF.Windows.Forms.Button2
        Me.ContinueButton = New OpenNETCF.Windows.Forms.Button2
        Me.OptionsButton = New OpenNETCF.Windows.Forms.Button2
        Me.DownloadButton = New OpenNETCF.Windows.Forms.Button2
        Me.SuspendLayout()
        '
        'HelpMenu
        '
        Me.HelpMenu.Text = "Help"
        '
        'AboutMenu
        '
        Me.AboutMenu.Text = "About"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.AboutMenu)
        Me.MainMenu1.MenuItems.Add(Me.HelpMenu)
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(204, 44)
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        '
        'StartNewButton
        '
        Me.StartNewButton.ActiveBackColor = System.Drawing.Color.White
        Me.StartNewButton.ActiveBackgroundImage = CType(resources.GetObject("StartNewButton.ActiveBackgroundImage"), System.Drawing.Image)
        Me.StartNewButton.ActiveBorderColor = System.Drawing.Color.White
        Me.StartNewButton.BackColor = System.Drawing.Color.White
        Me.StartNewButton.BackgroundImage = CType(resources.GetObject("StartNewButton.BackgroundImage"), System.Drawing.Image)
        Me.StartNewButton.BorderColor = System.Drawing.Color.White
        Me.StartNewButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.StartNewButton.DisabledBackColor = System.Drawing.Color.White
        Me.StartNewButton.DisabledBorderColor = System.Drawing.Color.White
        Me.StartNewButton.DisabledForeColor = System.Drawing.Color.White
        Me.StartNewButton.ForeColor = System.Drawing.Color.White
        Me.StartNewButton.Location = New System.Drawing.Point(17, 15)
        Me.StartNewButton.Name = "StartNewButton"
        Me.StartNewButton.Size = New System.Drawing.Size(204, 44)
        Me.StartNewButton.TabIndex = 0
        Me.StartNewButton.Text = "Start new"
        '
        'ContinueButton
        '
        Me.ContinueButton.ActiveBackColor = System.Drawing.Color.White
        Me.ContinueButton.ActiveBackgroundImage = CType(resources.GetObject("ContinueButton.ActiveBackgroundImage"), System.Drawing.Image)
        Me.ContinueButton.ActiveBorderColor = System.Drawing.Color.White
        Me.ContinueButton.BackColor = System.Drawing.Color.White
        Me.ContinueButton.BackgroundImage = CType(resources.GetObject("ContinueButton.BackgroundImage"), System.Drawing.Image)
        Me.ContinueButton.BorderColor = System.Drawing.Color.White
        Me.ContinueButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ContinueButton.DisabledBackColor = System.Drawing.Color.White
        Me.ContinueButton.DisabledBorderColor = System.Drawing.Color.White
        Me.ContinueButton.DisabledForeColor = System.Drawing.Color.Silver
        Me.ContinueButton.ForeColor = System.Drawing.Color.White
        Me.ContinueButton.Location = New System.Drawing.Point(17, 65)
        Me.ContinueButton.Name = "ContinueButton"
        Me.ContinueButton.Size = New System.Drawing.Size(204, 44)
        Me.ContinueButton.TabIndex = 1
        Me.ContinueButton.Text = "Continue"
        '
        'OptionsButton
        '
        Me.OptionsButton.ActiveBackColor = System.Drawing.Color.White
        Me.OptionsButton.ActiveBackgroundImage = CType(resources.GetObject("OptionsButton.ActiveBackgroundImage"), System.Drawing.Image)
        Me.OptionsButton.ActiveBorderColor = System.Drawing.Color.White
        Me.OptionsButton.BackColor = System.Drawing.Color.White
        Me.OptionsButton.BackgroundImage = CType(resources.GetObject("OptionsButton.BackgroundImage"), System.Drawing.Image)
        Me.OptionsButton.BorderColor = System.Drawing.Color.White
        Me.OptionsButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.OptionsButton.DisabledBackColor = System.Drawing.Color.White
        Me.OptionsButton.DisabledBorderColor = System.Drawing.Color.White
        Me.OptionsButton.DisabledForeColor = System.Drawing.Color.White
        Me.OptionsButton.ForeColor = System.Drawing.Color.White
        Me.OptionsButton.Location = New System.Drawing.Point(17, 115)
        Me.OptionsButton.Name = "OptionsButton"
        Me.OptionsButton.Size = New System.Drawing.Size(204, 44)
        Me.OptionsButton.TabIndex = 2
        Me.OptionsButton.Text = "Options"
        '
        'DownloadButton
        '
        Me.DownloadButton.ActiveBackColor = System.Drawing.Color.White
        Me.DownloadButton.ActiveBackgroundImage = CType(resources.GetObject("DownloadButton.ActiveBackgroundImage"), System.Drawing.Image)
        Me.DownloadButton.ActiveBorderColor = System.Drawing.Color.White
        Me.DownloadButton.BackColor = System.Drawing.Color.White
        Me.DownloadButton.BackgroundImage = CType(resources.GetObject("DownloadButton.BackgroundImage"), System.Drawing.Image)
        Me.DownloadButton.BorderColor = System.Drawing.Color.White
        Me.DownloadButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DownloadButton.DisabledBackColor = System.Drawing.Color.White
        Me.DownloadButton.DisabledBorderColor = System.Drawing.Color.White
        Me.DownloadButton.DisabledForeColor = System.Drawing.Color.White
        Me.DownloadButton.ForeColor = System.Drawing.Color.White
        Me.DownloadButton.Location = New System.Drawing.Point(17, 165)
        Me.DownloadButton.Name = "DownloadButton"
        Me.DownloadButton.Size = New System.Drawing.Size(204, 44)
        Me.DownloadButton.TabIndex = 3
        Me.DownloadButton.Text = "Download tests"
        '
        'Welcome
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.DownloadButton)
        Me.Controls.Add(Me.OptionsButton)
        Me.Controls.Add(Me.ContinueButton)
        Me.Controls.Add(Me.StartNewButton)
        Me.Menu = Me.MainMenu1
        Me.Name = "Welcome"
        Me.Text = "OLLE"
        Me.ResumeLayout(False)

    End Sub

End Class
