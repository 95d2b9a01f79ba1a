Partial Class Options
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LoginEmail As System.Windows.Forms.TextBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Private Sub InitializeComponent()
        Me.LoginEmail = New System.Windows.Forms.TextBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LoginEmail
        '
        Me.LoginEmail.Location = New System.Drawing.Point(17, 115)
        Me.LoginEmail.Name = "LoginEmail"
        Me.LoginEmail.Size = New System.Drawing.Size(189, 21)
        Me.LoginEmail.TabIndex = 3
        Me.LoginEmail.Tag = ""
        Me.LoginEmail.Text = "Login e-mail"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu1.MenuItems.Add(Me.MenuItem2)
        '
        'MenuItem1
        '
        Me.MenuItem1.Text = "Check online"
        '
        'MenuItem2
        '
        Me.MenuItem2.Text = "Help"
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 246)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(240, 22)
        Me.StatusBar1.Text = "Ready"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(17, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 103)
        Me.Label1.Text = "Please enter your e-mail address registered at http://Evtanex.com to the below fi" & _
        "eld!" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "You can only down" & _
        "load tests if you have a registered account!" & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & Microsoft.VisualBasic.ChrW(13) & Microsoft.VisualBasic.ChrW(10) & "E-mail:"
        '
        'Options
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.LoginEmail)
        Me.Controls.Add(Me.Label1)
        Me.Menu = Me.MainMenu1
        Me.MinimizeBox = False
        Me.Name = "Options"
        Me.Text = "OLLE"
        Me.ResumeLayout(False)

    End Sub

End Class
