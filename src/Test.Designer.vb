Partial Public Class Test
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
    Friend WithEvents Ques As System.Windows.Forms.Label
    Friend WithEvents Option0 As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents Option1 As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents Option2 As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents Option3 As OpenNETCF.Windows.Forms.Button2
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusBar
    Friend WithEvents NextButton As OpenNETCF.Windows.Forms.Button2
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Test))
        Me.Ques = New System.Windows.Forms.Label
        Me.Option0 = New OpenNETCF.Windows.Forms.Button2
        Me.Option1 = New OpenNETCF.Windows.Forms.Button2
        Me.Option2 = New OpenNETCF.Windows.Forms.Button2
        Me.Option3 = New OpenNETCF.Windows.Forms.Button2
        Me.StatusBar1 = New System.Windows.Forms.StatusBar
        Me.NextButton = New OpenNETCF.Windows.Forms.Button2
        Me.SuspendLayout()
        '
        'Ques
        '
        Me.Ques.Location = New System.Drawing.Point(17, 2)
        Me.Ques.Name = "Ques"
        Me.Ques.Size = New System.Drawing.Size(204, 53)
        Me.Ques.Text = "Question"
        '
        'Option0
        '
        Me.Option0.ActiveBackColor = System.Drawing.Color.White
        Me.Option0.ActiveBackgroundImage = CType(resources.GetObject("Option0.ActiveBackgroundImage"), System.Drawing.Image)
        Me.Option0.ActiveBorderColor = System.Drawing.Color.White
        Me.Option0.BackColor = System.Drawing.Color.White
        Me.Option0.BackgroundImage = CType(resources.GetObject("Option0.BackgroundImage"), System.Drawing.Image)
        Me.Option0.BorderColor = System.Drawing.Color.White
        Me.Option0.DisabledBackColor = System.Drawing.Color.White
        Me.Option0.DisabledBorderColor = System.Drawing.Color.White
        Me.Option0.DisabledForeColor = System.Drawing.Color.White
        Me.Option0.ForeColor = System.Drawing.Color.White
        Me.Option0.Location = New System.Drawing.Point(17, 60)
        Me.Option0.Name = "Option0"
        Me.Option0.Size = New System.Drawing.Size(204, 44)
        Me.Option0.TabIndex = 21
        '
        'Option1
        '
        Me.Option1.ActiveBackColor = System.Drawing.Color.White
        Me.Option1.ActiveBackgroundImage = CType(resources.GetObject("Option1.ActiveBackgroundImage"), System.Drawing.Image)
        Me.Option1.ActiveBorderColor = System.Drawing.Color.White
        Me.Option1.BackColor = System.Drawing.Color.White
        Me.Option1.BackgroundImage = CType(resources.GetObject("Option1.BackgroundImage"), System.Drawing.Image)
        Me.Option1.BorderColor = System.Drawing.Color.White
        Me.Option1.DisabledBackColor = System.Drawing.Color.White
        Me.Option1.DisabledBorderColor = System.Drawing.Color.White
        Me.Option1.DisabledForeColor = System.Drawing.Color.White
        Me.Option1.ForeColor = System.Drawing.Color.White
        Me.Option1.Location = New System.Drawing.Point(17, 108)
        Me.Option1.Name = "Option1"
        Me.Option1.Size = New System.Drawing.Size(204, 44)
        Me.Option1.TabIndex = 22
        '
        'Option2
        '
        Me.Option2.ActiveBackColor = System.Drawing.Color.White
        Me.Option2.ActiveBackgroundImage = CType(resources.GetObject("Option2.ActiveBackgroundImage"), System.Drawing.Image)
        Me.Option2.ActiveBorderColor = System.Drawing.Color.White
        Me.Option2.BackColor = System.Drawing.Color.White
        Me.Option2.BackgroundImage = CType(resources.GetObject("Option2.BackgroundImage"), System.Drawing.Image)
        Me.Option2.BorderColor = System.Drawing.Color.White
        Me.Option2.DisabledBackColor = System.Drawing.Color.White
        Me.Option2.DisabledBorderColor = System.Drawing.Color.White
        Me.Option2.DisabledForeColor = System.Drawing.Color.White
        Me.Option2.ForeColor = System.Drawing.Color.White
        Me.Option2.Location = New System.Drawing.Point(17, 156)
        Me.Option2.Name = "Option2"
        Me.Option2.Size = New System.Drawing.Size(204, 44)
        Me.Option2.TabIndex = 23
        '
        'Option3
        '
        Me.Option3.ActiveBackColor = System.Drawing.Color.White
        Me.Option3.ActiveBackgroundImage = CType(resources.GetObject("Option3.ActiveBackgroundImage"), System.Drawing.Image)
        Me.Option3.ActiveBorderColor = System.Drawing.Color.White
        Me.Option3.BackColor = System.Drawing.Color.White
        Me.Option3.BackgroundImage = CType(resources.GetObject("Option3.BackgroundImage"), System.Drawing.Image)
        Me.Option3.BorderColor = System.Drawing.Color.White
        Me.Option3.DisabledBackColor = System.Drawing.Color.White
        Me.Option3.DisabledBorderColor = System.Drawing.Color.White
        Me.Option3.DisabledForeColor = System.Drawing.Color.White
        Me.Option3.ForeColor = System.Drawing.Color.White
        Me.Option3.Location = New System.Drawing.Point(17, 204)
        Me.Option3.Name = "Option3"
        Me.Option3.Size = New System.Drawing.Size(204, 44)
        Me.Option3.TabIndex = 24
        '
        'StatusBar1
        '
        Me.StatusBar1.Location = New System.Drawing.Point(0, 272)
        Me.StatusBar1.Name = "StatusBar1"
        Me.StatusBar1.Size = New System.Drawing.Size(240, 22)
        Me.StatusBar1.Text = "StatusBar1"
        '
        'NextButton
        '
        Me.NextButton.ActiveBackColor = System.Drawing.Color.White
        Me.NextButton.ActiveBackgroundImage = CType(resources.GetObject("NextButton.ActiveBackgroundImage"), System.Drawing.Image)
        Me.NextButton.ActiveBorderColor = System.Drawing.Color.White
        Me.NextButton.BackColor = System.Drawing.Color.White
        Me.NextButton.BackgroundImage = CType(resources.GetObject("NextButton.BackgroundImage"), System.Drawing.Image)
        Me.NextButton.BorderColor = System.Drawing.Color.White
        Me.NextButton.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.NextButton.DisabledBackColor = System.Drawing.Color.White
        Me.NextButton.DisabledBorderColor = System.Drawing.Color.White
        Me.NextButton.DisabledForeColor = System.Drawing.Color.White
        Me.NextButton.ForeColor = System.Drawing.Color.White
        Me.NextButton.Location = New System.Drawing.Point(157, 250)
        Me.NextButton.Name = "NextButton"
        Me.NextButton.Size = New System.Drawing.Size(64, 44)
        Me.NextButton.TabIndex = 34
        Me.NextButton.Text = "Next"
        Me.NextButton.Visible = False
        '
        'Test
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.NextButton)
        Me.Controls.Add(Me.StatusBar1)
        Me.Controls.Add(Me.Option3)
        Me.Controls.Add(Me.Option2)
        Me.Controls.Add(Me.Option1)
        Me.Controls.Add(Me.Option0)
        Me.Controls.Add(Me.Ques)
        Me.MinimizeBox = False
        Me.Name = "Test"
        Me.Text = "OLLE"
        Me.ResumeLayout(False)

    End Sub

End Class
