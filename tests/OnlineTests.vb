Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Win32
Imports Xunit

''' <summary>
''' Options and Download against the stand-in of the vendor's server, started on a free loopback port
''' with data of the test's own and reached as the HTTP proxy, as the start command does.
''' </summary>
Public Class OnlineTests
    Inherits FormTest

    ''' <summary>
    ''' Being shared, the server starts once, when the class is first used, and serves every test.
    ''' Each test's constructor points the default proxy back at it.
    ''' </summary>
    Private Shared ReadOnly Server As New WebProxy("127.0.0.1", StartServer())
    Private Const Registered As String = "learner@example.com"

    Private Shared Function StartServer() As Integer
        ' The data go to a random temp folder of their own. A tests.txt line is '#'-separated with
        ' the language second. The third record has one answer fewer than the others, and the
        ' download test expects it to be skipped.
        Dim data As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(data)
        File.WriteAllText(Path.Combine(data, "emails.txt"), Registered & vbLf)
        File.WriteAllLines(Path.Combine(data, "tests.txt"), {"1#English#Verbs#Past of go?#went#goed#gone#going", "2#English#Nouns#Plural of mouse?#mice#mouses#mices#mouse",
                                                             "3#English#Nouns#Too short?#yes#no#maybe", "4#German#Artikel#Haus?#das#der#die#den"})
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Serve loops forever, so it runs on a background thread that does not keep the test
        ' process alive.
        Call New Threading.Thread(Sub() VendorServer.Serve(listener, data)) With {.IsBackground = True}.Start()
        ' Port 0 lets the system pick a free port, which is read back from LocalEndpoint once the
        ' listener has started.
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ''' <summary>
    ''' A proxy address where nothing listens, as when there is no connection.
    ''' </summary>
    Private Shared Function Offline() As WebProxy
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        ' Stopping the listener frees the port it was given, so a request to that address finds
        ' nothing listening there.
        listener.Stop()
        Return New WebProxy("127.0.0.1", CType(listener.LocalEndpoint, IPEndPoint).Port)
    End Function

    Public Sub New()
        ' Some tests switch the default proxy to Offline, so every test resets it to the server
        ' first.
        WebRequest.DefaultWebProxy = Server
    End Sub

    Private Shared Function OpenOptions() As Options
        MainMenu().OptionsButton.PerformClick()
        Return Shown(Of Options)()
    End Function

    <Fact()> Public Sub OptionsShowsTheSavedEmailAndClosingSavesIt()
        Dim options As Options = OpenOptions()
        Assert.Equal("", options.LoginEmail.Text)

        options.LoginEmail.Text = Registered
        Raise(options, "OnActivated", EventArgs.Empty)
        options.Close()
        ' The e-mail is kept in the Evtanex.com key, not in its OLLE subkey where the other
        ' settings live.
        Assert.Equal(Registered, Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com").GetValue("email"))
        Shown(Of Welcome)().OptionsButton.PerformClick()
        Assert.Equal(Registered, Shown(Of Options)().LoginEmail.Text)
    End Sub

    <Fact()> Public Sub CheckOnlineShowsTheServersAnswer()
        Dim options As Options = OpenOptions()
        ' Each case gives an e-mail, a proxy and the expected status. The server answers "1" for
        ' the registered e-mail and "0" for the other, and the Offline proxy makes the request
        ' fail.
        For Each answer In {(Registered, Server, "Login OK!"), ("nobody@example.com", Server, "No such e-mail registered!"), (Registered, Offline(), "No internet connection!")}
            WebRequest.DefaultWebProxy = answer.Item2
            options.LoginEmail.Text = answer.Item1
            options.MenuItem1.PerformClick()
            Assert.Equal(answer.Item3, options.StatusBar1.Text)
        Next
    End Sub

    Private Shared Function OpenDownload(ByVal email As String) As download
        ' The e-mail is written before the menu opens, because the download screen reads it from
        ' the registry.
        Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com").SetValue("email", email)
        MainMenu().DownloadButton.PerformClick()
        Return Shown(Of download)()
    End Function

    <Fact()> Public Sub DownloadInsertsThePickedLanguageOnceAndSkipsShortRecords()
        Dim download As download = OpenDownload(Registered)
        download.GermanButton.PerformClick()
        download.EnglishButton.PerformClick()
        ' ImageIndex 1 marks a picked language. Picking English after German unpicks German, and
        ' the next two clicks unpick English and pick it again.
        Assert.Equal({1, 0, 0, 0}, {download.EnglishButton.ImageIndex, download.GermanButton.ImageIndex, download.ItalianButton.ImageIndex, download.SpanishButton.ImageIndex})
        download.EnglishButton.PerformClick()
        Assert.Equal(0, download.EnglishButton.ImageIndex)
        download.EnglishButton.PerformClick()

        ' The second download must leave the table as the first one did. Of the server's English
        ' records, 1 and 2 are inserted, 3 is skipped for its missing answer, and the German
        ' record 4 is not asked for, giving "1,2".
        For Each time As Integer In {1, 2}
            download.DownloadButton.PerformClick()
            Assert.Equal("Update OK!", download.StatusBar1.Text)
            Assert.Equal("1,2", Execute("SELECT group_concat(id) FROM olletest"))
        Next
    End Sub

    <Fact()> Public Sub DownloadTellsWhatStoppedIt()
        Dim download As download = OpenDownload("nobody@example.com")
        download.EnglishButton.PerformClick()
        download.DownloadButton.PerformClick()
        ' For an e-mail that is not registered, the server answers with "*" and a text, which the
        ' screen turns into this status.
        Assert.Equal("Not authorized! Contact info@vendor.example!", download.StatusBar1.Text)

        Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com").SetValue("email", Registered)
        download.SpanishButton.PerformClick()
        download.DownloadButton.PerformClick()
        ' tests.txt has no Spanish record, so the server answers with an empty body.
        Assert.Equal("No test available", download.StatusBar1.Text)

        WebRequest.DefaultWebProxy = Offline()
        download.DownloadButton.PerformClick()
        Assert.Equal("No internet connection", download.StatusBar1.Text)
        ' None of the three failed downloads inserted a row.
        Assert.Equal(0L, Execute("SELECT count(*) FROM olletest"))
    End Sub
End Class
