Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports Microsoft.Win32

Public Class Options
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Options_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' On load, not on each activation: a later one, as after the help window, would scale the
        ' layout again and replace what the box holds with the saved e-mail.
        Call Set_resolution()
        ' Creating the key with an empty e-mail on first run lets the read below find it, and the
        ' empty value replaces the designer's placeholder text.
        If Registry.CurrentUser.OpenSubKey("Software\Evtanex.com") Is Nothing Then
            Registry.CurrentUser.CreateSubKey("Software\Evtanex.com").SetValue("email", "")
        End If
        LoginEmail.Text = Registry.CurrentUser.OpenSubKey("Software\Evtanex.com").GetValue("email")
    End Sub

    Private Sub Options_Closing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Closing
        ' CreateSubKey also opens an existing key, so this saves whatever the box holds, even when
        ' empty.
        Registry.CurrentUser.CreateSubKey("Software\Evtanex.com").SetValue("email", LoginEmail.Text)
        Dim frm2 As New Welcome
        frm2.Show()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Returns 32 lowercase hex characters for the 16-byte digest. The bytes come from the device's
    ''' default code page.
    ''' </summary>
    Public Function getMd5Hash(ByVal input As String) As String
        ' Create a new instance of the MD5CryptoServiceProvider object.
        Dim md5Hasher As MD5 = MD5.Create()

        ' Convert the input string to a byte array and compute the hash.
        Dim data As Byte() = md5Hasher.ComputeHash(Encoding.Default.GetBytes(input))

        ' Create a new Stringbuilder to collect the bytes
        ' and create a string.
        Dim sBuilder As New StringBuilder()

        ' Loop through each byte of the hashed data 
        ' and format each one as a hexadecimal string.
        Dim i As Integer
        For i = 0 To data.Length - 1
            ' "x2" keeps the leading zero, so every byte gives exactly two characters.
            sBuilder.Append(data(i).ToString("x2"))
        Next i

        ' Return the hexadecimal string.
        Return sBuilder.ToString()

    End Function

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click
        Dim uriAddress As New Uri("http://www.evtanex.com/trylogin.php?email=" & LoginEmail.Text & "&machid=" & OpenNETCF.WindowsCE.DeviceManagement.GetDeviceGuid.ToString)

        Call StatusUpdate("Connecting...")

        If uriAddress.Scheme = Uri.UriSchemeHttp Then

            'Initialize the WebRequest.
            Dim myHttpWebRequest As System.Net.HttpWebRequest = _
            System.Net.HttpWebRequest.Create(uriAddress)

            'Get the HttpWebResponse object from the Internet.
            Try
                Dim myHttpWebResponse As System.Net.HttpWebResponse = _
                myHttpWebRequest.GetResponse()
                Call StatusUpdate("Logging in...")
                Dim st As New StreamReader(myHttpWebResponse.GetResponseStream())

                Dim result As String = st.ReadToEnd()
                myHttpWebResponse.Close()
                'check the return result how it went
                If result = "" Then
                    Call StatusUpdate("Server error, try again later!")
                    Exit Sub
                End If
                If result = "1" Then
                    Call StatusUpdate("Login OK!")
                    Exit Sub
                End If
                If result = "0" Then
                    Call StatusUpdate("No such e-mail registered!")
                    Exit Sub
                End If
                If result = "2" Then
                    Call StatusUpdate("Fatal error, contact info@Evtanex.com!")
                    Exit Sub
                End If
                Call StatusUpdate("Unknown error!")

            Catch ex As Exception
                ' Any failure in the request or the read ends here, not only a missing network.
                Call StatusUpdate("No internet connection!")
            End Try
        End If
    End Sub
    Private Sub StatusUpdate(ByVal Status As String)
        ' Refresh repaints at once, because the request runs on the UI thread and the new text
        ' would otherwise not show until the handler returns.
        StatusBar1.Text = Status
        StatusBar1.Refresh() 'Update Display
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Help.ShowHelp(Me, "OLLE.htm#options")
    End Sub
    Private Sub Set_resolution()

        'possible resolutions in CE:
        '240x320 pda
        '480x640 wga
        '640x480  wvga 'needs modification
        'this version is designed for 240x320 FORM DISPLAYS
        Dim scaleFactorHorizontal As Single
        Dim scaleFactorVertical As Single
        Dim scaleFactor As SizeF
        'Warning when smartphone, pps, pda, they may have difference in
        'features, functionality, backlight, ability to scale and 
        'normally should only run in one mode.
        'Width, height
        scaleFactorVertical = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Height / 320
        ' Factors are relative to the 240x320 design. VB "/" gives a floating result, so a 480x640
        ' screen scales by 2.0 on both axes.
        scaleFactorHorizontal = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Width / 240
        scaleFactor = New System.Drawing.SizeF(scaleFactorHorizontal, scaleFactorVertical)
        Me.Scale(scaleFactor)
    End Sub
End Class
