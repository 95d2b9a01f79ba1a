' Shared state lives in Module1 and every form reads and writes it, while the Welcome form is the
' program's start screen. Each time the form is activated, it compacts the local SQL Server CE
' database, using the device GUID as the password, and creates the registry defaults on first run.
' Each button sets the shared flags, shows the next form and hides this one, so navigation passes
' through these globals rather than constructor arguments.
Imports System.Data.SqlServerCe
Imports Microsoft.Win32

Module Module1
    ''' <summary>
    ''' Folyt tells the next form whether to resume: ContinueButton sets it to True and
    ''' StartNewButton sets it to False.
    ''' </summary>
    Public AutoSave, Folyt, IsRegistered As Boolean
    Public TestListFilled As Boolean = False
    Public TestId, SelectedTopic, SelectedLanguage, Korrekt, LastForm, TestFileLocation, DeviceID As String
    Public NoQ2, Jo, I, NoQs As Integer
    Public talalt As Boolean


    ''' <summary>
    ''' Replaces each character with the bitwise complement of its code, so "A" (65) becomes
    ''' Chr(190), and applying it twice gives the input back. A character code above 255 makes CByte
    ''' overflow.
    ''' </summary>
    Function kiko(ByVal mit) As Object
        kiko = ""
        For pos As Integer = 1 To Len(mit)
            kiko = kiko + Chr(Not CByte(Asc(Mid(mit, pos, 1))))
        Next

    End Function


    Public Function CalculateKod() As String
        Dim tmp As String = ""
        Dim q As String
        Dim hv As Char
        Dim timevalue, revisionId As Integer
        ' Builds one character from the integer part of a scaled sum, and the table below maps
        ' some of its codes to digits.
        hv = Chr(Int(48 + (timevalue * 39254.3134 + 54 + ((revisionId * 32134.451) - Int(timevalue * 39254.3134 + 54 + ((revisionId * 32134.451))))) * 76))

        ' Codes 58-64, the punctuation between "9" and "A", become "3" to "9", and codes 91-96,
        ' between "Z" and "a", become "1" to "6". For example, "<" (60) becomes "5".
        Select Case Asc(hv)
    Case 58
        hv = "3"
    Case 59
        hv = "4"
    Case 60
        hv = "5"
    Case 61
        hv = "6"
    Case 62
        hv = "7"
    Case 63
        hv = "8"
    Case 64
        hv = "9"
    Case 91
        hv = "1"
    Case 92
        hv = "2"
    Case 93
        hv = "3"
    Case 94
        hv = "4"
    Case 95
        hv = "5"
    Case 96
        hv = "6"
        End Select
        tmp = tmp & hv


        ' Picks 16 fixed positions, up to index 35, so tmp needs at least 36 characters or
        ' Substring throws.
        q = tmp.Substring(1, 1) & tmp.Substring(2, 1) & tmp.Substring(3, 1) & tmp.Substring(6, 1) & tmp.Substring(9, 1) & tmp.Substring(12, 1) & tmp.Substring(15, 1) & tmp.Substring(18, 1) & tmp.Substring(19, 1) & tmp.Substring(20, 1) & tmp.Substring(21, 1) & tmp.Substring(24, 1) & tmp.Substring(27, 1) & tmp.Substring(30, 1) & tmp.Substring(33, 1) & tmp.Substring(35, 1)

        Return q
    End Function

End Module

Public Class Welcome

    Public Shared Sub Main()
        ' Starts the message loop on the default Welcome instance, and the program ends when that
        ' form closes.
        Application.Run(My.Forms.Welcome)
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Win Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Welcome_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Dim SQLengine As New SqlCeEngine
        SQLengine.LocalConnectionString = "Data Source = \My Documents\evtanex.sdf;Password="
        Try
            ' Any compaction failure is ignored, so the start screen still opens.
            SQLengine.Compact("Data Source =;Password=" & OpenNETCF.WindowsCE.DeviceManagement.GetDeviceGuid().ToString())
        Catch ex As Exception
        End Try

        ' On first run, creates the OLLE key with a zero count, a zero score and an empty qs
        ' value.
        If Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com\OLLE") Is Nothing Then
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("NoQ", "0")
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("Jo", "0")
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("qs", "")
        End If
        ' An empty qs means there is nothing to resume, so Continue stays disabled.
        If Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com\OLLE").GetValue("qs") = "" Then
            Me.ContinueButton.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Scales once, on load: each Scale multiplies the layout that is there.
    ''' </summary>
    Private Sub Welcome_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_resolution()
    End Sub

    Private Sub AboutMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AboutMenu.Click
        '''' Launch About form
        Dim aboutForm As New About
        aboutForm.Show()
        Me.Hide()
    End Sub


    Private Sub StartNewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartNewButton.Click
        Folyt = False
        ' Only a new run resets Jo, while Continue keeps the current value.
        Jo = 0
        Dim chs As New Choose
        chs.Show()
        Me.Hide()
    End Sub

    Private Sub ContinueButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContinueButton.Click
        Folyt = True
        Dim tst As New Test
        tst.Show()
        Me.Hide()
    End Sub

    Private Sub DownloadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        Dim dwn As New download
        dwn.Show()
        Me.Hide()
    End Sub

    Private Sub OptionsButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsButton.Click
        Dim opt As New Options
        opt.Show()
        Me.Hide()
    End Sub

    Private Sub HelpMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpMenu.Click
        ''''Launch the help screen
        Help.ShowHelp(Me, "OLLE.htm")
    End Sub

    Private Sub Set_resolution()
        '''autoscale to various screen resolutions
        Dim newsize As SizeF
        Dim x, y As Single
        ' The form was laid out for 240x320, so a 480x640 screen gives factors of 2 and 2.
        y = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Height / 320
        x = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Width / 240
        newsize = New SizeF(x, y)
        Scale(newsize)
    End Sub

End Class
