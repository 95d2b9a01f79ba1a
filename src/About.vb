Imports OpenNETCF.Windows.Forms

Public Class About

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Scales once, on load: each Scale multiplies the layout that is there.
    ''' </summary>
    Private Sub About_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Set_resolution()
    End Sub

    ''' <summary>
    ''' Scales from the 240x320 design size; a 480x640 screen gives a factor of 2 on both axes.
    ''' </summary>
    Private Sub Set_resolution()

        Dim fact_y, fact_x As Single

        fact_y = SystemInformation2.PrimaryMonitorSize.Height / 320
        fact_x = SystemInformation2.PrimaryMonitorSize.Width / 240

        Dim factor As New System.Drawing.SizeF(fact_x, fact_y)

        Me.Scale(factor)

    End Sub

    ''' <summary>
    ''' Closing this screen returns to a new Welcome screen.
    ''' </summary>
    Private Sub About_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim betal As New Welcome
        betal.Show()
        Me.Hide()
    End Sub
End Class
