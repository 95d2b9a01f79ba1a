Imports OpenNETCF.Windows.Forms
Imports System.Data.SqlServerCe
Imports OpenNETCF.WindowsCE
Imports Microsoft.Win32
Imports System.Net

Public Class download
    Public Lang As String
    Private Sub download_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        'Set button images, the chosen language's selected
        Me.EnglishButton.ImageList = Welcome.ImageList1
        Me.EnglishButton.ImageIndex = If(Lang = "English", 1, 0)
        Me.GermanButton.ImageList = Welcome.ImageList1
        Me.GermanButton.ImageIndex = If(Lang = "German", 1, 0)
        Me.ItalianButton.ImageList = Welcome.ImageList1
        Me.ItalianButton.ImageIndex = If(Lang = "Italian", 1, 0)
        Me.SpanishButton.ImageList = Welcome.ImageList1
        Me.SpanishButton.ImageIndex = If(Lang = "Spanish", 1, 0)
        Me.DownloadButton.ImageList = Welcome.ImageList1
        Me.DownloadButton.ImageIndex = 0

        StatusUpdate("Select a language then press Download")

    End Sub
    ''' <summary>
    ''' Scales once, on load: each Scale multiplies the layout that is there.
    ''' </summary>
    Private Sub download_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Set_resolution()
    End Sub
    Private Sub StatusUpdate(ByVal Status As String)
        Me.StatusBar1.Text = Status
        Me.StatusBar1.Refresh()
    End Sub
    Private Sub EnglishButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnglishButton.Click
        If EnglishButton.ImageIndex = 0 Then
            EnglishButton.ImageIndex = 1
            Lang = "English"
        Else
            EnglishButton.ImageIndex = 0
            Lang = ""
        End If
        GermanButton.ImageIndex = 0
        ItalianButton.ImageIndex = 0
        SpanishButton.ImageIndex = 0
    End Sub
    Private Sub GermanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GermanButton.Click
        If GermanButton.ImageIndex = 0 Then
            GermanButton.ImageIndex = 1
            Lang = "German"
        Else
            GermanButton.ImageIndex = 0
            Lang = ""
        End If
        EnglishButton.ImageIndex = 0
        ItalianButton.ImageIndex = 0
        SpanishButton.ImageIndex = 0

    End Sub
    Private Sub ItalianButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItalianButton.Click
        If ItalianButton.ImageIndex = 0 Then
            ItalianButton.ImageIndex = 1
            Lang = "Italian"
        Else
            ItalianButton.ImageIndex = 0
            Lang = ""
        End If
        GermanButton.ImageIndex = 0
        EnglishButton.ImageIndex = 0
        SpanishButton.ImageIndex = 0
    End Sub
    Private Sub SpanishButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpanishButton.Click
        If SpanishButton.ImageIndex = 0 Then
            SpanishButton.ImageIndex = 1
            Lang = "Spanish"
        Else
            SpanishButton.ImageIndex = 0
            Lang = ""
        End If
        GermanButton.ImageIndex = 0
        ItalianButton.ImageIndex = 0
        EnglishButton.ImageIndex = 0
    End Sub

    Private Sub DownloadButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadButton.Click

        Dim Mach_Key As Guid
        Dim RequestString As String
        RequestString = "http://www.vendor.example/olletestdownload.php?lang=" + Lang + "&email=" + Registry.CurrentUser.OpenSubKey("Software\Evtanex.com").GetValue("email") + "&machid="
        Mach_Key = DeviceManagement.GetDeviceGuid()
        Dim Uri As New Uri(RequestString + Mach_Key.ToString)

        StatusUpdate("Connecting...")


        If Uri.Scheme = Uri.UriSchemeHttp Then

            'Create a new WebRequest with some default values
            Dim Web_Request As HttpWebRequest = DirectCast(WebRequest.Create(Uri), HttpWebRequest)

            'Enclose in a try statement to catch network errors
            Try
                'Get the URI's response stream
                Dim Web_Response As HttpWebResponse = DirectCast(Web_Request.GetResponse(), HttpWebResponse)

                'Store it in a stream reader in order to fetch its contents
                Dim Stream_Reader As New System.IO.StreamReader(Web_Response.GetResponseStream())

                'Read its contents (This is HTML. We only assume that we will always get HTML. But it might still work with other plain-text content types.)
                StatusUpdate("Downloading...")
                Dim Response As String = Stream_Reader.ReadToEnd

                'Close the Web Response
                Web_Response.Close()


                If Response = "" Then
                    StatusUpdate("No test available")
                Else
                    If Response(0) = "*" Then
                        StatusUpdate("Not authorized! Contact info@vendor.example!")
                    Else

                        Response = Response.TrimEnd("@")
                        Dim Tests() As String = Response.Split("@")
                        Dim Test As String
                        StatusUpdate("Connecting to local database...")
                        Dim Conn As New SqlCeConnection("Data Source = \My Documents\evtanex.sdf;Password=" + DeviceManagement.GetDeviceGuid.ToString)
                        Dim Cmd As SqlCeCommand = Conn.CreateCommand
                        Dim Data() As String

                        'object to hold the result set
                        Dim Results As SqlCeResultSet

                        'create a reusable record that will match our
                        'result set
                        Dim rec As SqlCeUpdatableRecord

                        'open the connection
                        Conn.Open()

                        'set the command text to 'olletest'
                        Cmd.CommandText = "olletest"

                        'set the command type - TableDirect
                        Cmd.CommandType = CommandType.TableDirect

                        'execute the query
                        Results = Cmd.ExecuteResultSet(ResultSetOptions.Updatable Or ResultSetOptions.Scrollable)

                        'create the reusable record from the results
                        'which returns the same field schema as the table
                        rec = Results.CreateRecord


                        StatusUpdate("Updating database...")


                        For Each Test In Tests
                            Data = Test.Split("#")

                            'Skip records that do not carry every field of the table
                            If Data.Length < 8 Then
                                Continue For
                            End If

                            rec.SetInt64(0, Data(0))
                            rec.SetString(1, Data(1))
                            rec.SetString(2, Data(2))
                            rec.SetString(3, Data(3))
                            rec.SetString(4, Data(4))
                            rec.SetString(5, Data(5))
                            rec.SetString(6, Data(6))
                            rec.SetString(7, Data(7))
                            Try
                                'Insert the record into the table
                                Results.Insert(rec)


                            Catch ex As Exception

                            End Try
                        Next

                        'close connection
                        StatusUpdate("Closing connection...")
                        Conn.Close()

                        StatusUpdate("Update OK!")
                    End If
                End If
            Catch WebError As Exception

                StatusUpdate("No internet connection")

            End Try
        End If
    End Sub
    Private Sub download_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Closed
        'Open the welcome screen
        Dim ftw As New Welcome
        ftw.Show()
        Me.Hide()
    End Sub

    Private Sub download_HelpRequested(ByVal sender As Object, ByVal e As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, "OLLE.htm#download")
    End Sub
    Private Sub Set_resolution()
        'Design at 240x320, convert for other screen sizes
        Dim ScaleH As Single = SystemInformation2.PrimaryMonitorSize.Height / 320
        Dim ScaleW As Single = SystemInformation2.PrimaryMonitorSize.Width / 240

        Dim ScaleSize As New System.Drawing.SizeF(ScaleW, ScaleH)
        Me.Scale(ScaleSize)

    End Sub

End Class
