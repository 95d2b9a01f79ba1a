' Runs a four-option multiple-choice quiz on a form, reading its questions from a local SQL Server
' Compact database. On load it either builds a list of question ids for the selected language and
' topic or restores a saved list, score and position from the current user's registry. LoadNext
' then shows the question at SorSzam with its answers shuffled, and records in Korrekt where the
' answer from column 4 ended up. Each option click compares its position with Korrekt, then either
' scores and advances or highlights the choice until NextButton is pressed. Closing the form saves
' or clears progress in the registry and returns to Welcome.
Imports System.Data.SqlServerCe
Imports Microsoft.Win32

Public Class Test

    Dim conn As SqlCeConnection
    Dim cmd As SqlCeCommand
    Dim rs As SqlCeResultSet

    ''' <summary>
    ''' Question ids as strings, by position; the first empty slot marks the end of the list, which
    ''' both Test_Load and LoadNext rely on.
    ''' </summary>
    Dim qs(50) As String 'IDs array
    ''' <summary>
    ''' Number of ids in qs, shown as the total in the status bar.
    ''' </summary>
    Dim LastRecordNumber As String
    Dim LastQuestion As Boolean
    Dim ElsoSor As String
    Dim Feladat As String
    ''' <summary>
    ''' Index into qs of the question on screen; LoadNext increments it before reading, so callers
    ''' set it one below the question they want shown.
    ''' </summary>
    Dim SorSzam As Integer
    Dim Checked As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Advances to the next id in qs and fills the question and option labels from that row; an
    ''' empty slot means the list is exhausted and ends the test.
    ''' </summary>
    Private Sub LoadNext()
        Checked = -1

        SorSzam += 1
        StatusBar1.Text = "Total: " & LastRecordNumber & " OK: " & Jo & " Current: " & SorSzam + 1
        If AutoSave = True Then

        End If
        If qs(SorSzam) <> "" Then
            cmd.Parameters.Clear()
            cmd.CommandText = "SELECT * FROM olletest where id=@id"
            cmd.Parameters.AddWithValue("@id", CLng(qs(SorSzam)))
            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            rs.ReadFirst()

            ' Column 3 holds the question text, and columns 4 to 7 hold the four answers.
            ElsoSor = rs.GetString(3)

            Ques.Text = ElsoSor

            Dim feladatok As Integer() = New Integer(3) {4, 5, 6, 7}
            Dim Pos, RandomPos, Temp As Int16
            Korrekt = 0

            ' Swaps each position with a random one of the four, while Korrekt follows the answer
            ' that started at position 0 (column 4) through every swap. Example: Pos 0 with
            ' RandomPos 2 moves it to 2, then Pos 1 with RandomPos 2 moves it back to 1, so
            ' Option1 shows column 4.
            For Pos = 0 To 3
                RandomPos = Math.Floor(4 * Rnd())
                Temp = feladatok(RandomPos)
                feladatok(RandomPos) = feladatok(Pos)
                feladatok(Pos) = Temp

                If Korrekt = Pos Then
                    Korrekt = RandomPos
                ElseIf Korrekt = RandomPos Then
                    Korrekt = Pos
                End If

            Next
            Option0.Text = rs.GetString(feladatok(0))
            Option1.Text = rs.GetString(feladatok(1))
            Option2.Text = rs.GetString(feladatok(2))
            Option3.Text = rs.GetString(feladatok(3))
            Option0.Enabled = True
            Option1.Enabled = True
            Option2.Enabled = True
            Option3.Enabled = True

        Else
            ' Steps back so SorSzam stays on the last question, which keeps the position shown
            ' below within the total.
            SorSzam = SorSzam - 1
            Ques.Text = "Test completed! Press OK to go back to main menu!"
            Ques.TextAlign = ContentAlignment.TopCenter
            Option0.Visible = False
            Option1.Visible = False
            Option2.Visible = False
            Option3.Visible = False
        End If
        ' This text replaces the one set at the start; the position is shown 1-based, so SorSzam 0
        ' appears as "Question: 1/…".
        StatusBar1.Text = "Question: " & SorSzam + 1 & "/" & LastRecordNumber & " Correct: " & Jo

    End Sub

    ''' <summary>
    ''' Restores all four options to their default image and to enabled and visible, then loads the
    ''' next question.
    ''' </summary>
    Private Sub Tovabb_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Option0.ImageIndex = 0
        Option1.ImageIndex = 0
        Option2.ImageIndex = 0
        Option3.ImageIndex = 0
        Option0.Enabled = True
        Option1.Enabled = True
        Option2.Enabled = True
        Option3.Enabled = True

        Option0.Visible = True
        Option1.Visible = True
        Option2.Visible = True
        Option3.Visible = True

        LoadNext()

    End Sub

    ''' <summary>
    ''' Scores and advances when the checked position matches Korrekt; otherwise it leaves only the
    ''' option at Korrekt visible, disabled, so the answer can be read.
    ''' </summary>
    Private Sub OkB_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        talalt = False

        If IsRegistered = False Then
        End If

        If Checked <> -1 And Korrekt = Checked Then
            Jo += 1

            LoadNext()
            talalt = True

        Else
            Option0.Visible = False
            Option1.Visible = False
            Option2.Visible = False
            Option3.Visible = False

            Select Case Korrekt
                Case "0"
                    Option0.Visible = True

                Case "1"
                    Option1.Visible = True
                Case "2"
                    Option2.Visible = True
                Case "3"
                    Option3.Visible = True

            End Select

            Option0.Enabled = False
            Option1.Enabled = False
            Option2.Enabled = False
            Option3.Enabled = False
        End If

    End Sub

    Dim Sor As System.IO.StreamReader

    ''' <summary>
    ''' Opens a new Welcome form to return to the main menu.
    ''' </summary>
    Private Sub Test_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Dim f As New Welcome
        f.Show()
        Me.Hide()
    End Sub

    Private Sub Test_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        conn.Close()

        ' The completion message in Ques tells a finished test apart from an interrupted one, and
        ' only an interrupted test keeps its ids, score and position for Folyt to restore.
        If Ques.Text <> "Test completed! Press OK to go back to main menu!" Then
            Dim s As String = ""
            ' Writes every slot, each followed by "#", so unused slots become empty fields.
            ' Example: ids 7 and 12 in 51 slots give "7#12#" then 49 more "#".
            For I = 0 To UBound(qs)
                s = s & qs(I) & "#"

            Next
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("qs", s)
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("Jo", Jo)
            ' Saves the index of the question on screen; Test_Load subtracts one because LoadNext
            ' increments first.
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("Current", SorSzam)

        Else
            ' Blank values clear the saved progress once the test is finished.
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("qs", "")
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("Jo", "")
            Registry.CurrentUser.CreateSubKey("SOFTWARE\Evtanex.com\OLLE").SetValue("Current", "")

        End If

    End Sub

    Private Sub Test_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Set_resolution()
        ' The connection password is built from the device's GUID.
        conn = New SqlCeConnection("Data Source = \My Documents\evtanex.sdf;Password=" & OpenNETCF.WindowsCE.DeviceManagement.GetDeviceGuid.ToString)
        conn.Open()
        cmd = conn.CreateCommand()

        If Folyt = True Then
            Dim tQs As String = Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com\OLLE").GetValue("qs")
            ' The final "#" yields one extra empty element, so qs is a slot longer than when saved.
            qs = tQs.Split("#"c)

            ' Counts ids up to the first empty slot, starting the check at index 1. Example:
            ' "7#12#" plus padding gives qs(0)="7", qs(1)="12", qs(2)="" and a total of 2.
            LastRecordNumber = 0
            Do
                LastRecordNumber += 1
            Loop Until qs(LastRecordNumber) = ""

            Jo = Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com\OLLE").GetValue("Jo")
            ' Example: a saved Current of 3 gives SorSzam 2, and LoadNext then shows question
            ' index 3 again.
            SorSzam = Registry.CurrentUser.OpenSubKey("SOFTWARE\Evtanex.com\OLLE").GetValue("Current") - 1

        Else

            cmd.CommandText = "SELECT id FROM olletest where language=@language and topic =@topic"
            cmd.Parameters.AddWithValue("@language", SelectedLanguage)
            cmd.Parameters.AddWithValue("@topic", SelectedTopic)

            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)

            ' Reads the last row's id first so the copy loop knows where to stop.
            rs.ReadLast()
            Dim LastId As Integer = rs.GetInt64(0)

            LastRecordNumber = 0
            rs.ReadFirst()
            ' Copies ids in result order until the one equal to the last row's id; qs grows so
            ' that an empty slot always follows the last id.
            Do
                If LastRecordNumber = UBound(qs) Then ReDim Preserve qs(LastRecordNumber + 1)
                qs(LastRecordNumber) = rs.GetInt64(0)
                LastRecordNumber += 1

                rs.Read()
            Loop Until qs(LastRecordNumber - 1) = LastId

            ' Starts at -1 so that the first LoadNext shows index 0.
            SorSzam = -1
        End If

        LoadNext()

    End Sub

    ''' <summary>
    ''' Used after a wrong pick: leaves only the chosen option (silver text) and the correct one
    ''' (red border) visible and disabled, then shows NextButton and hides the status bar until
    ''' NextButton restores them.
    ''' </summary>
    Private Sub ShowCorrect(ByVal Selected As Integer)

        '#Selected_value
        Option0.Visible = False
        Option1.Visible = False
        Option2.Visible = False
        Option3.Visible = False

        Select Case Selected
            Case 0

                Option0.Enabled = False
                Option0.DisabledForeColor = Color.Silver
                Option0.Visible = True

            Case 1
                Option1.Enabled = False
                Option1.DisabledForeColor = Color.Silver
                Option1.Visible = True

            Case 2
                Option2.Enabled = False
                Option2.DisabledForeColor = Color.Silver
                Option2.Visible = True

            Case 3
                Option3.Enabled = False
                Option3.DisabledForeColor = Color.Silver
                Option3.Visible = True

        End Select

        '#Correct answer
        Select Case Korrekt
            Case 0
                Option0.Enabled = False
                Option0.DisabledBorderColor = Color.Red
                Option0.Visible = True
            Case 1
                Option1.DisabledBorderColor = Color.Red
                Option1.Enabled = False
                Option1.Visible = True
            Case 2
                Option2.DisabledBorderColor = Color.Red
                Option2.Enabled = False
                Option2.Visible = True
            Case 3
                Option3.Enabled = False
                Option3.DisabledBorderColor = Color.Red
                Option3.Visible = True

        End Select
        NextButton.Visible = True
        Me.StatusBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Each option handler scores and advances at once when its position equals Korrekt; otherwise
    ''' it calls ShowCorrect and waits for NextButton.
    ''' </summary>
    Private Sub Option0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option0.Click
        If Korrekt = "0" Then
            Jo += 1

            LoadNext()

        Else
            ShowCorrect(0)
        End If
    End Sub

    Private Sub Option1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1.Click
        If Korrekt = "1" Then
            Jo += 1

            LoadNext()

        Else
            ShowCorrect(1)

        End If
    End Sub

    Private Sub Option2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2.Click
        If Korrekt = "2" Then
            Jo += 1

            LoadNext()

        Else
            ShowCorrect(2)

        End If
    End Sub

    Private Sub Option3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option3.Click
        If Korrekt = "3" Then
            Jo += 1

            LoadNext()

        Else
            ShowCorrect(3)

        End If
    End Sub

    ''' <summary>
    ''' Undoes ShowCorrect by showing all options, resetting the disabled colours to white and
    ''' restoring the status bar; LoadNext then re-enables the options when another question
    ''' follows.
    ''' </summary>
    Private Sub NextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NextButton.Click

        Option0.Visible = True
        Option1.Visible = True
        Option2.Visible = True
        Option3.Visible = True
        Option0.DisabledBorderColor = Color.White
        Option1.DisabledBorderColor = Color.White
        Option2.DisabledBorderColor = Color.White
        Option3.DisabledBorderColor = Color.White

        Option0.DisabledForeColor = Color.White
        Option1.DisabledForeColor = Color.White
        Option2.DisabledForeColor = Color.White
        Option3.DisabledForeColor = Color.White
        StatusBar1.Visible = True
        NextButton.Visible = False
        LoadNext()
    End Sub

    ''' <summary>
    ''' Scales the form by the screen size relative to a 240 by 320 layout; for example, a 480 by
    ''' 640 screen gives a factor of 2 in both directions.
    ''' </summary>
    Private Sub Set_resolution()
        Dim hf As Single = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Height / 320
        Dim wf As Single = OpenNETCF.Windows.Forms.SystemInformation2.PrimaryMonitorSize.Width / 240

        Dim sf As New SizeF(wf, hf)

        Me.Scale(sf)
    End Sub
End Class
