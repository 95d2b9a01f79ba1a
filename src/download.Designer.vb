<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class download
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.EnglishButton = New OpenNETCF.Windows.Forms.Button2
        Me.GermanButton = New OpenNETCF.Windows.Forms.Button2
        Me.ItalianButton = New OpenNETCF.Windows.Forms.Button2
        Me.SpanishButton = New OpenNETCF.Windows.Forms.Button2
        Me.DownloadButton = New OpenNETCF.Windows.Forms.Button2
        Me.SuspendLayout()
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 272)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(240, 22)
        Me.StatusBar1.Text = "StatusBar1"
        '
        'EnglishButton
        '
        Me.EnglishButton.ActiveBackColor = System.Drawing.Color.White
        Me.EnglishButton.ActiveBorderColor = System.Drawing.Color.White
        Me.EnglishButton.BackColor = System.Drawing.Color.White
        Me.EnglishButton.BorderColor = System.Drawing.Color.White
        Me.EnglishButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.EnglishButton.ForeColor = System.Drawing.Color.White
        Me.EnglishButton.Location = New System.Drawing.Point(18, 4)
        Me.EnglishButton.Name = "EnglishButton"
        Me.EnglishButton.Size = New System.Drawing.Size(204, 44)
        Me.EnglishButton.TabIndex = 6
        Me.EnglishButton.Text = "English"
        '
        'GermanButton
        '
        Me.GermanButton.ActiveBackColor = System.Drawing.Color.White
        Me.GermanButton.ActiveBorderColor = System.Drawing.Color.White
        Me.GermanButton.BackColor = System.Drawing.Color.White
        Me.GermanButton.BorderColor = System.Drawing.Color.White
        Me.GermanButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.GermanButton.ForeColor = System.Drawing.Color.White
        Me.GermanButton.Location = New System.Drawing.Point(18, 54)
        Me.GermanButton.Name = "GermanButton"
        Me.GermanButton.Size = New System.Drawing.Size(204, 44)
        Me.GermanButton.TabIndex = 7
        Me.GermanButton.Text = "German"
        '
        'ItalianButton
        '
        Me.ItalianButton.ActiveBackColor = System.Drawing.Color.White
        Me.ItalianButton.ActiveBorderColor = System.Drawing.Color.White
        Me.ItalianButton.BackColor = System.Drawing.Color.White
        Me.ItalianButton.BorderColor = System.Drawing.Color.White
        Me.ItalianButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ItalianButton.ForeColor = System.Drawing.Color.White
        Me.ItalianButton.Location = New System.Drawing.Point(18, 104)
        Me.ItalianButton.Name = "ItalianButton"
        Me.ItalianButton.Size = New System.Drawing.Size(204, 44)
        Me.ItalianButton.TabIndex = 8
        Me.ItalianButton.Text = "Italian"
        '
        'SpanishButton
        '
        Me.SpanishButton.ActiveBackColor = System.Drawing.Color.White
        Me.SpanishButton.ActiveBorderColor = System.Drawing.Color.White
        Me.SpanishButton.BackColor = System.Drawing.Color.White
        Me.SpanishButton.BorderColor = System.Drawing.Color.White
        Me.SpanishButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.SpanishButton.ForeColor = System.Drawing.Color.White
        Me.SpanishButton.Location = New System.Drawing.Point(18, 154)
        Me.SpanishButton.Name = "SpanishButton"
        Me.SpanishButton.Size = New System.Drawing.Size(204, 44)
        Me.SpanishButton.TabIndex = 9
        Me.SpanishButton.Text = "Spanish"
        '
        'DownloadButton
        '
        Me.DownloadButton.ActiveBackColor = System.Drawing.Color.White
        Me.DownloadButton.ActiveBorderColor = System.Drawing.Color.White
        Me.DownloadButton.BackColor = System.Drawing.Color.White
        Me.DownloadButton.BorderColor = System.Drawing.Color.White
        Me.DownloadButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DownloadButton.ForeColor = System.Drawing.Color.White
        Me.DownloadButton.Location = New System.Drawing.Point(18, 216)
        Me.DownloadButton.Name = "DownloadButton"
        Me.DownloadButton.Size = New System.Drawing.Size(204, 44)
        Me.DownloadButton.TabIndex = 10
        Me.DownloadButton.Text = "Download"
        '
        'download
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.DownloadButton)
        Me.Controls.Add(Me.SpanishButton)
        Me.Controls.Add(Me.ItalianButton)
        Me.Controls.Add(Me.GermanButton)
        Me.Controls.Add(Me.EnglishButton)
        Me.Controls.Add(Me.StatusBar1)
        Me.MinimizeBox = False
        Me.Name = "download"
        Me.Text = "OLLE"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents EnglishButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents GermanButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents ItalianButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents SpanishButton As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents DownloadButton As OpenNETCF.Windows.Forms.Button2
End Class
